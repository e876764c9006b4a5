<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.NowTime = New System.Windows.Forms.Label
        Me.NowDate2 = New System.Windows.Forms.Label
        Me.NowDate = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.タイムテーブルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.JyoInfo = New System.Windows.Forms.TableLayoutPanel
        Me.JyoText2 = New System.Windows.Forms.Label
        Me.JyoText3 = New System.Windows.Forms.Label
        Me.JyoRaceNum2 = New System.Windows.Forms.Label
        Me.JyoRaceNum3 = New System.Windows.Forms.Label
        Me.JyoHassoTime2 = New System.Windows.Forms.Label
        Me.JyoHassoTime3 = New System.Windows.Forms.Label
        Me.JyoSimekiri2 = New System.Windows.Forms.Label
        Me.JyoSimekiri3 = New System.Windows.Forms.Label
        Me.JyoRaceNum1 = New System.Windows.Forms.Label
        Me.JyoText1 = New System.Windows.Forms.Label
        Me.JyoHassoTime1 = New System.Windows.Forms.Label
        Me.JyoSimekiri1 = New System.Windows.Forms.Label
        Me.TextBox15 = New System.Windows.Forms.TextBox
        Me.TimeTable = New System.Windows.Forms.Panel
        Me.Label21 = New System.Windows.Forms.Label
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.TimeTableView2 = New System.Windows.Forms.DataGridView
        Me.TimeTableView1 = New System.Windows.Forms.DataGridView
        Me.TimeTableView3 = New System.Windows.Forms.DataGridView
        Me.TimeTableLabel3 = New System.Windows.Forms.Label
        Me.TimeTableLabel2 = New System.Windows.Forms.Label
        Me.TimeTableLabel1 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.FileSystemWatcher1 = New System.IO.FileSystemWatcher
        Me.FileSystemWatcher2 = New System.IO.FileSystemWatcher
        Me.FileSystemWatcher3 = New System.IO.FileSystemWatcher
        Me.Panel1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.JyoInfo.SuspendLayout()
        Me.TimeTable.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.TimeTableView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TimeTableView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TimeTableView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(98, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.NowTime)
        Me.Panel1.Controls.Add(Me.NowDate2)
        Me.Panel1.Controls.Add(Me.NowDate)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(281, 28)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(106, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "発走時刻"
        '
        'NowTime
        '
        Me.NowTime.BackColor = System.Drawing.Color.Black
        Me.NowTime.Font = New System.Drawing.Font("MS UI Gothic", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NowTime.ForeColor = System.Drawing.Color.DarkOrange
        Me.NowTime.Location = New System.Drawing.Point(186, -1)
        Me.NowTime.Margin = New System.Windows.Forms.Padding(3)
        Me.NowTime.Name = "NowTime"
        Me.NowTime.Size = New System.Drawing.Size(94, 29)
        Me.NowTime.TabIndex = 39
        Me.NowTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NowDate2
        '
        Me.NowDate2.BackColor = System.Drawing.Color.Transparent
        Me.NowDate2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NowDate2.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.NowDate2.Location = New System.Drawing.Point(70, 2)
        Me.NowDate2.Margin = New System.Windows.Forms.Padding(3)
        Me.NowDate2.Name = "NowDate2"
        Me.NowDate2.Size = New System.Drawing.Size(30, 26)
        Me.NowDate2.TabIndex = 38
        Me.NowDate2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NowDate
        '
        Me.NowDate.BackColor = System.Drawing.Color.Transparent
        Me.NowDate.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NowDate.ForeColor = System.Drawing.Color.White
        Me.NowDate.Location = New System.Drawing.Point(3, 3)
        Me.NowDate.Margin = New System.Windows.Forms.Padding(3)
        Me.NowDate.Name = "NowDate"
        Me.NowDate.Size = New System.Drawing.Size(67, 25)
        Me.NowDate.TabIndex = 37
        Me.NowDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.タイムテーブルToolStripMenuItem, Me.設定ToolStripMenuItem, Me.終了ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(281, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'タイムテーブルToolStripMenuItem
        '
        Me.タイムテーブルToolStripMenuItem.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.タイムテーブルToolStripMenuItem.Image = CType(resources.GetObject("タイムテーブルToolStripMenuItem.Image"), System.Drawing.Image)
        Me.タイムテーブルToolStripMenuItem.Name = "タイムテーブルToolStripMenuItem"
        Me.タイムテーブルToolStripMenuItem.Size = New System.Drawing.Size(106, 20)
        Me.タイムテーブルToolStripMenuItem.Text = "タイムテーブル"
        '
        '設定ToolStripMenuItem
        '
        Me.設定ToolStripMenuItem.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.設定ToolStripMenuItem.Image = CType(resources.GetObject("設定ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.設定ToolStripMenuItem.Name = "設定ToolStripMenuItem"
        Me.設定ToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.設定ToolStripMenuItem.Text = "設定"
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.終了ToolStripMenuItem.Image = CType(resources.GetObject("終了ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.終了ToolStripMenuItem.Text = "終了"
        '
        'JyoInfo
        '
        Me.JyoInfo.ColumnCount = 4
        Me.JyoInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.14019!))
        Me.JyoInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 44.85981!))
        Me.JyoInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 64.0!))
        Me.JyoInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.JyoInfo.Controls.Add(Me.JyoText2, 0, 1)
        Me.JyoInfo.Controls.Add(Me.JyoText3, 0, 2)
        Me.JyoInfo.Controls.Add(Me.JyoRaceNum2, 1, 1)
        Me.JyoInfo.Controls.Add(Me.JyoRaceNum3, 1, 2)
        Me.JyoInfo.Controls.Add(Me.JyoHassoTime2, 2, 1)
        Me.JyoInfo.Controls.Add(Me.JyoHassoTime3, 2, 2)
        Me.JyoInfo.Controls.Add(Me.JyoSimekiri2, 3, 1)
        Me.JyoInfo.Controls.Add(Me.JyoSimekiri3, 3, 2)
        Me.JyoInfo.Controls.Add(Me.JyoRaceNum1, 1, 0)
        Me.JyoInfo.Controls.Add(Me.JyoText1, 0, 0)
        Me.JyoInfo.Controls.Add(Me.JyoHassoTime1, 2, 0)
        Me.JyoInfo.Controls.Add(Me.JyoSimekiri1, 3, 0)
        Me.JyoInfo.Location = New System.Drawing.Point(0, 58)
        Me.JyoInfo.Name = "JyoInfo"
        Me.JyoInfo.RowCount = 4
        Me.JyoInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.JyoInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.JyoInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.JyoInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.JyoInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.JyoInfo.Size = New System.Drawing.Size(282, 104)
        Me.JyoInfo.TabIndex = 2
        '
        'JyoText2
        '
        Me.JyoText2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.JyoText2.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(182, Byte), Integer))
        Me.JyoText2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.JyoText2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.JyoText2.Location = New System.Drawing.Point(2, 34)
        Me.JyoText2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.JyoText2.Name = "JyoText2"
        Me.JyoText2.Size = New System.Drawing.Size(55, 25)
        Me.JyoText2.TabIndex = 19
        Me.JyoText2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'JyoText3
        '
        Me.JyoText3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.JyoText3.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.JyoText3.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.JyoText3.ForeColor = System.Drawing.Color.Fuchsia
        Me.JyoText3.Location = New System.Drawing.Point(2, 65)
        Me.JyoText3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.JyoText3.Name = "JyoText3"
        Me.JyoText3.Size = New System.Drawing.Size(55, 25)
        Me.JyoText3.TabIndex = 27
        Me.JyoText3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'JyoRaceNum2
        '
        Me.JyoRaceNum2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.JyoRaceNum2.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(182, Byte), Integer))
        Me.JyoRaceNum2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.JyoRaceNum2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.JyoRaceNum2.Location = New System.Drawing.Point(61, 34)
        Me.JyoRaceNum2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.JyoRaceNum2.Name = "JyoRaceNum2"
        Me.JyoRaceNum2.Size = New System.Drawing.Size(44, 25)
        Me.JyoRaceNum2.TabIndex = 29
        Me.JyoRaceNum2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'JyoRaceNum3
        '
        Me.JyoRaceNum3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.JyoRaceNum3.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.JyoRaceNum3.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.JyoRaceNum3.ForeColor = System.Drawing.Color.Fuchsia
        Me.JyoRaceNum3.Location = New System.Drawing.Point(61, 65)
        Me.JyoRaceNum3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.JyoRaceNum3.Name = "JyoRaceNum3"
        Me.JyoRaceNum3.Size = New System.Drawing.Size(44, 25)
        Me.JyoRaceNum3.TabIndex = 30
        Me.JyoRaceNum3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'JyoHassoTime2
        '
        Me.JyoHassoTime2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.JyoHassoTime2.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(182, Byte), Integer))
        Me.JyoHassoTime2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.JyoHassoTime2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.JyoHassoTime2.Location = New System.Drawing.Point(109, 34)
        Me.JyoHassoTime2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.JyoHassoTime2.Name = "JyoHassoTime2"
        Me.JyoHassoTime2.Size = New System.Drawing.Size(60, 25)
        Me.JyoHassoTime2.TabIndex = 33
        Me.JyoHassoTime2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'JyoHassoTime3
        '
        Me.JyoHassoTime3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.JyoHassoTime3.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.JyoHassoTime3.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.JyoHassoTime3.ForeColor = System.Drawing.Color.Fuchsia
        Me.JyoHassoTime3.Location = New System.Drawing.Point(109, 65)
        Me.JyoHassoTime3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.JyoHassoTime3.Name = "JyoHassoTime3"
        Me.JyoHassoTime3.Size = New System.Drawing.Size(60, 25)
        Me.JyoHassoTime3.TabIndex = 32
        Me.JyoHassoTime3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'JyoSimekiri2
        '
        Me.JyoSimekiri2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.JyoSimekiri2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.JyoSimekiri2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.JyoSimekiri2.Location = New System.Drawing.Point(173, 34)
        Me.JyoSimekiri2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.JyoSimekiri2.Name = "JyoSimekiri2"
        Me.JyoSimekiri2.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.JyoSimekiri2.Size = New System.Drawing.Size(107, 25)
        Me.JyoSimekiri2.TabIndex = 35
        Me.JyoSimekiri2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'JyoSimekiri3
        '
        Me.JyoSimekiri3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.JyoSimekiri3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.JyoSimekiri3.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.JyoSimekiri3.Location = New System.Drawing.Point(173, 65)
        Me.JyoSimekiri3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.JyoSimekiri3.Name = "JyoSimekiri3"
        Me.JyoSimekiri3.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.JyoSimekiri3.Size = New System.Drawing.Size(107, 25)
        Me.JyoSimekiri3.TabIndex = 36
        Me.JyoSimekiri3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'JyoRaceNum1
        '
        Me.JyoRaceNum1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.JyoRaceNum1.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(187, Byte), Integer))
        Me.JyoRaceNum1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.JyoRaceNum1.ForeColor = System.Drawing.Color.Blue
        Me.JyoRaceNum1.Location = New System.Drawing.Point(61, 3)
        Me.JyoRaceNum1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.JyoRaceNum1.Name = "JyoRaceNum1"
        Me.JyoRaceNum1.Size = New System.Drawing.Size(44, 25)
        Me.JyoRaceNum1.TabIndex = 28
        Me.JyoRaceNum1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'JyoText1
        '
        Me.JyoText1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.JyoText1.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(187, Byte), Integer))
        Me.JyoText1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.JyoText1.ForeColor = System.Drawing.Color.Blue
        Me.JyoText1.Location = New System.Drawing.Point(2, 3)
        Me.JyoText1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.JyoText1.Name = "JyoText1"
        Me.JyoText1.Size = New System.Drawing.Size(55, 25)
        Me.JyoText1.TabIndex = 0
        Me.JyoText1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'JyoHassoTime1
        '
        Me.JyoHassoTime1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.JyoHassoTime1.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(187, Byte), Integer))
        Me.JyoHassoTime1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold)
        Me.JyoHassoTime1.ForeColor = System.Drawing.Color.Blue
        Me.JyoHassoTime1.Location = New System.Drawing.Point(109, 3)
        Me.JyoHassoTime1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.JyoHassoTime1.Name = "JyoHassoTime1"
        Me.JyoHassoTime1.Size = New System.Drawing.Size(60, 25)
        Me.JyoHassoTime1.TabIndex = 31
        Me.JyoHassoTime1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'JyoSimekiri1
        '
        Me.JyoSimekiri1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.JyoSimekiri1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.JyoSimekiri1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.JyoSimekiri1.Location = New System.Drawing.Point(173, 3)
        Me.JyoSimekiri1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.JyoSimekiri1.Name = "JyoSimekiri1"
        Me.JyoSimekiri1.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.JyoSimekiri1.Size = New System.Drawing.Size(107, 25)
        Me.JyoSimekiri1.TabIndex = 34
        Me.JyoSimekiri1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox15
        '
        Me.TextBox15.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.TextBox15.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox15.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox15.Location = New System.Drawing.Point(71, 107)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(48, 24)
        Me.TextBox15.TabIndex = 20
        Me.TextBox15.Text = "9R"
        Me.TextBox15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TimeTable
        '
        Me.TimeTable.BackColor = System.Drawing.Color.White
        Me.TimeTable.BackgroundImage = CType(resources.GetObject("TimeTable.BackgroundImage"), System.Drawing.Image)
        Me.TimeTable.Controls.Add(Me.Label21)
        Me.TimeTable.Controls.Add(Me.TableLayoutPanel2)
        Me.TimeTable.Controls.Add(Me.Label20)
        Me.TimeTable.Location = New System.Drawing.Point(0, 168)
        Me.TimeTable.Name = "TimeTable"
        Me.TimeTable.Size = New System.Drawing.Size(287, 330)
        Me.TimeTable.TabIndex = 3
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Image = CType(resources.GetObject("Label21.Image"), System.Drawing.Image)
        Me.Label21.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label21.Location = New System.Drawing.Point(239, 15)
        Me.Label21.Margin = New System.Windows.Forms.Padding(0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 30)
        Me.Label21.TabIndex = 2
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33332!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel2.Controls.Add(Me.TimeTableView2, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TimeTableView1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TimeTableView3, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TimeTableLabel3, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TimeTableLabel2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TimeTableLabel1, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 45)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(280, 282)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TimeTableView2
        '
        Me.TimeTableView2.AllowUserToAddRows = False
        Me.TimeTableView2.AllowUserToDeleteRows = False
        Me.TimeTableView2.AllowUserToResizeColumns = False
        Me.TimeTableView2.AllowUserToResizeRows = False
        Me.TimeTableView2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TimeTableView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.TimeTableView2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.TimeTableView2.BackgroundColor = System.Drawing.Color.White
        Me.TimeTableView2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TimeTableView2.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TimeTableView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.TimeTableView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TimeTableView2.ColumnHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TimeTableView2.DefaultCellStyle = DataGridViewCellStyle2
        Me.TimeTableView2.Location = New System.Drawing.Point(96, 33)
        Me.TimeTableView2.MultiSelect = False
        Me.TimeTableView2.Name = "TimeTableView2"
        Me.TimeTableView2.ReadOnly = True
        Me.TimeTableView2.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TimeTableView2.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.TimeTableView2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TimeTableView2.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.TimeTableView2.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TimeTableView2.RowTemplate.Height = 21
        Me.TimeTableView2.ShowCellToolTips = False
        Me.TimeTableView2.ShowEditingIcon = False
        Me.TimeTableView2.Size = New System.Drawing.Size(87, 246)
        Me.TimeTableView2.TabIndex = 45
        '
        'TimeTableView1
        '
        Me.TimeTableView1.AllowUserToAddRows = False
        Me.TimeTableView1.AllowUserToDeleteRows = False
        Me.TimeTableView1.AllowUserToResizeColumns = False
        Me.TimeTableView1.AllowUserToResizeRows = False
        Me.TimeTableView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TimeTableView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.TimeTableView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.TimeTableView1.BackgroundColor = System.Drawing.Color.White
        Me.TimeTableView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TimeTableView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TimeTableView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.TimeTableView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TimeTableView1.ColumnHeadersVisible = False
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TimeTableView1.DefaultCellStyle = DataGridViewCellStyle6
        Me.TimeTableView1.Location = New System.Drawing.Point(3, 33)
        Me.TimeTableView1.MultiSelect = False
        Me.TimeTableView1.Name = "TimeTableView1"
        Me.TimeTableView1.ReadOnly = True
        Me.TimeTableView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TimeTableView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.TimeTableView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TimeTableView1.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.TimeTableView1.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TimeTableView1.RowTemplate.Height = 21
        Me.TimeTableView1.ShowCellToolTips = False
        Me.TimeTableView1.ShowEditingIcon = False
        Me.TimeTableView1.Size = New System.Drawing.Size(87, 246)
        Me.TimeTableView1.TabIndex = 46
        '
        'TimeTableView3
        '
        Me.TimeTableView3.AllowUserToAddRows = False
        Me.TimeTableView3.AllowUserToDeleteRows = False
        Me.TimeTableView3.AllowUserToResizeColumns = False
        Me.TimeTableView3.AllowUserToResizeRows = False
        Me.TimeTableView3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TimeTableView3.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.TimeTableView3.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.TimeTableView3.BackgroundColor = System.Drawing.Color.White
        Me.TimeTableView3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TimeTableView3.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TimeTableView3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.TimeTableView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TimeTableView3.ColumnHeadersVisible = False
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TimeTableView3.DefaultCellStyle = DataGridViewCellStyle10
        Me.TimeTableView3.Location = New System.Drawing.Point(189, 33)
        Me.TimeTableView3.MultiSelect = False
        Me.TimeTableView3.Name = "TimeTableView3"
        Me.TimeTableView3.ReadOnly = True
        Me.TimeTableView3.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TimeTableView3.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.TimeTableView3.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TimeTableView3.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.TimeTableView3.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TimeTableView3.RowTemplate.Height = 21
        Me.TimeTableView3.ShowCellToolTips = False
        Me.TimeTableView3.ShowEditingIcon = False
        Me.TimeTableView3.Size = New System.Drawing.Size(88, 246)
        Me.TimeTableView3.TabIndex = 44
        '
        'TimeTableLabel3
        '
        Me.TimeTableLabel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TimeTableLabel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TimeTableLabel3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TimeTableLabel3.ForeColor = System.Drawing.Color.Fuchsia
        Me.TimeTableLabel3.Location = New System.Drawing.Point(189, 3)
        Me.TimeTableLabel3.Margin = New System.Windows.Forms.Padding(3)
        Me.TimeTableLabel3.Name = "TimeTableLabel3"
        Me.TimeTableLabel3.Size = New System.Drawing.Size(88, 24)
        Me.TimeTableLabel3.TabIndex = 43
        Me.TimeTableLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TimeTableLabel2
        '
        Me.TimeTableLabel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TimeTableLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(182, Byte), Integer))
        Me.TimeTableLabel2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TimeTableLabel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TimeTableLabel2.Location = New System.Drawing.Point(96, 3)
        Me.TimeTableLabel2.Margin = New System.Windows.Forms.Padding(3)
        Me.TimeTableLabel2.Name = "TimeTableLabel2"
        Me.TimeTableLabel2.Size = New System.Drawing.Size(87, 24)
        Me.TimeTableLabel2.TabIndex = 42
        Me.TimeTableLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TimeTableLabel1
        '
        Me.TimeTableLabel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TimeTableLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(187, Byte), Integer))
        Me.TimeTableLabel1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TimeTableLabel1.ForeColor = System.Drawing.Color.Blue
        Me.TimeTableLabel1.Location = New System.Drawing.Point(3, 3)
        Me.TimeTableLabel1.Margin = New System.Windows.Forms.Padding(3)
        Me.TimeTableLabel1.Name = "TimeTableLabel1"
        Me.TimeTableLabel1.Size = New System.Drawing.Size(87, 24)
        Me.TimeTableLabel1.TabIndex = 41
        Me.TimeTableLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Image = CType(resources.GetObject("Label20.Image"), System.Drawing.Image)
        Me.Label20.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label20.Location = New System.Drawing.Point(3, 12)
        Me.Label20.Margin = New System.Windows.Forms.Padding(0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(272, 30)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "タイムテーブル"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'FileSystemWatcher1
        '
        Me.FileSystemWatcher1.EnableRaisingEvents = True
        Me.FileSystemWatcher1.Filter = "*.tc"
        Me.FileSystemWatcher1.NotifyFilter = System.IO.NotifyFilters.LastWrite
        Me.FileSystemWatcher1.SynchronizingObject = Me
        '
        'FileSystemWatcher2
        '
        Me.FileSystemWatcher2.EnableRaisingEvents = True
        Me.FileSystemWatcher2.Filter = "RARace.dat"
        Me.FileSystemWatcher2.NotifyFilter = System.IO.NotifyFilters.LastWrite
        Me.FileSystemWatcher2.SynchronizingObject = Me
        '
        'FileSystemWatcher3
        '
        Me.FileSystemWatcher3.EnableRaisingEvents = True
        Me.FileSystemWatcher3.Filter = "*"
        Me.FileSystemWatcher3.SynchronizingObject = Me
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(281, 499)
        Me.Controls.Add(Me.TimeTable)
        Me.Controls.Add(Me.JyoInfo)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.Text = "競馬時計 R120110."
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.JyoInfo.ResumeLayout(False)
        Me.TimeTable.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.TimeTableView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TimeTableView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TimeTableView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents タイムテーブルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 終了ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JyoInfo As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents JyoText2 As System.Windows.Forms.Label
    Friend WithEvents JyoText3 As System.Windows.Forms.Label
    Friend WithEvents NowTime As System.Windows.Forms.Label
    Friend WithEvents NowDate2 As System.Windows.Forms.Label
    Friend WithEvents NowDate As System.Windows.Forms.Label
    Friend WithEvents JyoText1 As System.Windows.Forms.Label
    Friend WithEvents JyoRaceNum1 As System.Windows.Forms.Label
    Friend WithEvents JyoRaceNum2 As System.Windows.Forms.Label
    Friend WithEvents JyoRaceNum3 As System.Windows.Forms.Label
    Friend WithEvents JyoHassoTime1 As System.Windows.Forms.Label
    Friend WithEvents JyoHassoTime2 As System.Windows.Forms.Label
    Friend WithEvents JyoHassoTime3 As System.Windows.Forms.Label
    Friend WithEvents JyoSimekiri1 As System.Windows.Forms.Label
    Friend WithEvents JyoSimekiri2 As System.Windows.Forms.Label
    Friend WithEvents JyoSimekiri3 As System.Windows.Forms.Label
    Friend WithEvents TimeTable As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TimeTableLabel1 As System.Windows.Forms.Label
    Friend WithEvents TimeTableLabel2 As System.Windows.Forms.Label
    Friend WithEvents TimeTableLabel3 As System.Windows.Forms.Label
    Friend WithEvents TimeTableView3 As System.Windows.Forms.DataGridView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents FileSystemWatcher1 As System.IO.FileSystemWatcher
    Friend WithEvents FileSystemWatcher2 As System.IO.FileSystemWatcher
    Friend WithEvents TimeTableView2 As System.Windows.Forms.DataGridView
    Friend WithEvents TimeTableView1 As System.Windows.Forms.DataGridView
    Friend WithEvents FileSystemWatcher3 As System.IO.FileSystemWatcher
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
