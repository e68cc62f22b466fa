<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout1))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.copyBtn = New System.Windows.Forms.Button
        Me.Line5 = New System.Windows.Forms.Label
        Me.closeBtn = New System.Windows.Forms.Button
        Me.Image1 = New System.Windows.Forms.PictureBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.RichTextBox
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'copyBtn
        '
        Me.copyBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.copyBtn.BackColor = System.Drawing.Color.Transparent
        Me.copyBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.copyBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.copyBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.copyBtn.Image = CType(resources.GetObject("copyBtn.Image"), System.Drawing.Image)
        Me.copyBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.copyBtn.Location = New System.Drawing.Point(454, 414)
        Me.copyBtn.Name = "copyBtn"
        Me.copyBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.copyBtn.Size = New System.Drawing.Size(68, 28)
        Me.copyBtn.TabIndex = 18
        Me.copyBtn.Text = "コピー"
        Me.copyBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.copyBtn, "このダイアログの内容をクリップボードにコピーする")
        Me.copyBtn.UseVisualStyleBackColor = False
        '
        'Line5
        '
        Me.Line5.BackColor = System.Drawing.Color.Black
        Me.Line5.Location = New System.Drawing.Point(66, 124)
        Me.Line5.Name = "Line5"
        Me.Line5.Size = New System.Drawing.Size(520, 1)
        Me.Line5.TabIndex = 13
        '
        'closeBtn
        '
        Me.closeBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.closeBtn.BackColor = System.Drawing.Color.Transparent
        Me.closeBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.closeBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.closeBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.closeBtn.Image = CType(resources.GetObject("closeBtn.Image"), System.Drawing.Image)
        Me.closeBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.closeBtn.Location = New System.Drawing.Point(524, 414)
        Me.closeBtn.Name = "closeBtn"
        Me.closeBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.closeBtn.Size = New System.Drawing.Size(68, 28)
        Me.closeBtn.TabIndex = 11
        Me.closeBtn.Text = "閉じる"
        Me.closeBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.closeBtn.UseVisualStyleBackColor = False
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(15, 29)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(32, 32)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Image1.TabIndex = 14
        Me.Image1.TabStop = False
        '
        'Timer1
        '
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(64, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(523, 107)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Label1"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(67, 135)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(521, 276)
        Me.Label2.TabIndex = 19
        Me.Label2.ReadOnly = True
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Text = "Label2"
        '
        'frmAbout1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(605, 447)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.copyBtn)
        Me.Controls.Add(Me.closeBtn)
        Me.Controls.Add(Me.Line5)
        Me.Controls.Add(Me.Image1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout1"
        Me.ShowInTaskbar = False
        Me.Text = "ライセンスとお支払い方法"
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents copyBtn As System.Windows.Forms.Button
    Public WithEvents closeBtn As System.Windows.Forms.Button
    Public WithEvents Line5 As System.Windows.Forms.Label
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.RichTextBox
End Class
