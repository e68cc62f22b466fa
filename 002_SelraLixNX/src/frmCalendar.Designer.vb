<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalendar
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    '42枚の日付セル(DGView1)はフォーム側の ScheduleArea42InitSub で TableLayoutPanel1 に作成します。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.MonthLabel1 = New System.Windows.Forms.Label()
        Me.TodoDGView = New System.Windows.Forms.DataGridView()
        Me.TodoToolStrip = New System.Windows.Forms.ToolStrip()
        Me.tsTodoVisibleBtn = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsSort3 = New System.Windows.Forms.ToolStripButton()
        Me.tsSort2 = New System.Windows.Forms.ToolStripButton()
        Me.tsSort1 = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DataGridView5 = New System.Windows.Forms.DataGridView()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.BackMBtn = New System.Windows.Forms.Button()
        Me.HomeBtn = New System.Windows.Forms.Button()
        Me.NextMBtn = New System.Windows.Forms.Button()
        Me.OnePointButton = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csDelete31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.csCopy31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csCut31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csPaste31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.csInput31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.csClass31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csKick31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csKanryo31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.csCancel31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.TodoDGView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TodoToolStrip.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(156, 8)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.MonthLabel1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TodoDGView)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TodoToolStrip)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip2)
        Me.SplitContainer1.Size = New System.Drawing.Size(839, 564)
        Me.SplitContainer1.SplitterDistance = 660
        Me.SplitContainer1.SplitterWidth = 6
        Me.SplitContainer1.TabIndex = 126
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 7
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.TabIndex = 123
        '
        'MonthLabel1
        '
        Me.MonthLabel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MonthLabel1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MonthLabel1.Name = "MonthLabel1"
        Me.MonthLabel1.Size = New System.Drawing.Size(660, 26)
        Me.MonthLabel1.TabIndex = 6
        Me.MonthLabel1.Text = "MonthLabel1"
        Me.MonthLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TodoDGView
        '
        Me.TodoDGView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TodoDGView.Name = "TodoDGView"
        Me.TodoDGView.RowTemplate.Height = 21
        Me.TodoDGView.TabIndex = 77
        '
        'TodoToolStrip
        '
        Me.TodoToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TodoToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsTodoVisibleBtn})
        Me.TodoToolStrip.Name = "TodoToolStrip"
        Me.TodoToolStrip.TabIndex = 79
        Me.TodoToolStrip.Text = "ToolStrip1"
        '
        'tsTodoVisibleBtn
        '
        Me.tsTodoVisibleBtn.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsTodoVisibleBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsTodoVisibleBtn.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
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
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.TabIndex = 78
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tsSort3
        '
        Me.tsSort3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsSort3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsSort3.Name = "tsSort3"
        Me.tsSort3.Text = "テキスト順"
        Me.tsSort3.ToolTipText = "スケジュールテキスト順"
        '
        'tsSort2
        '
        Me.tsSort2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsSort2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsSort2.Name = "tsSort2"
        Me.tsSort2.Text = "日付順"
        Me.tsSort2.ToolTipText = "日付順"
        '
        'tsSort1
        '
        Me.tsSort1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsSort1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsSort1.Name = "tsSort1"
        Me.tsSort1.Text = "入力順"
        Me.tsSort1.ToolTipText = "入力順"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.DataGridView4)
        Me.Panel2.Location = New System.Drawing.Point(4, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(146, 150)
        Me.Panel2.TabIndex = 58
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(48, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Label4"
        '
        'DataGridView4
        '
        Me.DataGridView4.Location = New System.Drawing.Point(4, 36)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.RowTemplate.Height = 21
        Me.DataGridView4.Size = New System.Drawing.Size(138, 109)
        Me.DataGridView4.TabIndex = 20
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.DataGridView5)
        Me.Panel3.Location = New System.Drawing.Point(4, 171)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(146, 150)
        Me.Panel3.TabIndex = 127
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(48, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Label5"
        '
        'DataGridView5
        '
        Me.DataGridView5.Location = New System.Drawing.Point(4, 36)
        Me.DataGridView5.Name = "DataGridView5"
        Me.DataGridView5.RowTemplate.Height = 21
        Me.DataGridView5.Size = New System.Drawing.Size(138, 109)
        Me.DataGridView5.TabIndex = 29
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.BackMBtn)
        Me.Panel4.Controls.Add(Me.HomeBtn)
        Me.Panel4.Controls.Add(Me.NextMBtn)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 575)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1000, 25)
        Me.Panel4.TabIndex = 129
        '
        'BackMBtn
        '
        Me.BackMBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BackMBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BackMBtn.Location = New System.Drawing.Point(0, 0)
        Me.BackMBtn.Name = "BackMBtn"
        Me.BackMBtn.Size = New System.Drawing.Size(92, 24)
        Me.BackMBtn.TabIndex = 65
        Me.BackMBtn.Text = "前月に戻る"
        Me.BackMBtn.UseVisualStyleBackColor = True
        '
        'HomeBtn
        '
        Me.HomeBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HomeBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.HomeBtn.Location = New System.Drawing.Point(94, 0)
        Me.HomeBtn.Name = "HomeBtn"
        Me.HomeBtn.Size = New System.Drawing.Size(92, 24)
        Me.HomeBtn.TabIndex = 66
        Me.HomeBtn.Text = "当日へ"
        Me.HomeBtn.UseVisualStyleBackColor = True
        '
        'NextMBtn
        '
        Me.NextMBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NextMBtn.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NextMBtn.Location = New System.Drawing.Point(188, 0)
        Me.NextMBtn.Name = "NextMBtn"
        Me.NextMBtn.Size = New System.Drawing.Size(92, 24)
        Me.NextMBtn.TabIndex = 67
        Me.NextMBtn.Text = "翌月に進む"
        Me.NextMBtn.UseVisualStyleBackColor = True
        '
        'OnePointButton
        '
        Me.OnePointButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.OnePointButton.AutoSize = True
        Me.OnePointButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OnePointButton.Location = New System.Drawing.Point(126, 555)
        Me.OnePointButton.Name = "OnePointButton"
        Me.OnePointButton.TabIndex = 128
        Me.OnePointButton.Text = "ⓘ"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csDelete31, Me.ToolStripSeparator1, Me.csCopy31, Me.csCut31, Me.csPaste31, Me.ToolStripSeparator2, Me.csInput31, Me.ToolStripSeparator3, Me.csClass31, Me.csKick31, Me.csKanryo31, Me.ToolStripSeparator4, Me.csCancel31})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'csDelete31
        '
        Me.csDelete31.Name = "csDelete31"
        Me.csDelete31.Text = "削除"
        '
        'csCopy31
        '
        Me.csCopy31.Name = "csCopy31"
        Me.csCopy31.Text = "コピー"
        '
        'csCut31
        '
        Me.csCut31.Name = "csCut31"
        Me.csCut31.Text = "切り取り"
        '
        'csPaste31
        '
        Me.csPaste31.Name = "csPaste31"
        Me.csPaste31.Text = "貼り付け"
        '
        'csInput31
        '
        Me.csInput31.Name = "csInput31"
        Me.csInput31.Text = "入力ダイアログを開く"
        '
        'csClass31
        '
        Me.csClass31.Name = "csClass31"
        Me.csClass31.Text = "クラス割り当て"
        '
        'csKick31
        '
        Me.csKick31.Name = "csKick31"
        Me.csKick31.Text = "通知時期"
        '
        'csKanryo31
        '
        Me.csKanryo31.Name = "csKanryo31"
        Me.csKanryo31.Text = "完了"
        '
        'csCancel31
        '
        Me.csCancel31.Name = "csCancel31"
        Me.csCancel31.Text = "キャンセル"
        '
        'frmCalendar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.OnePointButton)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCalendar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.TodoDGView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TodoToolStrip.ResumeLayout(False)
        Me.TodoToolStrip.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MonthLabel1 As System.Windows.Forms.Label
    Friend WithEvents TodoDGView As System.Windows.Forms.DataGridView
    Friend WithEvents TodoToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsTodoVisibleBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsSort3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSort2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSort1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DataGridView5 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents BackMBtn As System.Windows.Forms.Button
    Friend WithEvents HomeBtn As System.Windows.Forms.Button
    Friend WithEvents NextMBtn As System.Windows.Forms.Button
    Friend WithEvents OnePointButton As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csDelete31 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csCopy31 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csCut31 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csPaste31 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csInput31 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csClass31 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csKick31 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csKanryo31 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csCancel31 As System.Windows.Forms.ToolStripMenuItem

End Class
