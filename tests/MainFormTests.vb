' One test a job, through the form as the program runs it.
Public Class MainFormTests

    <Fact>
    Sub StartShowsTodaysCoursesAndTheirCurrentRace()
        ' The expected label is HHmm with a colon inserted after two characters, e.g. "1430"
        ' becomes "14:30".
        Dim second As String = Hm(20)
        ' Course 05 has a race ten minutes ago and one twenty minutes ahead, so 2R is current
        ' there; course 09's first race is forty minutes ahead, so it shows 1R.
        NewDay("05:" & Hm(-10) & "," & second, "06:" & Hm(30), "09:" & Hm(40))
        Dim f As MainForm = Start()
        Assert.Equal({"東京", "中山", "阪神"}, {Find(f, "JyoText1").Text, Find(f, "JyoText2").Text, Find(f, "JyoText3").Text})
        Assert.Equal(" 2R", Find(f, "JyoRaceNum1").Text)
        Assert.Equal(second.Insert(2, ":"), Find(f, "JyoHassoTime1").Text)
        Assert.Equal(" 1R", Find(f, "JyoRaceNum3").Text)
        f.Close()
    End Sub

    <Fact>
    Sub CountdownShowsTimeLeftToTheCloseInItsLevelsColour()
        ' Course 06 starts in one minute, so its close, a minute earlier, is already reached and
        ' shows 締切 in red.
        NewDay("05:" & Hm(5), "06:" & Hm(1))
        Dim f As MainForm = Start()
        ' Gives the running form over a second to draw the countdown before it is read.
        Pump(1200)
        ' The close is a minute before the start: about 3 to 4 minutes are left (2:59 at a second's edge).
        Assert.Matches("^[2-4]分[0-5][0-9]秒$", Find(f, "JyoSimekiri1").Text)
        Assert.Equal(Color.Yellow, Find(f, "JyoSimekiri1").BackColor)
        Assert.Equal("締切", Find(f, "JyoSimekiri2").Text)
        Assert.Equal(Color.Red, Find(f, "JyoSimekiri2").BackColor)
        f.Close()
    End Sub

    <Fact>
    Sub TimetableOpensWithPastRowsGreyAndTheCurrentOneBlue()
        NewDay("05:" & Hm(-40) & "," & Hm(-10) & "," & Hm(20) & "," & Hm(50))
        Dim f As MainForm = Start()
        ClickMenu(f, "タイムテーブルToolStripMenuItem")
        Assert.Equal(524, f.Height)
        Dim v As DataGridView = Find(f, "TimeTableView1")
        ' Races 40 and 10 minutes ago are grey, the one 20 minutes ahead is the current one in
        ' blue, and the one 50 minutes ahead stays white.
        Assert.Equal({Color.DimGray, Color.DimGray, Color.SkyBlue, Color.White},
                     {v(0, 0).Style.BackColor, v(0, 1).Style.BackColor, v(0, 2).Style.BackColor, v(0, 3).Style.BackColor})
        ClickMenu(f, "タイムテーブルToolStripMenuItem")
        ' Clicking the menu again shrinks the form back to its short height.
        Assert.Equal(184, f.Height)
        f.Close()
    End Sub

    <Fact>
    Sub StartTimeChangesTurnTheRaceRed()
        Dim root As String = NewDay("05:" & Hm(10) & "," & Hm(40), "06:" & Hm(15))
        Dim changed As String = Hm(25)
        ' Arguments are course, race number and new HHmm; this change is written before Start, so
        ' it must show as soon as the form opens.
        DataProgram("change", root, "05", "1", changed)
        Dim f As MainForm = Start()
        Assert.Equal(changed.Insert(2, ":"), Find(f, "JyoHassoTime1").Text)
        Assert.Equal(Color.Red, Find(f, "JyoHassoTime1").ForeColor)

        ' One written while the form runs.
        DataProgram("change", root, "06", "1", changed)
        ' The second change arrives while the form runs, so PumpUntil waits up to eight seconds
        ' for it.
        Assert.True(PumpUntil(Function() Find(f, "JyoHassoTime2").ForeColor = Color.Red))
        Assert.Equal(changed.Insert(2, ":"), Find(f, "JyoHassoTime2").Text)
        f.Close()
    End Sub

    <Fact>
    Sub ChangesArriveWhenTheDaysDataComeAfterTheStart()
        ' The form starts with no races, and the day's data are written after it is running.
        Dim root As String = NewDay()
        Dim f As MainForm = Start()
        DataProgram("races", root, "05:" & Hm(10) & "," & Hm(40))
        Assert.True(PumpUntil(Function() Find(f, "JyoText1").Text = "東京"))
        Dim changed As String = Hm(25)
        DataProgram("change", root, "05", "1", changed)
        Assert.True(PumpUntil(Function() Find(f, "JyoHassoTime1").ForeColor = Color.Red))
        Assert.Equal(changed.Insert(2, ":"), Find(f, "JyoHassoTime1").Text)

        ' The date changes (12 hours on, or 13 back where the zones end) while the new day's races
        ' are already there: they take the old day's place.
        Dim zone As String = Environment.GetEnvironmentVariable("TZ")
        Dim h As Integer = Date.UtcNow.Hour
        Try
            ' The Etc zone names use the POSIX sign, so the local date moves. For example, h=15
            ' gives Etc/GMT-9, UTC+9, local 00:xx the next day. h=4 gives Etc/GMT+5, UTC-5, local
            ' 23:xx the day before.
            Environment.SetEnvironmentVariable("TZ", If(h >= 10, "Etc/GMT-" & (24 - h), "Etc/GMT+" & (h + 1)))
            ' The child process inherits the changed TZ, so it writes the races under the shifted
            ' date.
            DataProgram("races", root, "09:1200")
            ' .NET caches the local zone; clearing it makes the form see the new TZ.
            TimeZoneInfo.ClearCachedData()
            Assert.True(PumpUntil(Function() Find(f, "JyoText1").Text = "阪神"))
        Finally
            ' TZ is restored even on failure, so later tests run in the original zone.
            Environment.SetEnvironmentVariable("TZ", zone)
            TimeZoneInfo.ClearCachedData()
        End Try
        f.Close()
    End Sub

    <Fact>
    Sub ClosingSavesTheSettingsThatTheNextStartReads()
        NewDay("05:" & Hm(10))
        Dim f As MainForm = Start()
        ' The config is deleted after start, so the file read below can only have been written on
        ' close.
        File.Delete(ConfigPath)
        f.Close()
        Dim saved As String = File.ReadAllText(ConfigPath)
        Assert.Contains("<NtpPort>12300</NtpPort>", saved)
        ' Only TopMost is flipped, to show that a new form applies the file in its constructor
        ' without being shown.
        File.WriteAllText(ConfigPath, saved.Replace("<TopMost>true</TopMost>", "<TopMost>false</TopMost>"))
        Dim g As New MainForm
        Assert.False(g.TopMost)
        g.Dispose()
    End Sub

    <Fact>
    Sub StartSyncsTheClockWithTheNtpServer()
        ' Removed first, so its presence after Start shows that start wrote it.
        File.Delete(Path.Combine(ExeDir, "temp.txt"))
        NewDay("05:" & Hm(10))
        Dim f As MainForm = Start()
        Assert.True(File.Exists(Path.Combine(ExeDir, "temp.txt")))
        f.Close()
    End Sub
End Class
