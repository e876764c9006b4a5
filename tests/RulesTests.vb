' The rules that the countdown and the race list rest on.
Public Class RulesTests

    <Fact>
    Sub ColourLevelsAndTheirSoundsChangeAtEachThreshold()
        WriteConfig()
        Dim f As New MainForm
        Dim level = Function(m As Integer, s As Integer) CInt(CallPrivate(f, "TextColorLevel", 0, m, s))
        ' Thresholds 5:00, 2:00, 1:00 and 0:10 each belong to the level below them.
        Assert.Equal({4, 3, 3, 2, 2, 1, 1, 0},
                     {level(5, 1), level(5, 0), level(2, 1), level(2, 0), level(1, 1), level(1, 0), level(0, 11), level(0, 10)})
        ' 締切 until a minute past the close, then レース中; -999 clears a finished course.
        Assert.Equal({-1, -1, -2, -3}, {level(0, 0), level(0, -30), level(-1, -30), level(-999, -999)})
        ' Each level that sounds plays its own wav: the first warning Sound1 ... the close Sound5.
        Dim wave = Function(n As Integer) CStr(CallPrivate(f, "GetWaveByTextLevel", n))
        Assert.Equal({ExeDir & "/５分前.wav", ExeDir & "/２分前.wav", ExeDir & "/１分前.wav", ExeDir & "/１０秒前.wav", Nothing},
                     {wave(3), wave(2), wave(1), wave(0), wave(-1)})
        f.Dispose()
    End Sub

    <Fact>
    Sub ARaceStaysCurrentUntilTwoMinutesPastItsStartAndTheLastEndsTheDay()
        Dim justStarted As String = Hm(-1)
        NewDay("05:" & Hm(-10) & "," & justStarted & "," & Hm(20), "06:" & Hm(-30) & "," & Hm(-20))
        Dim f As MainForm = Start()
        Assert.Equal(" 2R", Find(f, "JyoRaceNum1").Text)
        Assert.Equal(justStarted.Insert(2, ":"), Find(f, "JyoHassoTime1").Text)
        Assert.Equal({"終了", "終了"}, {Find(f, "JyoRaceNum2").Text, Find(f, "JyoHassoTime2").Text})
        Pump(1200)
        Assert.Equal("終了", Find(f, "JyoSimekiri2").Text)
        f.Close()
    End Sub

    <Fact>
    Sub TheProcessCheckPassesOverProcessesThatEndWhileItWalksThem()
        WriteConfig()
        Dim f As New MainForm
        Dim busy As Process = Process.Start(New ProcessStartInfo("bash", "-c 'while :; do /bin/true; done'") With {.UseShellExecute = False})
        Dim t As Date = Now.AddSeconds(3)
        Try
            While Now < t
                Assert.False(CBool(CallPrivate(f, "ChkSonarProcess")))
            End While
        Finally
            busy.Kill()
        End Try
        f.Dispose()
    End Sub
End Class
