' Per-venue countdown state: up to twelve race entries, the index of the current race and a minute
' offset. The two check functions measure the time left from a given moment to a point derived
' from the current race's start time. Both set _race_flg when the index runs past the entries.
Imports System.Drawing.Drawing2D

'データソース用 BindStringクラス
Public Class BindString
    Private _str As String
    Public Property STR As String
        Get
            Return _str
        End Get

        Set(value As String)
            _str = value
        End Set
    End Property
End Class
'カウントダウン情報を持つクラス
Public Class MiddleFormat
    'レース情報の構造体
    Public Structure MIDDLE_RACE_INFO
        Dim YMD As DateTime 'データの抽出条件を満たす日付を保持
        Dim JyoCD As Integer
        Dim RaceNum As Integer
        Dim HassoTime As DateTime
        Dim HassoTimeBefore As DateTime
        Dim CheckFlg As Integer
    End Structure
    Public _simenum As Integer
    Public _jyotext As String
    Public _m_format(11) As MIDDLE_RACE_INFO
    Public _bind_hassotime(11) As BindString     'データソースに設定可能な発走時間として加工しておく
    Public _race_flg As Boolean
    Public _now_racenum As Integer
    Public _old_textlevel As Integer
    ''' <summary>
    ''' The race arrays start as zeroed structures and Nothing references until the caller fills
    ''' them.
    ''' </summary>
    Public Sub New(ByVal s As String, ByVal n As Integer)
        _jyotext = s
        _simenum = n
        _race_flg = False
        _old_textlevel = -1
    End Sub
    ''' <summary>
    ''' Gives the time from t to _simenum minutes before the start, e.g. start 10:30, _simenum 5, t
    ''' 10:20 gives 5 minutes. Index 12 or more, or a zeroed entry, sets _race_flg and returns zero.
    ''' </summary>
    Public Function CheckHassoTime2(ByVal t As DateTime) As TimeSpan
        If _now_racenum >= 12 Then
            _race_flg = True
            Return New TimeSpan(0)
        ElseIf _m_format(_now_racenum).RaceNum = 0 Then
            _race_flg = True
            Return New TimeSpan(0)
        Else
            Return _m_format(_now_racenum).HassoTime.AddMinutes(_simenum * -1).Subtract(t)
        End If
    End Function
    Public Function CheckHassoTime(ByVal t As DateTime) As TimeSpan
        If _now_racenum >= 12 Then
            _race_flg = True
            Return New TimeSpan(0)
        ElseIf _m_format(_now_racenum).RaceNum = 0 Then
            _race_flg = True
            Return New TimeSpan(0)
        Else
            ' Measures to two minutes after the start, e.g. start 10:30, t 10:29 gives 3 minutes,
            ' negative once that passes.
            Return _m_format(_now_racenum).HassoTime.AddMinutes(2.0).Subtract(t)
        End If
    End Function
    Public Sub RunWave(ByVal s As String)
        ' A missing file returns silently, and Background play returns at once without waiting for
        ' the sound.
        If Not My.Computer.FileSystem.FileExists(s) Then Exit Sub
        My.Computer.Audio.Play(s, AudioPlayMode.Background)
    End Sub
End Class
