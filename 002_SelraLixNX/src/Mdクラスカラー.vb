''' <summary>
''' Builds a drop-down of class colours: six entries whose text and 16×15 swatch come from
''' classIdColor(0..5) and classIdText, a reset entry, a separator and a cancel entry, all added to
''' the given menu item. Each entry's text starts with a two-character slot. ClassDropDownOpeningSub
''' writes a marker into that slot on one entry, and ClassDropDownClosedSub blanks the slot again on
''' all six. The items are held in module fields so their WithEvents handlers can see them, and
''' ClassContextMenuDisposeSub releases the set that was created most recently.
''' </summary>
Module Mdクラスカラー
    Public WithEvents csClass00 As ToolStripMenuItem
    Public WithEvents csClass01 As ToolStripMenuItem
    Public WithEvents csClass02 As ToolStripMenuItem
    Public WithEvents csClass03 As ToolStripMenuItem
    Public WithEvents csClass04 As ToolStripMenuItem
    Public WithEvents csClass05 As ToolStripMenuItem
    Public WithEvents csClass06 As ToolStripMenuItem
    Public csClass07 As ToolStripSeparator
    Public WithEvents csClass08 As ToolStripMenuItem

    ''' <summary>
    ''' Each call creates nine new items and replaces the module fields, so the previous set can no
    ''' longer be disposed through this module once this has run.
    ''' </summary>
    Public Sub ClassContextMenuCreateSub(ByRef cMenu As ToolStripMenuItem)
        csClass00 = New ToolStripMenuItem
        csClass01 = New ToolStripMenuItem
        csClass02 = New ToolStripMenuItem
        csClass03 = New ToolStripMenuItem
        csClass04 = New ToolStripMenuItem
        csClass05 = New ToolStripMenuItem
        csClass06 = New ToolStripMenuItem
        csClass07 = New ToolStripSeparator
        csClass08 = New ToolStripMenuItem

        csClass00.Name = "csClass00"
        ' AutoSize is turned off so every entry keeps the fixed 220×22 size, and ImageScaling None
        ' keeps the swatch at its drawn 16×15 pixels.
        csClass00.AutoSize = False
        csClass00.Size = New Size(220, 22)
        ' The text is the two-space slot, the colour name, and the class text in full-width
        ' brackets only when that text is not empty.
        csClass00.Text = ColorNameSetFunction(classIdColor(0)) &
                         IIf(classIdText(0) = "", "", "（" & classIdText(0) & "）")
        csClass00.Font = New Font("メイリオ", 9)
        csClass00.Image = JpegCreateFunction(16, 15, classIdColor(0))
        csClass00.ImageScaling = ToolStripItemImageScaling.None

        csClass01.Name = "csClass01"
        csClass01.AutoSize = False
        csClass01.Size = New Size(220, 22)
        csClass01.Text = ColorNameSetFunction(classIdColor(1)) &
                         IIf(classIdText(1) = "", "", "（" & classIdText(1) & "）")
        csClass01.Font = New Font("メイリオ", 9)
        csClass01.Image = JpegCreateFunction(16, 15, classIdColor(1))
        csClass01.ImageScaling = ToolStripItemImageScaling.None

        csClass02.Name = "csClass02"
        csClass02.AutoSize = False
        csClass02.Size = New Size(220, 22)
        csClass02.Text = ColorNameSetFunction(classIdColor(2)) &
                         IIf(classIdText(2) = "", "", "（" & classIdText(2) & "）")
        csClass02.Font = New Font("メイリオ", 9)
        csClass02.Image = JpegCreateFunction(16, 15, classIdColor(2))
        csClass02.ImageScaling = ToolStripItemImageScaling.None

        csClass03.Name = "csClass03"
        csClass03.AutoSize = False
        csClass03.Size = New Size(220, 22)
        csClass03.Text = ColorNameSetFunction(classIdColor(3)) &
                         IIf(classIdText(3) = "", "", "（" & classIdText(3) & "）")
        csClass03.Font = New Font("メイリオ", 9)
        csClass03.Image = JpegCreateFunction(16, 15, classIdColor(3))
        csClass03.ImageScaling = ToolStripItemImageScaling.None

        csClass04.Name = "csClass04"
        csClass04.AutoSize = False
        csClass04.Size = New Size(220, 22)
        csClass04.Text = ColorNameSetFunction(classIdColor(4)) &
                         IIf(classIdText(4) = "", "", "（" & classIdText(4) & "）")
        csClass04.Font = New Font("メイリオ", 9)
        csClass04.Image = JpegCreateFunction(16, 15, classIdColor(4))
        csClass04.ImageScaling = ToolStripItemImageScaling.None

        csClass05.Name = "csClass05"
        csClass05.AutoSize = False
        csClass05.Size = New Size(220, 22)
        csClass05.Text = ColorNameSetFunction(classIdColor(5)) &
                         IIf(classIdText(5) = "", "", "（" & classIdText(5) & "）")
        csClass05.Font = New Font("メイリオ", 9)
        csClass05.Image = JpegCreateFunction(16, 15, classIdColor(5))
        csClass05.ImageScaling = ToolStripItemImageScaling.None

        csClass06.Name = "csClass06"
        csClass06.AutoSize = False
        csClass06.Size = New Size(220, 22)
        csClass06.Text = "  リセット"
        csClass06.Font = New Font("メイリオ", 9)
        csClass06.Image = My.Resources.消しゴム_16

        csClass08.Name = "csClass07"
        csClass08.AutoSize = False
        csClass08.Size = New Size(220, 22)
        csClass08.Text = "  キャンセル"
        csClass08.Font = New Font("メイリオ", 9)

        cMenu.DropDownItems.AddRange({csClass00, csClass01, csClass02, csClass03, csClass04, csClass05,
                                      csClass06, csClass07, csClass08})

    End Sub
    ''' <summary>
    ''' Returns the two-space slot plus either the known colour name or "#RRGGBB" in hex, for
    ''' example R 255, G 128, B 0 gives "  #FF8000". Colours built with FromArgb are not known
    ''' colours, even when their values match a named colour, so they take the hex form.
    ''' </summary>
    Private Function ColorNameSetFunction(colorData As Color) As String
        If colorData.IsKnownColor Then
            Return "  " & colorData.ToKnownColor.ToString
        Else
            Return "  #" & colorData.R.ToString("X2") & colorData.G.ToString("X2") & colorData.B.ToString("X2")
        End If
    End Function

    Sub ClassContextMenuDisposeSub()

        csClass00.Dispose()
        csClass01.Dispose()
        csClass02.Dispose()
        csClass03.Dispose()
        csClass04.Dispose()
        csClass05.Dispose()
        csClass06.Dispose()
        csClass07.Dispose()
        csClass08.Dispose()

    End Sub
    ''' <summary>
    ''' Idx runs from 1 to 6 and maps to csClass00 to csClass05, one lower than the field number;
    ''' any other value marks nothing. The slot is replaced, not prefixed, so the length of the text
    ''' stays the same.
    ''' </summary>
    Sub ClassDropDownOpeningSub(Idx As Integer)

        Select Case Idx
            Case 1
                csClass00.Text = "ﾚ " & csClass00.Text.Substring(2)
            Case 2
                csClass01.Text = "ﾚ " & csClass01.Text.Substring(2)
            Case 3
                csClass02.Text = "ﾚ " & csClass02.Text.Substring(2)
            Case 4
                csClass03.Text = "ﾚ " & csClass03.Text.Substring(2)
            Case 5
                csClass04.Text = "ﾚ " & csClass04.Text.Substring(2)
            Case 6
                csClass05.Text = "ﾚ " & csClass05.Text.Substring(2)
        End Select

    End Sub
    ''' <summary>
    ''' Clears the slot on all six colour entries at once, so it does not need to know which entry
    ''' was marked.
    ''' </summary>
    Sub ClassDropDownClosedSub()

        csClass00.Text = "  " & csClass00.Text.Substring(2)
        csClass01.Text = "  " & csClass01.Text.Substring(2)
        csClass02.Text = "  " & csClass02.Text.Substring(2)
        csClass03.Text = "  " & csClass03.Text.Substring(2)
        csClass04.Text = "  " & csClass04.Text.Substring(2)
        csClass05.Text = "  " & csClass05.Text.Substring(2)

    End Sub
    ''' <summary>
    ''' Returns an in-memory Bitmap filled with one solid colour; nothing is encoded as JPEG. The
    ''' Graphics and brush are disposed, but the bitmap belongs to the caller.
    ''' </summary>
    Function JpegCreateFunction(width As Integer, height As Integer, tColor As Color) As Bitmap

        Dim bmp As New Bitmap(width, height)
        Using g As Graphics = Graphics.FromImage(bmp), br As New SolidBrush(tColor)
            g.FillRectangle(br, New Rectangle(0, 0, width, height))
        End Using

        Return bmp

    End Function

End Module
