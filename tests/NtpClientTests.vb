Public Class NtpClientTests

    <Fact>
    Sub NtpTimeIsTheCurrentTimeInJapan()
        Dim ntp As New NtpClient(ExeDir, "127.0.0.1", 12300, "http://127.0.0.1:12380/cgi-bin/ntp")
        Dim jst As Date = Date.UtcNow.AddHours(9)
        Assert.InRange(ntp.GetNtpTime(), jst.AddSeconds(-5), jst.AddSeconds(5))
    End Sub

    <Fact>
    Sub WithoutNtpTheHttpPageIsAskedAndWithoutEitherNoErrorIsRaised()
        Dim asked As Integer
        Using page As New Net.HttpListener
            page.Prefixes.Add("http://127.0.0.1:12390/")
            page.Start()
            page.BeginGetContext(Sub(r)
                                     Try
                                         page.EndGetContext(r).Response.Close()
                                         asked += 1
                                     Catch
                                     End Try
                                 End Sub, Nothing)
            ' Nothing listens on the NTP port.
            Call New NtpClient(ExeDir, "127.0.0.1", 12399, "http://127.0.0.1:12390/ntp").SetNtpTime()
        End Using
        Assert.Equal(1, asked)
        Call New NtpClient(ExeDir, "127.0.0.1", 12399, "http://127.0.0.1:12390/ntp").SetNtpTime()
    End Sub
End Class
