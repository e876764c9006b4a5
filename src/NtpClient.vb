Imports System.Net
Imports System.Net.Sockets

Public Class NtpClient
    Private Const DEFAULT_NTP As String = "ntp.nict.jp"
    Private Const DEFAULT_PORT As Integer = 123
    Private Const DEFAULT_NTP_HTTP As String = "http://ntp-b1.nict.go.jp/cgi-bin/ntp"

    Private _ntp_server_name As String
    Private _port_num As Integer
    Private _app_startup_path As String
    Private _ntp_http As String

    ' SetLocalTime関数
    <System.Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint:="SetLocalTime")> _
    Public Shared Function SetLocalTime(ByRef sysTime As SystemTime) As Boolean
    End Function

    Structure SystemTime
        Dim wYear As Short            ' 年
        Dim wMonth As Short           ' 月
        Dim wDayOfWeek As Short       ' 曜日 (0-6)
        Dim wDay As Short             ' 日
        Dim wHour As Short            ' 時
        Dim wMinute As Short          ' 分
        Dim wSecond As Short          ' 秒
        Dim wMiliseconds As Short     ' ミリ秒
    End Structure

    Sub New(ByVal spath As String, Optional ByVal s As String = DEFAULT_NTP, Optional ByVal port As Integer = DEFAULT_PORT, Optional ByVal ntp_http As String = DEFAULT_NTP_HTTP)
        SetNtpServer(spath, s, port, ntp_http)
    End Sub

    ''' <summary>
    ''' Overwrites all four settings at once, so any optional argument left out goes back to its
    ''' default rather than keeping the earlier value.
    ''' </summary>
    Public Function SetNtpServer(ByVal spath As String, Optional ByVal s As String = DEFAULT_NTP, Optional ByVal port As Integer = DEFAULT_PORT, Optional ByVal ntp_http As String = DEFAULT_NTP_HTTP)
        Me._ntp_server_name = s
        Me._port_num = port
        Me._app_startup_path = spath
        Me._ntp_http = ntp_http
    End Function

    Public Function GetNtpTime() As DateTime
        Dim sRequestByte(47) As Byte
        ' In Visual Basic the literal 011 is decimal eleven, not octal; it is the leading header
        ' byte of the 48-byte NTP request, and the other 47 bytes stay zero.
        sRequestByte(0) = 011

        Dim sHost As IPHostEntry
        Dim sIp As IPAddress
        Dim sEndPoint As IPEndPoint
        Dim nRecvByte(50) As Byte
        Dim nSendByte As Decimal
        Dim dttime As DateTime
        'ホスト情報の入手
        sHost = Dns.Resolve(_ntp_server_name)
        ' Only the first resolved address is used, and the socket below is IPv4-only, so that
        ' address must be IPv4 for Connect to succeed.
        sIp = sHost.AddressList(0)
        sEndPoint = New IPEndPoint(sIp, _port_num)

        'ソケットの作成
        Dim sock As Socket = New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
        ' A lost request or reply ends the wait with a SocketException, so SetNtpTime asks the
        ' HTTP page next.
        sock.ReceiveTimeout = 3000

        Try
            'ホスト名解決
            sock.Connect(sEndPoint)

            If (sock.Connected = False) Then
                ' DateTime.Parse("00:00:00") gives today's date at midnight, which SetNtpTime and
                ' GetNtpTimeHttp use as the failure value; comparisons match only while the date
                ' has not changed between calls.
                Return DateTime.Parse("00:00:00")
            End If

            'NTPサーバーへのデータ送信
            sock.Send(sRequestByte)
            ' The buffer holds 51 bytes, enough for the 48-byte reply; only bytes 40 to 43 are
            ' read afterwards.
            sock.Receive(nRecvByte)
        Finally
            'NTPサーバーへのソケット切断
            sock.Close()
        End Try
        '機能なし

        Dim sw As New System.IO.StreamWriter(_app_startup_path + "/temp.txt")
        sw.BaseStream.Seek(0, System.IO.SeekOrigin.End)
        sw.Close()

        '時刻計算
        nSendByte = CDec(nRecvByte(40)) * 16777216 + _
            CDec(nRecvByte(41)) * 65536 + _
            CDec(nRecvByte(42)) * 256 + CDec(nRecvByte(43))
        ' Bytes 40 to 43 form a big-endian count of whole seconds since 1900, and the fraction in
        ' bytes 44 to 47 is dropped; for example E8 00 00 00 gives 232 * 16777216 = 3892314112.
        dttime = CaclTime(nSendByte)


        Return dttime

    End Function

    Public Sub SetNtpTime()
        On Error Resume Next
        ' The failure sentinel stays when GetNtpTime throws, so the HTTP page is asked next.
        Dim dt As DateTime = DateTime.Parse("00:00:00")
        dt = GetNtpTime()
        ' The fallback order is UDP, then the HTTP page, then the current clock, so total failure
        ' sets the clock to its own time.
        If dt = DateTime.Parse("00:00:00") Then
            dt = GetNtpTimeHttp()
            If dt = DateTime.Parse("00:00:00") Then
                dt = Now
            End If
        End If

        SetNowDateTime(dt)
    End Sub

    Public Sub SetNowDateTime(ByVal dt As DateTime)
        ' wDayOfWeek is left at zero; dt is taken as local time, matching CaclTime's fixed
        ' nine-hour shift.
        Dim tim As New SystemTime
        With tim
            .wYear = dt.Year
            .wMonth = dt.Month
            .wDay = dt.Day
            .wHour = dt.Hour
            .wMinute = dt.Minute
            .wSecond = dt.Second
            .wMiliseconds = dt.Millisecond

        End With
        SetLocalTime(tim)
    End Sub


    ''' <summary>
    ''' Reads the page as Shift-JIS, removes line feeds and the two wrapper tags, and expects the
    ''' rest to be the seconds count since 1900; any exception leaves the midnight failure value.
    ''' </summary>
    Private Function GetNtpTimeHttp() As DateTime
        Dim dtRet As DateTime = DateTime.Parse("00:00:00")

        Try
            Dim req As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create(_ntp_http)
            Dim res As System.Net.HttpWebResponse = req.GetResponse()

            Dim ef As System.Text.Encoding
            ef = System.Text.Encoding.GetEncoding("shift-jis")
            Dim st As System.IO.Stream = res.GetResponseStream()
            Dim sr As New System.IO.StreamReader(st, ef)
            Dim html As String
            html = sr.ReadToEnd()
            res.Close()

            Dim tag0(16) As String

            tag0(0) = "<HTML><HEAD><TITLE>JST</TITLE></HEAD><BODY>"
            tag0(1) = "</BODY></HTML>"

            html = html.Replace(vbLf, "")

            Dim strs As String
            For i As Integer = 0 To UBound(tag0)
                If Not tag0(i) Is Nothing Then
                    ' Each tag is round-tripped through code page 932, the same encoding used to
                    ' read the page.
                    Dim b As Byte() = System.Text.Encoding.GetEncoding(932).GetBytes(tag0(i))
                    strs = System.Text.Encoding.GetEncoding(932).GetString(b)
                    html = html.Replace(strs, "") 'タグの除去
                End If
            Next
            ' The implicit String-to-Decimal conversion throws on any leftover text, which the
            ' Catch turns into the failure value.
            Dim ntpdec As Decimal = html
            Dim dt As DateTime = CaclTime(ntpdec)
            dtRet = dt
        Catch ex As Exception
        End Try

        Return dtRet

    End Function


    Private Function CaclTime(ByVal dec As Decimal) As DateTime
        Dim mok, wkmok, wkmin, buf As Decimal

        '1970/1/1 9:00-1900/1/1 9:00
        dec = dec - 2208988800D
        ' Example: 3892314112 - 2208988800 = 1683325312 gives 19482 days, 22 hours, 21 minutes and
        ' 52 seconds; Convert.ToInt64 rounds a fractional value before each integer division,
        ' while the remainders keep the fraction.
        mok = CDec(Convert.ToInt64(dec) \ (24 * 60 * 60))
        buf = Decimal.Remainder(dec, (24 * 60 * 60))
        wkmok = CDec(Convert.ToInt64(buf) \ (60 * 60))
        buf = Decimal.Remainder(buf, (60 * 60))
        wkmin = CDec(Convert.ToInt64(buf) \ 60)
        buf = Decimal.Remainder(buf, 60)

        Dim wkd As Date
        ' The day count is added to 1970-01-01, formatted, joined to the time with a full-width
        ' space and parsed back with CDate, so it relies on the current culture reading its own
        ' date format.
        wkd = CDate(CStr(DateAdd("d", mok, "1970/01/01")) & "　" & CStr(wkmok) & ":" & CStr(wkmin) & ":" & CStr(buf))
        ' A fixed nine hours is added whatever the machine's time zone, so 22:21:52 becomes
        ' 07:21:52 on the next day.
        wkd = DateAdd("h", 9, wkd)
        Return wkd
    End Function


End Class
