''' <summary>
''' Tests the settings dialog through the main form's menu. It edits the dialog's controls, clicks
''' OK, and checks both the saved config file and the running form's behaviour. It then checks that
''' Cancel leaves the file and TopMost as they were. OnDialog works because ShowDialog runs a modal
''' message loop that still fires the timer, so the action runs while the menu click is blocked.
''' </summary>
Public Class ConfigUITests

    ' Opens the dialog through 設定 as the program does, and acts on it once it shows: ShowDialog
    ' pumps this timer.
    Private Sub OnDialog(ByVal f As MainForm, ByVal act As Action(Of Form))
        ' Each tick looks for an open ConfigUI and exits to retry 200 ms later until the dialog
        ' has appeared.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim dlg As Form = Nothing
                               For Each d As Form In Application.OpenForms
                                   If TypeOf d Is ConfigUI Then dlg = d
                               Next
                               If dlg Is Nothing Then Exit Sub
                               ' The timer is stopped before acting so the action runs only once;
                               ' closing the dialog lets ClickMenu return.
                               t.Stop()
                               act(dlg)
                           End Sub
        t.Start()
        ClickMenu(f, "設定ToolStripMenuItem")
        t.Dispose()
    End Sub

    <Fact>
    Sub OkSavesTheSettingsThatTheFormUsesAndCancelKeepsThem()
        ' A single course whose only race starts ten minutes from now.
        NewDay("05:" & Hm(10))
        Dim f As MainForm = Start()
        OnDialog(f, Sub(d)
                        CType(Find(d, "CheckTopMost"), CheckBox).Checked = False
                        Find(d, "TextSound1").Text = "/tmp/bell.wav"
                        CType(Find(d, "TimeChk2"), DateTimePicker).Value = Date.Today.AddMinutes(3)
                        CType(Find(d, "ButtonOK"), Button).PerformClick()
                    End Sub)
        Dim saved As String = File.ReadAllText(ConfigPath)
        Assert.Contains("<TopMost>false</TopMost>", saved)
        Assert.Contains("<Sound1>/tmp/bell.wav</Sound1>", saved)
        ' Today plus three minutes is written with a time part of T00:03:00; the date part is not
        ' fixed.
        Assert.Matches("<ChkTime2>[^<]*T00:03:00", saved)
        Assert.False(f.TopMost)
        ' 2:30 left now falls within the second threshold (LightSalmon).
        Assert.Equal(2, CallPrivate(f, "TextColorLevel", 0, 2, 30))

        OnDialog(f, Sub(d)
                        CType(Find(d, "CheckTopMost"), CheckBox).Checked = True
                        CType(Find(d, "ButtonCancel"), Button).PerformClick()
                    End Sub)
        ' The file stays byte-identical and TopMost stays false, although the box was checked
        ' before Cancel.
        Assert.Equal(saved, File.ReadAllText(ConfigPath))
        Assert.False(f.TopMost)
        f.Close()
    End Sub
End Class
