<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListView
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListView))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.DataGridView4 = New System.Windows.Forms.DataGridView
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csInsertAndInputBox50 = New System.Windows.Forms.ToolStripMenuItem
        Me.csInsert50 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.csDelete50 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.csCopy50 = New System.Windows.Forms.ToolStripMenuItem
        Me.csCut50 = New System.Windows.Forms.ToolStripMenuItem
        Me.csPaste50 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.csClass50 = New System.Windows.Forms.ToolStripMenuItem
        Me.csKick50 = New System.Windows.Forms.ToolStripMenuItem
        Me.csKanryo50 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.csCancel50 = New System.Windows.Forms.ToolStripMenuItem
        Me.TodoDGView = New System.Windows.Forms.DataGridView
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.TodoToolStrip = New System.Windows.Forms.ToolStrip
        Me.tsTodoVisibleBtn = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.tsSort3 = New System.Windows.Forms.ToolStripButton
        Me.tsSort2 = New System.Windows.Forms.ToolStripButton
        Me.tsSort1 = New System.Windows.Forms.ToolStripButton
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.DataGridView5 = New System.Windows.Forms.DataGridView
        Me.Label5 = New System.Windows.Forms.Label
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OnePointButton = New System.Windows.Forms.PictureBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.HomeBtn = New System.Windows.Forms.Button
        Me.NextWBtn = New System.Windows.Forms.Button
        Me.BackWBtn = New System.Windows.Forms.Button
        Me.NextMBtn = New System.Windows.Forms.Button
        Me.BackMBtn = New System.Windows.Forms.Button
        Me.BackMBtn2 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.BackWBtn2 = New System.Windows.Forms.Button
        Me.HomeBtn2 = New System.Windows.Forms.Button
        Me.NextWBtn2 = New System.Windows.Forms.Button
        Me.NextMBtn2 = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.SandyBrown
        Me.Panel1.Controls.Add(Me.DataGridView1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(651, 564)
        Me.Panel1.TabIndex = 125
        '
        'DataGridView1
        '
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(651, 564)
        Me.DataGridView1.TabIndex = 126
        '
        'Column1
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column1.HeaderText = "日付"
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column2.HeaderText = "スケジュール"
        Me.Column2.Name = "Column2"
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
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView4.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView4.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView4.Location = New System.Drawing.Point(4, 36)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.RowTemplate.Height = 21
        Me.DataGridView4.Size = New System.Drawing.Size(138, 109)
        Me.DataGridView4.TabIndex = 20
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csInsertAndInputBox50, Me.csInsert50, Me.ToolStripSeparator2, Me.csDelete50, Me.ToolStripSeparator1, Me.csCopy50, Me.csCut50, Me.csPaste50, Me.ToolStripSeparator6, Me.csClass50, Me.csKick50, Me.csKanryo50, Me.ToolStripSeparator11, Me.csCancel50})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(191, 248)
        '
        'csInsertAndInputBox50
        '
        Me.csInsertAndInputBox50.Image = CType(resources.GetObject("csInsertAndInputBox50.Image"), System.Drawing.Image)
        Me.csInsertAndInputBox50.Name = "csInsertAndInputBox50"
        Me.csInsertAndInputBox50.Size = New System.Drawing.Size(190, 22)
        Me.csInsertAndInputBox50.Text = "行の挿入と入力ﾎﾞｯｸｽ"
        '
        'csInsert50
        '
        Me.csInsert50.Image = CType(resources.GetObject("csInsert50.Image"), System.Drawing.Image)
        Me.csInsert50.Name = "csInsert50"
        Me.csInsert50.Size = New System.Drawing.Size(190, 22)
        Me.csInsert50.Text = "行の挿入"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(187, 6)
        '
        'csDelete50
        '
        Me.csDelete50.Image = CType(resources.GetObject("csDelete50.Image"), System.Drawing.Image)
        Me.csDelete50.Name = "csDelete50"
        Me.csDelete50.Size = New System.Drawing.Size(190, 22)
        Me.csDelete50.Text = "削除"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(187, 6)
        '
        'csCopy50
        '
        Me.csCopy50.Image = CType(resources.GetObject("csCopy50.Image"), System.Drawing.Image)
        Me.csCopy50.Name = "csCopy50"
        Me.csCopy50.Size = New System.Drawing.Size(190, 22)
        Me.csCopy50.Text = "コピー"
        '
        'csCut50
        '
        Me.csCut50.Image = CType(resources.GetObject("csCut50.Image"), System.Drawing.Image)
        Me.csCut50.Name = "csCut50"
        Me.csCut50.Size = New System.Drawing.Size(190, 22)
        Me.csCut50.Text = "切り取り"
        '
        'csPaste50
        '
        Me.csPaste50.Image = CType(resources.GetObject("csPaste50.Image"), System.Drawing.Image)
        Me.csPaste50.Name = "csPaste50"
        Me.csPaste50.Size = New System.Drawing.Size(190, 22)
        Me.csPaste50.Text = "貼り付け"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(187, 6)
        '
        'csClass50
        '
        Me.csClass50.Image = CType(resources.GetObject("csClass50.Image"), System.Drawing.Image)
        Me.csClass50.Name = "csClass50"
        Me.csClass50.Size = New System.Drawing.Size(190, 22)
        Me.csClass50.Text = "クラス割り当て"
        '
        'csKick50
        '
        Me.csKick50.Image = CType(resources.GetObject("csKick50.Image"), System.Drawing.Image)
        Me.csKick50.Name = "csKick50"
        Me.csKick50.Size = New System.Drawing.Size(190, 22)
        Me.csKick50.Text = "通知時期"
        '
        'csKanryo50
        '
        Me.csKanryo50.Image = CType(resources.GetObject("csKanryo50.Image"), System.Drawing.Image)
        Me.csKanryo50.Name = "csKanryo50"
        Me.csKanryo50.Size = New System.Drawing.Size(190, 22)
        Me.csKanryo50.Text = "完了"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(187, 6)
        '
        'csCancel50
        '
        Me.csCancel50.Name = "csCancel50"
        Me.csCancel50.Size = New System.Drawing.Size(190, 22)
        Me.csCancel50.Text = "キャンセル"
        '
        'TodoDGView
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TodoDGView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.TodoDGView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TodoDGView.DefaultCellStyle = DataGridViewCellStyle9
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
        Me.SplitContainer1.SplitterDistance = 651
        Me.SplitContainer1.TabIndex = 126
        '
        'TodoToolStrip
        '
        Me.TodoToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TodoToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsTodoVisibleBtn})
        Me.TodoToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.TodoToolStrip.Name = "TodoToolStrip"
        Me.TodoToolStrip.Size = New System.Drawing.Size(184, 25)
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
        Me.ToolStrip2.Size = New System.Drawing.Size(184, 25)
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
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView5.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridView5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView5.DefaultCellStyle = DataGridViewCellStyle11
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
        Me.Panel4.Controls.Add(Me.NextWBtn)
        Me.Panel4.Controls.Add(Me.BackWBtn)
        Me.Panel4.Controls.Add(Me.NextMBtn)
        Me.Panel4.Controls.Add(Me.BackMBtn)
        Me.Panel4.Controls.Add(Me.Button2)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 575)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1000, 25)
        Me.Panel4.TabIndex = 130
        '
        'HomeBtn
        '
        Me.HomeBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HomeBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.HomeBtn.Image = CType(resources.GetObject("HomeBtn.Image"), System.Drawing.Image)
        Me.HomeBtn.Location = New System.Drawing.Point(185, 0)
        Me.HomeBtn.Name = "HomeBtn"
        Me.HomeBtn.Size = New System.Drawing.Size(92, 24)
        Me.HomeBtn.TabIndex = 65
        Me.HomeBtn.Text = "当日へ"
        Me.HomeBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HomeBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.HomeBtn.UseVisualStyleBackColor = True
        '
        'NextWBtn
        '
        Me.NextWBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NextWBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NextWBtn.Image = CType(resources.GetObject("NextWBtn.Image"), System.Drawing.Image)
        Me.NextWBtn.Location = New System.Drawing.Point(277, 0)
        Me.NextWBtn.Name = "NextWBtn"
        Me.NextWBtn.Size = New System.Drawing.Size(92, 24)
        Me.NextWBtn.TabIndex = 65
        Me.NextWBtn.Text = "1週間進む"
        Me.NextWBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NextWBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.NextWBtn.UseVisualStyleBackColor = True
        '
        'BackWBtn
        '
        Me.BackWBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BackWBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BackWBtn.Image = CType(resources.GetObject("BackWBtn.Image"), System.Drawing.Image)
        Me.BackWBtn.Location = New System.Drawing.Point(93, 0)
        Me.BackWBtn.Name = "BackWBtn"
        Me.BackWBtn.Size = New System.Drawing.Size(92, 24)
        Me.BackWBtn.TabIndex = 65
        Me.BackWBtn.Text = "1週間戻る"
        Me.BackWBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BackWBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BackWBtn.UseVisualStyleBackColor = True
        '
        'NextMBtn
        '
        Me.NextMBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NextMBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NextMBtn.Image = CType(resources.GetObject("NextMBtn.Image"), System.Drawing.Image)
        Me.NextMBtn.Location = New System.Drawing.Point(369, 0)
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
        Me.BackMBtn2.Location = New System.Drawing.Point(19, 326)
        Me.BackMBtn2.Name = "BackMBtn2"
        Me.BackMBtn2.Size = New System.Drawing.Size(24, 24)
        Me.BackMBtn2.TabIndex = 65
        Me.BackMBtn2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BackMBtn2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip2.SetToolTip(Me.BackMBtn2, "前月に戻る")
        Me.BackMBtn2.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(32, -237)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(92, 24)
        Me.Button2.TabIndex = 65
        Me.Button2.Text = "前月に戻る"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = True
        '
        'BackWBtn2
        '
        Me.BackWBtn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BackWBtn2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BackWBtn2.Image = CType(resources.GetObject("BackWBtn2.Image"), System.Drawing.Image)
        Me.BackWBtn2.Location = New System.Drawing.Point(42, 326)
        Me.BackWBtn2.Name = "BackWBtn2"
        Me.BackWBtn2.Size = New System.Drawing.Size(24, 24)
        Me.BackWBtn2.TabIndex = 65
        Me.BackWBtn2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BackWBtn2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip2.SetToolTip(Me.BackWBtn2, "1週間戻る")
        Me.BackWBtn2.UseVisualStyleBackColor = True
        '
        'HomeBtn2
        '
        Me.HomeBtn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HomeBtn2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.HomeBtn2.Image = CType(resources.GetObject("HomeBtn2.Image"), System.Drawing.Image)
        Me.HomeBtn2.Location = New System.Drawing.Point(65, 326)
        Me.HomeBtn2.Name = "HomeBtn2"
        Me.HomeBtn2.Size = New System.Drawing.Size(24, 24)
        Me.HomeBtn2.TabIndex = 65
        Me.HomeBtn2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HomeBtn2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip2.SetToolTip(Me.HomeBtn2, "当日へ")
        Me.HomeBtn2.UseVisualStyleBackColor = True
        '
        'NextWBtn2
        '
        Me.NextWBtn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NextWBtn2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NextWBtn2.Image = CType(resources.GetObject("NextWBtn2.Image"), System.Drawing.Image)
        Me.NextWBtn2.Location = New System.Drawing.Point(88, 326)
        Me.NextWBtn2.Name = "NextWBtn2"
        Me.NextWBtn2.Size = New System.Drawing.Size(24, 24)
        Me.NextWBtn2.TabIndex = 65
        Me.NextWBtn2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NextWBtn2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip2.SetToolTip(Me.NextWBtn2, "1週間進む")
        Me.NextWBtn2.UseVisualStyleBackColor = True
        '
        'NextMBtn2
        '
        Me.NextMBtn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NextMBtn2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NextMBtn2.Image = CType(resources.GetObject("NextMBtn2.Image"), System.Drawing.Image)
        Me.NextMBtn2.Location = New System.Drawing.Point(111, 326)
        Me.NextMBtn2.Name = "NextMBtn2"
        Me.NextMBtn2.Size = New System.Drawing.Size(24, 24)
        Me.NextMBtn2.TabIndex = 65
        Me.NextMBtn2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NextMBtn2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip2.SetToolTip(Me.NextMBtn2, "翌月に進む")
        Me.NextMBtn2.UseVisualStyleBackColor = True
        '
        'frmListView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.ControlBox = False
        Me.Controls.Add(Me.HomeBtn2)
        Me.Controls.Add(Me.NextWBtn2)
        Me.Controls.Add(Me.NextMBtn2)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.BackWBtn2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.BackMBtn2)
        Me.Controls.Add(Me.OnePointButton)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(11, 11)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmListView"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Panel1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csDelete50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csCopy50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csCut50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPaste50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csCancel50 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TodoDGView As System.Windows.Forms.DataGridView
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView5 As System.Windows.Forms.DataGridView
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents csKanryo50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents OnePointButton As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsSort3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSort2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSort1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents csClass50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csKick50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents csInsert50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents HomeBtn As System.Windows.Forms.Button
    Friend WithEvents NextWBtn As System.Windows.Forms.Button
    Friend WithEvents BackWBtn As System.Windows.Forms.Button
    Friend WithEvents NextMBtn As System.Windows.Forms.Button
    Friend WithEvents BackMBtn As System.Windows.Forms.Button
    Friend WithEvents TodoToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsTodoVisibleBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents csInsertAndInputBox50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents BackMBtn2 As System.Windows.Forms.Button
    Friend WithEvents BackWBtn2 As System.Windows.Forms.Button
    Friend WithEvents HomeBtn2 As System.Windows.Forms.Button
    Friend WithEvents NextWBtn2 As System.Windows.Forms.Button
    Friend WithEvents NextMBtn2 As System.Windows.Forms.Button
End Class
