Partial Class frmTimeView
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTimeView))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csDelete7 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.csCopy71 = New System.Windows.Forms.ToolStripMenuItem
        Me.csCopy72 = New System.Windows.Forms.ToolStripMenuItem
        Me.csCut71 = New System.Windows.Forms.ToolStripMenuItem
        Me.csCut72 = New System.Windows.Forms.ToolStripMenuItem
        Me.csPaste7 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.csInput7 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.csClass7 = New System.Windows.Forms.ToolStripMenuItem
        Me.csKick7 = New System.Windows.Forms.ToolStripMenuItem
        Me.csKanryo7 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.TodoDGView = New System.Windows.Forms.DataGridView
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.LeftLabel = New System.Windows.Forms.Label
        Me.RightLabel = New System.Windows.Forms.Label
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.WidthBtn1 = New System.Windows.Forms.ToolStripButton
        Me.WidthBtn2 = New System.Windows.Forms.ToolStripButton
        Me.WidthBtn3 = New System.Windows.Forms.ToolStripButton
        Me.WidthBtn4 = New System.Windows.Forms.ToolStripButton
        Me.WidthBtn5 = New System.Windows.Forms.ToolStripButton
        Me.WidthBtn6 = New System.Windows.Forms.ToolStripButton
        Me.WidthBtn7 = New System.Windows.Forms.ToolStripButton
        Me.WidthBtn8 = New System.Windows.Forms.ToolStripButton
        Me.WidthBtn9 = New System.Windows.Forms.ToolStripButton
        Me.WidthBtn10 = New System.Windows.Forms.ToolStripButton
        Me.TodoToolStrip = New System.Windows.Forms.ToolStrip
        Me.tsTodoVisibleBtn = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.tsSort3 = New System.Windows.Forms.ToolStripButton
        Me.tsSort2 = New System.Windows.Forms.ToolStripButton
        Me.tsSort1 = New System.Windows.Forms.ToolStripButton
        Me.MiteiContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csMiteiDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.csMiteiCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.csMiteiCut = New System.Windows.Forms.ToolStripMenuItem
        Me.csMIteiPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.csMiteiClass = New System.Windows.Forms.ToolStripMenuItem
        Me.csMiteikanryo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.csMiteiCancel = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BackMBtn2 = New System.Windows.Forms.Button
        Me.BackDBtn2 = New System.Windows.Forms.Button
        Me.HomeBtn2 = New System.Windows.Forms.Button
        Me.NextDBtn2 = New System.Windows.Forms.Button
        Me.NextMBtn2 = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.DataGridView4 = New System.Windows.Forms.DataGridView
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.DataGridView5 = New System.Windows.Forms.DataGridView
        Me.OnePointButton = New System.Windows.Forms.PictureBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.HomeBtn = New System.Windows.Forms.Button
        Me.NextDBtn = New System.Windows.Forms.Button
        Me.BackDBtn = New System.Windows.Forms.Button
        Me.NextWBtn = New System.Windows.Forms.Button
        Me.BackWBtn = New System.Windows.Forms.Button
        Me.NextMBtn = New System.Windows.Forms.Button
        Me.BackMBtn = New System.Windows.Forms.Button
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TodoDGView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.TodoToolStrip.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.MiteiContextMenuStrip.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csDelete7, Me.ToolStripSeparator1, Me.csCopy71, Me.csCopy72, Me.csCut71, Me.csCut72, Me.csPaste7, Me.ToolStripSeparator3, Me.csInput7, Me.ToolStripSeparator2, Me.csClass7, Me.csKick7, Me.csKanryo7, Me.ToolStripSeparator12, Me.ToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(245, 270)
        '
        'csDelete7
        '
        Me.csDelete7.Image = CType(resources.GetObject("csDelete7.Image"), System.Drawing.Image)
        Me.csDelete7.Name = "csDelete7"
        Me.csDelete7.Size = New System.Drawing.Size(244, 22)
        Me.csDelete7.Text = "削除"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(241, 6)
        '
        'csCopy71
        '
        Me.csCopy71.Image = CType(resources.GetObject("csCopy71.Image"), System.Drawing.Image)
        Me.csCopy71.Name = "csCopy71"
        Me.csCopy71.Size = New System.Drawing.Size(244, 22)
        Me.csCopy71.Text = "コピー"
        '
        'csCopy72
        '
        Me.csCopy72.Image = CType(resources.GetObject("csCopy72.Image"), System.Drawing.Image)
        Me.csCopy72.Name = "csCopy72"
        Me.csCopy72.Size = New System.Drawing.Size(244, 22)
        Me.csCopy72.Text = "コピー（時刻をクリアする）"
        '
        'csCut71
        '
        Me.csCut71.Image = CType(resources.GetObject("csCut71.Image"), System.Drawing.Image)
        Me.csCut71.Name = "csCut71"
        Me.csCut71.Size = New System.Drawing.Size(244, 22)
        Me.csCut71.Text = "切り取り"
        '
        'csCut72
        '
        Me.csCut72.Image = CType(resources.GetObject("csCut72.Image"), System.Drawing.Image)
        Me.csCut72.Name = "csCut72"
        Me.csCut72.Size = New System.Drawing.Size(244, 22)
        Me.csCut72.Text = "切り取り（時刻をクリアする）"
        '
        'csPaste7
        '
        Me.csPaste7.Image = CType(resources.GetObject("csPaste7.Image"), System.Drawing.Image)
        Me.csPaste7.Name = "csPaste7"
        Me.csPaste7.Size = New System.Drawing.Size(244, 22)
        Me.csPaste7.Text = "貼り付け"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(241, 6)
        '
        'csInput7
        '
        Me.csInput7.Image = CType(resources.GetObject("csInput7.Image"), System.Drawing.Image)
        Me.csInput7.Name = "csInput7"
        Me.csInput7.Size = New System.Drawing.Size(244, 22)
        Me.csInput7.Text = "入力ダイアログを開く"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(241, 6)
        '
        'csClass7
        '
        Me.csClass7.Image = CType(resources.GetObject("csClass7.Image"), System.Drawing.Image)
        Me.csClass7.Name = "csClass7"
        Me.csClass7.Size = New System.Drawing.Size(244, 22)
        Me.csClass7.Text = "クラス割り当て"
        '
        'csKick7
        '
        Me.csKick7.Image = CType(resources.GetObject("csKick7.Image"), System.Drawing.Image)
        Me.csKick7.Name = "csKick7"
        Me.csKick7.Size = New System.Drawing.Size(244, 22)
        Me.csKick7.Text = "通知時期"
        '
        'csKanryo7
        '
        Me.csKanryo7.Image = CType(resources.GetObject("csKanryo7.Image"), System.Drawing.Image)
        Me.csKanryo7.Name = "csKanryo7"
        Me.csKanryo7.Size = New System.Drawing.Size(244, 22)
        Me.csKanryo7.Text = "完了"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(241, 6)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(244, 22)
        Me.ToolStripMenuItem1.Text = "キャンセル"
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView1.Size = New System.Drawing.Size(651, 456)
        Me.DataGridView1.TabIndex = 1
        '
        'TodoDGView
        '
        Me.TodoDGView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TodoDGView.Location = New System.Drawing.Point(31, 70)
        Me.TodoDGView.Name = "TodoDGView"
        Me.TodoDGView.RowTemplate.Height = 21
        Me.TodoDGView.Size = New System.Drawing.Size(112, 89)
        Me.TodoDGView.TabIndex = 2
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Location = New System.Drawing.Point(156, 8)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolStrip3)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Panel2.Controls.Add(Me.TodoToolStrip)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TodoDGView)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip2)
        Me.SplitContainer1.Size = New System.Drawing.Size(839, 564)
        Me.SplitContainer1.SplitterDistance = 651
        Me.SplitContainer1.TabIndex = 62
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.TableLayoutPanel1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.DataGridView1)
        Me.SplitContainer2.Size = New System.Drawing.Size(651, 539)
        Me.SplitContainer2.SplitterDistance = 81
        Me.SplitContainer2.SplitterWidth = 2
        Me.SplitContainer2.TabIndex = 4
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 12
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.9991!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.9991!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.9991!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.9991!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.9991!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.9991!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.9991!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0021!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0021!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0021!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LeftLabel, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.RightLabel, 11, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(651, 81)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'LeftLabel
        '
        Me.LeftLabel.AutoSize = True
        Me.LeftLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LeftLabel.Location = New System.Drawing.Point(3, 21)
        Me.LeftLabel.Margin = New System.Windows.Forms.Padding(3, 1, 0, 1)
        Me.LeftLabel.Name = "LeftLabel"
        Me.LeftLabel.Size = New System.Drawing.Size(32, 59)
        Me.LeftLabel.TabIndex = 0
        Me.LeftLabel.Text = "LeftLabel"
        '
        'RightLabel
        '
        Me.RightLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RightLabel.Location = New System.Drawing.Point(556, 21)
        Me.RightLabel.Margin = New System.Windows.Forms.Padding(1, 1, 3, 1)
        Me.RightLabel.Name = "RightLabel"
        Me.RightLabel.Size = New System.Drawing.Size(32, 59)
        Me.RightLabel.TabIndex = 1
        Me.RightLabel.Text = "RightLabel"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.AllowDrop = True
        Me.ToolStrip3.AllowMerge = False
        Me.ToolStrip3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip3.CanOverflow = False
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.WidthBtn1, Me.WidthBtn2, Me.WidthBtn3, Me.WidthBtn4, Me.WidthBtn5, Me.WidthBtn6, Me.WidthBtn7, Me.WidthBtn8, Me.WidthBtn9, Me.WidthBtn10})
        Me.ToolStrip3.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 539)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip3.ShowItemToolTips = False
        Me.ToolStrip3.Size = New System.Drawing.Size(651, 25)
        Me.ToolStrip3.TabIndex = 2
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.AutoSize = False
        Me.ToolStripLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(35, 22)
        '
        'WidthBtn1
        '
        Me.WidthBtn1.AutoSize = False
        Me.WidthBtn1.BackColor = System.Drawing.Color.Transparent
        Me.WidthBtn1.BackgroundImage = CType(resources.GetObject("WidthBtn1.BackgroundImage"), System.Drawing.Image)
        Me.WidthBtn1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.WidthBtn1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WidthBtn1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WidthBtn1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.WidthBtn1.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.WidthBtn1.Name = "WidthBtn1"
        Me.WidthBtn1.Size = New System.Drawing.Size(50, 22)
        '
        'WidthBtn2
        '
        Me.WidthBtn2.AutoSize = False
        Me.WidthBtn2.BackgroundImage = CType(resources.GetObject("WidthBtn2.BackgroundImage"), System.Drawing.Image)
        Me.WidthBtn2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.WidthBtn2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WidthBtn2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.WidthBtn2.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.WidthBtn2.Name = "WidthBtn2"
        Me.WidthBtn2.Size = New System.Drawing.Size(50, 22)
        '
        'WidthBtn3
        '
        Me.WidthBtn3.AutoSize = False
        Me.WidthBtn3.BackgroundImage = CType(resources.GetObject("WidthBtn3.BackgroundImage"), System.Drawing.Image)
        Me.WidthBtn3.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.WidthBtn3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WidthBtn3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.WidthBtn3.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.WidthBtn3.Name = "WidthBtn3"
        Me.WidthBtn3.Size = New System.Drawing.Size(50, 22)
        '
        'WidthBtn4
        '
        Me.WidthBtn4.AutoSize = False
        Me.WidthBtn4.BackgroundImage = CType(resources.GetObject("WidthBtn4.BackgroundImage"), System.Drawing.Image)
        Me.WidthBtn4.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.WidthBtn4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WidthBtn4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.WidthBtn4.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.WidthBtn4.Name = "WidthBtn4"
        Me.WidthBtn4.Size = New System.Drawing.Size(50, 22)
        '
        'WidthBtn5
        '
        Me.WidthBtn5.AutoSize = False
        Me.WidthBtn5.BackgroundImage = CType(resources.GetObject("WidthBtn5.BackgroundImage"), System.Drawing.Image)
        Me.WidthBtn5.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.WidthBtn5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WidthBtn5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.WidthBtn5.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.WidthBtn5.Name = "WidthBtn5"
        Me.WidthBtn5.Size = New System.Drawing.Size(50, 22)
        '
        'WidthBtn6
        '
        Me.WidthBtn6.AutoSize = False
        Me.WidthBtn6.BackgroundImage = CType(resources.GetObject("WidthBtn6.BackgroundImage"), System.Drawing.Image)
        Me.WidthBtn6.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.WidthBtn6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WidthBtn6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.WidthBtn6.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.WidthBtn6.Name = "WidthBtn6"
        Me.WidthBtn6.Size = New System.Drawing.Size(50, 22)
        '
        'WidthBtn7
        '
        Me.WidthBtn7.AutoSize = False
        Me.WidthBtn7.BackgroundImage = CType(resources.GetObject("WidthBtn7.BackgroundImage"), System.Drawing.Image)
        Me.WidthBtn7.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.WidthBtn7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WidthBtn7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.WidthBtn7.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.WidthBtn7.Name = "WidthBtn7"
        Me.WidthBtn7.Size = New System.Drawing.Size(50, 22)
        '
        'WidthBtn8
        '
        Me.WidthBtn8.AutoSize = False
        Me.WidthBtn8.BackgroundImage = CType(resources.GetObject("WidthBtn8.BackgroundImage"), System.Drawing.Image)
        Me.WidthBtn8.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.WidthBtn8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WidthBtn8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.WidthBtn8.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.WidthBtn8.Name = "WidthBtn8"
        Me.WidthBtn8.Size = New System.Drawing.Size(50, 22)
        '
        'WidthBtn9
        '
        Me.WidthBtn9.AutoSize = False
        Me.WidthBtn9.BackgroundImage = CType(resources.GetObject("WidthBtn9.BackgroundImage"), System.Drawing.Image)
        Me.WidthBtn9.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.WidthBtn9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WidthBtn9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.WidthBtn9.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.WidthBtn9.Name = "WidthBtn9"
        Me.WidthBtn9.Size = New System.Drawing.Size(50, 22)
        '
        'WidthBtn10
        '
        Me.WidthBtn10.AutoSize = False
        Me.WidthBtn10.BackgroundImage = CType(resources.GetObject("WidthBtn10.BackgroundImage"), System.Drawing.Image)
        Me.WidthBtn10.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.WidthBtn10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WidthBtn10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.WidthBtn10.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.WidthBtn10.Name = "WidthBtn10"
        Me.WidthBtn10.Size = New System.Drawing.Size(50, 22)
        '
        'TodoToolStrip
        '
        Me.TodoToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TodoToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsTodoVisibleBtn})
        Me.TodoToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.TodoToolStrip.Name = "TodoToolStrip"
        Me.TodoToolStrip.Size = New System.Drawing.Size(184, 25)
        Me.TodoToolStrip.TabIndex = 6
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
        Me.ToolStrip2.TabIndex = 5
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
        'MiteiContextMenuStrip
        '
        Me.MiteiContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csMiteiDelete, Me.ToolStripSeparator5, Me.csMiteiCopy, Me.csMiteiCut, Me.csMIteiPaste, Me.ToolStripSeparator9, Me.csMiteiClass, Me.csMiteikanryo, Me.ToolStripSeparator13, Me.csMiteiCancel})
        Me.MiteiContextMenuStrip.Name = "ContextMenuStrip1"
        Me.MiteiContextMenuStrip.Size = New System.Drawing.Size(161, 176)
        '
        'csMiteiDelete
        '
        Me.csMiteiDelete.Image = CType(resources.GetObject("csMiteiDelete.Image"), System.Drawing.Image)
        Me.csMiteiDelete.Name = "csMiteiDelete"
        Me.csMiteiDelete.Size = New System.Drawing.Size(160, 22)
        Me.csMiteiDelete.Text = "削除"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(157, 6)
        '
        'csMiteiCopy
        '
        Me.csMiteiCopy.Image = CType(resources.GetObject("csMiteiCopy.Image"), System.Drawing.Image)
        Me.csMiteiCopy.Name = "csMiteiCopy"
        Me.csMiteiCopy.Size = New System.Drawing.Size(160, 22)
        Me.csMiteiCopy.Text = "コピー"
        '
        'csMiteiCut
        '
        Me.csMiteiCut.Image = CType(resources.GetObject("csMiteiCut.Image"), System.Drawing.Image)
        Me.csMiteiCut.Name = "csMiteiCut"
        Me.csMiteiCut.Size = New System.Drawing.Size(160, 22)
        Me.csMiteiCut.Text = "切り取り"
        '
        'csMIteiPaste
        '
        Me.csMIteiPaste.Image = CType(resources.GetObject("csMIteiPaste.Image"), System.Drawing.Image)
        Me.csMIteiPaste.Name = "csMIteiPaste"
        Me.csMIteiPaste.Size = New System.Drawing.Size(160, 22)
        Me.csMIteiPaste.Text = "貼り付け"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(157, 6)
        '
        'csMiteiClass
        '
        Me.csMiteiClass.Image = CType(resources.GetObject("csMiteiClass.Image"), System.Drawing.Image)
        Me.csMiteiClass.Name = "csMiteiClass"
        Me.csMiteiClass.Size = New System.Drawing.Size(160, 22)
        Me.csMiteiClass.Text = "クラス割り当て"
        '
        'csMiteikanryo
        '
        Me.csMiteikanryo.Image = CType(resources.GetObject("csMiteikanryo.Image"), System.Drawing.Image)
        Me.csMiteikanryo.Name = "csMiteikanryo"
        Me.csMiteikanryo.Size = New System.Drawing.Size(160, 22)
        Me.csMiteikanryo.Text = "完了"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(157, 6)
        '
        'csMiteiCancel
        '
        Me.csMiteiCancel.Name = "csMiteiCancel"
        Me.csMiteiCancel.Size = New System.Drawing.Size(160, 22)
        Me.csMiteiCancel.Text = "キャンセル"
        '
        'BackMBtn2
        '
        Me.BackMBtn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BackMBtn2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BackMBtn2.Image = CType(resources.GetObject("BackMBtn2.Image"), System.Drawing.Image)
        Me.BackMBtn2.Location = New System.Drawing.Point(17, 320)
        Me.BackMBtn2.Name = "BackMBtn2"
        Me.BackMBtn2.Size = New System.Drawing.Size(24, 24)
        Me.BackMBtn2.TabIndex = 65
        Me.BackMBtn2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BackMBtn2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip2.SetToolTip(Me.BackMBtn2, "前月に戻る")
        Me.BackMBtn2.UseVisualStyleBackColor = True
        '
        'BackDBtn2
        '
        Me.BackDBtn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BackDBtn2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BackDBtn2.Image = CType(resources.GetObject("BackDBtn2.Image"), System.Drawing.Image)
        Me.BackDBtn2.Location = New System.Drawing.Point(40, 320)
        Me.BackDBtn2.Name = "BackDBtn2"
        Me.BackDBtn2.Size = New System.Drawing.Size(24, 24)
        Me.BackDBtn2.TabIndex = 65
        Me.BackDBtn2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BackDBtn2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip2.SetToolTip(Me.BackDBtn2, "一日戻る")
        Me.BackDBtn2.UseVisualStyleBackColor = True
        '
        'HomeBtn2
        '
        Me.HomeBtn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HomeBtn2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.HomeBtn2.Image = CType(resources.GetObject("HomeBtn2.Image"), System.Drawing.Image)
        Me.HomeBtn2.Location = New System.Drawing.Point(63, 320)
        Me.HomeBtn2.Name = "HomeBtn2"
        Me.HomeBtn2.Size = New System.Drawing.Size(24, 24)
        Me.HomeBtn2.TabIndex = 65
        Me.HomeBtn2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HomeBtn2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip2.SetToolTip(Me.HomeBtn2, "当日へ")
        Me.HomeBtn2.UseVisualStyleBackColor = True
        '
        'NextDBtn2
        '
        Me.NextDBtn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NextDBtn2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NextDBtn2.Image = CType(resources.GetObject("NextDBtn2.Image"), System.Drawing.Image)
        Me.NextDBtn2.Location = New System.Drawing.Point(86, 320)
        Me.NextDBtn2.Name = "NextDBtn2"
        Me.NextDBtn2.Size = New System.Drawing.Size(24, 24)
        Me.NextDBtn2.TabIndex = 65
        Me.NextDBtn2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NextDBtn2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip2.SetToolTip(Me.NextDBtn2, "一日進む")
        Me.NextDBtn2.UseVisualStyleBackColor = True
        '
        'NextMBtn2
        '
        Me.NextMBtn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NextMBtn2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NextMBtn2.Image = CType(resources.GetObject("NextMBtn2.Image"), System.Drawing.Image)
        Me.NextMBtn2.Location = New System.Drawing.Point(109, 320)
        Me.NextMBtn2.Name = "NextMBtn2"
        Me.NextMBtn2.Size = New System.Drawing.Size(24, 24)
        Me.NextMBtn2.TabIndex = 65
        Me.NextMBtn2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NextMBtn2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip2.SetToolTip(Me.NextMBtn2, "翌月に進む")
        Me.NextMBtn2.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.DataGridView4)
        Me.Panel2.Location = New System.Drawing.Point(4, 8)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(146, 150)
        Me.Panel2.TabIndex = 61
        '
        'Label4
        '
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
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.Location = New System.Drawing.Point(4, 36)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.RowTemplate.Height = 21
        Me.DataGridView4.Size = New System.Drawing.Size(138, 109)
        Me.DataGridView4.TabIndex = 22
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.DataGridView5)
        Me.Panel3.Location = New System.Drawing.Point(4, 164)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(146, 150)
        Me.Panel3.TabIndex = 60
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(48, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(45, 15)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Label5"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DataGridView5
        '
        Me.DataGridView5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView5.Location = New System.Drawing.Point(4, 36)
        Me.DataGridView5.Name = "DataGridView5"
        Me.DataGridView5.RowTemplate.Height = 21
        Me.DataGridView5.Size = New System.Drawing.Size(138, 109)
        Me.DataGridView5.TabIndex = 22
        '
        'OnePointButton
        '
        Me.OnePointButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.OnePointButton.BackColor = System.Drawing.Color.Transparent
        Me.OnePointButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OnePointButton.Image = CType(resources.GetObject("OnePointButton.Image"), System.Drawing.Image)
        Me.OnePointButton.Location = New System.Drawing.Point(126, 560)
        Me.OnePointButton.Name = "OnePointButton"
        Me.OnePointButton.Size = New System.Drawing.Size(16, 16)
        Me.OnePointButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.OnePointButton.TabIndex = 64
        Me.OnePointButton.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.HomeBtn)
        Me.Panel4.Controls.Add(Me.NextDBtn)
        Me.Panel4.Controls.Add(Me.BackDBtn)
        Me.Panel4.Controls.Add(Me.NextWBtn)
        Me.Panel4.Controls.Add(Me.BackWBtn)
        Me.Panel4.Controls.Add(Me.NextMBtn)
        Me.Panel4.Controls.Add(Me.BackMBtn)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 575)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1000, 25)
        Me.Panel4.TabIndex = 67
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
        'NextDBtn
        '
        Me.NextDBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NextDBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NextDBtn.Image = CType(resources.GetObject("NextDBtn.Image"), System.Drawing.Image)
        Me.NextDBtn.Location = New System.Drawing.Point(368, 0)
        Me.NextDBtn.Name = "NextDBtn"
        Me.NextDBtn.Size = New System.Drawing.Size(92, 24)
        Me.NextDBtn.TabIndex = 65
        Me.NextDBtn.Text = "一日進む"
        Me.NextDBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NextDBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.NextDBtn.UseVisualStyleBackColor = True
        '
        'BackDBtn
        '
        Me.BackDBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BackDBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BackDBtn.Image = CType(resources.GetObject("BackDBtn.Image"), System.Drawing.Image)
        Me.BackDBtn.Location = New System.Drawing.Point(184, 0)
        Me.BackDBtn.Name = "BackDBtn"
        Me.BackDBtn.Size = New System.Drawing.Size(92, 24)
        Me.BackDBtn.TabIndex = 65
        Me.BackDBtn.Text = "一日戻る"
        Me.BackDBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BackDBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BackDBtn.UseVisualStyleBackColor = True
        '
        'NextWBtn
        '
        Me.NextWBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NextWBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NextWBtn.Image = CType(resources.GetObject("NextWBtn.Image"), System.Drawing.Image)
        Me.NextWBtn.Location = New System.Drawing.Point(460, 0)
        Me.NextWBtn.Name = "NextWBtn"
        Me.NextWBtn.Size = New System.Drawing.Size(92, 24)
        Me.NextWBtn.TabIndex = 65
        Me.NextWBtn.Text = "翌週に進む"
        Me.NextWBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NextWBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.NextWBtn.UseVisualStyleBackColor = True
        '
        'BackWBtn
        '
        Me.BackWBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BackWBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BackWBtn.Image = CType(resources.GetObject("BackWBtn.Image"), System.Drawing.Image)
        Me.BackWBtn.Location = New System.Drawing.Point(92, 0)
        Me.BackWBtn.Name = "BackWBtn"
        Me.BackWBtn.Size = New System.Drawing.Size(92, 24)
        Me.BackWBtn.TabIndex = 65
        Me.BackWBtn.Text = "前週に戻る"
        Me.BackWBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BackWBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BackWBtn.UseVisualStyleBackColor = True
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
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 35
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column2.HeaderText = "Column2"
        Me.Column2.Name = "Column2"
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column3.HeaderText = "Column3"
        Me.Column3.Name = "Column3"
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column4.HeaderText = "Column4"
        Me.Column4.Name = "Column4"
        '
        'Column5
        '
        Me.Column5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column5.HeaderText = "Column5"
        Me.Column5.Name = "Column5"
        '
        'Column6
        '
        Me.Column6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column6.HeaderText = "Column6"
        Me.Column6.Name = "Column6"
        '
        'Column7
        '
        Me.Column7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column7.HeaderText = "Column7"
        Me.Column7.Name = "Column7"
        '
        'Column8
        '
        Me.Column8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column8.HeaderText = "Column8"
        Me.Column8.Name = "Column8"
        '
        'Column9
        '
        Me.Column9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column9.HeaderText = "Column9"
        Me.Column9.Name = "Column9"
        '
        'Column10
        '
        Me.Column10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column10.HeaderText = "Column10"
        Me.Column10.Name = "Column10"
        '
        'Column11
        '
        Me.Column11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column11.HeaderText = "Column11"
        Me.Column11.Name = "Column11"
        '
        'Column12
        '
        Me.Column12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column12.HeaderText = "Column12"
        Me.Column12.Name = "Column12"
        Me.Column12.Width = 35
        '
        'frmTimeView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.ControlBox = False
        Me.Controls.Add(Me.HomeBtn2)
        Me.Controls.Add(Me.NextDBtn2)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.NextMBtn2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.BackDBtn2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.OnePointButton)
        Me.Controls.Add(Me.BackMBtn2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTimeView"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TodoDGView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.TodoToolStrip.ResumeLayout(False)
        Me.TodoToolStrip.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.MiteiContextMenuStrip.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OnePointButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
