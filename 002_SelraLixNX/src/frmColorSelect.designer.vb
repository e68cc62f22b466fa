<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmColorSelect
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    Public ToolTip1 As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button1_0 = New System.Windows.Forms.Button
        Me.Button1_1 = New System.Windows.Forms.Button
        Me.Button1_2 = New System.Windows.Forms.Button
        Me.Button1_3 = New System.Windows.Forms.Button
        Me.Button1_4 = New System.Windows.Forms.Button
        Me.Button1_5 = New System.Windows.Forms.Button
        Me.Button1_6 = New System.Windows.Forms.Button
        Me.cancelBtn = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Button1_0
        '
        Me.Button1_0.BackColor = System.Drawing.Color.Red
        Me.Button1_0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1_0.Location = New System.Drawing.Point(2, 4)
        Me.Button1_0.Name = "Button1_0"
        Me.Button1_0.Size = New System.Drawing.Size(52, 20)
        Me.Button1_0.TabIndex = 8
        Me.Button1_0.UseVisualStyleBackColor = False
        '
        'Button1_1
        '
        Me.Button1_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1_1.Location = New System.Drawing.Point(2, 24)
        Me.Button1_1.Name = "Button1_1"
        Me.Button1_1.Size = New System.Drawing.Size(52, 20)
        Me.Button1_1.TabIndex = 9
        Me.Button1_1.UseVisualStyleBackColor = True
        '
        'Button1_2
        '
        Me.Button1_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1_2.Location = New System.Drawing.Point(2, 44)
        Me.Button1_2.Name = "Button1_2"
        Me.Button1_2.Size = New System.Drawing.Size(52, 20)
        Me.Button1_2.TabIndex = 10
        Me.Button1_2.UseVisualStyleBackColor = True
        '
        'Button1_3
        '
        Me.Button1_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1_3.Location = New System.Drawing.Point(2, 64)
        Me.Button1_3.Name = "Button1_3"
        Me.Button1_3.Size = New System.Drawing.Size(52, 20)
        Me.Button1_3.TabIndex = 11
        Me.Button1_3.UseVisualStyleBackColor = True
        '
        'Button1_4
        '
        Me.Button1_4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1_4.Location = New System.Drawing.Point(2, 84)
        Me.Button1_4.Name = "Button1_4"
        Me.Button1_4.Size = New System.Drawing.Size(52, 20)
        Me.Button1_4.TabIndex = 12
        Me.Button1_4.UseVisualStyleBackColor = True
        '
        'Button1_5
        '
        Me.Button1_5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1_5.Location = New System.Drawing.Point(2, 104)
        Me.Button1_5.Name = "Button1_5"
        Me.Button1_5.Size = New System.Drawing.Size(52, 20)
        Me.Button1_5.TabIndex = 13
        Me.Button1_5.UseVisualStyleBackColor = True
        '
        'Button1_6
        '
        Me.Button1_6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1_6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1_6.Location = New System.Drawing.Point(2, 124)
        Me.Button1_6.Name = "Button1_6"
        Me.Button1_6.Size = New System.Drawing.Size(52, 20)
        Me.Button1_6.TabIndex = 14
        Me.Button1_6.Text = "リセット"
        Me.Button1_6.UseVisualStyleBackColor = True
        '
        'cancelBtn
        '
        Me.cancelBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cancelBtn.Location = New System.Drawing.Point(2, 150)
        Me.cancelBtn.Name = "cancelBtn"
        Me.cancelBtn.Size = New System.Drawing.Size(52, 20)
        Me.cancelBtn.TabIndex = 15
        Me.cancelBtn.Text = "ｷｬﾝｾﾙ"
        Me.cancelBtn.UseVisualStyleBackColor = True
        '
        'frmColorSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(56, 176)
        Me.ControlBox = False
        Me.Controls.Add(Me.cancelBtn)
        Me.Controls.Add(Me.Button1_6)
        Me.Controls.Add(Me.Button1_5)
        Me.Controls.Add(Me.Button1_4)
        Me.Controls.Add(Me.Button1_3)
        Me.Controls.Add(Me.Button1_2)
        Me.Controls.Add(Me.Button1_1)
        Me.Controls.Add(Me.Button1_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmColorSelect"
        Me.Opacity = 0.8
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1_0 As System.Windows.Forms.Button
    Friend WithEvents Button1_1 As System.Windows.Forms.Button
    Friend WithEvents Button1_2 As System.Windows.Forms.Button
    Friend WithEvents Button1_3 As System.Windows.Forms.Button
    Friend WithEvents Button1_4 As System.Windows.Forms.Button
    Friend WithEvents Button1_5 As System.Windows.Forms.Button
    Friend WithEvents Button1_6 As System.Windows.Forms.Button
    Friend WithEvents cancelBtn As System.Windows.Forms.Button
End Class
