' Shows a live countdown for the day's races at up to three venues, reading a race list and
' time-change files from a dated folder under UMA_PATH. The constructor loads the XML settings and
' hooks up FileSystemWatcher1. MainForm_Load then sets UMA_PATH from sonar.ini, reads today's
' RARace.dat into _jv_ra_race, groups it into MiddleFormat slots through InitJyoLabel, and applies
' any .tc files already present. Timer1 redraws the clock, countdown labels and colours, plays a
' sound when a venue's colour level changes, and polls SetFileSystemWatcher for today's folder.
' _level is the load state these paths share, and file events go through RunFileToBuffer, which
' either rebuilds every venue from RARace.dat or moves one race's time from a .tc file.
Option Explicit On

Imports System.IO
Imports System.Threading

Public Class MainForm
    ''' <summary>
    ''' Subfolder of UMA_PATH; each day's files are looked for in UMA_PATH + DAT_PATH + "/" +
    ''' yyyyMMdd.
    ''' </summary>
    Private Const DAT_PATH As String = "dat"
    ''' <summary>
    ''' Exact file name that RunFileToBuffer treats as the full race list (run level 2); any other
    ''' name is tested against TC instead.
    ''' </summary>
    Private Const RARace As String = "RARace.dat"
    ''' <summary>
    ''' Wildcard for the Like operator. RunFileToBuffer matches it against bare file names, and the
    ''' folder scans match it with a "*" + yyyyMMdd prefix against full paths.
    ''' </summary>
    Private Const TC As String = "*.tc"
    Private Const SIMENUM As Integer = 1  '締切後１分間はリストに残しておく
    ''' <summary>
    ''' Starts with a slash because it is appended directly to Application.StartupPath.
    ''' </summary>
    Private Const CONFIG_PATH = "/keibawatch.config"
    ''' <summary>
    ''' Folder holding sonar.ini, which LoadSonarIniFile reads to choose the drive for UMA_PATH.
    ''' </summary>
    Private Const SONAR_PATH = "C:/uma/sonar2/"

    ''' <summary>
    ''' Not a constant because LoadSonarIniFile rewrites its drive letter; every dated path is built
    ''' from it, so it must be set before LoadDataLabFile runs.
    ''' </summary>
    Private UMA_PATH As String = "c:/uma/"

    Private _ntp As NtpClient
    ''' <summary>
    ''' Shared, so every MainForm instance sees the same settings. LoadConfigDataFile replaces it,
    ''' the settings dialog receives it, and FormClosing writes it back to disk.
    ''' </summary>
    Private Shared _configData As New configData
    ''' <summary>
    ''' Its FileName is set in MainForm_Load before ConvJV2MiddleFormat asks it for venue names, so
    ''' the code table must be in place before any race data is loaded.
    ''' </summary>
    Private _conv As New clsCodeConv

    '２つのファイルから読み込んだデータはグローバル
    Private _jv_ra_race(128) As JVLink_Stluct.JV_RA_RACE
    Private _jv_ra_count As Integer

    ''' <summary>
    ''' Indices 0 to 3. ConvJV2MiddleFormat fills one slot per venue in file order, and slots 0, 1
    ''' and 2 are tied to the first, second and third label rows and timetable grids.
    ''' </summary>
    Private _middle_format(3) As MiddleFormat
    Private _jyolist(3) As ArrayList

    ''' <summary>
    ''' Set only in MainForm_Load; Timer1_Tick forces a race-number refresh whenever the clock reads
    ''' earlier than this.
    ''' </summary>
    Private old_now_time As Date

    Private mutexCheck As Mutex = Nothing

    ''' <summary>
    ''' Load state: 1 means today's folder or RARace.dat is missing, 2 means the folder exists but
    ''' the list is not yet read, and 3 means the list is loaded. SetFileSystemWatcher returns early
    ''' at 3.
    ''' </summary>
    Private _level As Integer

    ''' <summary>
    ''' Settings are loaded before the form is shown, so TopMost and the sound and threshold values
    ''' are ready for MainForm_Load and the first tick.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        LoadConfigDataFile()

        ' Added once here: LoadDataLabFile and the poll in SetFileSystemWatcher only set the folder.
        With FileSystemWatcher1
            .NotifyFilter = IO.NotifyFilters.FileName Or IO.NotifyFilters.LastWrite Or IO.NotifyFilters.LastAccess
            ' Raises the watcher's events on the form's thread, so the handlers can update labels
            ' and grids directly.
            .SynchronizingObject = Me
            ' Created and Changed share one handler that checks the change type. Renamed has its
            ' own handler because its arguments carry the new name in FullPath.
            AddHandler .Changed, AddressOf DoFileToBuffer
            AddHandler .Created, AddressOf DoFileToBuffer
            AddHandler .Renamed, AddressOf DoFileToBuffer_Renamed
        End With
    End Sub 'New

    '---------------------------------------------------------------------
    'タイムテーブル
    '---------------------------------------------------------------------
    Private Sub タイムテーブルToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles タイムテーブルToolStripMenuItem.Click
        ' Toggles between the tall 524-pixel layout, which shows the timetables, and the compact
        ' 184-pixel layout set at load.
        If Me.Height < 524 Then
            Me.Height = 524
        Else
            Me.Height = 184
        End If
        ' Recolours the rows so that past, next and changed races are marked when the grids come
        ' into view.
        UpdatRaceNum()

        ' Clearing the current cell removes the selection highlight, which would otherwise cover
        ' the row colours set by UpdatRaceNum.
        TimeTableView1.CurrentCell = Nothing
        TimeTableView2.CurrentCell = Nothing
        TimeTableView3.CurrentCell = Nothing
    End Sub

    '---------------------------------------------------------------------
    'LOAD
    '---------------------------------------------------------------------
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts in the compact layout; the timetable menu item enlarges it.
        Me.Height = 184

        '起動時のプロセス
        If Not Me.ChkSonarProcess Then
        End If

        ' Command holds the command-line text; CommandCheck compares it with a value built from
        ' today's date.
        If Not CommandCheck(Command) Then
        End If

        ' Must run before any dated path is built, because it replaces the drive of UMA_PATH; if
        ' it fails, the initial value stays.
        If Not LoadSonarIniFile() Then
        End If

        _conv.FileName = Application.StartupPath + "/CodeTable.csv"

        'NTPで時刻合わせ
        _ntp = New NtpClient(Application.StartupPath, _configData.NtpAddress, _configData.NtpPort, _configData.NtpHttp)
        _ntp.SetNtpTime()

        '入力データを整形して競馬場リストにうめる
        If LoadDataLabFile() Then
            'ラベルに表示
            InitJyoLabel()

            'レース残りタイムの更新
            UpdatRaceNum()

            old_now_time = Now

            Dim files As String()
            Dim fname As String

            '今日のデータを見つける
            Dim filePath As String = Date.Today.ToString("yyyyMMdd")
            filePath = DAT_PATH + "/" + filePath

            files = System.IO.Directory.GetFiles(UMA_PATH + filePath + "/")
            For Each fname In files
                ' fname is a full path that already contains the dated folder name, so the pattern
                ' "*" + date + "*.tc" matches each .tc file in the folder. These files are applied
                ' only after InitJyoLabel, because a time change needs the venue slots it built.
                If fname Like "*" + Date.Today.ToString("yyyyMMdd") + TC Then
                    RunFileToBuffer(fname)
                End If
            Next
            ' The watcher's Path was set by LoadDataLabFile; from here on, new or changed files
            ' arrive through DoFileToBuffer.
            FileSystemWatcher1.EnableRaisingEvents = True
        Else
            _level = 1
            SetFileSystemWatcher()
        End If

        'タイマースタート
        Timer1.Start()
    End Sub

    '---------------------------------------------------------------------
    'ラベルのクリア
    '---------------------------------------------------------------------
    Private Sub ClearJyoLabel()
        '競馬場リストラベルをクリアり
        JyoText1.Text = ""
        JyoRaceNum1.Text = ""
        JyoHassoTime1.Text = ""
        JyoSimekiri1.Text = ""

        JyoText2.Text = ""
        JyoRaceNum2.Text = ""
        JyoHassoTime2.Text = ""
        JyoSimekiri2.Text = ""

        JyoText3.Text = ""
        JyoRaceNum3.Text = ""
        JyoHassoTime3.Text = ""
        JyoSimekiri3.Text = ""

        ' Unbinding the grids leaves them empty until InitJyoLabel binds new lists.
        TimeTableView1.DataSource = Nothing
        TimeTableView2.DataSource = Nothing
        TimeTableView3.DataSource = Nothing
    End Sub

    '---------------------------------------------------------------------
    'ラベルの初期化
    '---------------------------------------------------------------------
    Private Sub InitJyoLabel()
        ' Rebuilds the venue slots from _jv_ra_race first, since every label and grid update below
        ' reads _middle_format.
        ConvJV2MiddleFormat()

        ' Clearing first leaves the rows blank for slots that hold no venue, because the
        ' UpdateJyoLabel methods skip Nothing slots.
        ClearJyoLabel()

        '画面を更新(始めは５分前)
        UpdateJyoLabel1()
        UpdateJyoLabel2()
        UpdateJyoLabel3()

        '表示するジョー名のセット
        TimeTableLabel1.Text = Me.JyoText1.Text
        TimeTableLabel2.Text = Me.JyoText2.Text
        TimeTableLabel3.Text = Me.JyoText3.Text

        If _middle_format(0) IsNot Nothing Then
            ' One row per race. UpdatRaceNum colours column 0 of row j for race index j, so the
            ' bound list must stay in race order.
            Me.TimeTableView1.DataSource = _middle_format(0)._bind_hassotime
            Me.TimeTableView1.RowHeadersVisible = False
            Me.TimeTableView1.ColumnHeadersVisible = False
            Me.TimeTableView1.CurrentCell = Nothing

        End If
        If _middle_format(1) IsNot Nothing Then
            Me.TimeTableView2.DataSource = _middle_format(1)._bind_hassotime
            Me.TimeTableView2.RowHeadersVisible = False
            Me.TimeTableView2.ColumnHeadersVisible = False
            Me.TimeTableView2.CurrentCell = Nothing

        End If
        If _middle_format(2) IsNot Nothing Then
            Me.TimeTableView3.DataSource = _middle_format(2)._bind_hassotime
            Me.TimeTableView3.RowHeadersVisible = False
            Me.TimeTableView3.ColumnHeadersVisible = False
            Me.TimeTableView3.CurrentCell = Nothing

        End If

        ' Marks the list as loaded, so SetFileSystemWatcher stops re-reading RARace.dat.
        _level = 3
    End Sub

