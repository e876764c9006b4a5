' Stand-in for the record structures of the race-data SDK (outside code, not ours).
' Only what MainForm calls: Shift_JIS byte helpers and the two records it reads,
' cut out by byte position (counted from 1) as the data program writes them.
Public Module JVLink_Stluct

    ' RA, race detail (1272 bytes): 12-15 year, 16-19 MMdd, 20-21 course code,
    ' 26-27 race number, 874-877 start time HHmm.
    Public Structure JV_RA_RACE
        Public id As RACE_ID
        Public HassoTime As String

        Public Sub SetData(ByVal strBuf As String)
            Dim bBuf As Byte() = Str2Byte(strBuf)
            id.Year = MidB2S(bBuf, 12, 4)
            id.MonthDay = MidB2S(bBuf, 16, 4)
            id.JyoCD = MidB2S(bBuf, 20, 2)
            id.RaceNum = MidB2S(bBuf, 26, 2)
            HassoTime = MidB2S(bBuf, 874, 4)
        End Sub
    End Structure

    ' TC, start-time change (45 bytes): 36-39 the new start time HHmm.
    Public Structure JV_TC_INFO
        Public TCInfoAfter As HASSO_TIME

        Public Sub SetData(ByVal strBuf As String)
            Dim bBuf As Byte() = Str2Byte(strBuf)
            TCInfoAfter.Ji = MidB2S(bBuf, 36, 2)
            TCInfoAfter.Fun = MidB2S(bBuf, 38, 2)
        End Sub
    End Structure

    Public Structure RACE_ID
        Public Year As String
        Public MonthDay As String
        Public JyoCD As String
        Public RaceNum As String
    End Structure

    Public Structure HASSO_TIME
        Public Ji As String
        Public Fun As String
    End Structure

    Public Function Str2Byte(ByVal s As String) As Byte()
        Return System.Text.Encoding.GetEncoding("shift_jis").GetBytes(s)
    End Function

    ' The Shift_JIS string of lngLen bytes from byte lngStart, counted from 1.
    Public Function MidB2S(ByVal bBuf As Byte(), ByVal lngStart As Integer, ByVal lngLen As Integer) As String
        Return System.Text.Encoding.GetEncoding("shift_jis").GetString(bBuf, lngStart - 1, lngLen)
    End Function
End Module
