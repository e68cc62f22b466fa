<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInput
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)

    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInput))
        Me.clearBtn_4 = New System.Windows.Forms.Button
        Me.clearBtn_3 = New System.Windows.Forms.Button
        Me.clearBtn_2 = New System.Windows.Forms.Button
        Me.clearBtn_1 = New System.Windows.Forms.Button
        Me.clearBtn_0 = New System.Windows.Forms.Button
        Me.Text1_0 = New System.Windows.Forms.TextBox
        Me.Text1_1 = New System.Windows.Forms.TextBox
        Me.Text1_2 = New System.Windows.Forms.TextBox
        Me.Text1_3 = New System.Windows.Forms.TextBox
        Me.Text1_4 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3_0 = New System.Windows.Forms.Label
        Me.Label3_1 = New System.Windows.Forms.Label
        Me.Label3_2 = New System.Windows.Forms.Label
        Me.Label3_3 = New System.Windows.Forms.Label
        Me.Label3_4 = New System.Windows.Forms.Label
        Me.okBtn = New System.Windows.Forms.Button
        Me.cancelBtn = New System.Windows.Forms.Button
        Me.Image1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'clearBtn_4
        '
        Me.clearBtn_4.BackColor = System.Drawing.SystemColors.Control
        Me.clearBtn_4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.clearBtn_4.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.clearBtn_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.clearBtn_4.Location = New System.Drawing.Point(217, 135)
        Me.clearBtn_4.Name = "clearBtn_4"
        Me.clearBtn_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.clearBtn_4.Size = New System.Drawing.Size(40, 22)
        Me.clearBtn_4.TabIndex = 39
        Me.clearBtn_4.TabStop = False
        Me.clearBtn_4.Text = "削除"
        Me.clearBtn_4.UseVisualStyleBackColor = False
        '
        'clearBtn_3
        '
        Me.clearBtn_3.BackColor = System.Drawing.SystemColors.Control
        Me.clearBtn_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.clearBtn_3.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.clearBtn_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.clearBtn_3.Location = New System.Drawing.Point(217, 114)
        Me.clearBtn_3.Name = "clearBtn_3"
        Me.clearBtn_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.clearBtn_3.Size = New System.Drawing.Size(40, 22)
        Me.clearBtn_3.TabIndex = 38
        Me.clearBtn_3.TabStop = False
        Me.clearBtn_3.Text = "削除"
        Me.clearBtn_3.UseVisualStyleBackColor = False
        '
        'clearBtn_2
        '
        Me.clearBtn_2.BackColor = System.Drawing.SystemColors.Control
        Me.clearBtn_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.clearBtn_2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.clearBtn_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.clearBtn_2.Location = New System.Drawing.Point(217, 93)
        Me.clearBtn_2.Name = "clearBtn_2"
        Me.clearBtn_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.clearBtn_2.Size = New System.Drawing.Size(40, 22)
        Me.clearBtn_2.TabIndex = 37
        Me.clearBtn_2.TabStop = False
        Me.clearBtn_2.Text = "削除"
        Me.clearBtn_2.UseVisualStyleBackColor = False
        '
        'clearBtn_1
        '
        Me.clearBtn_1.BackColor = System.Drawing.SystemColors.Control
        Me.clearBtn_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.clearBtn_1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.clearBtn_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.clearBtn_1.Location = New System.Drawing.Point(217, 72)
        Me.clearBtn_1.Name = "clearBtn_1"
        Me.clearBtn_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.clearBtn_1.Size = New System.Drawing.Size(40, 22)
        Me.clearBtn_1.TabIndex = 36
        Me.clearBtn_1.TabStop = False
        Me.clearBtn_1.Text = "削除"
        Me.clearBtn_1.UseVisualStyleBackColor = False
        '
        'clearBtn_0
        '
        Me.clearBtn_0.BackColor = System.Drawing.SystemColors.Control
        Me.clearBtn_0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.clearBtn_0.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.clearBtn_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.clearBtn_0.Location = New System.Drawing.Point(217, 51)
        Me.clearBtn_0.Name = "clearBtn_0"
        Me.clearBtn_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.clearBtn_0.Size = New System.Drawing.Size(40, 22)
        Me.clearBtn_0.TabIndex = 35
        Me.clearBtn_0.TabStop = False
        Me.clearBtn_0.Text = "削除"
        Me.clearBtn_0.UseVisualStyleBackColor = False
        '
        'Text1_0
        '
        Me.Text1_0.AcceptsReturn = True
        Me.Text1_0.BackColor = System.Drawing.SystemColors.Window
        Me.Text1_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1_0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1_0.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text1_0.Location = New System.Drawing.Point(29, 52)
        Me.Text1_0.MaxLength = 10
        Me.Text1_0.Name = "Text1_0"
        Me.Text1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1_0.Size = New System.Drawing.Size(189, 20)
        Me.Text1_0.TabIndex = 22
        '
        'Text1_1
        '
        Me.Text1_1.AcceptsReturn = True
        Me.Text1_1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1_1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1_1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text1_1.Location = New System.Drawing.Point(29, 73)
        Me.Text1_1.MaxLength = 10
        Me.Text1_1.Name = "Text1_1"
        Me.Text1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1_1.Size = New System.Drawing.Size(189, 20)
        Me.Text1_1.TabIndex = 23
        '
        'Text1_2
        '
        Me.Text1_2.AcceptsReturn = True
        Me.Text1_2.BackColor = System.Drawing.SystemColors.Window
        Me.Text1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1_2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1_2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text1_2.Location = New System.Drawing.Point(29, 94)
        Me.Text1_2.MaxLength = 10
        Me.Text1_2.Name = "Text1_2"
        Me.Text1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1_2.Size = New System.Drawing.Size(189, 20)
        Me.Text1_2.TabIndex = 24
        '
        'Text1_3
        '
        Me.Text1_3.AcceptsReturn = True
        Me.Text1_3.BackColor = System.Drawing.SystemColors.Window
        Me.Text1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1_3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1_3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text1_3.Location = New System.Drawing.Point(29, 115)
        Me.Text1_3.MaxLength = 10
        Me.Text1_3.Name = "Text1_3"
        Me.Text1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1_3.Size = New System.Drawing.Size(189, 20)
        Me.Text1_3.TabIndex = 25
        '
        'Text1_4
        '
        Me.Text1_4.AcceptsReturn = True
        Me.Text1_4.BackColor = System.Drawing.SystemColors.Window
        Me.Text1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1_4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1_4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text1_4.Location = New System.Drawing.Point(29, 136)
        Me.Text1_4.MaxLength = 10
        Me.Text1_4.Name = "Text1_4"
        Me.Text1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1_4.Size = New System.Drawing.Size(189, 20)
        Me.Text1_4.TabIndex = 26
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(26, 168)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(239, 17)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "◇誕生日などの記念日を最大５件入力できます"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(26, 184)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(220, 17)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "◇入力文字数は全角換算で最大10文字です"
        '
        'Label3_0
        '
        Me.Label3_0.AutoSize = True
        Me.Label3_0.BackColor = System.Drawing.Color.Transparent
        Me.Label3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3_0.Location = New System.Drawing.Point(13, 56)
        Me.Label3_0.Name = "Label3_0"
        Me.Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3_0.Size = New System.Drawing.Size(15, 16)
        Me.Label3_0.TabIndex = 32
        Me.Label3_0.Text = "1"
        Me.Label3_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3_1
        '
        Me.Label3_1.AutoSize = True
        Me.Label3_1.BackColor = System.Drawing.Color.Transparent
        Me.Label3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3_1.Location = New System.Drawing.Point(13, 76)
        Me.Label3_1.Name = "Label3_1"
        Me.Label3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3_1.Size = New System.Drawing.Size(15, 16)
        Me.Label3_1.TabIndex = 31
        Me.Label3_1.Text = "2"
        Me.Label3_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3_2
        '
        Me.Label3_2.AutoSize = True
        Me.Label3_2.BackColor = System.Drawing.Color.Transparent
        Me.Label3_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3_2.Location = New System.Drawing.Point(13, 97)
        Me.Label3_2.Name = "Label3_2"
        Me.Label3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3_2.Size = New System.Drawing.Size(15, 16)
        Me.Label3_2.TabIndex = 30
        Me.Label3_2.Text = "3"
        Me.Label3_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3_3
        '
        Me.Label3_3.AutoSize = True
        Me.Label3_3.BackColor = System.Drawing.Color.Transparent
        Me.Label3_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3_3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3_3.Location = New System.Drawing.Point(13, 118)
        Me.Label3_3.Name = "Label3_3"
        Me.Label3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3_3.Size = New System.Drawing.Size(15, 16)
        Me.Label3_3.TabIndex = 29
        Me.Label3_3.Text = "4"
        Me.Label3_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3_4
        '
        Me.Label3_4.AutoSize = True
        Me.Label3_4.BackColor = System.Drawing.Color.Transparent
        Me.Label3_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3_4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3_4.Location = New System.Drawing.Point(13, 139)
        Me.Label3_4.Name = "Label3_4"
        Me.Label3_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3_4.Size = New System.Drawing.Size(15, 16)
        Me.Label3_4.TabIndex = 28
        Me.Label3_4.Text = "5"
        Me.Label3_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'okBtn
        '
        Me.okBtn.BackColor = System.Drawing.SystemColors.Control
        Me.okBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.okBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.okBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.okBtn.Image = CType(resources.GetObject("okBtn.Image"), System.Drawing.Image)
        Me.okBtn.Location = New System.Drawing.Point(91, 220)
        Me.okBtn.Name = "okBtn"
        Me.okBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.okBtn.Size = New System.Drawing.Size(78, 28)
        Me.okBtn.TabIndex = 27
        Me.okBtn.Text = "登録"
        Me.okBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.okBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.okBtn.UseVisualStyleBackColor = False
        '
        'cancelBtn
        '
        Me.cancelBtn.BackColor = System.Drawing.SystemColors.Control
        Me.cancelBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancelBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cancelBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cancelBtn.Image = CType(resources.GetObject("cancelBtn.Image"), System.Drawing.Image)
        Me.cancelBtn.Location = New System.Drawing.Point(175, 220)
        Me.cancelBtn.Name = "cancelBtn"
        Me.cancelBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cancelBtn.Size = New System.Drawing.Size(83, 28)
        Me.cancelBtn.TabIndex = 21
        Me.cancelBtn.Text = "閉じる"
        Me.cancelBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cancelBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cancelBtn.UseVisualStyleBackColor = False
        '
        'Image1
        '
        Me.Image1.BackColor = System.Drawing.Color.Transparent
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(225, 7)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(32, 33)
        Me.Image1.TabIndex = 41
        Me.Image1.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(29, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(69, 19)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(29, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(188, 17)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "記  念   日  情  報"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.cancelBtn
        Me.ClientSize = New System.Drawing.Size(273, 260)
        Me.ControlBox = False
        Me.Controls.Add(Me.clearBtn_4)
        Me.Controls.Add(Me.clearBtn_3)
        Me.Controls.Add(Me.clearBtn_2)
        Me.Controls.Add(Me.clearBtn_1)
        Me.Controls.Add(Me.clearBtn_0)
        Me.Controls.Add(Me.Text1_0)
        Me.Controls.Add(Me.Text1_1)
        Me.Controls.Add(Me.Text1_2)
        Me.Controls.Add(Me.Text1_3)
        Me.Controls.Add(Me.Text1_4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3_0)
        Me.Controls.Add(Me.Label3_1)
        Me.Controls.Add(Me.Label3_2)
        Me.Controls.Add(Me.Label3_3)
        Me.Controls.Add(Me.Label3_4)
        Me.Controls.Add(Me.okBtn)
        Me.Controls.Add(Me.cancelBtn)
        Me.Controls.Add(Me.Image1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInput"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents clearBtn_4 As System.Windows.Forms.Button
    Public WithEvents clearBtn_3 As System.Windows.Forms.Button
    Public WithEvents clearBtn_2 As System.Windows.Forms.Button
    Public WithEvents clearBtn_1 As System.Windows.Forms.Button
    Public WithEvents clearBtn_0 As System.Windows.Forms.Button
    Public WithEvents Text1_0 As System.Windows.Forms.TextBox
    Public WithEvents Text1_1 As System.Windows.Forms.TextBox
    Public WithEvents Text1_2 As System.Windows.Forms.TextBox
    Public WithEvents Text1_3 As System.Windows.Forms.TextBox
    Public WithEvents Text1_4 As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3_0 As System.Windows.Forms.Label
    Public WithEvents Label3_1 As System.Windows.Forms.Label
    Public WithEvents Label3_2 As System.Windows.Forms.Label
    Public WithEvents Label3_3 As System.Windows.Forms.Label
    Public WithEvents Label3_4 As System.Windows.Forms.Label
    Public WithEvents okBtn As System.Windows.Forms.Button
    Public WithEvents cancelBtn As System.Windows.Forms.Button
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
End Class
