<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNoteView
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

    Private components As System.ComponentModel.IContainer

    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents Line9 As System.Windows.Forms.Label
    Public WithEvents Line8 As System.Windows.Forms.Label
    Public WithEvents Line7 As System.Windows.Forms.Label
    Public WithEvents Line6 As System.Windows.Forms.Label
    Public WithEvents Line5 As System.Windows.Forms.Label
    Public WithEvents Line4 As System.Windows.Forms.Label
    Public WithEvents Line3 As System.Windows.Forms.Label
    Public WithEvents Line2 As System.Windows.Forms.Label
    Public WithEvents CornerPic1 As System.Windows.Forms.PictureBox
    Public WithEvents CornerPic2 As System.Windows.Forms.PictureBox
    Public WithEvents MonthLabel2 As System.Windows.Forms.Label
    Public WithEvents MonthLabel1 As System.Windows.Forms.Label
    Public WithEvents HoleLabel4 As System.Windows.Forms.Label
    Public WithEvents HoleLabel3 As System.Windows.Forms.Label
    Public WithEvents Holelabel2 As System.Windows.Forms.Label
    Public WithEvents HoleLabel1 As System.Windows.Forms.Label
    Public WithEvents BarLabel1 As System.Windows.Forms.Label
    Public WithEvents BarLabel2 As System.Windows.Forms.Label
    Public WithEvents BarLabel3 As System.Windows.Forms.Label
    Public WithEvents HoleLabel16 As System.Windows.Forms.Label
    Public WithEvents HoleLabel15 As System.Windows.Forms.Label
    Public WithEvents HoleLabel14 As System.Windows.Forms.Label
    Public WithEvents HoleLabel13 As System.Windows.Forms.Label
    Public WithEvents HoleLabel12 As System.Windows.Forms.Label
    Public WithEvents HoleLabel11 As System.Windows.Forms.Label
    Public WithEvents Shape2 As System.Windows.Forms.Label
    Public WithEvents SheetLabel1 As System.Windows.Forms.Label
    Public WithEvents SheetLabel2 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNoteView))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Line9 = New System.Windows.Forms.Label()
        Me.Line8 = New System.Windows.Forms.Label()
        Me.Line7 = New System.Windows.Forms.Label()
        Me.Line6 = New System.Windows.Forms.Label()
        Me.Line5 = New System.Windows.Forms.Label()
        Me.Line4 = New System.Windows.Forms.Label()
        Me.Line3 = New System.Windows.Forms.Label()
        Me.Line2 = New System.Windows.Forms.Label()
        Me.CornerPic1 = New System.Windows.Forms.PictureBox()
        Me.CornerPic2 = New System.Windows.Forms.PictureBox()
        Me.MonthLabel2 = New System.Windows.Forms.Label()
        Me.MonthLabel1 = New System.Windows.Forms.Label()
        Me.HoleLabel4 = New System.Windows.Forms.Label()
        Me.HoleLabel3 = New System.Windows.Forms.Label()
        Me.Holelabel2 = New System.Windows.Forms.Label()
        Me.HoleLabel1 = New System.Windows.Forms.Label()
        Me.BarLabel1 = New System.Windows.Forms.Label()
        Me.BarLabel2 = New System.Windows.Forms.Label()
        Me.BarLabel3 = New System.Windows.Forms.Label()
        Me.HoleLabel16 = New System.Windows.Forms.Label()
        Me.HoleLabel15 = New System.Windows.Forms.Label()
        Me.HoleLabel14 = New System.Windows.Forms.Label()
        Me.HoleLabel13 = New System.Windows.Forms.Label()
        Me.HoleLabel12 = New System.Windows.Forms.Label()
        Me.HoleLabel11 = New System.Windows.Forms.Label()
        Me.Shape2 = New System.Windows.Forms.Label()
        Me.SheetLabel1 = New System.Windows.Forms.Label()
        Me.SheetLabel2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.YYMMLabel2 = New System.Windows.Forms.Label()
        Me.YYMMLabel1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csDelete14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.csCopy14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csCut14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPaste14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.csInput14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.csClass14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csKick14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csKanryo14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.csCancel31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TodoDGView = New System.Windows.Forms.DataGridView()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TodoToolStrip = New System.Windows.Forms.ToolStrip()
        Me.tsTodoVisibleBtn = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsSort3 = New System.Windows.Forms.ToolStripButton()
        Me.tsSort2 = New System.Windows.Forms.ToolStripButton()
        Me.tsSort1 = New System.Windows.Forms.ToolStripButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.DataGridView5 = New System.Windows.Forms.DataGridView()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OnePointButton = New System.Windows.Forms.PictureBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.HomeBtn = New System.Windows.Forms.Button()
        Me.NextW1Btn = New System.Windows.Forms.Button()
        Me.BackW1Btn = New System.Windows.Forms.Button()
        Me.NextW2Btn = New System.Windows.Forms.Button()
        Me.BackW2Btn = New System.Windows.Forms.Button()
        Me.NextMBtn = New System.Windows.Forms.Button()
        Me.BackMBtn = New System.Windows.Forms.Button()
        Me.BackMBtn2 = New System.Windows.Forms.Button()
        Me.BackW1Btn2 = New System.Windows.Forms.Button()
        Me.HomeBtn2 = New System.Windows.Forms.Button()
        Me.NextW1Btn2 = New System.Windows.Forms.Button()
        Me.NextMBtn2 = New System.Windows.Forms.Button()
        CType(Me.CornerPic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CornerPic2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.TodoDGView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TodoToolStrip.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OnePointButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'Line9
        '
        Me.Line9.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line9.Location = New System.Drawing.Point(9, 13)
        Me.Line9.Name = "Line9"
        Me.Line9.Size = New System.Drawing.Size(290, 1)
        Me.Line9.TabIndex = 91
        '
        'Line8
        '
        Me.Line8.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line8.Location = New System.Drawing.Point(11, 15)
        Me.Line8.Name = "Line8"
        Me.Line8.Size = New System.Drawing.Size(292, 1)
        Me.Line8.TabIndex = 92
        '
        'Line7
        '
        Me.Line7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Line7.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line7.Location = New System.Drawing.Point(9, 13)
        Me.Line7.Name = "Line7"
        Me.Line7.Size = New System.Drawing.Size(1, 524)
        Me.Line7.TabIndex = 93
        '
        'Line6
        '
        Me.Line6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Line6.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line6.Location = New System.Drawing.Point(11, 15)
        Me.Line6.Name = "Line6"
        Me.Line6.Size = New System.Drawing.Size(1, 528)
        Me.Line6.TabIndex = 94
        '
        'Line5
        '
        Me.Line5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Line5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line5.Location = New System.Drawing.Point(346, 13)
        Me.Line5.Name = "Line5"
        Me.Line5.Size = New System.Drawing.Size(1, 524)
        Me.Line5.TabIndex = 95
        '
        'Line4
        '
        Me.Line4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line4.Location = New System.Drawing.Point(347, 13)
        Me.Line4.Name = "Line4"
        Me.Line4.Size = New System.Drawing.Size(288, 1)
        Me.Line4.TabIndex = 96
        '
        'Line3
        '
        Me.Line3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Line3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line3.Location = New System.Drawing.Point(348, 15)
        Me.Line3.Name = "Line3"
        Me.Line3.Size = New System.Drawing.Size(1, 528)
        Me.Line3.TabIndex = 97
        '
        'Line2
        '
        Me.Line2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line2.Location = New System.Drawing.Point(349, 15)
        Me.Line2.Name = "Line2"
        Me.Line2.Size = New System.Drawing.Size(292, 1)
        Me.Line2.TabIndex = 98
        '
        'CornerPic1
        '
        Me.CornerPic1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CornerPic1.Image = CType(resources.GetObject("CornerPic1.Image"), System.Drawing.Image)
        Me.CornerPic1.Location = New System.Drawing.Point(9, 15)
        Me.CornerPic1.Name = "CornerPic1"
        Me.CornerPic1.Size = New System.Drawing.Size(20, 21)
        Me.CornerPic1.TabIndex = 101
        Me.CornerPic1.TabStop = False
        '
        'CornerPic2
        '
        Me.CornerPic2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CornerPic2.Image = CType(resources.GetObject("CornerPic2.Image"), System.Drawing.Image)
        Me.CornerPic2.Location = New System.Drawing.Point(632, 15)
        Me.CornerPic2.Name = "CornerPic2"
        Me.CornerPic2.Size = New System.Drawing.Size(20, 21)
        Me.CornerPic2.TabIndex = 102
        Me.CornerPic2.TabStop = False
        '
        'MonthLabel2
        '
        Me.MonthLabel2.AutoSize = True
        Me.MonthLabel2.BackColor = System.Drawing.Color.Transparent
        Me.MonthLabel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.MonthLabel2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MonthLabel2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MonthLabel2.Location = New System.Drawing.Point(551, 32)
        Me.MonthLabel2.Name = "MonthLabel2"
        Me.MonthLabel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MonthLabel2.Size = New System.Drawing.Size(77, 17)
        Me.MonthLabel2.TabIndex = 7
        Me.MonthLabel2.Text = "MonthLabel2"
        Me.MonthLabel2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MonthLabel1
        '
        Me.MonthLabel1.AutoSize = True
        Me.MonthLabel1.BackColor = System.Drawing.Color.Transparent
        Me.MonthLabel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.MonthLabel1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MonthLabel1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MonthLabel1.Location = New System.Drawing.Point(196, 31)
        Me.MonthLabel1.Name = "MonthLabel1"
        Me.MonthLabel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MonthLabel1.Size = New System.Drawing.Size(77, 17)
        Me.MonthLabel1.TabIndex = 6
        Me.MonthLabel1.Text = "MonthLabel1"
        Me.MonthLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'HoleLabel4
        '
        Me.HoleLabel4.BackColor = System.Drawing.Color.White
        Me.HoleLabel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HoleLabel4.ForeColor = System.Drawing.Color.Black
        Me.HoleLabel4.Location = New System.Drawing.Point(324, 471)
        Me.HoleLabel4.Name = "HoleLabel4"
        Me.HoleLabel4.Size = New System.Drawing.Size(9, 9)
        Me.HoleLabel4.TabIndex = 103
        Me.HoleLabel4.Text = "_Shape7_3"
        '
        'HoleLabel3
        '
        Me.HoleLabel3.BackColor = System.Drawing.Color.White
        Me.HoleLabel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HoleLabel3.ForeColor = System.Drawing.Color.Black
        Me.HoleLabel3.Location = New System.Drawing.Point(324, 355)
        Me.HoleLabel3.Name = "HoleLabel3"
        Me.HoleLabel3.Size = New System.Drawing.Size(9, 9)
        Me.HoleLabel3.TabIndex = 104
        Me.HoleLabel3.Text = "_Shape7_2"
        '
        'Holelabel2
        '
        Me.Holelabel2.BackColor = System.Drawing.Color.White
        Me.Holelabel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Holelabel2.ForeColor = System.Drawing.Color.Black
        Me.Holelabel2.Location = New System.Drawing.Point(324, 203)
        Me.Holelabel2.Name = "Holelabel2"
        Me.Holelabel2.Size = New System.Drawing.Size(9, 9)
        Me.Holelabel2.TabIndex = 105
        Me.Holelabel2.Text = "_Shape7_1"
        '
        'HoleLabel1
        '
        Me.HoleLabel1.BackColor = System.Drawing.Color.White
        Me.HoleLabel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HoleLabel1.ForeColor = System.Drawing.Color.Black
        Me.HoleLabel1.Location = New System.Drawing.Point(324, 75)
        Me.HoleLabel1.Name = "HoleLabel1"
        Me.HoleLabel1.Size = New System.Drawing.Size(9, 9)
        Me.HoleLabel1.TabIndex = 106
        Me.HoleLabel1.Text = "_Shape7_0"
        '
        'BarLabel1
        '
        Me.BarLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BarLabel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BarLabel1.Location = New System.Drawing.Point(294, 114)
        Me.BarLabel1.Name = "BarLabel1"
        Me.BarLabel1.Size = New System.Drawing.Size(76, 9)
        Me.BarLabel1.TabIndex = 107
        '
        'BarLabel2
        '
        Me.BarLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BarLabel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BarLabel2.Location = New System.Drawing.Point(294, 270)
        Me.BarLabel2.Name = "BarLabel2"
        Me.BarLabel2.Size = New System.Drawing.Size(76, 9)
        Me.BarLabel2.TabIndex = 108
        '
        'BarLabel3
        '
        Me.BarLabel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BarLabel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BarLabel3.Location = New System.Drawing.Point(294, 430)
        Me.BarLabel3.Name = "BarLabel3"
        Me.BarLabel3.Size = New System.Drawing.Size(76, 9)
        Me.BarLabel3.TabIndex = 109
        '
        'HoleLabel16
        '
        Me.HoleLabel16.BackColor = System.Drawing.Color.LightGray
        Me.HoleLabel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HoleLabel16.ForeColor = System.Drawing.Color.Black
        Me.HoleLabel16.Location = New System.Drawing.Point(358, 426)
        Me.HoleLabel16.Name = "HoleLabel16"
        Me.HoleLabel16.Size = New System.Drawing.Size(17, 17)
        Me.HoleLabel16.TabIndex = 110
        Me.HoleLabel16.Text = "_Shape3_5"
        '
        'HoleLabel15
        '
        Me.HoleLabel15.BackColor = System.Drawing.Color.LightGray
        Me.HoleLabel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HoleLabel15.ForeColor = System.Drawing.Color.Black
        Me.HoleLabel15.Location = New System.Drawing.Point(358, 266)
        Me.HoleLabel15.Name = "HoleLabel15"
        Me.HoleLabel15.Size = New System.Drawing.Size(17, 17)
        Me.HoleLabel15.TabIndex = 111
        Me.HoleLabel15.Text = "_Shape3_4"
        '
        'HoleLabel14
        '
        Me.HoleLabel14.BackColor = System.Drawing.Color.LightGray
        Me.HoleLabel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HoleLabel14.ForeColor = System.Drawing.Color.Black
        Me.HoleLabel14.Location = New System.Drawing.Point(358, 110)
        Me.HoleLabel14.Name = "HoleLabel14"
        Me.HoleLabel14.Size = New System.Drawing.Size(17, 17)
        Me.HoleLabel14.TabIndex = 112
        Me.HoleLabel14.Text = "_Shape3_3"
        '
        'HoleLabel13
        '
        Me.HoleLabel13.BackColor = System.Drawing.Color.LightGray
        Me.HoleLabel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HoleLabel13.ForeColor = System.Drawing.Color.Black
        Me.HoleLabel13.Location = New System.Drawing.Point(286, 426)
        Me.HoleLabel13.Name = "HoleLabel13"
        Me.HoleLabel13.Size = New System.Drawing.Size(17, 17)
        Me.HoleLabel13.TabIndex = 113
        '
        'HoleLabel12
        '
        Me.HoleLabel12.BackColor = System.Drawing.Color.LightGray
        Me.HoleLabel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HoleLabel12.ForeColor = System.Drawing.Color.Black
        Me.HoleLabel12.Location = New System.Drawing.Point(286, 266)
        Me.HoleLabel12.Name = "HoleLabel12"
        Me.HoleLabel12.Size = New System.Drawing.Size(17, 17)
        Me.HoleLabel12.TabIndex = 114
        '
        'HoleLabel11
        '
        Me.HoleLabel11.BackColor = System.Drawing.Color.LightGray
        Me.HoleLabel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HoleLabel11.ForeColor = System.Drawing.Color.Black
        Me.HoleLabel11.Location = New System.Drawing.Point(286, 110)
        Me.HoleLabel11.Name = "HoleLabel11"
        Me.HoleLabel11.Size = New System.Drawing.Size(17, 17)
        Me.HoleLabel11.TabIndex = 115
        '
        'Shape2
        '
        Me.Shape2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Shape2.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Shape2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape2.Location = New System.Drawing.Point(316, 26)
        Me.Shape2.Name = "Shape2"
        Me.Shape2.Size = New System.Drawing.Size(24, 510)
        Me.Shape2.TabIndex = 116
        '
        'SheetLabel1
        '
        Me.SheetLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SheetLabel1.BackColor = System.Drawing.SystemColors.Window
        Me.SheetLabel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SheetLabel1.Location = New System.Drawing.Point(13, 18)
        Me.SheetLabel1.Name = "SheetLabel1"
        Me.SheetLabel1.Size = New System.Drawing.Size(296, 532)
        Me.SheetLabel1.TabIndex = 117
        '
        'SheetLabel2
        '
        Me.SheetLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SheetLabel2.BackColor = System.Drawing.Color.White
        Me.SheetLabel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SheetLabel2.Location = New System.Drawing.Point(350, 18)
        Me.SheetLabel2.Name = "SheetLabel2"
        Me.SheetLabel2.Size = New System.Drawing.Size(302, 532)
        Me.SheetLabel2.TabIndex = 118
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(384, 50)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 7
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(251, 486)
        Me.TableLayoutPanel2.TabIndex = 124
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.SandyBrown
        Me.Panel1.Controls.Add(Me.YYMMLabel2)
        Me.Panel1.Controls.Add(Me.YYMMLabel1)
        Me.Panel1.Controls.Add(Me.Line9)
        Me.Panel1.Controls.Add(Me.Line8)
        Me.Panel1.Controls.Add(Me.Line7)
        Me.Panel1.Controls.Add(Me.Line6)
        Me.Panel1.Controls.Add(Me.Line5)
        Me.Panel1.Controls.Add(Me.Line3)
        Me.Panel1.Controls.Add(Me.Line4)
        Me.Panel1.Controls.Add(Me.Line2)
        Me.Panel1.Controls.Add(Me.MonthLabel2)
        Me.Panel1.Controls.Add(Me.MonthLabel1)
        Me.Panel1.Controls.Add(Me.BarLabel3)
        Me.Panel1.Controls.Add(Me.BarLabel2)
        Me.Panel1.Controls.Add(Me.BarLabel1)
        Me.Panel1.Controls.Add(Me.HoleLabel16)
        Me.Panel1.Controls.Add(Me.HoleLabel15)
        Me.Panel1.Controls.Add(Me.HoleLabel14)
        Me.Panel1.Controls.Add(Me.HoleLabel13)
        Me.Panel1.Controls.Add(Me.HoleLabel12)
        Me.Panel1.Controls.Add(Me.HoleLabel11)
        Me.Panel1.Controls.Add(Me.HoleLabel4)
        Me.Panel1.Controls.Add(Me.HoleLabel3)
        Me.Panel1.Controls.Add(Me.Holelabel2)
        Me.Panel1.Controls.Add(Me.HoleLabel1)
        Me.Panel1.Controls.Add(Me.CornerPic1)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Controls.Add(Me.CornerPic2)
        Me.Panel1.Controls.Add(Me.SheetLabel2)
        Me.Panel1.Controls.Add(Me.SheetLabel1)
        Me.Panel1.Controls.Add(Me.Shape2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(660, 564)
        Me.Panel1.TabIndex = 125
        '
        'YYMMLabel2
        '
        Me.YYMMLabel2.AutoSize = True
        Me.YYMMLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.YYMMLabel2.Location = New System.Drawing.Point(395, 30)
        Me.YYMMLabel2.Name = "YYMMLabel2"
        Me.YYMMLabel2.Size = New System.Drawing.Size(49, 16)
        Me.YYMMLabel2.TabIndex = 126
        Me.YYMMLabel2.Text = "Label6"
        '
        'YYMMLabel1
        '
        Me.YYMMLabel1.AutoSize = True
        Me.YYMMLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.YYMMLabel1.Location = New System.Drawing.Point(46, 30)
        Me.YYMMLabel1.Name = "YYMMLabel1"
        Me.YYMMLabel1.Size = New System.Drawing.Size(49, 16)
        Me.YYMMLabel1.TabIndex = 125
        Me.YYMMLabel1.Text = "Label5"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(29, 50)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(251, 486)
        Me.TableLayoutPanel1.TabIndex = 123
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.DataGridView4)
        Me.Panel2.Location = New System.Drawing.Point(4, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(146, 150)
        Me.Panel2.TabIndex = 58
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(48, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(45, 15)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Label4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DataGridView4
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView4.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView4.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView4.Location = New System.Drawing.Point(4, 36)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.RowTemplate.Height = 21
        Me.DataGridView4.Size = New System.Drawing.Size(138, 109)
        Me.DataGridView4.TabIndex = 20
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csDelete14, Me.ToolStripSeparator1, Me.csCopy14, Me.csCut14, Me.csPaste14, Me.ToolStripSeparator6, Me.csInput14, Me.ToolStripSeparator8, Me.csClass14, Me.csKick14, Me.csKanryo14, Me.ToolStripSeparator11, Me.csCancel31})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(197, 226)
        '
        'csDelete14
        '
        Me.csDelete14.Image = CType(resources.GetObject("csDelete14.Image"), System.Drawing.Image)
        Me.csDelete14.Name = "csDelete14"
        Me.csDelete14.Size = New System.Drawing.Size(196, 22)
        Me.csDelete14.Text = "削除"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(193, 6)
        '
        'csCopy14
        '
        Me.csCopy14.Image = CType(resources.GetObject("csCopy14.Image"), System.Drawing.Image)
        Me.csCopy14.Name = "csCopy14"
        Me.csCopy14.Size = New System.Drawing.Size(196, 22)
        Me.csCopy14.Text = "コピー"
        '
        'csCut14
        '
        Me.csCut14.Image = CType(resources.GetObject("csCut14.Image"), System.Drawing.Image)
        Me.csCut14.Name = "csCut14"
        Me.csCut14.Size = New System.Drawing.Size(196, 22)
        Me.csCut14.Text = "切り取り"
        '
        'csPaste14
        '
        Me.csPaste14.Image = CType(resources.GetObject("csPaste14.Image"), System.Drawing.Image)
        Me.csPaste14.Name = "csPaste14"
        Me.csPaste14.Size = New System.Drawing.Size(196, 22)
        Me.csPaste14.Text = "貼り付け"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(193, 6)
        '
        'csInput14
        '
        Me.csInput14.Image = CType(resources.GetObject("csInput14.Image"), System.Drawing.Image)
        Me.csInput14.Name = "csInput14"
        Me.csInput14.Size = New System.Drawing.Size(196, 22)
        Me.csInput14.Text = "入力ダイアログを開く"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(193, 6)
        '
        'csClass14
        '
        Me.csClass14.Image = CType(resources.GetObject("csClass14.Image"), System.Drawing.Image)
        Me.csClass14.Name = "csClass14"
        Me.csClass14.Size = New System.Drawing.Size(196, 22)
        Me.csClass14.Text = "クラス割り当て"
        '
        'csKick14
        '
        Me.csKick14.Image = CType(resources.GetObject("csKick14.Image"), System.Drawing.Image)
        Me.csKick14.Name = "csKick14"
        Me.csKick14.Size = New System.Drawing.Size(196, 22)
        Me.csKick14.Text = "通知時期"
        '
        'csKanryo14
        '
        Me.csKanryo14.Image = CType(resources.GetObject("csKanryo14.Image"), System.Drawing.Image)
        Me.csKanryo14.Name = "csKanryo14"
        Me.csKanryo14.Size = New System.Drawing.Size(196, 22)
        Me.csKanryo14.Text = "完了"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(193, 6)
        '
        'csCancel31
        '
        Me.csCancel31.Name = "csCancel31"
        Me.csCancel31.Size = New System.Drawing.Size(196, 22)
        Me.csCancel31.Text = "キャンセル"
        '
        'TodoDGView
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TodoDGView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.TodoDGView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TodoDGView.DefaultCellStyle = DataGridViewCellStyle7
        Me.TodoDGView.Location = New System.Drawing.Point(21, 48)
        Me.TodoDGView.Name = "TodoDGView"
        Me.TodoDGView.RowTemplate.Height = 21
        Me.TodoDGView.Size = New System.Drawing.Size(135, 150)
        Me.TodoDGView.TabIndex = 77
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(156, 8)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TodoToolStrip)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TodoDGView)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip2)
        Me.SplitContainer1.Size = New System.Drawing.Size(839, 564)
        Me.SplitContainer1.SplitterDistance = 660
        Me.SplitContainer1.SplitterWidth = 6
        Me.SplitContainer1.TabIndex = 126
        '
        'TodoToolStrip
        '
        Me.TodoToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TodoToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsTodoVisibleBtn})
        Me.TodoToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.TodoToolStrip.Name = "TodoToolStrip"
        Me.TodoToolStrip.Size = New System.Drawing.Size(173, 25)
        Me.TodoToolStrip.TabIndex = 79
        Me.TodoToolStrip.Text = "ToolStrip1"
        '
        'tsTodoVisibleBtn
        '
        Me.tsTodoVisibleBtn.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsTodoVisibleBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsTodoVisibleBtn.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tsTodoVisibleBtn.Image = CType(resources.GetObject("tsTodoVisibleBtn.Image"), System.Drawing.Image)
        Me.tsTodoVisibleBtn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsTodoVisibleBtn.Name = "tsTodoVisibleBtn"
        Me.tsTodoVisibleBtn.Size = New System.Drawing.Size(23, 22)
        Me.tsTodoVisibleBtn.Text = "≫"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip2.CanOverflow = False
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsSort3, Me.tsSort2, Me.tsSort1})
        Me.ToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 539)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(173, 25)
        Me.ToolStrip2.TabIndex = 78
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tsSort3
        '
        Me.tsSort3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsSort3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSort3.Image = CType(resources.GetObject("tsSort3.Image"), System.Drawing.Image)
        Me.tsSort3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSort3.Name = "tsSort3"
        Me.tsSort3.Size = New System.Drawing.Size(23, 22)
        Me.tsSort3.ToolTipText = "スケジュールテキスト順"
        '
        'tsSort2
        '
        Me.tsSort2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsSort2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSort2.Image = CType(resources.GetObject("tsSort2.Image"), System.Drawing.Image)
        Me.tsSort2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSort2.Name = "tsSort2"
        Me.tsSort2.Size = New System.Drawing.Size(23, 22)
        Me.tsSort2.ToolTipText = "日付順"
        '
        'tsSort1
        '
        Me.tsSort1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsSort1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSort1.Image = CType(resources.GetObject("tsSort1.Image"), System.Drawing.Image)
        Me.tsSort1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSort1.Name = "tsSort1"
        Me.tsSort1.Size = New System.Drawing.Size(23, 22)
        Me.tsSort1.ToolTipText = "入力順"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel3.Controls.Add(Me.DataGridView5)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Location = New System.Drawing.Point(4, 171)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(146, 150)
        Me.Panel3.TabIndex = 127
        '
        'DataGridView5
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView5.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView5.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView5.Location = New System.Drawing.Point(4, 36)
        Me.DataGridView5.Name = "DataGridView5"
        Me.DataGridView5.RowTemplate.Height = 21
        Me.DataGridView5.Size = New System.Drawing.Size(138, 109)
        Me.DataGridView5.TabIndex = 29
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(48, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(45, 15)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Label5"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'OnePointButton
        '
        Me.OnePointButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.OnePointButton.BackColor = System.Drawing.Color.Transparent
        Me.OnePointButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OnePointButton.Image = CType(resources.GetObject("OnePointButton.Image"), System.Drawing.Image)
        Me.OnePointButton.Location = New System.Drawing.Point(126, 557)
        Me.OnePointButton.Name = "OnePointButton"
        Me.OnePointButton.Size = New System.Drawing.Size(16, 16)
        Me.OnePointButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.OnePointButton.TabIndex = 128
        Me.OnePointButton.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.HomeBtn)
        Me.Panel4.Controls.Add(Me.NextW1Btn)
        Me.Panel4.Controls.Add(Me.BackW1Btn)
        Me.Panel4.Controls.Add(Me.NextW2Btn)
        Me.Panel4.Controls.Add(Me.BackW2Btn)
        Me.Panel4.Controls.Add(Me.NextMBtn)
        Me.Panel4.Controls.Add(Me.BackMBtn)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 575)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1000, 25)
        Me.Panel4.TabIndex = 129
        '
        'HomeBtn
        '
        Me.HomeBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HomeBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.HomeBtn.Image = CType(resources.GetObject("HomeBtn.Image"), System.Drawing.Image)
        Me.HomeBtn.Location = New System.Drawing.Point(276, 0)
        Me.HomeBtn.Name = "HomeBtn"
        Me.HomeBtn.Size = New System.Drawing.Size(92, 24)
        Me.HomeBtn.TabIndex = 65
        Me.HomeBtn.Text = "当日へ"
        Me.HomeBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HomeBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.HomeBtn.UseVisualStyleBackColor = True
        '
        'NextW1Btn
        '
        Me.NextW1Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NextW1Btn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NextW1Btn.Image = CType(resources.GetObject("NextW1Btn.Image"), System.Drawing.Image)
        Me.NextW1Btn.Location = New System.Drawing.Point(368, 0)
        Me.NextW1Btn.Name = "NextW1Btn"
        Me.NextW1Btn.Size = New System.Drawing.Size(92, 24)
        Me.NextW1Btn.TabIndex = 65
        Me.NextW1Btn.Text = "1週間進む"
        Me.NextW1Btn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NextW1Btn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.NextW1Btn.UseVisualStyleBackColor = True
        '
        'BackW1Btn
        '
        Me.BackW1Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BackW1Btn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BackW1Btn.Image = CType(resources.GetObject("BackW1Btn.Image"), System.Drawing.Image)
        Me.BackW1Btn.Location = New System.Drawing.Point(184, 0)
        Me.BackW1Btn.Name = "BackW1Btn"
        Me.BackW1Btn.Size = New System.Drawing.Size(92, 24)
        Me.BackW1Btn.TabIndex = 65
        Me.BackW1Btn.Text = "1週間戻る"
        Me.BackW1Btn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BackW1Btn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BackW1Btn.UseVisualStyleBackColor = True
        '
        'NextW2Btn
        '
        Me.NextW2Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NextW2Btn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NextW2Btn.Image = CType(resources.GetObject("NextW2Btn.Image"), System.Drawing.Image)
        Me.NextW2Btn.Location = New System.Drawing.Point(460, 0)
        Me.NextW2Btn.Name = "NextW2Btn"
        Me.NextW2Btn.Size = New System.Drawing.Size(92, 24)
        Me.NextW2Btn.TabIndex = 65
        Me.NextW2Btn.Text = "2週間進む"
        Me.NextW2Btn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NextW2Btn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.NextW2Btn.UseVisualStyleBackColor = True
        '
        'BackW2Btn
        '
        Me.BackW2Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BackW2Btn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BackW2Btn.Image = CType(resources.GetObject("BackW2Btn.Image"), System.Drawing.Image)
        Me.BackW2Btn.Location = New System.Drawing.Point(92, 0)
        Me.BackW2Btn.Name = "BackW2Btn"
        Me.BackW2Btn.Size = New System.Drawing.Size(92, 24)
        Me.BackW2Btn.TabIndex = 65
        Me.BackW2Btn.Text = "2週間戻る"
        Me.BackW2Btn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BackW2Btn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BackW2Btn.UseVisualStyleBackColor = True
        '
        'NextMBtn
        '
        Me.NextMBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NextMBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NextMBtn.Image = CType(resources.GetObject("NextMBtn.Image"), System.Drawing.Image)
        Me.NextMBtn.Location = New System.Drawing.Point(552, 0)
        Me.NextMBtn.Name = "NextMBtn"
        Me.NextMBtn.Size = New System.Drawing.Size(92, 24)
        Me.NextMBtn.TabIndex = 65
        Me.NextMBtn.Text = "翌月に進む"
        Me.NextMBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NextMBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.NextMBtn.UseVisualStyleBackColor = True
        '
        'BackMBtn
        '
        Me.BackMBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BackMBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BackMBtn.Image = CType(resources.GetObject("BackMBtn.Image"), System.Drawing.Image)
        Me.BackMBtn.Location = New System.Drawing.Point(0, 0)
        Me.BackMBtn.Name = "BackMBtn"
        Me.BackMBtn.Size = New System.Drawing.Size(92, 24)
        Me.BackMBtn.TabIndex = 65
        Me.BackMBtn.Text = "前月に戻る"
        Me.BackMBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BackMBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BackMBtn.UseVisualStyleBackColor = True
        '
        'BackMBtn2
        '
        Me.BackMBtn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BackMBtn2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BackMBtn2.Image = CType(resources.GetObject("BackMBtn2.Image"), System.Drawing.Image)
        Me.BackMBtn2.Location = New System.Drawing.Point(17, 327)
        Me.BackMBtn2.Name = "BackMBtn2"
        Me.BackMBtn2.Size = New System.Drawing.Size(24, 24)
        Me.BackMBtn2.TabIndex = 65
        Me.BackMBtn2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BackMBtn2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip2.SetToolTip(Me.BackMBtn2, "前月に戻る")
        Me.BackMBtn2.UseVisualStyleBackColor = True
        '
        'BackW1Btn2
        '
        Me.BackW1Btn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BackW1Btn2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BackW1Btn2.Image = CType(resources.GetObject("BackW1Btn2.Image"), System.Drawing.Image)
        Me.BackW1Btn2.Location = New System.Drawing.Point(40, 327)
        Me.BackW1Btn2.Name = "BackW1Btn2"
        Me.BackW1Btn2.Size = New System.Drawing.Size(24, 24)
        Me.BackW1Btn2.TabIndex = 65
        Me.BackW1Btn2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BackW1Btn2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip2.SetToolTip(Me.BackW1Btn2, "1週間戻る")
        Me.BackW1Btn2.UseVisualStyleBackColor = True
        '
        'HomeBtn2
        '
        Me.HomeBtn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HomeBtn2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.HomeBtn2.Image = CType(resources.GetObject("HomeBtn2.Image"), System.Drawing.Image)
        Me.HomeBtn2.Location = New System.Drawing.Point(63, 327)
        Me.HomeBtn2.Name = "HomeBtn2"
        Me.HomeBtn2.Size = New System.Drawing.Size(24, 24)
        Me.HomeBtn2.TabIndex = 65
        Me.HomeBtn2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HomeBtn2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip2.SetToolTip(Me.HomeBtn2, "当日へ")
        Me.HomeBtn2.UseVisualStyleBackColor = True
        '
        'NextW1Btn2
        '
        Me.NextW1Btn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NextW1Btn2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NextW1Btn2.Image = CType(resources.GetObject("NextW1Btn2.Image"), System.Drawing.Image)
        Me.NextW1Btn2.Location = New System.Drawing.Point(86, 327)
        Me.NextW1Btn2.Name = "NextW1Btn2"
        Me.NextW1Btn2.Size = New System.Drawing.Size(24, 24)
        Me.NextW1Btn2.TabIndex = 65
        Me.NextW1Btn2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NextW1Btn2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip2.SetToolTip(Me.NextW1Btn2, "1週間進む")
        Me.NextW1Btn2.UseVisualStyleBackColor = True
        '
        'NextMBtn2
        '
        Me.NextMBtn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NextMBtn2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NextMBtn2.Image = CType(resources.GetObject("NextMBtn2.Image"), System.Drawing.Image)
        Me.NextMBtn2.Location = New System.Drawing.Point(109, 327)
        Me.NextMBtn2.Name = "NextMBtn2"
        Me.NextMBtn2.Size = New System.Drawing.Size(24, 24)
        Me.NextMBtn2.TabIndex = 65
        Me.NextMBtn2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NextMBtn2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip2.SetToolTip(Me.NextMBtn2, "翌月に進む")
        Me.NextMBtn2.UseVisualStyleBackColor = True
        '
        'frmNoteView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.ControlBox = False
        Me.Controls.Add(Me.HomeBtn2)
        Me.Controls.Add(Me.NextW1Btn2)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.NextMBtn2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.BackW1Btn2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.OnePointButton)
        Me.Controls.Add(Me.BackMBtn2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(11, 11)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNoteView"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        CType(Me.CornerPic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CornerPic2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.TodoDGView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TodoToolStrip.ResumeLayout(False)
        Me.TodoToolStrip.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OnePointButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csDelete14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csCopy14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csCut14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPaste14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YYMMLabel2 As System.Windows.Forms.Label
    Friend WithEvents YYMMLabel1 As System.Windows.Forms.Label
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csCancel31 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents csInput14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TodoDGView As System.Windows.Forms.DataGridView
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView5 As System.Windows.Forms.DataGridView
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents csKanryo14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents OnePointButton As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsSort3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSort2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSort1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents csClass14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csKick14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents HomeBtn As System.Windows.Forms.Button
    Friend WithEvents NextW1Btn As System.Windows.Forms.Button
    Friend WithEvents BackW1Btn As System.Windows.Forms.Button
    Friend WithEvents NextW2Btn As System.Windows.Forms.Button
    Friend WithEvents BackW2Btn As System.Windows.Forms.Button
    Friend WithEvents NextMBtn As System.Windows.Forms.Button
    Friend WithEvents BackMBtn As System.Windows.Forms.Button
    Friend WithEvents TodoToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsTodoVisibleBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents BackMBtn2 As System.Windows.Forms.Button
    Friend WithEvents BackW1Btn2 As System.Windows.Forms.Button
    Friend WithEvents HomeBtn2 As System.Windows.Forms.Button
    Friend WithEvents NextW1Btn2 As System.Windows.Forms.Button
    Friend WithEvents NextMBtn2 As System.Windows.Forms.Button

End Class