#Region "このアプリケーションを改善するには、どうすればよいでしょうか。"
    '---------------------------------------------------------------------
    'ラベル１の更新
    '---------------------------------------------------------------------
    Private Sub UpdateJyoLabel1()
        ' Shows slot 0 in the first row of labels. _now_racenum is the 0-based index of the next
        ' race, set by UpdatRaceNum; if _race_flg is False and the index is 12 or more, the labels
        ' keep their previous text.
        If _middle_format(0) IsNot Nothing Then
            If Not _middle_format(0)._race_flg Then
                'レースが発走していない場合
                If _middle_format(0)._now_racenum < 12 Then
                    Me.JyoText1.Text = _middle_format(0)._jyotext

                    Me.JyoRaceNum1.Font = New Font("MS UI Gothic", 14, FontStyle.Bold)
                    ' Shown 1-based and right-aligned to two characters: index 2 gives " 3R" and
                    ' index 10 gives "11R".
                    Me.JyoRaceNum1.Text = String.Format("{0, 2}", (_middle_format(0)._now_racenum + 1).ToString) & "R"
                    Me.JyoHassoTime1.Text = _middle_format(0)._m_format(_middle_format(0)._now_racenum).HassoTime.ToString("HH:mm")
                    Me.JyoHassoTime1.Font = New Font("MS UI Gothic", 14, FontStyle.Bold)
                    Me.JyoHassoTime1.ForeColor = Color.Blue

                    ' HassoTimeBefore stays Nothing until RunFileToBuffer applies a .tc change to
                    ' that race, so red underlined text marks a changed time.
                    If _middle_format(0)._m_format(_middle_format(0)._now_racenum).HassoTimeBefore <> Nothing Then
                        Me.JyoHassoTime1.ForeColor = Color.Red
                        Me.JyoHassoTime1.Font = New Font("MS UI Gothic", 14, FontStyle.Underline Or FontStyle.Bold)
                    End If
                End If
            Else
                'レースが発走済みの場合は次のデータから表示する
                Me.JyoText1.Text = _middle_format(0)._jyotext
                ' Once the venue is finished, both fields show 終了 in a smaller font and no race
                ' number is shown.
                Me.JyoRaceNum1.Font = New Font("MS UI Gothic", 12, FontStyle.Bold)
                Me.JyoRaceNum1.Text = "終了"
                Me.JyoHassoTime1.Text = "終了"
                Me.JyoHassoTime1.ForeColor = Color.Blue

            End If
        End If
    End Sub

    '---------------------------------------------------------------------
    'ラベル２の更新
    '---------------------------------------------------------------------
    Private Sub UpdateJyoLabel2()
        ' Same logic as UpdateJyoLabel1, for slot 1, with orange as the normal time colour.
        If _middle_format(1) IsNot Nothing Then
            If Not _middle_format(1)._race_flg Then
                If _middle_format(1)._now_racenum < 12 Then
                    Me.JyoText2.Text = _middle_format(1)._jyotext

                    Me.JyoRaceNum2.Font = New Font("MS UI Gothic", 14, FontStyle.Bold)
                    Me.JyoRaceNum2.Text = String.Format("{0, 2}", (_middle_format(1)._now_racenum + 1).ToString) & "R"
                    Me.JyoHassoTime2.Text = _middle_format(1)._m_format(_middle_format(1)._now_racenum).HassoTime.ToString("HH:mm")
                    Me.JyoHassoTime2.Font = New Font("MS UI Gothic", 14, FontStyle.Bold)
                    Me.JyoHassoTime2.ForeColor = Color.FromArgb(255, 128, 0)

                    If _middle_format(1)._m_format(_middle_format(1)._now_racenum).HassoTimeBefore <> Nothing Then
                        Me.JyoHassoTime2.ForeColor = Color.Red
                        Me.JyoHassoTime2.Font = New Font("MS UI Gothic", 14, FontStyle.Underline Or FontStyle.Bold)
                    End If
                End If
            Else
                Me.JyoText2.Text = _middle_format(1)._jyotext
                Me.JyoRaceNum2.Font = New Font("MS UI Gothic", 12, FontStyle.Bold)
                Me.JyoRaceNum2.Text = "終了"

                Me.JyoHassoTime2.Text = "終了"
                Me.JyoHassoTime2.ForeColor = Color.FromArgb(255, 128, 0)

            End If
        End If
    End Sub

    '---------------------------------------------------------------------
    'ラベル３の更新
    '---------------------------------------------------------------------
    Private Sub UpdateJyoLabel3()
        ' Same logic, for slot 2: the normal time is fuchsia, while the finished state is green.
        If _middle_format(2) IsNot Nothing Then
            If Not _middle_format(2)._race_flg Then
                If _middle_format(2)._now_racenum < 12 Then
                    Me.JyoText3.Text = _middle_format(2)._jyotext

                    Me.JyoRaceNum3.Font = New Font("MS UI Gothic", 14, FontStyle.Bold)
                    Me.JyoRaceNum3.Text = String.Format("{0, 2}", (_middle_format(2)._now_racenum + 1).ToString) & "R"
                    Me.JyoHassoTime3.Text = _middle_format(2)._m_format(_middle_format(2)._now_racenum).HassoTime.ToString("HH:mm")
                    Me.JyoHassoTime3.Font = New Font("MS UI Gothic", 14, FontStyle.Bold)
                    Me.JyoHassoTime3.ForeColor = Color.Fuchsia

                    If _middle_format(2)._m_format(_middle_format(2)._now_racenum).HassoTimeBefore <> Nothing Then
                        Me.JyoHassoTime3.ForeColor = Color.Red
                        Me.JyoHassoTime3.Font = New Font("MS UI Gothic", 14, FontStyle.Underline Or FontStyle.Bold)
                    End If
                End If
            Else
                Me.JyoText3.Text = _middle_format(2)._jyotext
                Me.JyoRaceNum3.Font = New Font("MS UI Gothic", 12, FontStyle.Bold)
                Me.JyoRaceNum3.Text = "終了"
                Me.JyoHassoTime3.Text = "終了"
                Me.JyoHassoTime3.ForeColor = Color.Green
            End If
        End If
    End Sub
