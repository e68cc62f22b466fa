' Lays out and paints the time view. It converts between clock times and quarter-hour row
' positions, fills per-day grids with entries that have no time, and custom-paints DataGridView1
' cells from codes held in each cell's Tag. Edge columns and the two side labels get mirrored
' horizontal gradients, while day columns 1 to timeviewCols are drawn as blocks whose outline
' depends on a segment code. One width button per day column cycles that column through three
' width states kept in the button Tags. After a change, BtnAndMiteiColWidthSub copies the grid's
' column widths onto the buttons and TableLayoutPanel1 so they stay aligned.
Option Strict Off
Imports System.Text
Imports LorraRia.NX
Imports Microsoft.Office.Interop
Imports System.Drawing.Text
Imports DalmeVo.NX

Partial Friend Class frmTimeView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Wraps strData into stringTbl, one line per slot, so that each line's measured width stays
    ''' within colWidth pixels. Each character is measured on its own in the grid's font, its width
    ''' floored, and the running sum decides the break. For example, with colWidth 20 and characters
    ''' 8 px wide, "abcd" gives "ab" then "cd". Once the last slot of stringTbl is reached, all
    ''' remaining text goes into it unwrapped.
    ''' </summary>
    Private Sub StringSplitSub(ByVal colWidth As Integer, ByVal strData As String)
        Dim gh As Graphics = DataGridView1.CreateGraphics()
        Dim fnt As Font = New Font(fontName, fontSize)
        Dim sf As StringFormat = New StringFormat(StringFormat.GenericDefault)
        Dim r() As Region
        Dim c As String
        ' One range covering the first character, because each measurement below is made on a
        ' one-character string.
        Dim cr As CharacterRange = New CharacterRange(0, 1)
        Dim crs() As CharacterRange = New CharacterRange(0) {}

        crs(0) = cr
        sf.SetMeasurableCharacterRanges(crs)

        Dim cutWidth As Integer
        cutWidth = 0

        Dim sb As StringBuilder = New StringBuilder()
        Dim lineNo As Integer
        lineNo = 0
        Dim idx As Integer
        For idx = 0 To Len(strData) - 1
            c = strData.Substring(idx, 1)
            r = gh.MeasureCharacterRanges(c, fnt, New RectangleF(0, 0, 100, 100), sf)
            ' The break is taken before appending c, so c starts the next line; a character wider
            ' than colWidth at the start of a line first stores an empty line.
            If cutWidth + Math.Floor(r(0).GetBounds(gh).Width) > colWidth Then
                stringTbl(lineNo) = sb.ToString()
                lineNo = lineNo + 1
                sb.Remove(0, sb.ToString().Length)
                cutWidth = 0
                ' When the new line index reaches the last slot, Mid (1-based) with idx + 1 copies
                ' from the current character to the end into that slot, so no text is dropped even
                ' if it exceeds colWidth.
                If lineNo = stringTbl.GetUpperBound(0) Then
                    stringTbl(lineNo) = Mid(strData, idx + 1)
                    ' The region is disposed here because Exit For skips the dispose further down.
                    r(0).Dispose()
                    Exit For
                End If
            End If
            cutWidth += Math.Floor(r(0).GetBounds(gh).Width)
            r(0).Dispose()
            sb.Append(c)
        Next idx

        ' Stores the final partial line; an empty strData writes nothing to stringTbl.
        If sb.ToString() <> "" Then
            stringTbl(lineNo) = sb.ToString()
        End If

        sb = Nothing
        sf.Dispose()
        fnt.Dispose()
        gh.Dispose()

    End Sub


    ''' <summary>
    ''' For each day column, fills that column's own grid DGView1(ColIdx) with one row per entry
    ''' whose sTimeTbl value is empty. RowPosEnd from ScheduleExtendFunction bounds how many entries
    ''' of the parallel tables sTimeTbl, sTitleTbl, sColorTbl and sKanryoFlagTbl are read.
    ''' </summary>
    Private Sub dispMiteiSchedule7Sub()

        Dim ColIdx As Integer
        Dim RowIdx As Integer
        Dim RowPosEnd As Integer
        Dim RowCnt As Integer
        For ColIdx = 0 To timeviewCols - 1
            RowPosEnd = ScheduleExtendFunction(scheduleData(0, ColIdx))
            RowCnt = 0
            ' This first pass only counts matching entries, so RowCount can be set before any cell
            ' is written.
            For TimeIdx As Integer = 0 To RowPosEnd - 1
                If sTimeTbl(TimeIdx) = "" Then
                    RowCnt = RowCnt + 1
                End If
            Next
            DGView1(ColIdx).RowCount = RowCnt
            DGView1(ColIdx).ClearSelection()

            RowIdx = 0
            For TimeIdx As Integer = 0 To RowPosEnd - 1
                If sTimeTbl(TimeIdx) = "" Then
                    DGView1(ColIdx)(0, RowIdx).Value = "○" & sTitleTbl(TimeIdx).Replace(" ", "")
                    DGView1(ColIdx)(0, RowIdx).Style.BackColor = classIDColorSet(sColorTbl(TimeIdx))
                    KanryoStrikeoutSetSub(DGView1(ColIdx), 0, RowIdx, sKanryoFlagTbl(TimeIdx))
                    ' The Tag keeps the entry's table index as two digits, e.g. 7 becomes "07", so
                    ' a row can be traced back to its entry.
                    DGView1(ColIdx)(0, RowIdx).Tag = TimeIdx.ToString("00")
                    RowIdx = RowIdx + 1
                End If
            Next
        Next

    End Sub

    '日付配列を初期化する=================================================================
    Public Sub Date7InitSub()

        ' Column n holds tFirstDate plus n days; TodayColExpandSub compares these values with
        ' Today.
        For ColNo As Integer = 0 To timeviewCols - 1
            yyyymmdd(0, ColNo) = tFirstDate.AddDays(ColNo)
        Next

    End Sub

    'DataGridView用 時間編集関数
    Public Function TimeHensyuFunction(ByVal RowPos As Integer)

        Dim AmPmData As String = ""
        Dim HourData As Integer
        Dim MinutesData As Integer

        ' Each row is a quarter hour: the hour is RowPos divided by 4 rounded down, and the
        ' minutes are the remainder times 15. For example, RowPos 53 gives 13 h 15 min and the
        ' text "pm 1:15". Hours 12 to 23 get "pm" and lose 12, so noon reads "pm 0:00". The hour
        ' is right-aligned in two characters with a leading space.
        HourData = Int(RowPos / 4)
        MinutesData = (RowPos Mod 4) * 15

        If HourData >= 12 Then
            AmPmData = "pm"
            HourData = HourData - 12
        Else
            AmPmData = "am"
        End If

        ' RowPos 96, one past the last quarter of the day, would read "pm12:00" and is shown as
        ' "pm11:55" instead.
        If AmPmData = "pm" And HourData = 12 And MinutesData = 0 Then
            HourData = 11
            MinutesData = 55
        End If

        Return AmPmData & Microsoft.VisualBasic.Right(" " & HourData.ToString, 2) & ":" & MinutesData.ToString("00")

    End Function

    '時間を行位置に変換する
    Public Function FromRowPos(ByVal timedata As String) As Integer
        Dim hourData As Integer
        Dim minutesData As Integer
        Dim x As Integer

        ' Returns the row a start time falls in: the hour times 4 plus the quarter that contains
        ' the minutes, rounding down. For example, "9:20" gives 36 + 1 = 37. The text is parsed
        ' with CDate, so it follows the current culture's time format.
        hourData = CDate(timedata).Hour
        minutesData = CDate(timedata).Minute
        x = hourData * 4
        Select Case minutesData
            Case 0 To 14
            Case 15 To 29
                x = x + 1
            Case 30 To 44
                x = x + 2
            Case Else
                x = x + 3
        End Select

        Return x

    End Function
    '時間を行位置に変換する
    Public Function ToRowPos(ByVal timeData As String, ByVal timeData2 As String) As Integer
        Dim hourWork As Integer
        Dim minutesWork As Integer
        Dim x As Integer
        ' With a distinct end time, returns the last row the span covers: 15 minutes are taken off
        ' the end time and the result is rounded up to a quarter. For example, start 9:00 and end
        ' 10:00 gives 9:45 and row 39, while end 9:10 gives 8:55 and row 36, the start's own row.
        ' With no end time, or one equal to the start, the start time itself is rounded up, so
        ' 9:00 gives 36 and 9:20 gives 38.
        If timeData2 = "" OrElse timeData = timeData2 Then    'コピー指示された場合
            hourWork = CDate(timeData).Hour
            minutesWork = CDate(timeData).Minute
        Else
            hourWork = CDate(timeData2).Hour
            minutesWork = CDate(timeData2).Minute
            Dim z As Date
            z = DateAdd(DateInterval.Minute, -15, CDate(hourWork.ToString & ":" & minutesWork.ToString))
            hourWork = z.Hour
            minutesWork = z.Minute
        End If
        x = hourWork * 4
        ' Minute 0 stays on the hour's own row, while minutes 46 to 59 move on to the next hour's
        ' first row.
        Select Case minutesWork
            Case 0
            Case 1 To 15
                x = x + 1
            Case 16 To 30
                x = x + 2
            Case 31 To 45
                x = x + 3
            Case Else
                x = x + 4
        End Select

        Return x

    End Function

    Private Sub DataGridView1_CellPainting(ByVal sender As Object, _
                    ByVal e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        ' Nothing is custom-painted until LoadSw is set, and header cells keep the default
        ' painting.
        If LoadSw = False Then Exit Sub
        If e.ColumnIndex = -1 Then Exit Sub   'ヘッダー
        If e.RowIndex = -1 Then Exit Sub      '列名
        Dim brush1 As System.Drawing.Brush
        Dim pen1 As System.Drawing.Pen
        Dim penH As System.Drawing.Pen = New Pen(BaseMiddleColor2)
        Dim penK As System.Drawing.Pen = New Pen(BaseColor)

        brush1 = Brushes.LightBlue

        ' Column 0 and the last column are the edge columns; because the last column is tested
        ' before the day-column range, it always gets the edge painting.
        Select Case e.ColumnIndex
            Case 0
                GradientBrushSub(e, BaseMiddleColor2, BaseColor)
                TopLineDrawSub(e, penH)
                PaintPartSub(e, Not (DataGridViewPaintParts.Background Or DataGridViewPaintParts.Border))
                e.Handled = True
            Case DataGridView1.Columns.Count - 1
                GradientBrushSub(e, BaseColor, BaseMiddleColor2)
                ' Only the last column gets a vertical BaseColor line on its left edge.
                e.Graphics.DrawLine(penK, e.CellBounds.X, e.CellBounds.Y, e.CellBounds.X, e.CellBounds.Bottom - 1)
                TopLineDrawSub(e, penH)
                PaintPartSub(e, Not (DataGridViewPaintParts.Background Or DataGridViewPaintParts.Border))
                e.Handled = True
            ' Day columns read the cell Tag as a code. Characters 2-3 give the block segment: "01"
            ' top, "02" middle, "03" bottom, "04" a one-row block, and "11" to "14" the same
            ' shapes. Characters 4-5 hold a 1-based class number, where "00" means none. The Tag
            ' must therefore be a string of at least six characters.
            Case Is <= timeviewCols
                Dim classIDidx As Integer
                pen1 = Pens.Blue
                ' For example, a Tag whose characters 2 to 5 are "0203" gives classIDidx 2 and
                ' segment "02". The cell is filled with classIdColor(2) and edged left and right
                ' with classIdColor2(2).
                classIDidx = CInt(DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(4, 2)) - 1
                If classIDidx >= 0 Then
                    If DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(2, 2) = "01" OrElse _
                        DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(2, 2) = "02" OrElse _
                        DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(2, 2) = "03" OrElse _
                        DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(2, 2) = "04" Then
                        ' Codes 01-04 take the class colour and codes 11-14 always take
                        ' LightSteelBlue; any other code keeps LightBlue.
                        brush1 = New SolidBrush(classIdColor(classIDidx))
                    ElseIf DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(2, 2) = "11" OrElse _
                        DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(2, 2) = "12" OrElse _
                        DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(2, 2) = "13" OrElse _
                        DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(2, 2) = "14" Then
                        brush1 = Brushes.LightSteelBlue
                    End If
                    ' A class cell always gets a newly created pen, even for other codes; it is
                    ' disposed at the end of the handler.
                    pen1 = New Pen(classIdColor2(classIDidx), 1)
                Else
                    ' Without a class, the same codes use stock brushes and the stock blue pen, so
                    ' nothing new is created.
                    If DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(2, 2) = "01" OrElse _
                        DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(2, 2) = "02" OrElse _
                        DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(2, 2) = "03" OrElse _
                        DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(2, 2) = "04" Then
                        brush1 = Brushes.LightBlue
                    ElseIf DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(2, 2) = "11" OrElse _
                        DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(2, 2) = "12" OrElse _
                        DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(2, 2) = "13" OrElse _
                        DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(2, 2) = "14" Then
                        brush1 = Brushes.LightSteelBlue
                    End If
                    pen1 = Pens.Blue
                End If
                ' Each segment draws only the edges that outline the whole block when rows are
                ' stacked: the top row draws its top, middle rows only their sides, the bottom row
                ' its bottom, and a one-row block all four. Background and Border are then left
                ' out of the default paint so the fill and lines are kept.
                If DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(2, 2) = "01" OrElse _
                        DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(2, 2) = "11" Then
                    RectangleFillDrawSub(e, brush1)
                    TopLineDrawSub(e, pen1)
                    LeftLineDrawSub(e, pen1)
                    RightLineDrawSub(e, pen1)
                    PaintPartSub(e, Not (DataGridViewPaintParts.Background Or DataGridViewPaintParts.Border))
                    e.Handled = True
                ElseIf DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(2, 2) = "02" OrElse _
                        DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(2, 2) = "12" Then
                    RectangleFillDrawSub(e, brush1)
                    LeftLineDrawSub(e, pen1)
                    RightLineDrawSub(e, pen1)
                    PaintPartSub(e, Not (DataGridViewPaintParts.Background Or DataGridViewPaintParts.Border))
                    e.Handled = True
                ElseIf DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(2, 2) = "03" OrElse _
                        DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(2, 2) = "13" Then
                    RectangleFillDrawSub(e, brush1)
                    LeftLineDrawSub(e, pen1)
                    RightLineDrawSub(e, pen1)
                    BottomLineDrawSub(e, pen1)
                    PaintPartSub(e, Not (DataGridViewPaintParts.Background Or DataGridViewPaintParts.Border))
                    e.Handled = True
                ElseIf DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(2, 2) = "04" OrElse _
                        DataGridView1(e.ColumnIndex, e.RowIndex).Tag.Substring(2, 2) = "14" Then
                    RectangleFillDrawSub(e, brush1)
                    TopLineDrawSub(e, pen1)
                    LeftLineDrawSub(e, pen1)
                    RightLineDrawSub(e, pen1)
                    BottomLineDrawSub(e, pen1)
                    PaintPartSub(e, Not (DataGridViewPaintParts.Background Or DataGridViewPaintParts.Border))
                    e.Handled = True
                Else
                    ' Cells with any other code get the normal painting, minus the focus
                    ' rectangle.
                    PaintPartSub(e, Not DataGridViewPaintParts.Focus)
                    e.Handled = True
                End If
        End Select
        ' Stock pens and brushes from Pens and Brushes are shared and must not be disposed, so
        ' only the ones created in this call are; pen1 stays Nothing for the edge columns.
        If pen1 IsNot Nothing AndAlso pen1 IsNot Pens.Blue Then pen1.Dispose()
        If brush1 IsNot Brushes.LightBlue AndAlso brush1 IsNot Brushes.LightSteelBlue Then brush1.Dispose()
        penH.Dispose()
        penK.Dispose()
    End Sub


    Private Sub LeftLabel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
                                Handles LeftLabel.Paint
        If LoadSw = False Then Exit Sub
        ' The label's whole ClientRectangle is passed as the clip rectangle, so the gradient
        ' always spans the full label and not just the area being repainted. The colour order
        ' matches column 0.
        GradientBrushSub(New PaintEventArgs(e.Graphics, LeftLabel.ClientRectangle), BaseMiddleColor2, BaseColor)
    End Sub

    Private Sub RightLabel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
                                    Handles RightLabel.Paint
        If LoadSw = False Then Exit Sub
        ' Uses the reverse colour order, matching the last grid column.
        GradientBrushSub(New PaintEventArgs(e.Graphics, RightLabel.ClientRectangle), BaseColor, BaseMiddleColor2)
    End Sub


    ''' <summary>
    ''' Fills the cell with a left-to-right gradient from color1 to color2.
    ''' </summary>
    Private Sub GradientBrushSub(ByVal e As DataGridViewCellPaintingEventArgs, _
                            ByVal color1 As Color, ByVal color2 As Color)
        'LinearGradientBrushオブジェクトの作成
        Dim myBrush As New System.Drawing.Drawing2D.LinearGradientBrush(e.CellBounds, _
             color1, color2, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)

        e.Graphics.FillRectangle(myBrush, e.CellBounds)

        myBrush.Dispose()

    End Sub

    ''' <summary>
    ''' ClipRectangle sets both the gradient's extent and the filled area, so callers pass the area
    ''' the gradient should span.
    ''' </summary>
    Private Sub GradientBrushSub(ByVal e As PaintEventArgs, _
                            ByVal color1 As Color, ByVal color2 As Color)
        'LinearGradientBrushオブジェクトの作成
        Dim myBrush As New System.Drawing.Drawing2D.LinearGradientBrush(e.ClipRectangle, _
             color1, color2, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)

        e.Graphics.FillRectangle(myBrush, e.ClipRectangle)

        myBrush.Dispose()

    End Sub

    Private Sub RectangleFillDrawSub(ByVal e As DataGridViewCellPaintingEventArgs, _
                    ByVal br As Brush)
        e.Graphics.FillRectangle(br, e.CellBounds.X, e.CellBounds.Y, e.CellBounds.Width, e.CellBounds.Height)
    End Sub

    Private Sub TopLineDrawSub(ByVal e As DataGridViewCellPaintingEventArgs, _
                    ByVal pn As Pen)
        ' Top and left lines are drawn one pixel outside CellBounds, on the neighbouring row's or
        ' column's edge, while right and bottom lines sit on the cell's own last pixel.
        e.Graphics.DrawLine(pn, e.CellBounds.X, e.CellBounds.Y - 1, e.CellBounds.Right - 1, e.CellBounds.Y - 1)
    End Sub

    Private Sub BottomLineDrawSub(ByVal e As DataGridViewCellPaintingEventArgs, _
                ByVal pn As Pen)
        e.Graphics.DrawLine(pn, e.CellBounds.X, e.CellBounds.Bottom - 1, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
    End Sub

    Private Sub LeftLineDrawSub(ByVal e As DataGridViewCellPaintingEventArgs, _
                ByVal pn As Pen)
        e.Graphics.DrawLine(pn, e.CellBounds.X - 1, e.CellBounds.Y, e.CellBounds.X - 1, e.CellBounds.Bottom - 1)
    End Sub

    Private Sub RightLineDrawSub(ByVal e As DataGridViewCellPaintingEventArgs, _
                ByVal pn As Pen)
        e.Graphics.DrawLine(pn, e.CellBounds.Right - 1, e.CellBounds.Y, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
    End Sub

    Private Sub PaintPartSub(ByVal e As DataGridViewCellPaintingEventArgs, _
            ByVal PaintPartsBool As DataGridViewPaintParts)
        ' Keeps only the parts that the grid asked for and the caller allows.
        Dim PP As DataGridViewPaintParts = e.PaintParts And PaintPartsBool
        ' Mono draws no text in a cell lower than one line of its font (a quarter-hour row is), so
        ' there the title is drawn here, cut at the cell's edges as Windows does.
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso e.CellBounds.Height - 2 < e.CellStyle.Font.Height Then
            e.Paint(e.ClipBounds, PP And Not DataGridViewPaintParts.ContentForeground)
            ' Text is drawn only when the caller's mask still includes the content foreground.
            If (PP And DataGridViewPaintParts.ContentForeground) <> 0 Then TextRenderer.DrawText(e.Graphics, CStr(e.FormattedValue), e.CellStyle.Font, e.CellBounds, e.CellStyle.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Exit Sub
        End If
        e.Paint(e.ClipBounds, PP)
    End Sub

    ''' <summary>
    ''' Gathers the ten width buttons into WidthBtn, so WidthBtn(n - 1) belongs to grid column n.
    ''' Buttons 8 to 10 are first hidden with zero width; the loop then shows and styles only the
    ''' first timeviewCols buttons. Each call attaches the three handlers again.
    ''' </summary>
    Private Sub WidthBtnInitSub()
        WidthBtn(0) = WidthBtn1
        WidthBtn(1) = WidthBtn2
        WidthBtn(2) = WidthBtn3
        WidthBtn(3) = WidthBtn4
        WidthBtn(4) = WidthBtn5
        WidthBtn(5) = WidthBtn6
        WidthBtn(6) = WidthBtn7
        WidthBtn(7) = WidthBtn8
        WidthBtn(8) = WidthBtn9
        WidthBtn(9) = WidthBtn10
        WidthBtn8.Width = 0
        WidthBtn9.Width = 0
        WidthBtn10.Width = 0
        WidthBtn8.Visible = False
        WidthBtn9.Visible = False
        WidthBtn10.Visible = False
        Dim btnIdx As Integer
        For btnIdx = 0 To timeviewCols - 1
            WidthBtn(btnIdx).Visible = True
            WidthBtn(btnIdx).Padding = New System.Windows.Forms.Padding(0, 0, 1, 0)
            WidthBtn(btnIdx).Size = New System.Drawing.Size(50, 22)
            WidthBtn(btnIdx).AutoSize = False
            WidthBtn(btnIdx).DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            WidthBtn(btnIdx).ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None

            WidthBtn(btnIdx).Text = ""
            WidthBtn(btnIdx).Font = New Font("Arial", 9)
            WidthBtn(btnIdx).BackgroundImage = My.Resources.ボタン背景1png
            WidthBtn(btnIdx).BackgroundImageLayout = ImageLayout.Stretch

            WidthBtn(btnIdx).Image = My.Resources.列幅png

            ' An empty Tag marks the normal-width state that ColumnExpandSub starts from.
            WidthBtn(btnIdx).Tag = ""
            AddHandler WidthBtn(btnIdx).Click, AddressOf WidthBtn_Click
            AddHandler WidthBtn(btnIdx).MouseEnter, AddressOf WidthBtn_MouseEnter
            AddHandler WidthBtn(btnIdx).MouseLeave, AddressOf WidthBtn_MouseLeave

        Next


    End Sub

    Private Sub WidthBtn_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        Cursor = Cursors.Hand
    End Sub
    Private Sub WidthBtn_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        Cursor = Cursors.Default
    End Sub


    Private Sub WidthBtn_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim btnIdx As Integer
        ' The array index is 0-based while day columns in DataGridView1 start at 1, hence the + 1.
        btnIdx = Array.IndexOf(WidthBtn, sender) + 1
        ColumnExpandSub(btnIdx)
        ' Widths have just changed, so buttons and panel are synced before the grid is redrawn and
        ' the side labels repainted.
        BtnAndMiteiColWidthSub()
        disp7Sub(0)
        LeftLabel.Invalidate()
        RightLabel.Invalidate()
    End Sub

    Private Sub TodayColExpandSub()
        If TodayExpandFlag = True Then
            For i As Integer = 0 To timeviewCols - 1
                ' Expands the first column whose date equals Today, as a click on its width button
                ' would.
                If yyyymmdd(0, i) = Today Then
                    ColumnExpandSub(i + 1)
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub ColumnExpandSub(ByVal Idx As Integer)

        ' Layout is suspended while FillWeights change and is performed once afterwards.
        Me.SuspendLayout()
        ' Each click moves the column through three states kept in the button Tags: "" widens it
        ' and its neighbours, "width1" widens it alone, and "width2" makes all columns equal
        ' again. A neighbour tagged "width1" by an earlier click therefore goes straight to the
        ' single-column state.
        Select Case WidthBtn(Idx - 1).Tag
            Case ""
                ColExpandSub1(Idx)
            Case "width1"
                ColExpandSub2(Idx)
            Case "width2"
                ColExpandSub3()
        End Select
        BtnAndMiteiColWidthSub()
        'DataGridView1とシンクロしているtableLayoutPanel1の幅を変更(DataGridView1は時間軸)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public Sub BtnAndMiteiColWidthSub()


        For ColIdx As Integer = 0 To timeviewCols - 1
            ' Day column n of DataGridView1 maps to button n - 1 and to panel column n; both the
            ' grid and the panel skip index 0 here.
            WidthBtn(ColIdx).Width = DataGridView1.Columns(ColIdx + 1).Width
        Next

        TableLayoutPanel1.SuspendLayout()
        For ColIdx As Integer = 0 To timeviewCols - 1
            ' Set to Absolute so the panel uses the exact pixel widths the grid computed.
            TableLayoutPanel1.ColumnStyles(ColIdx + 1).SizeType = SizeType.Absolute
            TableLayoutPanel1.ColumnStyles(ColIdx + 1).Width = DataGridView1.Columns(ColIdx + 1).Width
        Next
        TableLayoutPanel1.ResumeLayout(True)

    End Sub


    ''' <summary>
    ''' FillWeights are relative. For example, with timeviewCols 7 and Idx 4, columns 3 and 5 get
    ''' 250, column 4 gets 300 and the other four get 50. At the first or last column there is only
    ''' one neighbour, so the pair at that end gets 300 and the rest 80.
    ''' </summary>
    Private Sub ColExpandSub1(ByVal Idx As Integer)
        For i As Integer = 1 To timeviewCols
            Select Case Idx
                Case 1
                    DataGridView1.Columns(i).FillWeight = IIf(i <= 2, 300, 80)
                Case timeviewCols
                    DataGridView1.Columns(i).FillWeight = IIf(i >= timeviewCols - 1, 300, 80)
                Case Else
                    Select Case i
                        Case Idx - 1
                            DataGridView1.Columns(i).FillWeight = 250
                        Case Idx
                            DataGridView1.Columns(i).FillWeight = 300
                        Case Idx + 1
                            DataGridView1.Columns(i).FillWeight = 250
                        Case Else
                            DataGridView1.Columns(i).FillWeight = 50
                    End Select

            End Select
        Next

        For i As Integer = 1 To timeviewCols
            ' The clicked column and each existing neighbour are tagged "width1", matching the
            ' columns widened above.
            WidthBtn(i - 1).Tag = IIf(i = Idx, "width1", IIf(i = Idx - 1, "width1", IIf(i = Idx + 1, "width1", "")))
        Next

    End Sub

    Private Sub ColExpandSub2(ByVal Idx As Integer)
        For i As Integer = 1 To timeviewCols
            ' The clicked column gets four times the weight of every other day column.
            DataGridView1.Columns(i).FillWeight = IIf(i = Idx, 400, 100)
            WidthBtn(i - 1).Tag = IIf(i = Idx, "width2", "")
        Next

    End Sub

    Private Sub ColExpandSub3()
        For i As Integer = 1 To timeviewCols
            ' Equal weights give every day column the same width, and clearing every Tag returns
            ' all buttons to the starting state.
            DataGridView1.Columns(i).FillWeight = 100
            WidthBtn(i - 1).Tag = ""
        Next

    End Sub

End Class
