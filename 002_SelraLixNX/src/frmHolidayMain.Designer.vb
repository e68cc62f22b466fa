<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHolidayMain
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.prevBtn = New System.Windows.Forms.Button
        Me.nextBtn = New System.Windows.Forms.Button
        Me.weekBtn = New System.Windows.Forms.Button
        Me.closeBtn = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(420, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "日付をクリックすると休日になり､もう一度クリックすると解除されます（赤字は国民の祝日）"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(336, 500)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 28)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "2000年"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'prevBtn
        '
        Me.prevBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.prevBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.prevBtn.Location = New System.Drawing.Point(262, 500)
        Me.prevBtn.Name = "prevBtn"
        Me.prevBtn.Size = New System.Drawing.Size(68, 28)
        Me.prevBtn.TabIndex = 1
        Me.prevBtn.Text = "≪前年"
        Me.ToolTip1.SetToolTip(Me.prevBtn, "前の年を表示する")
        Me.prevBtn.UseVisualStyleBackColor = True
        '
        'nextBtn
        '
        Me.nextBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nextBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nextBtn.Location = New System.Drawing.Point(432, 500)
        Me.nextBtn.Name = "nextBtn"
        Me.nextBtn.Size = New System.Drawing.Size(68, 28)
        Me.nextBtn.TabIndex = 3
        Me.nextBtn.Text = "翌年≫"
        Me.ToolTip1.SetToolTip(Me.nextBtn, "次の年を表示する")
        Me.nextBtn.UseVisualStyleBackColor = True
        '
        'weekBtn
        '
        Me.weekBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.weekBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.weekBtn.Location = New System.Drawing.Point(12, 500)
        Me.weekBtn.Name = "weekBtn"
        Me.weekBtn.Size = New System.Drawing.Size(130, 28)
        Me.weekBtn.TabIndex = 4
        Me.weekBtn.Text = "曜日単位の指定"
        Me.ToolTip1.SetToolTip(Me.weekBtn, "表示中の年の特定の曜日を休日にしたり､解除したりする")
        Me.weekBtn.UseVisualStyleBackColor = True
        '
        'closeBtn
        '
        Me.closeBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.closeBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.closeBtn.Location = New System.Drawing.Point(640, 500)
        Me.closeBtn.Name = "closeBtn"
        Me.closeBtn.Size = New System.Drawing.Size(68, 28)
        Me.closeBtn.TabIndex = 5
        Me.closeBtn.Text = "閉じる"
        Me.closeBtn.UseVisualStyleBackColor = True
        '
        'frmHolidayMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.closeBtn
        Me.ClientSize = New System.Drawing.Size(720, 540)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.prevBtn)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nextBtn)
        Me.Controls.Add(Me.weekBtn)
        Me.Controls.Add(Me.closeBtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHolidayMain"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "休日の登録"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents prevBtn As System.Windows.Forms.Button
    Friend WithEvents nextBtn As System.Windows.Forms.Button
    Friend WithEvents weekBtn As System.Windows.Forms.Button
    Friend WithEvents closeBtn As System.Windows.Forms.Button
End Class
