''' <summary>
''' Tests NtpClient against local servers. GetNtpTime must land within five seconds of UTC+9. When
''' the NTP port refuses or never answers, SetNtpTime must fall back to the HTTP address once and
''' still return within ten seconds. A last call with no HTTP listener left must not raise.
''' </summary>
Public Class NtpClientTests

    <Fact>
    Sub NtpTimeIsTheCurrentTimeInJapan()
        Dim ntp As New NtpClient(ExeDir, "127.0.0.1", 12300, "http://127.0.0.1:12380/cgi-bin/ntp")
        ' Japan has no daylight time, so UTC plus nine hours is its current time.
        Dim jst As Date = Date.UtcNow.AddHours(9)
        Assert.InRange(ntp.GetNtpTime(), jst.AddSeconds(-5), jst.AddSeconds(5))
    End Sub

    <Fact>
    Sub WithoutNtpTheHttpPageIsAskedAndWithoutEitherNoErrorIsRaised()
        Dim asked As Integer
        Using page As New Net.HttpListener, silent As New Net.Sockets.UdpClient(New Net.IPEndPoint(Net.IPAddress.Loopback, 12398))
            page.Prefixes.Add("http://127.0.0.1:12390/")
            page.Start()
            ' Nothing listens on 12399; 12398 takes the request and never answers.
            For Each port As Integer In {12399, 12398}
                ' The listener is re-armed on each pass so both fallbacks are counted; errors
                ' raised after the listener closes are swallowed.
                page.BeginGetContext(Sub(r)
                                         Try
                                             Dim asking As Net.HttpListenerContext = page.EndGetContext(r)
                                             asked += 1
                                             asking.Response.Close()
                                         Catch
                                         End Try
                                     End Sub, Nothing)
                Dim ntp As New NtpClient(ExeDir, "127.0.0.1", port, "http://127.0.0.1:12390/ntp")
                ' A call that still waits is ended, so that a failure doesn't hold the run.
                Dim sync As New Threading.Thread(AddressOf ntp.SetNtpTime)
                sync.Start()
                Dim returned As Boolean = sync.Join(10000)
                ' Join is bounded so a hung sync fails the assertion instead of blocking the run.
                If Not returned Then sync.Abort()
                Assert.True(returned)
            Next
        End Using
        ' One HTTP request for the refused port and one for the silent port.
        Assert.Equal(2, asked)
        Call New NtpClient(ExeDir, "127.0.0.1", 12399, "http://127.0.0.1:12390/ntp").SetNtpTime()
    End Sub
End Class
