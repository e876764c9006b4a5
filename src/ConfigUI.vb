''' <summary>
''' Lets the user edit a configData object in a dialog. The constructor copies each setting into its
''' control. OK copies every control back into the object held in _con, passes it to
''' MainForm.SaveConfigDataFile and closes. Cancel closes without touching the object, so each
''' setting must be mapped both in New and in ButtonOK_Click.
''' </summary>
Public Class ConfigUI
    Private _con As configData

    Public Sub New(ByVal con As configData)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        _con = con
        CheckTopMost.Checked = con.TopMost
        ' DateTimePicker.Value raises ArgumentOutOfRangeException for a time outside
        ' MinDate..MaxDate.
        TimeChk1.Value = con.ChkTime1
        TimeChk2.Value = con.ChkTime2
        TimeChk3.Value = con.ChkTime3
        TimeChk4.Value = con.ChkTime4
        TextSound1.Text = con.Sound1
        TextSound2.Text = con.Sound2
        TextSound3.Text = con.Sound3
        TextSound4.Text = con.Sound4
        TextSound5.Text = con.Sound5
        TextNtpAddress.Text = con.NtpAddress
        ' NumericUpDown.Value raises ArgumentOutOfRangeException when the port is outside the
        ' control's Minimum..Maximum.
        NumNtpPort.Value = con.NtpPort
        TextNtpHttp.Text = con.NtpHttp
    End Sub 'New

    '---------------------------------------------------------------------
    'OK: 画面の値をコンフィグに移して保存する
    '---------------------------------------------------------------------
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        With _con
            .TopMost = CheckTopMost.Checked
            .ChkTime1 = TimeChk1.Value
            .ChkTime2 = TimeChk2.Value
            .ChkTime3 = TimeChk3.Value
            .ChkTime4 = TimeChk4.Value
            .Sound1 = TextSound1.Text
            .Sound2 = TextSound2.Text
            .Sound3 = TextSound3.Text
            .Sound4 = TextSound4.Text
            .Sound5 = TextSound5.Text
            .NtpAddress = TextNtpAddress.Text
            .NtpPort = NumNtpPort.Value
            .NtpHttp = TextNtpHttp.Text
        End With
        ' Saving runs only after every field is assigned, so the file gets the new values.
        MainForm.SaveConfigDataFile(_con)
        Me.Close()
    End Sub

    '---------------------------------------------------------------------
    'キャンセル: 何も変えずに閉じる
    '---------------------------------------------------------------------
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub
End Class
