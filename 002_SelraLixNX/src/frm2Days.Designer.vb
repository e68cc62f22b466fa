<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm2Days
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
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm2Days))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.HomeBtn = New System.Windows.Forms.Button()
        Me.NextBtn = New System.Windows.Forms.Button()
        Me.BackBtn = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TodoToolStrip = New System.Windows.Forms.ToolStrip()
        Me.tsTodoVisibleBtn = New System.Windows.Forms.ToolStripButton()
        Me.TodoDGView = New System.Windows.Forms.DataGridView()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsSort3 = New System.Windows.Forms.ToolStripButton()
        Me.tsSort2 = New System.Windows.Forms.ToolStripButton()
        Me.tsSort1 = New System.Windows.Forms.ToolStripButton()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csAllCopy2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csMiCopy2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csSplitBar1 = New System.Windows.Forms.ToolStripSeparator()
        Me.csDelete2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.csCopy2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csCut2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPaste2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.csInput2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.csClass2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csKick2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csKanryo2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.csCancel2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OnePointButton = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.DataGridView5 = New System.Windows.Forms.DataGridView()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BackBtn2 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.HomeBtn2 = New System.Windows.Forms.Button()
        Me.NextBtn2 = New System.Windows.Forms.Button()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TodoToolStrip.SuspendLayout()
        CType(Me.TodoDGView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.OnePointButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(651, 553)
        Me.TableLayoutPanel1.TabIndex = 56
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel4)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TodoToolStrip)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TodoDGView)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip2)
        Me.SplitContainer1.Panel2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.SplitContainer1.Size = New System.Drawing.Size(839, 593)
        Me.SplitContainer1.SplitterDistance = 651
        Me.SplitContainer1.TabIndex = 57
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.ComboBox1)
        Me.Panel4.Controls.Add(Me.HomeBtn)
        Me.Panel4.Controls.Add(Me.NextBtn)
        Me.Panel4.Controls.Add(Me.BackBtn)
        Me.Panel4.Controls.Add(Me.Button2)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 553)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(651, 40)
        Me.Panel4.TabIndex = 66
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(614, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 18)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "pt"
        '
        'ComboBox1
        '
        Me.ComboBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"9", "10", "11", "12", "13", "14", "15", "16"})
        Me.ComboBox1.Location = New System.Drawing.Point(572, 6)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(40, 20)
        Me.ComboBox1.TabIndex = 66
        '
        'HomeBtn
        '
        Me.HomeBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HomeBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.HomeBtn.Image = CType(resources.GetObject("HomeBtn.Image"), System.Drawing.Image)
        Me.HomeBtn.Location = New System.Drawing.Point(109, 6)
        Me.HomeBtn.Name = "HomeBtn"
        Me.HomeBtn.Size = New System.Drawing.Size(108, 24)
        Me.HomeBtn.TabIndex = 65
        Me.HomeBtn.Text = "当日へ"
        Me.HomeBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HomeBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.HomeBtn.UseVisualStyleBackColor = True
        '
        'NextBtn
        '
        Me.NextBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NextBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NextBtn.Image = CType(resources.GetObject("NextBtn.Image"), System.Drawing.Image)
        Me.NextBtn.Location = New System.Drawing.Point(219, 6)
        Me.NextBtn.Name = "NextBtn"
        Me.NextBtn.Size = New System.Drawing.Size(108, 24)
        Me.NextBtn.TabIndex = 65
        Me.NextBtn.Text = "一日進む"
        Me.NextBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NextBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.NextBtn.UseVisualStyleBackColor = True
        '
        'BackBtn
        '
        Me.BackBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BackBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BackBtn.Image = CType(resources.GetObject("BackBtn.Image"), System.Drawing.Image)
        Me.BackBtn.Location = New System.Drawing.Point(0, 6)
        Me.BackBtn.Name = "BackBtn"
        Me.BackBtn.Size = New System.Drawing.Size(108, 24)
        Me.BackBtn.TabIndex = 65
        Me.BackBtn.Text = "一日戻る"
        Me.BackBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BackBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BackBtn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(478, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 18)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "フォントサイズ"
        '
        'TodoToolStrip
        '
        Me.TodoToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TodoToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsTodoVisibleBtn})
        Me.TodoToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.TodoToolStrip.Name = "TodoToolStrip"
        Me.TodoToolStrip.Size = New System.Drawing.Size(184, 25)
        Me.TodoToolStrip.TabIndex = 7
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
        'TodoDGView
        '
        Me.TodoDGView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TodoDGView.Location = New System.Drawing.Point(23, 138)
        Me.TodoDGView.Name = "TodoDGView"
        Me.TodoDGView.RowTemplate.Height = 21
        Me.TodoDGView.Size = New System.Drawing.Size(130, 150)
        Me.TodoDGView.TabIndex = 0
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip2.CanOverflow = False
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsSort3, Me.tsSort2, Me.tsSort1})
        Me.ToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 553)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(184, 40)
        Me.ToolStrip2.TabIndex = 4
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tsSort3
        '
        Me.tsSort3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsSort3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSort3.Image = CType(resources.GetObject("tsSort3.Image"), System.Drawing.Image)
        Me.tsSort3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSort3.Name = "tsSort3"
        Me.tsSort3.Size = New System.Drawing.Size(23, 37)
        Me.tsSort3.ToolTipText = "スケジュールテキスト順"
        '
        'tsSort2
        '
        Me.tsSort2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsSort2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSort2.Image = CType(resources.GetObject("tsSort2.Image"), System.Drawing.Image)
        Me.tsSort2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSort2.Name = "tsSort2"
        Me.tsSort2.Size = New System.Drawing.Size(23, 37)
        Me.tsSort2.ToolTipText = "日付順"
        '
        'tsSort1
        '
        Me.tsSort1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsSort1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSort1.Image = CType(resources.GetObject("tsSort1.Image"), System.Drawing.Image)
        Me.tsSort1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSort1.Name = "tsSort1"
        Me.tsSort1.Size = New System.Drawing.Size(23, 37)
        Me.tsSort1.ToolTipText = "入力順"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csAllCopy2, Me.csMiCopy2, Me.csSplitBar1, Me.csDelete2, Me.ToolStripSeparator1, Me.csCopy2, Me.csCut2, Me.csPaste2, Me.ToolStripSeparator3, Me.csInput2, Me.ToolStripSeparator4, Me.csClass2, Me.csKick2, Me.csKanryo2, Me.ToolStripSeparator15, Me.csCancel2})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(269, 276)
        '
        'csAllCopy2
        '
        Me.csAllCopy2.Image = CType(resources.GetObject("csAllCopy2.Image"), System.Drawing.Image)
        Me.csAllCopy2.Name = "csAllCopy2"
        Me.csAllCopy2.Size = New System.Drawing.Size(268, 22)
        Me.csAllCopy2.Text = "全スケジュールを翌日ヘコピー"
        '
        'csMiCopy2
        '
        Me.csMiCopy2.Image = CType(resources.GetObject("csMiCopy2.Image"), System.Drawing.Image)
        Me.csMiCopy2.Name = "csMiCopy2"
        Me.csMiCopy2.Size = New System.Drawing.Size(268, 22)
        Me.csMiCopy2.Text = "未完了スケジュールを翌日ヘコピー"
        '
        'csSplitBar1
        '
        Me.csSplitBar1.Name = "csSplitBar1"
        Me.csSplitBar1.Size = New System.Drawing.Size(265, 6)
        '
        'csDelete2
        '
        Me.csDelete2.Image = CType(resources.GetObject("csDelete2.Image"), System.Drawing.Image)
        Me.csDelete2.Name = "csDelete2"
        Me.csDelete2.Size = New System.Drawing.Size(268, 22)
        Me.csDelete2.Text = "削除"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(265, 6)
        '
        'csCopy2
        '
        Me.csCopy2.Image = CType(resources.GetObject("csCopy2.Image"), System.Drawing.Image)
        Me.csCopy2.Name = "csCopy2"
        Me.csCopy2.Size = New System.Drawing.Size(268, 22)
        Me.csCopy2.Text = "コピー"
        '
        'csCut2
        '
        Me.csCut2.Image = CType(resources.GetObject("csCut2.Image"), System.Drawing.Image)
        Me.csCut2.Name = "csCut2"
        Me.csCut2.Size = New System.Drawing.Size(268, 22)
        Me.csCut2.Text = "切り取り"
        '
        'csPaste2
        '
        Me.csPaste2.Image = CType(resources.GetObject("csPaste2.Image"), System.Drawing.Image)
        Me.csPaste2.Name = "csPaste2"
        Me.csPaste2.Size = New System.Drawing.Size(268, 22)
        Me.csPaste2.Text = "貼り付け"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(265, 6)
        '
        'csInput2
        '
        Me.csInput2.Image = CType(resources.GetObject("csInput2.Image"), System.Drawing.Image)
        Me.csInput2.Name = "csInput2"
        Me.csInput2.Size = New System.Drawing.Size(268, 22)
        Me.csInput2.Text = "入力ダイアログを開く"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(265, 6)
        '
        'csClass2
        '
        Me.csClass2.Image = CType(resources.GetObject("csClass2.Image"), System.Drawing.Image)
        Me.csClass2.Name = "csClass2"
        Me.csClass2.Size = New System.Drawing.Size(268, 22)
        Me.csClass2.Text = "クラス割り当て"
        '
        'csKick2
        '
        Me.csKick2.Image = CType(resources.GetObject("csKick2.Image"), System.Drawing.Image)
        Me.csKick2.Name = "csKick2"
        Me.csKick2.Size = New System.Drawing.Size(268, 22)
        Me.csKick2.Text = "通知時期"
        '
        'csKanryo2
        '
        Me.csKanryo2.Image = CType(resources.GetObject("csKanryo2.Image"), System.Drawing.Image)
        Me.csKanryo2.Name = "csKanryo2"
        Me.csKanryo2.Size = New System.Drawing.Size(268, 22)
        Me.csKanryo2.Text = "完了"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(265, 6)
        '
        'csCancel2
        '
        Me.csCancel2.Name = "csCancel2"
        Me.csCancel2.Size = New System.Drawing.Size(268, 22)
        Me.csCancel2.Text = "キャンセル"
        '
        'OnePointButton
        '
        Me.OnePointButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.OnePointButton.BackColor = System.Drawing.Color.Transparent
        Me.OnePointButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OnePointButton.Image = CType(resources.GetObject("OnePointButton.Image"), System.Drawing.Image)
        Me.OnePointButton.Location = New System.Drawing.Point(126, 568)
        Me.OnePointButton.Name = "OnePointButton"
        Me.OnePointButton.Size = New System.Drawing.Size(16, 16)
        Me.OnePointButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.OnePointButton.TabIndex = 63
        Me.OnePointButton.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel2.Controls.Add(Me.DataGridView4)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Location = New System.Drawing.Point(4, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(146, 150)
        Me.Panel2.TabIndex = 57
        '
        'DataGridView4
        '
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.Location = New System.Drawing.Point(4, 36)
        Me.DataGridView4.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.RowTemplate.Height = 21
        Me.DataGridView4.Size = New System.Drawing.Size(138, 109)
        Me.DataGridView4.TabIndex = 19
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(44, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(45, 15)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Label4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel3.Controls.Add(Me.DataGridView5)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Location = New System.Drawing.Point(4, 172)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(146, 150)
        Me.Panel3.TabIndex = 60
        '
        'DataGridView5
        '
        Me.DataGridView5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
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
        Me.Label5.Location = New System.Drawing.Point(44, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(45, 15)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Label5"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BackBtn2
        '
        Me.BackBtn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BackBtn2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BackBtn2.Image = CType(resources.GetObject("BackBtn2.Image"), System.Drawing.Image)
        Me.BackBtn2.Location = New System.Drawing.Point(42, 328)
        Me.BackBtn2.Name = "BackBtn2"
        Me.BackBtn2.Size = New System.Drawing.Size(24, 24)
        Me.BackBtn2.TabIndex = 65
        Me.BackBtn2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BackBtn2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip2.SetToolTip(Me.BackBtn2, "一日戻る")
        Me.BackBtn2.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(-122, -233)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(108, 24)
        Me.Button2.TabIndex = 65
        Me.Button2.Text = "一日戻る"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = True
        '
        'HomeBtn2
        '
        Me.HomeBtn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HomeBtn2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.HomeBtn2.Image = CType(resources.GetObject("HomeBtn2.Image"), System.Drawing.Image)
        Me.HomeBtn2.Location = New System.Drawing.Point(65, 328)
        Me.HomeBtn2.Name = "HomeBtn2"
        Me.HomeBtn2.Size = New System.Drawing.Size(24, 24)
        Me.HomeBtn2.TabIndex = 65
        Me.HomeBtn2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HomeBtn2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip2.SetToolTip(Me.HomeBtn2, "当日へ")
        Me.HomeBtn2.UseVisualStyleBackColor = True
        '
        'NextBtn2
        '
        Me.NextBtn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NextBtn2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NextBtn2.Image = CType(resources.GetObject("NextBtn2.Image"), System.Drawing.Image)
        Me.NextBtn2.Location = New System.Drawing.Point(88, 328)
        Me.NextBtn2.Name = "NextBtn2"
        Me.NextBtn2.Size = New System.Drawing.Size(24, 24)
        Me.NextBtn2.TabIndex = 65
        Me.NextBtn2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NextBtn2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip2.SetToolTip(Me.NextBtn2, "一日進む")
        Me.NextBtn2.UseVisualStyleBackColor = True
        '
        'frm2Days
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.HomeBtn2)
        Me.Controls.Add(Me.NextBtn2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.OnePointButton)
        Me.Controls.Add(Me.BackBtn2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(1, 1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 480)
        Me.Name = "frm2Days"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TodoToolStrip.ResumeLayout(False)
        Me.TodoToolStrip.PerformLayout()
        CType(Me.TodoDGView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.OnePointButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView5 As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csDelete2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csCopy2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csCut2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPaste2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csCancel2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents csInput2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TodoDGView As System.Windows.Forms.DataGridView
    Friend WithEvents csKanryo2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnePointButton As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsSort3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSort2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSort1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents csClass2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csKick2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackBtn As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents HomeBtn As System.Windows.Forms.Button
    Friend WithEvents NextBtn As System.Windows.Forms.Button
    Friend WithEvents TodoToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsTodoVisibleBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents csSplitBar1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csAllCopy2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csMiCopy2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents BackBtn2 As System.Windows.Forms.Button
    Friend WithEvents HomeBtn2 As System.Windows.Forms.Button
    Friend WithEvents NextBtn2 As System.Windows.Forms.Button
End Class
