<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Drives the real form: a working folder written by the data stand-in, pumped messages.
Module Harness
    Public ReadOnly ExeDir As String = AppDomain.CurrentDomain.BaseDirectory
    Public ReadOnly ConfigPath As String = Path.Combine(ExeDir, "keibawatch.config")

    ' Runs stubs/data-program.sh with these arguments.
    Sub DataProgram(ByVal ParamArray args() As String)
        Dim p As Process = Process.Start(New ProcessStartInfo("bash", """" & Path.Combine(ExeDir, "stubs", "data-program.sh") & """ " & String.Join(" ", args)) With {.UseShellExecute = False})
        p.WaitForExit()
        Assert.Equal(0, p.ExitCode)
    End Sub

    ' A new working folder holding today's races (no SPEC: only sonar.ini).
    Function NewDay(ByVal ParamArray specs() As String) As String
        Dim root As String = Path.Combine(Path.GetTempPath(), "keibawatch-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(root)
        DataProgram("races", root, String.Join(" ", specs))
        Environment.CurrentDirectory = root
        Return root
    End Function

    ' HHmm of now plus some minutes, taken away from a minute's end so that it keeps its distance
    ' to now while the test runs.
    Function Hm(ByVal minutes As Double) As String
        While Now.Second > 55
            Threading.Thread.Sleep(200)
        End While
        Return Now.AddMinutes(minutes).ToString("HHmm")
    End Function

    ' keibawatch.config beside the exe: the defaults, with NTP on the stand-ins.
    Sub WriteConfig()
        File.WriteAllText(ConfigPath, File.ReadAllText(Path.Combine(ExeDir, "stubs", "keibawatch.config")).Replace("EXEDIR", ExeDir))
    End Sub

    Function Start() As MainForm
        WriteConfig()
        Dim f As New MainForm
        f.Show()
        Pump(300)
        Return f
    End Function

    Sub Pump(ByVal ms As Integer)
        Dim t As Date = Now.AddMilliseconds(ms)
        While Now < t
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    Function PumpUntil(ByVal done As Func(Of Boolean)) As Boolean
        Dim t As Date = Now.AddSeconds(8)
        While Now < t And Not done()
            Pump(50)
        End While
        Return done()
    End Function

    Function Find(ByVal f As Form, ByVal name As String) As Control
        Return f.Controls.Find(name, True)(0)
    End Function

    Sub ClickMenu(ByVal f As Form, ByVal name As String)
        CType(Find(f, "MenuStrip1"), MenuStrip).Items(name).PerformClick()
    End Sub

    ' A private member of the form, as the tests of its rules call it.
    Function CallPrivate(ByVal f As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return f.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, args)
    End Function
End Module
