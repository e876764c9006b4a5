<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfigUI
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CheckTopMost = New System.Windows.Forms.CheckBox
        Me.LabelTime = New System.Windows.Forms.Label
        Me.LabelSound = New System.Windows.Forms.Label
        Me.LabelLevel1 = New System.Windows.Forms.Label
        Me.TimeChk1 = New System.Windows.Forms.DateTimePicker
        Me.TextSound1 = New System.Windows.Forms.TextBox
        Me.LabelLevel2 = New System.Windows.Forms.Label
        Me.TimeChk2 = New System.Windows.Forms.DateTimePicker
        Me.TextSound2 = New System.Windows.Forms.TextBox
        Me.LabelLevel3 = New System.Windows.Forms.Label
        Me.TimeChk3 = New System.Windows.Forms.DateTimePicker
        Me.TextSound3 = New System.Windows.Forms.TextBox
        Me.LabelLevel4 = New System.Windows.Forms.Label
        Me.TimeChk4 = New System.Windows.Forms.DateTimePicker
        Me.TextSound4 = New System.Windows.Forms.TextBox
        Me.LabelSimekiri = New System.Windows.Forms.Label
        Me.TextSound5 = New System.Windows.Forms.TextBox
        Me.LabelNtpAddress = New System.Windows.Forms.Label
        Me.TextNtpAddress = New System.Windows.Forms.TextBox
        Me.LabelNtpPort = New System.Windows.Forms.Label
        Me.NumNtpPort = New System.Windows.Forms.NumericUpDown
        Me.LabelNtpHttp = New System.Windows.Forms.Label
        Me.TextNtpHttp = New System.Windows.Forms.TextBox
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        CType(Me.NumNtpPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CheckTopMost
        '
        Me.CheckTopMost.AutoSize = True
        Me.CheckTopMost.Location = New System.Drawing.Point(12, 12)
        Me.CheckTopMost.Name = "CheckTopMost"
        Me.CheckTopMost.TabIndex = 1
        Me.CheckTopMost.Text = "常に手前に表示"
        '
        'LabelTime
        '
        Me.LabelTime.AutoSize = True
        Me.LabelTime.Location = New System.Drawing.Point(100, 42)
        Me.LabelTime.Name = "LabelTime"
        Me.LabelTime.Text = "残り時間"
        '
        'LabelSound
        '
        Me.LabelSound.AutoSize = True
        Me.LabelSound.Location = New System.Drawing.Point(200, 42)
        Me.LabelSound.Name = "LabelSound"
        Me.LabelSound.Text = "音声ファイル (wav)"
        '
        'LabelLevel1
        '
        Me.LabelLevel1.AutoSize = True
        Me.LabelLevel1.Location = New System.Drawing.Point(12, 65)
        Me.LabelLevel1.Name = "LabelLevel1"
        Me.LabelLevel1.Text = "第1警告"
        '
        'TimeChk1
        '
        Me.TimeChk1.CustomFormat = "HH:mm:ss"
        Me.TimeChk1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TimeChk1.Location = New System.Drawing.Point(100, 62)
        Me.TimeChk1.Name = "TimeChk1"
        Me.TimeChk1.ShowUpDown = True
        Me.TimeChk1.Size = New System.Drawing.Size(90, 20)
        Me.TimeChk1.TabIndex = 2
        '
        'TextSound1
        '
        Me.TextSound1.Location = New System.Drawing.Point(200, 62)
        Me.TextSound1.Name = "TextSound1"
        Me.TextSound1.Size = New System.Drawing.Size(230, 20)
        Me.TextSound1.TabIndex = 3
        '
        'LabelLevel2
        '
        Me.LabelLevel2.AutoSize = True
        Me.LabelLevel2.Location = New System.Drawing.Point(12, 93)
        Me.LabelLevel2.Name = "LabelLevel2"
        Me.LabelLevel2.Text = "第2警告"
        '
        'TimeChk2
        '
        Me.TimeChk2.CustomFormat = "HH:mm:ss"
        Me.TimeChk2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TimeChk2.Location = New System.Drawing.Point(100, 90)
        Me.TimeChk2.Name = "TimeChk2"
        Me.TimeChk2.ShowUpDown = True
        Me.TimeChk2.Size = New System.Drawing.Size(90, 20)
        Me.TimeChk2.TabIndex = 4
        '
        'TextSound2
        '
        Me.TextSound2.Location = New System.Drawing.Point(200, 90)
        Me.TextSound2.Name = "TextSound2"
        Me.TextSound2.Size = New System.Drawing.Size(230, 20)
        Me.TextSound2.TabIndex = 5
        '
        'LabelLevel3
        '
        Me.LabelLevel3.AutoSize = True
        Me.LabelLevel3.Location = New System.Drawing.Point(12, 121)
        Me.LabelLevel3.Name = "LabelLevel3"
        Me.LabelLevel3.Text = "第3警告"
        '
        'TimeChk3
        '
        Me.TimeChk3.CustomFormat = "HH:mm:ss"
        Me.TimeChk3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TimeChk3.Location = New System.Drawing.Point(100, 118)
        Me.TimeChk3.Name = "TimeChk3"
        Me.TimeChk3.ShowUpDown = True
        Me.TimeChk3.Size = New System.Drawing.Size(90, 20)
        Me.TimeChk3.TabIndex = 6
        '
        'TextSound3
        '
        Me.TextSound3.Location = New System.Drawing.Point(200, 118)
        Me.TextSound3.Name = "TextSound3"
        Me.TextSound3.Size = New System.Drawing.Size(230, 20)
        Me.TextSound3.TabIndex = 7
        '
        'LabelLevel4
        '
        Me.LabelLevel4.AutoSize = True
        Me.LabelLevel4.Location = New System.Drawing.Point(12, 149)
        Me.LabelLevel4.Name = "LabelLevel4"
        Me.LabelLevel4.Text = "第4警告"
        '
        'TimeChk4
        '
        Me.TimeChk4.CustomFormat = "HH:mm:ss"
        Me.TimeChk4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TimeChk4.Location = New System.Drawing.Point(100, 146)
        Me.TimeChk4.Name = "TimeChk4"
        Me.TimeChk4.ShowUpDown = True
        Me.TimeChk4.Size = New System.Drawing.Size(90, 20)
        Me.TimeChk4.TabIndex = 8
        '
        'TextSound4
        '
        Me.TextSound4.Location = New System.Drawing.Point(200, 146)
        Me.TextSound4.Name = "TextSound4"
        Me.TextSound4.Size = New System.Drawing.Size(230, 20)
        Me.TextSound4.TabIndex = 9
        '
        'LabelSimekiri
        '
        Me.LabelSimekiri.AutoSize = True
        Me.LabelSimekiri.Location = New System.Drawing.Point(12, 177)
        Me.LabelSimekiri.Name = "LabelSimekiri"
        Me.LabelSimekiri.Text = "締切"
        '
        'TextSound5
        '
        Me.TextSound5.Location = New System.Drawing.Point(200, 174)
        Me.TextSound5.Name = "TextSound5"
        Me.TextSound5.Size = New System.Drawing.Size(230, 20)
        Me.TextSound5.TabIndex = 10
        '
        'LabelNtpAddress
        '
        Me.LabelNtpAddress.AutoSize = True
        Me.LabelNtpAddress.Location = New System.Drawing.Point(12, 213)
        Me.LabelNtpAddress.Name = "LabelNtpAddress"
        Me.LabelNtpAddress.Text = "NTPサーバー"
        '
        'TextNtpAddress
        '
        Me.TextNtpAddress.Location = New System.Drawing.Point(100, 210)
        Me.TextNtpAddress.Name = "TextNtpAddress"
        Me.TextNtpAddress.Size = New System.Drawing.Size(200, 20)
        Me.TextNtpAddress.TabIndex = 11
        '
        'LabelNtpPort
        '
        Me.LabelNtpPort.AutoSize = True
        Me.LabelNtpPort.Location = New System.Drawing.Point(310, 213)
        Me.LabelNtpPort.Name = "LabelNtpPort"
        Me.LabelNtpPort.Text = "ポート"
        '
        'NumNtpPort
        '
        Me.NumNtpPort.Location = New System.Drawing.Point(360, 210)
        Me.NumNtpPort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumNtpPort.Name = "NumNtpPort"
        Me.NumNtpPort.Size = New System.Drawing.Size(70, 20)
        Me.NumNtpPort.TabIndex = 12
        '
        'LabelNtpHttp
        '
        Me.LabelNtpHttp.AutoSize = True
        Me.LabelNtpHttp.Location = New System.Drawing.Point(12, 241)
        Me.LabelNtpHttp.Name = "LabelNtpHttp"
        Me.LabelNtpHttp.Text = "NTP (HTTP)"
        '
        'TextNtpHttp
        '
        Me.TextNtpHttp.Location = New System.Drawing.Point(100, 238)
        Me.TextNtpHttp.Name = "TextNtpHttp"
        Me.TextNtpHttp.Size = New System.Drawing.Size(330, 20)
        Me.TextNtpHttp.TabIndex = 13
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(264, 276)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(80, 25)
        Me.ButtonOK.TabIndex = 14
        Me.ButtonOK.Text = "OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(350, 276)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(80, 25)
        Me.ButtonCancel.TabIndex = 15
        Me.ButtonCancel.Text = "キャンセル"
        '
        'ConfigUI
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(444, 313)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.TextNtpHttp)
        Me.Controls.Add(Me.LabelNtpHttp)
        Me.Controls.Add(Me.NumNtpPort)
        Me.Controls.Add(Me.LabelNtpPort)
        Me.Controls.Add(Me.TextNtpAddress)
        Me.Controls.Add(Me.LabelNtpAddress)
        Me.Controls.Add(Me.TextSound5)
        Me.Controls.Add(Me.LabelSimekiri)
        Me.Controls.Add(Me.TextSound4)
        Me.Controls.Add(Me.TimeChk4)
        Me.Controls.Add(Me.LabelLevel4)
        Me.Controls.Add(Me.TextSound3)
        Me.Controls.Add(Me.TimeChk3)
        Me.Controls.Add(Me.LabelLevel3)
        Me.Controls.Add(Me.TextSound2)
        Me.Controls.Add(Me.TimeChk2)
        Me.Controls.Add(Me.LabelLevel2)
        Me.Controls.Add(Me.TextSound1)
        Me.Controls.Add(Me.TimeChk1)
        Me.Controls.Add(Me.LabelLevel1)
        Me.Controls.Add(Me.LabelSound)
        Me.Controls.Add(Me.LabelTime)
        Me.Controls.Add(Me.CheckTopMost)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConfigUI"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "設定"
        CType(Me.NumNtpPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckTopMost As System.Windows.Forms.CheckBox
    Friend WithEvents LabelTime As System.Windows.Forms.Label
    Friend WithEvents LabelSound As System.Windows.Forms.Label
    Friend WithEvents LabelLevel1 As System.Windows.Forms.Label
    Friend WithEvents TimeChk1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextSound1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelLevel2 As System.Windows.Forms.Label
    Friend WithEvents TimeChk2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextSound2 As System.Windows.Forms.TextBox
    Friend WithEvents LabelLevel3 As System.Windows.Forms.Label
    Friend WithEvents TimeChk3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextSound3 As System.Windows.Forms.TextBox
    Friend WithEvents LabelLevel4 As System.Windows.Forms.Label
    Friend WithEvents TimeChk4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextSound4 As System.Windows.Forms.TextBox
    Friend WithEvents LabelSimekiri As System.Windows.Forms.Label
    Friend WithEvents TextSound5 As System.Windows.Forms.TextBox
    Friend WithEvents LabelNtpAddress As System.Windows.Forms.Label
    Friend WithEvents TextNtpAddress As System.Windows.Forms.TextBox
    Friend WithEvents LabelNtpPort As System.Windows.Forms.Label
    Friend WithEvents NumNtpPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelNtpHttp As System.Windows.Forms.Label
    Friend WithEvents TextNtpHttp As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button

End Class