#End Region

    '---------------------------------------------------------------------
    '終了
    '---------------------------------------------------------------------
    Private Sub 終了ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了ToolStripMenuItem.Click
        ' Exiting raises FormClosing, which saves the settings.
        Application.Exit()
    End Sub

    '---------------------------------------------------------------------
    'レースバイバイタイムを求める
    '---------------------------------------------------------------------
    Private Sub UpdatRaceNum()
        ' Recomputes every slot from scratch: it resets the next-race index and finished flag,
        ' restyles the rows, then counts CheckHassoTime results to set the index. It runs after
        ' loading, after a time change, and from the timer when a race has passed or the clock
        ' went back.
        Dim res As TimeSpan
        Dim nowTime As Date = Date.Now
        Dim i, j As Integer
        Dim changeflg As Boolean
        For i = 0 To UBound(Me._middle_format)
            If Me._middle_format(i) IsNot Nothing Then
                ' Reset on each call, so a clock moved backwards or a changed time can move the
                ' index back as well as forward.
                Me._middle_format(i)._now_racenum = 0
                Me._middle_format(i)._race_flg = False
                ' Thirteen passes: for j 0 to 11 the twelve grid rows are restyled, and every
                ' pass, including j = 12, calls CheckHassoTime once more.
                For j = 0 To 12
                    If j < 12 Then
                        changeflg = False
                        If Me._middle_format(i)._m_format(j).HassoTimeBefore <> Nothing Then
                            changeflg = True
                        End If

                        'バックカラー
                        If i = 0 Then
                            Me.TimeTableView1.Item(0, j).Style.ForeColor = Color.Black

                            If changeflg Then
                                Me.TimeTableView1.Item(0, j).Style.ForeColor = Color.Red
                                Me.TimeTableView1.Item(0, j).Style.Font = New Font("MS UI Gothic", 11, FontStyle.Underline Or FontStyle.Bold)
                            End If
                            Me.TimeTableView1.Item(0, j).Style.BackColor = Color.White
                        ElseIf i = 1 Then
                            If changeflg Then
                                Me.TimeTableView2.Item(0, j).Style.ForeColor = Color.Red
                                Me.TimeTableView2.Item(0, j).Style.Font = New Font("MS UI Gothic", 11, FontStyle.Underline Or FontStyle.Bold)
                            End If
                            Me.TimeTableView2.Item(0, j).Style.BackColor = Color.White
                        ElseIf i = 2 Then
                            If changeflg Then
                                Me.TimeTableView3.Item(0, j).Style.ForeColor = Color.Red
                                Me.TimeTableView3.Item(0, j).Style.Font = New Font("MS UI Gothic", 11, FontStyle.Underline Or FontStyle.Bold)
                            End If
                            Me.TimeTableView3.Item(0, j).Style.BackColor = Color.White
                        End If
                    End If

                    ' No race index is passed. Each negative result adds one to _now_racenum, and
                    ' a result equal to Nothing, which for a TimeSpan is zero, marks the venue
                    ' finished.
                    res = Me._middle_format(i).CheckHassoTime(nowTime)
                    If res <> Nothing Then
                        '表示上は発走５分前であるが、ジャッジタイムは１０分後からである
                        '従って５分後をマイナスにすると、誤差が０～５分までばらつく
                        'その動作は見苦しいため、５分前で画面操作はしない

                        If res.Hours < 0 Or res.Minutes < 0 Or res.Seconds < 0 Then
                            _middle_format(i)._now_racenum += 1
                        End If
                    Else
                        '発走済みの場合
                        _middle_format(i)._race_flg = True
                    End If
                Next
            End If
        Next

        'バックカラー
        If _middle_format(0) IsNot Nothing Then
            ' Rows before the next race turn dark grey. With _now_racenum 3, rows 0, 1 and 2 are
            ' grey and row 3 turns sky blue below.
            For j = _middle_format(0)._now_racenum To 1 Step -1
                Me.TimeTableView1.Item(0, j - 1).Style.BackColor = Color.DimGray
            Next

            'レースが発走していない場合
            If Not _middle_format(0)._race_flg Then
                If _middle_format(0)._now_racenum < 12 Then
                    ' The next race is highlighted only while the venue is unfinished and the
                    ' index is still a valid row.
                    Me.TimeTableView1.Item(0, _middle_format(0)._now_racenum).Style.BackColor = Color.SkyBlue
                End If
            End If
        End If
        If _middle_format(1) IsNot Nothing Then
            For j = _middle_format(1)._now_racenum To 1 Step -1
                Me.TimeTableView2.Item(0, j - 1).Style.BackColor = Color.DimGray
            Next

            If Not _middle_format(1)._race_flg Then
                If _middle_format(1)._now_racenum < 12 Then
                    Me.TimeTableView2.Item(0, _middle_format(1)._now_racenum).Style.BackColor = Color.SkyBlue
                End If
            End If
        End If
        If _middle_format(2) IsNot Nothing Then
            For j = _middle_format(2)._now_racenum To 1 Step -1
                Me.TimeTableView3.Item(0, j - 1).Style.BackColor = Color.DimGray
            Next

            If Not _middle_format(2)._race_flg Then
                If _middle_format(2)._now_racenum < 12 Then
                    Me.TimeTableView3.Item(0, _middle_format(2)._now_racenum).Style.BackColor = Color.SkyBlue
                End If
            End If
        End If

        'ジョーラベルの更新
        UpdateJyoLabel1()
        UpdateJyoLabel2()
        UpdateJyoLabel3()
    End Sub


    '---------------------------------------------------------------------
    'タイマー１秒ごと
    '---------------------------------------------------------------------
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        '現在の時間の更新
        Me.NowDate.Text = Date.Today.ToString("yy/MM/dd")
        ' "ddd" gives the short day name of the current culture, so the weekend colours apply only
        ' when it yields 土 or 日.
        Dim Now_ddd As String = Date.Today.ToString("ddd")
        Dim Now_Color As Color = Color.Black
        If Now_ddd = "土" Then
            Now_Color = Color.DeepSkyBlue
        End If
        If Now_ddd = "日" Then
            Now_Color = Color.Red
        End If
        Me.NowDate2.Text = "(" & Now_ddd & ")"
        Me.NowDate2.ForeColor = Now_Color
        Me.NowTime.Text = Date.Now.ToString("H:mm:ss")

        ' Indexed by slot 0 to 2; Run(i) says whether slot i has data and gets a countdown label
        ' this tick.
        Dim fHour(3) As Integer
        Dim fMin(3) As Integer
        Dim fSec(3) As Integer
        Dim dispStr(3) As String
        Dim Run(3) As Boolean
        Dim changeflg As Boolean
        'table
        changeflg = False
        Dim i As Integer
        For i = 0 To 2
            Run(i) = False
            If Me._middle_format(i) IsNot Nothing Then
                Run(i) = True
                ' A result equal to Nothing, a zero TimeSpan, takes the Else branch below and
                ' shows the venue as finished.
                Dim ts As TimeSpan = Me._middle_format(i).CheckHassoTime2(Date.Now)
                If ts <> Nothing Then
                    ' Adding one second rounds the shown time up, since Seconds drops fractions.
                    ' With 00:00:09.5 left the label shows 10秒, and -00:00:00.5 becomes 0.5
                    ' seconds, which TextColorLevel treats as 締切.
                    ts = ts.Add(TimeSpan.Parse("00:00:01"))
                    fHour(i) = ts.Hours
                    fMin(i) = ts.Minutes
                    fSec(i) = ts.Seconds
                    ' With hours, the text starts "N時" and the 11-point font is used so it fits;
                    ' without hours the 14-point font is used.
                    If fHour(i) <> 0 Then
                        dispStr(i) = fHour(i).ToString & "時"
                        If i = 0 Then
                            Me.JyoSimekiri1.Font = New Font("MS UI Gothic", 11, FontStyle.Bold)
                        ElseIf i = 1 Then
                            Me.JyoSimekiri2.Font = New Font("MS UI Gothic", 11, FontStyle.Bold)

                        ElseIf i = 2 Then
                            Me.JyoSimekiri3.Font = New Font("MS UI Gothic", 11, FontStyle.Bold)
                        End If
                    Else
                        If i = 0 Then
                            Me.JyoSimekiri1.Font = New Font("MS UI Gothic", 14, FontStyle.Bold)
                        ElseIf i = 1 Then
                            Me.JyoSimekiri2.Font = New Font("MS UI Gothic", 14, FontStyle.Bold)

                        ElseIf i = 2 Then
                            Me.JyoSimekiri3.Font = New Font("MS UI Gothic", 14, FontStyle.Bold)
                        End If
                    End If
                    ' Zero minutes are left out and seconds are padded to two digits: 0 h 2 m 7 s
                    ' gives "2分07秒", and 1 h 0 m 5 s gives "1時05秒".
                    If fMin(i) <> 0 Then
                        dispStr(i) += fMin(i).ToString & "分"
                    End If
                    dispStr(i) += String.Format("{0:00}", fSec(i)) & "秒"
                    Dim fCheck As Integer = TextColorLevel(fHour(i), fMin(i), fSec(i))

                    ' Negative levels replace the countdown text: -1 shows 締切 and -2 shows レース中.
                    ' Level -3 cannot come from a real span here, because Minutes never reaches
                    ' -999.
                    If fCheck < 0 Then
                        If fCheck = -1 Then
                            dispStr(i) = "締切"
                        Else
                            dispStr(i) = "レース中"
                        End If
                    End If

                    ' Three minutes past zero, the race numbers are recomputed. For example,
                    ' -00:03:10 plus one second is -00:03:09, whose Minutes is -3.
                    If fMin(i) <= -3 Then
                        changeflg = True
                    End If

                Else
                    ' -999 in both minutes and seconds is the marker that TextColorLevel turns
                    ' into level -3, which greys the label. Because changeflg is set, UpdatRaceNum
                    ' runs on every tick while a venue is finished.
                    fMin(i) = -999
                    fSec(i) = -999
                    dispStr(i) = "終了"
                    Run(i) = True
                    changeflg = True
                End If
            End If
        Next

        Dim old_level As Integer
        Dim new_level As Integer

        ' The level is stored per slot in _old_textlevel, so a sound plays only on the tick where
        ' a venue crosses into a new level, not on every tick within it.
        If Run(0) Then
            old_level = Me._middle_format(0)._old_textlevel
            new_level = SetForeAndBackColor(JyoSimekiri1, fHour(0), fMin(0), fSec(0), dispStr(0))
            If new_level <> old_level Then
                Me._middle_format(0)._old_textlevel = new_level
                ' GetWaveByTextLevel has no case for -3, -2 or 4, so changes to those levels pass
                ' Nothing to RunWave.
                Me._middle_format(0).RunWave(GetWaveByTextLevel(new_level))
            End If
        End If
        If Run(1) Then
            old_level = Me._middle_format(1)._old_textlevel
            new_level = SetForeAndBackColor(JyoSimekiri2, fHour(1), fMin(1), fSec(1), dispStr(1))
            If new_level <> old_level Then
                Me._middle_format(1)._old_textlevel = new_level
                Me._middle_format(1).RunWave(GetWaveByTextLevel(new_level))
            End If
        End If
        If Run(2) Then
            old_level = Me._middle_format(2)._old_textlevel
            new_level = SetForeAndBackColor(JyoSimekiri3, fHour(2), fMin(2), fSec(2), dispStr(2))
            If new_level <> old_level Then
                Me._middle_format(2)._old_textlevel = new_level
                Me._middle_format(2).RunWave(GetWaveByTextLevel(new_level))
            End If
        End If

        'レースＮＯの更新
        If old_now_time > Now Then
            changeflg = True
        End If

        If changeflg Then
            UpdatRaceNum()
        End If

        If Not Me.ChkSonarProcess Then
        End If

        ' This runs every tick to poll for today's folder. It returns early once RARace.dat is
        ' loaded for today and _level is 3.
        SetFileSystemWatcher()

    End Sub

    ''' <summary>
    ''' Colours the label by level, sets its text and returns the level. The return type is
    ''' undeclared, so the Integer comes back as an Object and is converted when assigned to
    ''' new_level. Levels -1 and 0 share the same red.
    ''' </summary>
    Private Function SetForeAndBackColor(ByRef l As Label, ByVal ho As Integer, ByVal mi As Integer, ByVal se As Integer, ByVal dispText As String)
        Select Case TextColorLevel(ho, mi, se)
            Case -3
                l.BackColor = Color.FromArgb(239, 239, 239)
                l.ForeColor = Color.Black
            Case -2
                l.BackColor = Color.GreenYellow
                l.ForeColor = Color.Black
            Case -1
                l.BackColor = Color.Red
                l.ForeColor = Color.White
            Case 0
                l.BackColor = Color.Red
                l.ForeColor = Color.White
            Case 1
                l.BackColor = Color.Orange
                l.ForeColor = Color.White
            Case 2
                l.BackColor = Color.LightSalmon
                l.ForeColor = Color.Black
            Case 3
                l.BackColor = Color.Yellow
                l.ForeColor = Color.Black
            Case 4
                l.BackColor = Color.SkyBlue
                l.ForeColor = Color.Black
        End Select



        l.Text = dispText

        'テキストの表示位置
        l.TextAlign = ContentAlignment.MiddleRight
        ' Countdown digits are right-aligned, while the word states 締切, レース中 and 終了 are centred.
        If TextColorLevel(ho, mi, se) < 0 Then
            l.TextAlign = ContentAlignment.MiddleCenter
        End If
        SetForeAndBackColor = TextColorLevel(ho, mi, se)
    End Function
    '---------------------------------------------------------------------
    '現在の時間のテキストカラーレベル
    '---------------------------------------------------------------------
    Private Function TextColorLevel(ByVal ho As Integer, ByVal mi As Integer, ByVal se As Integer) As Integer
        '-3: 表示クリア
        '-2: レース中
        '-1: 締切
        '0: ChkTime4以内
        '1: ChkTime3以内
        '2: ChkTime2以内
        '3: ChkTime1以内
        '4: それより前
        If mi = -999 And se = -999 Then
            ' -999 in both fields is the finished marker set in Timer1_Tick.
            TextColorLevel = -3
        Else
            Dim dt As Date
            Dim flg As Boolean = False
            ' Any positive minutes or seconds means time is left. The parts are parsed into a time
            ' of day, and each ChkTime setting is rebuilt the same way from its hour, minute and
            ' second, so only clock parts are compared.
            If mi > 0 Or se > 0 Then
                dt = Date.Parse(ho.ToString & ":" & mi.ToString & ":" & se.ToString)
                flg = True
            End If
            If Not flg Then
                ' With no time left, minute 0 means the first minute past zero, giving level -1;
                ' from minute -1 on, the level is -2. For example, -00:00:20 gives -1 and
                ' -00:01:05 gives -2.
                If mi > -1 Then
                    TextColorLevel = -1
                Else
                    TextColorLevel = -2
                End If
            Else
                TextColorLevel = 4
                ' Thresholds are tried from the smallest: ChkTime4, then 3, 2 and 1, so they must
                ' ascend in that order for every level to be reachable. With the defaults, 1 min
                ' 30 s left is above ChkTime3 (1:00) and within ChkTime2 (2:00), giving level 2;
                ' anything beyond ChkTime1 keeps level 4.
                Dim chk As Date = Date.Parse(_configData.ChkTime4.Hour.ToString & ":" & _
                                           _configData.ChkTime4.Minute.ToString & ":" & _
                                           _configData.ChkTime4.Second.ToString)
                If dt <= chk Then
                    TextColorLevel = 0
                Else
                    chk = Date.Parse(_configData.ChkTime3.Hour.ToString & ":" & _
                    _configData.ChkTime3.Minute.ToString & ":" & _
                    _configData.ChkTime3.Second.ToString)
                    If dt <= chk Then
                        TextColorLevel = 1
                    Else
                        chk = Date.Parse(_configData.ChkTime2.Hour.ToString & ":" & _
                        _configData.ChkTime2.Minute.ToString & ":" & _
                        _configData.ChkTime2.Second.ToString)
                        If dt <= chk Then
                            TextColorLevel = 2
                        Else
                            chk = Date.Parse(_configData.ChkTime1.Hour.ToString & ":" & _
                            _configData.ChkTime1.Minute.ToString & ":" & _
                            _configData.ChkTime1.Second.ToString)
                            If dt <= chk Then
                                TextColorLevel = 3
                            End If
                        End If
                    End If
                End If
            End If
        End If


    End Function

    '---------------------------------------------------------------------
    'マシン終了時にリソースを開放
    '---------------------------------------------------------------------
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An error in the closing steps is shown in a message box and execution resumes at
        ' ReturnExit, so the settings are still written.
        On Error GoTo ErrExit
        _ntp = Nothing
        _conv = Nothing
ReturnExit:
        'コンフィグへ書き込み
        SaveConfigDataFile(_configData)
        If mutexCheck IsNot Nothing Then
            mutexCheck.Close()
        End If
        Exit Sub
ErrExit:
        MsgBox(Err.Description)
        Resume ReturnExit

    End Sub

    '---------------------------------------------------------------------
    '当日のデータを入力リストに読み込む
    '---------------------------------------------------------------------
    Private Function LoadDataLabFile() As Boolean
        ' Reads today's RARace.dat and returns True only when the file could be opened.
        LoadDataLabFile = False

        '今日のデータを見つける
        Dim filePath As String = Date.Today.ToString("yyyyMMdd")
        filePath = DAT_PATH + "/" + filePath

        'ファイルにシェアード属性がつくため、読み取り足りず、取得するのを一定時間待つようにする
        Dim i As Integer
        Dim t_file As Stream = Nothing
        Dim max_loopcount As Integer = 10
        ' Up to ten attempts 100 ms apart, about one second in all, because the file may still be
        ' held open by its writer. If every attempt fails, t_file stays Nothing.
        For i = 0 To max_loopcount - 1
            Try
                t_file = System.IO.File.Open(UMA_PATH + filePath + "/" + RARace, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read)
                If t_file IsNot Nothing Then
                    Exit For
                End If
            Catch ex As Exception
                Thread.Sleep(100)
            End Try
        Next

        If t_file IsNot Nothing Then
            Dim rdr As New StreamReader(t_file, System.Text.Encoding.GetEncoding("shift_jis"))
            Dim s As String
            Dim j As Integer

            j = 0
            While Not rdr.EndOfStream
                s = rdr.ReadLine
                ' ReadLine removes the line break, so CRLF is appended before each record is
                ' passed to SetData.
                s += vbCrLf
                _jv_ra_race(j).SetData(s)
                j += 1
            End While
            _jv_ra_count = j

            rdr.Close()
            rdr = Nothing

            t_file.Close()
            t_file = Nothing

            ' Pointing the watcher at today's folder lets new .tc and RARace.dat files arrive
            ' through the event handlers.
            With FileSystemWatcher1
                .Path = UMA_PATH + filePath
            End With

            ' Level 3 lets SetFileSystemWatcher skip re-reading the list on later ticks.
            _level = 3
            LoadDataLabFile = True
        Else
            _level = 1
            SetFileSystemWatcher()
            Exit Function
        End If
    End Function

    '---------------------------------------------------------------------
    'ファイル作成に関する開始時間をチェックする場合の処理
    '---------------------------------------------------------------------
    Private Sub DoDirectory_Renamed(ByVal source As Object, ByVal e As System.IO.RenamedEventArgs)
        SetFileSystemWatcher()

    End Sub
    Private Sub DoDirectory(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs)
        SetFileSystemWatcher()
    End Sub

    '---------------------------------------------------------------------
    'ファイル作成に関する開始時間をチェックする
    '---------------------------------------------------------------------
    Private Sub SetFileSystemWatcher()

        Dim fname As String
        Dim filePath As String

        '今日のデータを見つける
        filePath = Date.Today.ToString("yyyyMMdd")
        filePath = DAT_PATH + "/" + filePath

        If System.IO.Directory.Exists(UMA_PATH + filePath) Then
            ' While the watched folder exists the level is only raised, so a loaded state of 3 is
            ' kept. A new day's folder starts again from 2, so that its RARace.dat is read.
            If _level < 2 Or FileSystemWatcher1.Path <> UMA_PATH + filePath Then
                _level = 2
            End If
        Else
            _level = 1
        End If

        ' Nothing dated exists yet, so the labels and grids are emptied on every poll until the
        ' folder appears.
        If _level = 1 Then
            'ファイルが見つからない場合
            ClearJyoLabel()

        ElseIf System.IO.File.Exists(UMA_PATH + filePath + "/" + RARace) Then
            ' A list already loaded for the folder being watched is left alone; only a new day's
            ' folder or a missing list leads to a reload.
            If _level >= 3 Then
                'すでに読み込み済みの場合は何もしない
                Exit Sub
            End If

            'RARACEのファイルが作成されていたら読み込んで終了
            FileSystemWatcher1.Path = UMA_PATH + filePath
            ' RunFileToBuffer reads the list, rebuilds the venues, enables events and sets _level
            ' to 3, so later ticks stop at the check above.
            RunFileToBuffer(UMA_PATH + filePath + "/" + RARace)

            'TC_ ファイルがあれば書き込んでおく
            Dim files As String()
            ' Time changes are applied only after the list, because they are matched against the
            ' venue slots it creates.
            files = System.IO.Directory.GetFiles(UMA_PATH + filePath + "/")
            For Each fname In files
                If fname Like "*" + Date.Today.ToString("yyyyMMdd") + TC Then
                    RunFileToBuffer(fname)
                End If
            Next

        Else
            ' The folder exists but the list does not. Dropping to level 1 lets the next tick
            ' raise the level to 2 and look again.
            ClearJyoLabel()
            _level = 1
        End If

    End Sub

    ''' <summary>
    ''' RenamedEventArgs.FullPath holds the new name, so a file renamed to RARace.dat or to a .tc
    ''' name is read like a new one.
    ''' </summary>
    Private Sub DoFileToBuffer_Renamed(ByVal source As Object, ByVal e As System.IO.RenamedEventArgs)
        RunFileToBuffer(e.FullPath)
    End Sub

    Private Sub DoFileToBuffer(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs)
        ' Only Created and Changed events are hooked to this handler, and both are read.
        If Not ((e.ChangeType = System.IO.WatcherChangeTypes.Created) Or
                (e.ChangeType = System.IO.WatcherChangeTypes.Changed)) Then
            Exit Sub
        End If

        RunFileToBuffer(e.FullPath)
    End Sub

    ''' <summary>
    ''' Reads one file chosen by its name: a .tc file moves one race's time, and RARace.dat rebuilds
    ''' every venue. Other names are ignored, and either kind of file ends with UpdatRaceNum.
    ''' </summary>
    Private Sub RunFileToBuffer(ByVal p As String)
        Dim rdr As StreamReader
        Dim myline As String
        Dim i As Integer
        Dim tcInfo As JVLink_Stluct.JV_TC_INFO

        Dim runlevel As Integer = 0
        ' Only the file name is matched, so the folder does not affect the choice; RARace.dat is
        ' checked second and does not match "*.tc".
        If Path.GetFileName(p) Like TC Then
            runlevel = 1
        ElseIf Path.GetFileName(p) = RARace Then
            runlevel = 2
        End If

        If runlevel <= 0 Then
            'まだファイルが出ていない
        Else
            ''ファイルが作成されていたら読み込み
            Dim t_file As Stream = Nothing
            Dim max_loopcount As Integer = 10
            ' Same retry as LoadDataLabFile. If every attempt fails, nothing is read and the
            ' display stays as it was.
            For i = 0 To max_loopcount - 1
                Try
                    t_file = System.IO.File.Open(p, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read)
                    If t_file IsNot Nothing Then
                        Exit For
                    End If
                Catch ex As Exception
                    Thread.Sleep(100)
                End Try
            Next
            If t_file IsNot Nothing Then
                rdr = New StreamReader(t_file, System.Text.Encoding.GetEncoding("shift_jis"))

                i = 0
                While Not rdr.EndOfStream

                    '加工してからバインドする
                    myline = rdr.ReadLine
                    myline += vbCrLf

                    ' tcInfo is overwritten on each line, so the last line of a .tc file supplies
                    ' the time applied below.
                    If runlevel = 1 Then
                        tcInfo.SetData(myline)
                    ElseIf runlevel = 2 Then
                        Me._jv_ra_race(i).SetData(myline)
                        i += 1
                    End If
                End While


                rdr.Close()
                rdr = Nothing

                t_file.Close()
                t_file = Nothing

                If runlevel = 1 Then
                    For i = 0 To 2
                        Try
                            ' The name is read by position: characters 0–1 must equal the slot's
                            ' venue text; 2–5, 6–7 and 8–9 must match the year, month and day of
                            ' its first race; and 11–12 give the race number. Character 10 is not
                            ' read. A Nothing slot, a short name or a bad number throws, and that
                            ' slot is skipped.
                            If _middle_format(i)._jyotext = Path.GetFileName(p).Substring(0, 2) AndAlso _
                                (_middle_format(i)._m_format(0).HassoTime.Year = Long.Parse(Path.GetFileName(p).Substring(2, 4)) And _
                                _middle_format(i)._m_format(0).HassoTime.Month = Long.Parse(Path.GetFileName(p).Substring(6, 2)) And _
                                _middle_format(i)._m_format(0).HassoTime.Day = Long.Parse(Path.GetFileName(p).Substring(8, 2))) Then

                                ' Race numbers in the name are 1-based, so "07" gives index 6 in
                                ' _m_format and in the grid list.
                                Dim j As Integer = Integer.Parse(Path.GetFileName(p).Substring(11, 2)) - 1
                                _middle_format(i)._m_format(j).HassoTimeBefore = _middle_format(i)._m_format(j).HassoTime
                                ' The old time is kept in HassoTimeBefore, which makes the labels
                                ' and rows show this race in red. The new time keeps the race's
                                ' date, takes its hour and minute from tcInfo.TCInfoAfter, and has
                                ' zero seconds.
                                _middle_format(i)._m_format(j).HassoTime = CDate(Format(_middle_format(i)._m_format(j).YMD, "yyyy/MM/dd") & " " & tcInfo.TCInfoAfter.Ji & ":" & tcInfo.TCInfoAfter.Fun & ":00")
                                _middle_format(i)._bind_hassotime(j).STR = tcInfo.TCInfoAfter.Ji & ":" & tcInfo.TCInfoAfter.Fun

                            End If
                        Catch ex As Exception

                        End Try
                    Next
                ElseIf runlevel = 2 Then
                    '個数を保存
                    _jv_ra_count = i

                    '競馬場リストに振り分ける
                    InitJyoLabel()
                    Me.FileSystemWatcher1.EnableRaisingEvents = True

                    _level = 3

                End If

                ' Recolours rows and labels after either kind of file, so the change shows at
                ' once.
                UpdatRaceNum()
            End If

        End If
    End Sub

    '---------------------------------------------------------------------
    'JOUBA DATA TO JOUBA TABLE
    '---------------------------------------------------------------------
    Private Function ConvJV2MiddleFormat()
        ' Groups records into slots by venue code. A new slot starts each time the code differs
        ' from the previous record's, and the race index j restarts at 0, so the records of one
        ' venue must be consecutive.
        Dim i, j As Integer
        Dim char_jyo As String
        Dim jyo_num As Integer
        ' The Integer -1 is stored as the string "-1", which the first record's code is compared
        ' against.
        char_jyo = (-1)
        jyo_num = -1

        For i = 0 To _jv_ra_count - 1
            If char_jyo <> _jv_ra_race(i).id.JyoCD Then
                jyo_num = jyo_num + 1
                j = 0
                ' The slot is created with the venue name that _conv looks up for this code, and
                ' with SIMENUM.
                _middle_format(jyo_num) = New MiddleFormat(_conv.GetCodeName("2001", _jv_ra_race(i).id.JyoCD, 3), SIMENUM)
                char_jyo = _jv_ra_race(i).id.JyoCD
            End If

            ' Builds "yyyy/MM/dd" from the record's year and its four-character MonthDay, which is
            ' split into month and day.
            Dim s As String = _jv_ra_race(i).id.Year + "/" + _jv_ra_race(i).id.MonthDay.Substring(0, 2) + "/" + _jv_ra_race(i).id.MonthDay.Substring(2, 2)
            _middle_format(jyo_num)._m_format(j).YMD = DateTime.Parse(s)
            _middle_format(jyo_num)._m_format(j).JyoCD = Integer.Parse(_jv_ra_race(i).id.JyoCD)
            _middle_format(jyo_num)._m_format(j).RaceNum = Integer.Parse(_jv_ra_race(i).id.RaceNum)

            ' HassoTime holds four characters, hhmm: "1525" gives 15:25:00 on the race date and
            ' "15:25" in the grid.
            _middle_format(jyo_num)._m_format(j).HassoTime = DateTime.Parse(s + " " + _jv_ra_race(i).HassoTime.Substring(0, 2) + ":" + _jv_ra_race(i).HassoTime.Substring(2, 2) + ":00")

            _middle_format(jyo_num)._bind_hassotime(j) = New BindString
            _middle_format(jyo_num)._bind_hassotime(j).STR = _jv_ra_race(i).HassoTime.Substring(0, 2) + ":" + _jv_ra_race(i).HassoTime.Substring(2, 2)

            j = j + 1

        Next i
    End Function

    '---------------------------------------------------------------------
    'SONARのSONAR.INIファイルの読み込み
    '---------------------------------------------------------------------
    Private Function LoadSonarIniFile() As Boolean
        ' Reads only the first line of sonar.ini. If the file cannot be opened, it shows an error
        ' box, returns False, and UMA_PATH keeps its initial value.
        LoadSonarIniFile = False

        'ファイルにシェアード属性がつくため、読み取り足りず、取得するのを一定時間待つようにする
        Dim i As Integer
        Dim t_file As Stream = Nothing
        Dim max_loopcount As Integer = 10
        For i = 0 To max_loopcount - 1
            Try
                t_file = System.IO.File.Open(SONAR_PATH + "sonar.ini", System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read)
                If t_file IsNot Nothing Then
                    Exit For
                End If
            Catch ex As Exception
                Thread.Sleep(100)
            End Try
        Next

        If t_file IsNot Nothing Then
            Dim rdr As New StreamReader(t_file, System.Text.Encoding.GetEncoding("shift_jis"))
            Dim s As String

            i = 0
            s = rdr.ReadLine
            ' The second character of the first line becomes the drive letter: a line whose second
            ' character is D gives "D:/uma/".
            UMA_PATH = s.Substring(1, 1) + ":/uma/"

            rdr.Close()
            rdr = Nothing

            t_file.Close()
            t_file = Nothing
        Else
            MessageBox.Show("ファイルを開くことができません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End If
        LoadSonarIniFile = True
    End Function


    '---------------------------------------------------------------------
    'TextColorLevelの数値にあった、音声ファイルを求める
    '---------------------------------------------------------------------
    Private Function GetWaveByTextLevel(ByVal n As Integer)
        ' The return type is undeclared, so the result is an Object, and levels without a Case
        ' (-3, -2 and 4) return Nothing. Level 3, the widest threshold, maps to Sound1, and level
        ' -1 maps to Sound5.
        Select Case n
            Case -1
                GetWaveByTextLevel = _configData.Sound5
            Case 0
                GetWaveByTextLevel = _configData.Sound4
            Case 1
                GetWaveByTextLevel = _configData.Sound3
            Case 2
                GetWaveByTextLevel = _configData.Sound2
            Case 3
                GetWaveByTextLevel = _configData.Sound1
        End Select
    End Function

    ''' <summary>
    ''' FileMode.Create replaces any existing file, so each save writes the whole settings object. A
    ''' failure is reported in a message box and not raised.
    ''' </summary>
    Public Sub SaveConfigDataFile(ByVal con As configData)
        Dim configPath As String = Application.StartupPath & CONFIG_PATH

        Try
            Dim fs As New System.IO.FileStream(configPath, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            Dim xml As New System.Xml.Serialization.XmlSerializer(GetType(configData))

            'シリアル化し、書き込む
            xml.Serialize(fs, con)
            fs.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "keibawatch")
        End Try
    End Sub

    ''' <summary>
    ''' Replaces _configData with the file's contents; if the file is missing or cannot be read, the
    ''' current object stays. Defaults are filled in while Sound1 is still Nothing. Called at
    ''' construction and again after the settings dialog closes.
    ''' </summary>
    Private Sub LoadConfigDataFile()
        Dim configPath As String = Application.StartupPath & CONFIG_PATH
        Dim fs As System.IO.FileStream = Nothing

        Try
            fs = New System.IO.FileStream(configPath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim xml As New System.Xml.Serialization.XmlSerializer(GetType(configData))

            '読み込んで逆シリアル化する
            Dim obj = xml.Deserialize(fs)
            fs.Close()

            'キャストして取得
            _configData = CType(obj, configData)
        Catch ex As Exception
        Finally
            ' A file that fails to deserialize is closed here too, so that SaveConfigDataFile can
            ' rewrite it.
            If fs IsNot Nothing Then fs.Close()
            'ファイルからオブジェクトが読み込まれていない場合
            'デフォルトコンストラクタで作択されたインスタンスを使う。
            If _configData.Sound1 Is Nothing Then
                ' The default thresholds are times of day; TextColorLevel uses only their hour,
                ' minute and second.
                With _configData
                    .TopMost = True
                    Dim basePath As String = Application.StartupPath & "/"
                    .Sound1 = basePath & "５分前.wav"
                    .Sound2 = basePath & "２分前.wav"
                    .Sound3 = basePath & "１分前.wav"
                    .Sound4 = basePath & "１０秒前.wav"
                    .ChkTime1 = Date.Parse("00:05:00")
                    .ChkTime2 = Date.Parse("00:02:00")
                    .ChkTime3 = Date.Parse("00:01:00")
                    .ChkTime4 = Date.Parse("00:00:10")
                    .NtpAddress = "ntp.nict.jp"
                    .NtpPort = 123
                    .NtpHttp = "http://ntp-b1.nict.go.jp/cgi-bin/ntp"
                End With
            End If
        End Try
        ' Applied on every load, so a TopMost change takes effect once the settings dialog closes.
        Me.TopMost = _configData.TopMost
    End Sub

    ''' <summary>
    ''' Returns True when any other process is named "sonar"; the current process is skipped by its
    ''' Id.
    ''' </summary>
    Private Function ChkSonarProcess() As Boolean

        'システムで実行されているすべてのプロセスを取得する
        Dim myProcess As System.Diagnostics.Process = System.Diagnostics.Process.GetCurrentProcess()
        Dim ps() As System.Diagnostics.Process = _
            System.Diagnostics.Process.GetProcesses()
        Dim p As System.Diagnostics.Process
        For Each p In ps
            'p.ProcessNameにプロセス名が入っている
            If p.Id <> myProcess.Id Then
                Try
                    ' ProcessName throws InvalidOperationException for a process that has exited
                    ' since the list was taken, and the Catch below absorbs it.
                    If p.ProcessName = "sonar" Then
                        Return True
                    End If
                Catch ex As InvalidOperationException
                    ' The process has exited since the listing: pass it over.
                End Try
            End If
        Next

        Return False

    End Function

    '---------------------------------------------------------------------
    'コンフィグメニュー
    '---------------------------------------------------------------------
    Private Sub 設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 設定ToolStripMenuItem.Click

        ' The dialog is given the shared settings object, and the file is read again once the
        ' dialog closes.
        Dim dlg As New ConfigUI(_configData)
        dlg.ShowDialog()

        LoadConfigDataFile()

    End Sub

    ''' <summary>
    ''' Compares the command line, converted to an Integer, with a value built from today's yyyyMMdd
    ''' string; an empty command line becomes -1.
    ''' </summary>
    Public Function CommandCheck(ByVal Str1 As String) As Boolean
        Dim myHash As Integer
        Dim checkCommand As Integer
        Dim checkStr As String = Format(Now, "yyyyMMdd")
        If (Str1.Length > 0) Then
            myHash = CInt(Str1)
        Else
            myHash = -1
        End If

        ' Each of the eight terms takes one position, 1 to 8, of the byte form of checkStr through
        ' the JVLink_Stluct helpers, converts it with CInt and adds it to the total.
        checkCommand = _
            CInt(JVLink_Stluct.MidB2S(JVLink_Stluct.Str2Byte(checkStr), 1, 1)) + _
            CInt(JVLink_Stluct.MidB2S(JVLink_Stluct.Str2Byte(checkStr), 2, 1)) + _
            CInt(JVLink_Stluct.MidB2S(JVLink_Stluct.Str2Byte(checkStr), 3, 1)) + _
            CInt(JVLink_Stluct.MidB2S(JVLink_Stluct.Str2Byte(checkStr), 4, 1)) + _
            CInt(JVLink_Stluct.MidB2S(JVLink_Stluct.Str2Byte(checkStr), 5, 1)) + _
            CInt(JVLink_Stluct.MidB2S(JVLink_Stluct.Str2Byte(checkStr), 6, 1)) + _
            CInt(JVLink_Stluct.MidB2S(JVLink_Stluct.Str2Byte(checkStr), 7, 1)) + _
            CInt(JVLink_Stluct.MidB2S(JVLink_Stluct.Str2Byte(checkStr), 8, 1))

        If myHash = checkCommand Then
            CommandCheck = True
        Else
            CommandCheck = False
        End If
    End Function
End Class
