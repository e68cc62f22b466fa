<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHolidayWeek
#Region "Windows フォーム デザイナで生成されたコード "
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Public WithEvents Option1 As System.Windows.Forms.RadioButton
    Public WithEvents Option2 As System.Windows.Forms.RadioButton
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHolidayWeek))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.ComboBox1 = New System.Windows.Forms.ComboBox()
		Me.Option1 = New System.Windows.Forms.RadioButton()
		Me.Option2 = New System.Windows.Forms.RadioButton()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
		Me.tsSave = New System.Windows.Forms.ToolStripButton()
		Me.tsClose = New System.Windows.Forms.ToolStripButton()
		Me.Frame1.SuspendLayout()
		Me.ToolStrip1.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.Color.Transparent
		Me.Frame1.Controls.Add(Me.ComboBox1)
		Me.Frame1.Controls.Add(Me.Option1)
		Me.Frame1.Controls.Add(Me.Option2)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(25, 48)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(312, 90)
		Me.Frame1.TabIndex = 3
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "abcde"
		'
		'ComboBox1
		'
		Me.ComboBox1.BackColor = System.Drawing.SystemColors.Window
		Me.ComboBox1.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboBox1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ComboBox1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboBox1.Location = New System.Drawing.Point(17, 36)
		Me.ComboBox1.Name = "ComboBox1"
		Me.ComboBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboBox1.Size = New System.Drawing.Size(113, 26)
		Me.ComboBox1.TabIndex = 6
		Me.ComboBox1.Text = "選択して下さい"
		'
		'Option1
		'
		Me.Option1.AutoSize = True
		Me.Option1.BackColor = System.Drawing.Color.Transparent
		Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.Location = New System.Drawing.Point(171, 27)
		Me.Option1.Name = "Option1"
		Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option1.Size = New System.Drawing.Size(86, 22)
		Me.Option1.TabIndex = 5
		Me.Option1.TabStop = True
		Me.Option1.Text = "休日にする"
		Me.Option1.UseVisualStyleBackColor = False
		'
		'Option2
		'
		Me.Option2.AutoSize = True
		Me.Option2.BackColor = System.Drawing.Color.Transparent
		Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option2.Location = New System.Drawing.Point(171, 50)
		Me.Option2.Name = "Option2"
		Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option2.Size = New System.Drawing.Size(110, 22)
		Me.Option2.TabIndex = 4
		Me.Option2.TabStop = True
		Me.Option2.Text = "休日でなくする"
		Me.Option2.UseVisualStyleBackColor = False
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(136, 41)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(20, 18)
		Me.Label2.TabIndex = 7
		Me.Label2.Text = "を"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label1.Location = New System.Drawing.Point(20, 20)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(326, 18)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "特定の曜日を休日にしたり､解除したりすることができます"
		'
		'ToolStrip1
		'
		Me.ToolStrip1.AutoSize = False
		Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
		Me.ToolStrip1.CanOverflow = False
		Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
		Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsSave, Me.tsClose})
		Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
		Me.ToolStrip1.Location = New System.Drawing.Point(0, 192)
		Me.ToolStrip1.Name = "ToolStrip1"
		Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(260, 0, 0, 0)
		Me.ToolStrip1.Size = New System.Drawing.Size(364, 22)
		Me.ToolStrip1.TabIndex = 62
		Me.ToolStrip1.Text = "ToolStrip1"
		'
		'tsSave
		'
		Me.tsSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tsSave.Image = CType(resources.GetObject("tsSave.Image"), System.Drawing.Image)
		Me.tsSave.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsSave.Name = "tsSave"
		Me.tsSave.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
		Me.tsSave.Size = New System.Drawing.Size(40, 19)
		Me.tsSave.ToolTipText = "登録する"
		'
		'tsClose
		'
		Me.tsClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tsClose.Image = CType(resources.GetObject("tsClose.Image"), System.Drawing.Image)
		Me.tsClose.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsClose.Name = "tsClose"
		Me.tsClose.Size = New System.Drawing.Size(23, 19)
		Me.tsClose.ToolTipText = "閉じる"
		'
		'frmHolidayWeek
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(364, 214)
		Me.ControlBox = False
		Me.Controls.Add(Me.ToolStrip1)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmHolidayWeek"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "曜日単位の休日の指定と解除"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.ToolStrip1.ResumeLayout(False)
		Me.ToolStrip1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
	Friend WithEvents tsSave As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsClose As System.Windows.Forms.ToolStripButton
#End Region
End Class
