' Drives the time view's grids: DataGridView1 holds 96 quarter-hour rows between two time-label
' columns with one column per displayed day, and MiteiDGViewCreateSub adds a date label and a
' DGView1 list for each day in TableLayoutPanel1. DataGridViewInitSub1 and MiteiDGViewCreateSub
' must run before any display, because TimeEditSub writes rows 0 to 95 and DateEditSub writes the
' labels they create. disp7WithoutCalendarSub rebuilds labels and day columns from the per-day
' tables (sTimeTbl, sTitleTbl and the rest); disp7Sub and disp7Sub2 add the small calendars. Drops
' on a list are routed by the shared drag fields to doDrop1 or doDrop3, and InputEngineSub2 turns
' the sel* selection into times for frmScheduleInput2, both ending in disp7Sub2(1).
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel
Imports LorraRia.TaskTray
Imports LorraRia

Partial Friend Class frmTimeView
    Inherits System.Windows.Forms.Form


#Region "Zレジストリー関連"
    '#######################################################################
#End Region
#Region "Zドラッグアンドドロップ"

    ''' <summary>
    ''' Handles a drop on a per-day DGView1 list. Entries tagged "9999", or coming from a day other
    ''' than the target list's, go through doDrop1 and, on success, are removed from their source
    ''' and the view is redrawn; a same-day "8888" entry only clears the drag state; any other tag
    ''' goes to doDrop3 with its entry index.
    ''' </summary>
    Private Sub DGView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

        ' The list index comes from the last two characters of the name MiteiDGViewCreateSub gives
        ' it ("DGView1_" plus two digits), so "DGView1_03" gives 3; the index also picks the
        ' target day in yyyymmdd.
        Dim DGIdx As Integer = CInt(Microsoft.VisualBasic.Right(CType(sender, DataGridView).Name, 2))

        'ドロップデータより縦軸項目データを削除
        Dim tempText() As String = Split(dragText, vbTab)
        ' dragText must hold at least six tab-separated fields, since fields 1, 2 and 5 are
        ' blanked here before the text is rejoined into the shared field.
        tempText(1) = ""
        tempText(2) = ""
        tempText(5) = ""
        dragText = Join(tempText, vbTab)
        ' "9999" is tested before the date comparison, so such an entry takes the doDrop1 path
        ' even when dropped on the day it came from.
        If dragTag = "9999" Then
            Dim ret As Boolean = doDrop1(0, DGIdx)
            If ret Then
                '要スケジュールリスト（前面）からドロップした場合
                '1回目のドロップのとき>開始時刻は空白
                '要スケジュールリスト（前面）からドロップ
                Call DragDataDeleteSub(CType(sender, DataGridView), DGIdx)
                disp7Sub2(1)
            End If
        ElseIf dragDate <> yyyymmdd(0, DGIdx) Then
            ' A move to another day uses the same path as "9999"; the source entry is removed only
            ' when doDrop1 reports success.
            Dim ret As Boolean = doDrop1(0, DGIdx)
            If ret Then
                Call DragDataDeleteSub(CType(sender, DataGridView), DGIdx)
                disp7Sub2(1)
            End If
        ElseIf dragTag = "8888" Then
            ' An untimed entry dropped on its own day's list: nothing changes.
            DragDropResetSub()
        Else
            ' The first two characters of dragTag are read as a one-based entry number and lowered
            ' to zero-based, so a tag starting "03" gives 2. Reached only for a same-day drop
            ' whose tag is neither "9999" nor "8888".
            Dim ret As Boolean = doDrop3(DGIdx, CInt(CDbl(dragTag.Substring(0, 2)) - 1))
            If ret Then
                disp7Sub2(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reaching the form surface during a drag cancels it: the drag state is cleared and the
    ''' highlight on column dragColIndex is removed from every row.
    ''' </summary>
    Private Sub frmTimeView_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If Not dragBox = Nothing Then
            DragDropResetSub()
            ' Nothing becomes Color.Empty, so each cell falls back to its row or column default
            ' and the grey hour bands from DataGridViewInitSub1 reappear.
            BackColorDrawSub(0, DataGridView1.RowCount - 1, dragColIndex, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Escape cancels a drag in progress the same way as moving onto the form.
    ''' </summary>
    Private Sub frmTimeView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If Not dragBox = Nothing Then

            If e.KeyCode = Keys.Escape Then
                DragDropResetSub()
                BackColorDrawSub(0, DataGridView1.RowCount - 1, dragColIndex, Nothing)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Paints column ColIdx for rows StartRow through EndRow inclusive; when StartRow is greater
    ''' than EndRow nothing is painted.
    ''' </summary>
    Private Sub BackColorDrawSub(ByVal StartRow As Integer, ByVal EndRow As Integer, ByVal ColIdx As Integer, ByVal Colorw As Color)
        For i1 As Integer = StartRow To EndRow
            DataGridView1(ColIdx, i1).Style.BackColor = Colorw
        Next i1
    End Sub

    ''' <summary>
    ''' dragBox being Nothing is the test MouseMove and KeyDown use for "no drag in progress", so it
    ''' must be reset here along with the other drag fields.
    ''' </summary>
    Private Sub DragDropResetSub()
        dragBox = Nothing
        dragText = ""
        dragDate = Nothing
        dragExpandFlag = 0
    End Sub

#End Region

#Region "Zマウス選択関連"
    '#######################################################################
    Private Sub DataGridView1_MouseDown_Sel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown
        ' Selection tracking is suspended while TextBox1 is shown.
        If TextBox1.Visible = True Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' HitTest returns -1 outside the cells, so a press on empty space leaves selStartCol
            ' at -1 and MouseMove_Sel then ignores the movement.
            selStartCol = DataGridView1.HitTest(e.X, e.Y).ColumnIndex
            selStartRow = DataGridView1.HitTest(e.X, e.Y).RowIndex
            ' A press starts a one-cell selection; MouseMove_Sel moves only the end point.
            selEndCol = selStartCol
            selEndRow = selStartRow
        End If
    End Sub

    Private Sub DataGridView1_MouseMove_Sel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseMove
        If TextBox1.Visible = True Then Exit Sub
        If selStartCol >= 0 Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' The end can become -1 if the pointer leaves the cells while the button is held.
                selEndCol = DataGridView1.HitTest(e.X, e.Y).ColumnIndex
                selEndRow = DataGridView1.HitTest(e.X, e.Y).RowIndex
            End If
        End If
    End Sub
#End Region

#Region "エンジン関連"
    '#######################################################################

    Private Sub InputEngineSub2(ByVal colIdx As Integer, ByVal rowIdx As Integer, ByVal pos As Point, _
                                ByVal StartRow As Integer, ByVal EndRow As Integer)
        Dim a1 As String = ""
        Dim a2 As String = ""

        ' A set QueryContinueDragFlag swallows exactly one call and is cleared, so the next call
        ' opens the input form normally.
        If QueryContinueDragFlag = True Then
            QueryContinueDragFlag = False
            Exit Sub
        End If

        ' Column 0 and the last column hold the time labels from TimeEditSub, and row -1 means no
        ' row was hit; none of these opens the form.
        If colIdx = 0 Then Exit Sub
        If colIdx = DataGridView1.Columns.Count - 1 Then Exit Sub
        If rowIdx = -1 Then Exit Sub

        ' The first two tag characters are the one-based entry number written by dispSchedule7Sub,
        ' or "00" for a free slot, so tableIdx 0 means a new entry and f1.tableIdx becomes -1.
        Dim tableIdx As Integer = CInt(DataGridView1(colIdx, rowIdx).Tag.Substring(0, 2))
        ' sTimeTbl and sTimeTbl2 are read after this call for day colIdx - 1, the same order
        ' dispSchedule7Sub follows before reading them.
        Dim EXF As Integer = ScheduleExtendFunction(scheduleData(0, colIdx - 1))  '2011.03.20高速化対応

        ' A click on a single row of an existing entry edits it with its stored start and end
        ' times.
        If tableIdx > 0 And StartRow = EndRow Then
            '新規入力
            a1 = sTimeTbl(tableIdx - 1)
            a2 = sTimeTbl2(tableIdx - 1)
        ElseIf StartRow < EndRow Then
            ' The end bound is the row after the last one selected: rows 36 to 39 give rows 36 and
            ' 40, which TimeEditSub labels "09:00" and "10:00".
            a1 = TimeHensyuFunction(StartRow)
            a2 = TimeHensyuFunction(EndRow + 1)
        Else
            ' Covers a selection dragged upwards and a click on a free slot; swapping the rows
            ' keeps start before end, and a click on row 36 alone gives rows 36 and 37, one
            ' quarter hour.
            a1 = TimeHensyuFunction(EndRow)
            a2 = TimeHensyuFunction(StartRow + 1)
        End If

        ' The form is modal, so the redraw below runs only after the dialog has closed and been
        ' disposed.
        Dim f1 As New frmScheduleInput2
        f1.position = pos
        f1.colIdx = colIdx - 1
        f1.startTime = a1
        f1.endTime = a2
        f1.tableIdx = tableIdx - 1
        f1.ShowDialog()              '2011.03.18追加
        f1.Dispose()                 '2011.03.18追加
        f1 = Nothing                 '2011.03.18追加
        Call disp7Sub2(1)
    End Sub

#End Region

    ''' <summary>
    ''' Builds the time grid with 96 rows, four per hour for 24 hours, matching the 24 × 4 labels
    ''' TimeEditSub writes.
    ''' </summary>
    Private Sub DataGridViewInitSub1()
        DataGridView1.RowHeadersVisible = False
        DataGridView1.ColumnHeadersVisible = False

        DataGridViewCommonSub(DataGridView1)

        DataGridView1.ReadOnly = True

        DataGridView1.ScrollBars = ScrollBars.Vertical
        DataGridView1.CellBorderStyle = DataGridViewCellBorderStyle.Single
        DataGridView1.ShowCellToolTips = False
        DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        DataGridView1.RowTemplate.Height = CInt(TimeViewLineHeight * perDPIY)

        DataGridView1.RowsDefaultCellStyle.WrapMode = DataGridViewTriState.NotSet
        DataGridView1.RowsDefaultCellStyle.Font = New Font(fontName, fontSize)

        DataGridView1.Rows.Clear()
        DataGridView1.Rows.Add(96)

        DataGridView1.Columns(0).Width = CInt(35 * perDPIX)
        DataGridView1.Columns(DataGridView1.Columns.Count - 1).Width = CInt(35 * perDPIX)
        DataGridView1.RowsDefaultCellStyle.BackColor = Color.White

        ' The loop visits rows 0, 8, ..., 88 and greys rows 4 to 7 of each eight, so hours
        ' alternate: 00:00 white, 01:00 grey, up to 23:00 grey in rows 92 to 95.
        For DataRowIndex As Integer = 0 To DataGridView1.RowCount - 4 Step 8
            DataGridView1.Rows(DataRowIndex + 4).DefaultCellStyle.BackColor = Color.LightGray
            DataGridView1.Rows(DataRowIndex + 5).DefaultCellStyle.BackColor = Color.LightGray
            DataGridView1.Rows(DataRowIndex + 6).DefaultCellStyle.BackColor = Color.LightGray
            DataGridView1.Rows(DataRowIndex + 7).DefaultCellStyle.BackColor = Color.LightGray
        Next DataRowIndex

        ' Column 11 is treated as the right-hand time column, so this styling assumes twelve
        ' columns: times at 0 and 11, days in 1 to 10.
        DataGridView1.Columns(0).DefaultCellStyle.ForeColor = Color.White
        DataGridView1.Columns(11).DefaultCellStyle.ForeColor = Color.White
        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ' Day columns 1 to timeviewCols are shown; the rest up to the column before the right-hand
        ' time column are hidden.
        For Colix As Integer = 1 To timeviewCols
            DataGridView1.Columns(Colix).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView1.Columns(Colix).Visible = True
        Next Colix
        For Colix As Integer = timeviewCols + 1 To DataGridView1.Columns.Count - 2
            DataGridView1.Columns(Colix).Visible = False
        Next Colix

        DataGridView1.MultiSelect = True
        DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
    End Sub

    ''' <summary>
    ''' Creates one date label and one DGView1 list per displayed day, labels in panel row 0 and
    ''' lists in row 1, each in panel column index + 1.
    ''' </summary>
    Private Sub MiteiDGViewCreateSub()
        ' Panel columns 8 to 10 take column 1's width and are then collapsed when there are too
        ' few days; with timeviewCols = 8, column 8 keeps its width and 9 and 10 become zero.
        TableLayoutPanel1.ColumnStyles(8).Width = TableLayoutPanel1.ColumnStyles(1).Width
        TableLayoutPanel1.ColumnStyles(9).Width = TableLayoutPanel1.ColumnStyles(1).Width
        TableLayoutPanel1.ColumnStyles(10).Width = TableLayoutPanel1.ColumnStyles(1).Width

        If timeviewCols <= 7 Then TableLayoutPanel1.ColumnStyles(8).Width = 0
        If timeviewCols <= 8 Then TableLayoutPanel1.ColumnStyles(9).Width = 0
        If timeviewCols <= 9 Then TableLayoutPanel1.ColumnStyles(10).Width = 0

        ReDim DateLbl1(timeviewCols)
        ReDim DGView1(timeviewCols)

        For colIdx2 As Integer = 0 To timeviewCols - 1
            DateLbl1(colIdx2) = New Label
            DateLbl1(colIdx2).BackColor = Color.LightGray
            DateLbl1(colIdx2).BorderStyle = BorderStyle.FixedSingle
            DateLbl1(colIdx2).Margin = New Padding(1, 0, 0, 1)
            DateLbl1(colIdx2).TextAlign = ContentAlignment.MiddleCenter
            DateLbl1(colIdx2).Font = New Font("メイリオ", 8)
            TableLayoutPanel1.Controls.Add(DateLbl1(colIdx2), colIdx2 + 1, 0)
            DateLbl1(colIdx2).Dock = DockStyle.Fill

            DGView1(colIdx2) = New DataGridView

            ' Handlers for one event run in the order added, so DGView1_MouseDown runs before
            ' DGView1_MouseDown_Drag and DGView1_DragOver before the auto-scroll handler.
            AddHandler DGView1(colIdx2).MouseDown, AddressOf DGView1_MouseDown
            AddHandler DGView1(colIdx2).MouseDown, AddressOf DGView1_MouseDown_Drag
            AddHandler DGView1(colIdx2).MouseMove, AddressOf DGView1_MouseMove_Drag
            AddHandler DGView1(colIdx2).DragOver, AddressOf DGView1_DragOver
            AddHandler DGView1(colIdx2).DragOver, AddressOf DGView1_DragOver_AutoScroll
            AddHandler DGView1(colIdx2).DragDrop, AddressOf DGView1_DragDrop
            AddHandler DGView1(colIdx2).MouseUp, AddressOf DGView1_Mouseup
            AddHandler DGView1(colIdx2).Scroll, AddressOf DGView1_Scroll

            ' This two-digit suffix is what DGView1_DragDrop parses back into the day index.
            DGView1(colIdx2).Name = "DGView1_" & colIdx2.ToString("00")
            DGView1(colIdx2).BackgroundColor = Color.White
            TableLayoutPanel1.Controls.Add(DGView1(colIdx2), colIdx2 + 1, 1)
            DataGridViewInitSub2(DGView1(colIdx2))
            DGView1(colIdx2).ReadOnly = True
            DGView1(colIdx2).Dock = DockStyle.Fill

            DGView1(colIdx2).ClearSelection()
        Next colIdx2
    End Sub


    ''' <summary>
    ''' Sets up a list as one full-width, word-wrapping column with hidden headers; rows size to
    ''' their wrapped text, so long entries span several lines.
    ''' </summary>
    Private Sub DataGridViewInitSub2(ByRef DGView As DataGridView)
        DataGridViewCommonSub(DGView)

        DGView.RowHeadersVisible = False
        DGView.ColumnHeadersVisible = False

        DGView.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
        DGView.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DGView.ColumnHeadersHeight = CInt(22 * perDPIY)
        DGView.ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
        DGView.ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font("Arial", 11, System.Drawing.FontStyle.Bold)


        DGView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        DGView.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        DGView.Rows.Clear()

        DGView.ColumnCount = 1
        DGView.Columns(0).DefaultCellStyle.BackColor = Color.White

        DGView.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGView.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DGView.CellBorderStyle = DataGridViewCellBorderStyle.None
        DGView.ScrollBars = ScrollBars.Vertical

        DGView.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable


        DGView.ImeMode = ImeMode.On

        DGView.ShowCellToolTips = False
        DGView.BorderStyle = BorderStyle.Fixed3D
        DGView.Margin = New Padding(1, 0, 0, 0)
        DGView.Columns(0).DefaultCellStyle.WrapMode = DataGridViewTriState.True
        DGView.RowsDefaultCellStyle.Font = New Font(fontName, fontSize)
        DGView.Columns(0).DefaultCellStyle.Padding = New Padding(2, 1, 0, 1)
        ' Mono does not grow the rows to their text (nor the padding) and draws no text lower than a line.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then DGView.RowTemplate.MinimumHeight = DGView.RowsDefaultCellStyle.Font.Height + 6
    End Sub

    ''' <summary>
    ''' Redraws everything but the small calendars. Scroll = 1 records the current top row so it is
    ''' restored at the end; any other value restores the FirstRowIdx left by an earlier call.
    ''' </summary>
    Public Sub disp7WithoutCalendarSub(ByVal Scroll As Integer)
        Dim ii As Integer
        If Scroll = 1 Then
            FirstRowIdx = DataGridView1.FirstDisplayedScrollingRowIndex
        End If

        DataGridView1.ClearSelection()

        ' Togetu holds the year and month of tFirstDate, from which disp7Sub picks the calendar
        ' months.
        Togetu = tFirstDate.ToString("yyyy/MM")
        TimeEditSub()
        DateEditSub()
        ' Must follow DateEditSub: it keeps the LightSeaGreen colour DateEditSub gives today and
        ' recolours only other holidays.
        YasumiColorSetSub()
        yoteiFileReadSub(0, timeviewCols - 1)
        kinenFileReadSub(0, timeviewCols - 1)

        ' Each day column is cleared and refilled on its own from the data read above.
        For ii = 0 To timeviewCols - 1
            dispSchedule7Sub(ii)
        Next
        DataGridView1.ClearSelection()

        dispMiteiSchedule7Sub()
        DataGridView1.FirstDisplayedScrollingRowIndex = FirstRowIdx
        YobiSetSub()
    End Sub

    ''' <summary>
    ''' Full redraw that also moves the two small calendars to Togetu and the month after; AddMonths
    ''' carries December into January of the next year.
    ''' </summary>
    Public Sub disp7Sub(ByVal Scroll As Integer)
        disp7WithoutCalendarSub(Scroll)
        Dim tempDateTime As DateTime
        tempDateTime = CDate(Togetu & "/01")
        Yokugetu1 = tempDateTime.ToString("yyyy/MM")
        tempDateTime = CDate(Togetu & "/01")
        Yokugetu2 = tempDateTime.AddMonths(1).ToString("yyyy/MM")
        SmallCalendarDispSub(Yokugetu1, Yokugetu2)
    End Sub

    ''' <summary>
    ''' Redraw after an edit or drop; the calendars keep the months stored by the last disp7Sub
    ''' instead of being recomputed.
    ''' </summary>
    Public Sub disp7Sub2(ByVal Scroll As Integer)
        disp7WithoutCalendarSub(Scroll)
        SmallCalendarDispSub(Yokugetu1, Yokugetu2)
        DataGridView1.Invalidate()
    End Sub

    ''' <summary>
    ''' Row 4h gets "hh:00" and rows 4h+1 to 4h+3 get "15", "30" and "45", so row 36 reads "09:00"
    ''' and row 38 "30"; the right-hand column copies the left one.
    ''' </summary>
    Private Sub TimeEditSub()
        Dim ii As Integer
        For hh1 As Integer = 0 To 23
            ii = hh1 * 4
            DataGridView1(0, ii).Value = hh1.ToString("00") & ":00"
            DataGridView1(0, ii + 1).Value = "15"
            DataGridView1(0, ii + 2).Value = "30"
            DataGridView1(0, ii + 3).Value = "45"
        Next

        For ii = 0 To DataGridView1.RowCount - 1
            DataGridView1(DataGridView1.Columns.Count - 1, ii).Value = DataGridView1(0, ii).Value
        Next

        '時刻数値のフォントをArialに変更（v1.7.01 2007/1/18追記）
        For ii = 0 To DataGridView1.RowCount - 1
            DataGridView1(0, ii).Style.Font = New Font("Arial", 8)
            DataGridView1(DataGridView1.Columns.Count - 1, ii).Style.Font = New Font("Arial", 8)
        Next ii
    End Sub

    ''' <summary>
    ''' Fills each day label with the date and the first letter of the weekday name, coloured by
    ''' weekday and highlighted for today.
    ''' </summary>
    Private Sub DateEditSub()
        For colIdx As Integer = 0 To timeviewCols - 1
            ' 2010.03.21 変更
            '日付ラベルの表示
            Select Case DataGridView1.Columns(colIdx + 1).FillWeight()
                ' A column with fill weight 50 shows the day number only; "%d" is needed because
                ' "d" alone is the standard short-date format, not the day.
                Case 50
                    DateLbl1(colIdx).Text = yyyymmdd(0, colIdx).ToString("%d") & "(" & Microsoft.VisualBasic.Left(WeekdayName(Weekday(yyyymmdd(0, colIdx)), False, FirstDayOfWeek.Sunday), 1) & ")"
                Case Else
                    DateLbl1(colIdx).Text = yyyymmdd(0, colIdx).ToString("M/d") & "(" & Microsoft.VisualBasic.Left(WeekdayName(Weekday(yyyymmdd(0, colIdx)), False, FirstDayOfWeek.Sunday), 1) & ")"
            End Select
            ' Weekday counts from Sunday = 1, so 1 is Sunday (red) and 7 is Saturday (blue).
            Select Case Weekday(yyyymmdd(0, colIdx))
                Case 1
                    DateLbl1(colIdx).ForeColor = Color.Red
                Case 7
                    DateLbl1(colIdx).ForeColor = Color.Blue
                Case Else
                    DateLbl1(colIdx).ForeColor = Color.Black
            End Select

            ' Equality compares the full DateTime, so the highlight appears only when the yyyymmdd
            ' entry carries no time of day.
            If yyyymmdd(0, colIdx) = Today Then
                DateLbl1(colIdx).BackColor = Color.LightSeaGreen
            Else
                DateLbl1(colIdx).BackColor = Color.LightGray
            End If

        Next colIdx
    End Sub

    ''' <summary>
    ''' Days where YasumiFunc returns 1 get a pink label unless the day is today, which keeps its
    ''' own colour.
    ''' </summary>
    Private Sub YasumiColorSetSub()
        For colIdx As Integer = 0 To timeviewCols - 1
            If YasumiFunc(yyyymmdd(0, colIdx)) = 1 Then
                If DateLbl1(colIdx).BackColor <> Color.LightSeaGreen Then
                    DateLbl1(colIdx).BackColor = Color.LightPink
                End If
            End If
        Next colIdx
    End Sub

    ''' <summary>
    ''' Redraws day column ii+1. Each cell tag has six characters: the two-digit one-based entry
    ''' number, a digit that is 1 when an earlier entry already held the cell in this pass, a
    ''' position digit (1 start, 2 middle, 3 end, 4 start equals end) and two colour digits from
    ''' sColorTbl.
    ''' </summary>
    Private Sub dispSchedule7Sub(ByVal ii As Integer)
        Dim ss As Integer

        Dim EXF As Integer      '2011.03.20高速化対応

        Dim ks As Integer
        Dim ks2 As Integer

        'v1.7.04 2007/2/13追記！<<
        'DataGridView1列のカラータグクリア
        For kk As Integer = 0 To DataGridView1.RowCount - 1
            ' "000000" makes "00" in the first two characters mean a free cell, both in the loop
            ' below and in InputEngineSub2.
            DataGridView1(ii + 1, kk).Tag = "000000"
            DataGridView1(ii + 1, kk).Value = ""
            DataGridView1(ii + 1, kk).Style.Font = New Font(DataGridView1.RowsDefaultCellStyle.Font, FontStyle.Regular)
        Next kk

        ' The returned count bounds the loop over the per-day entry tables.
        EXF = ScheduleExtendFunction(scheduleData(0, ii))    '2011.03.20高速化対応

        ' 文字数制限のロジックを新しい物に更新 2011.03.14
        Dim maxLen As Integer = DataGridView1.Columns(ii + 1).Width - 10

        For ss = 0 To EXF - 1
            ' Entries with an empty start time are skipped.
            If sTimeTbl(ss) <> "" Then
                ' シートに表示するため時間帯開始、終了位置計算
                ' 時間帯開始位置
                Dim startTime As Integer = FromRowPos(sTimeTbl(ss))
                ' 時間帯終了位置
                Dim toTime As Integer = ToRowPos(sTimeTbl(ss), sTimeTbl2(ss))

                ' Example: entry ss = 2 with colour 5 on free rows 36 to 39 gives "030105" on row
                ' 36, "030205" on rows 37 and 38 and "030305" on row 39; if row 36 already held an
                ' entry it gets "031105", and the later entry's number replaces the earlier one.
                If startTime <> toTime Then
                    '時間帯＝該当データの時間範囲
                    '終日フラグ＝一つのデータが複数日以上にまたがる場合　自己完結0 / 他の日に続く場合 1
                    '時間帯中間フラグ＝一つのデータが複数時間にまたがる場合　開始時刻:0 / 中間点:1 / 終了時刻:2 / 開始時刻=終了時刻:3

                    '開始時刻フラグを設定//2011.03.29追加
                    If DataGridView1(ii + 1, startTime).Tag.Substring(0, 2) = "00" Then
                        DataGridView1(ii + 1, startTime).Tag = (ss + 1).ToString("00") & "01"
                    Else
                        DataGridView1(ii + 1, startTime).Tag = (ss + 1).ToString("00") & "11"
                    End If

                    'カラーインデックス設定
                    DataGridView1(ii + 1, startTime).Tag = DataGridView1(ii + 1, startTime).Tag & sColorTbl(ss).ToString("00")

                    For ks = startTime + 1 To toTime - 1
                        '中間点フラグと濃色フラグを設定//2011.03.29追加
                        If DataGridView1(ii + 1, ks).Tag.Substring(0, 2) = "00" Then
                            DataGridView1(ii + 1, ks).Tag = (ss + 1).ToString("00") & "02"
                        Else
                            DataGridView1(ii + 1, ks).Tag = (ss + 1).ToString("00") & "12"
                        End If

                        'カラーインデックス設定
                        DataGridView1(ii + 1, ks).Tag = DataGridView1(ii + 1, ks).Tag & sColorTbl(ss).ToString("00")
                    Next ks

                    '終了時刻フラグを設定//2011.03.29追加
                    If DataGridView1(ii + 1, toTime).Tag.Substring(0, 2) = "00" Then
                        DataGridView1(ii + 1, toTime).Tag = (ss + 1).ToString("00") & "03"
                    Else
                        DataGridView1(ii + 1, toTime).Tag = (ss + 1).ToString("00") & "13"
                    End If

                    'カラーインデックス設定
                    DataGridView1(ii + 1, toTime).Tag = DataGridView1(ii + 1, toTime).Tag & sColorTbl(ss).ToString("00")

                    ' One element per covered row, so StringSplitSub can put one piece of the
                    ' title, no wider than maxLen, on each row of the block.
                    ReDim stringTbl(toTime - startTime)
                    '2011.01.15 高速化対応 ' 2010.11.30追加
                    '1データの行数に応じて件名を二行に分ける
                    StringSplitSub(maxLen, Trim(sTitleTbl(ss)))

                    For ks2 = 0 To stringTbl.GetUpperBound(0)

                        ' Only rows that received text are written; rows below a short title stay
                        ' blank but keep their tags.
                        If stringTbl(ks2) <> "" Then
                            '1データが二行以上に跨る場合
                            '2行目の文字が消去されるため　以下修正11/23
                            DataGridView1(ii + 1, startTime + ks2).Value = stringTbl(ks2)    ' 2010.11.30変更
                            KanryoStrikeoutSetSub(DataGridView1, ii + 1, startTime + ks2, sKanryoFlagTbl(ss))  '2011.02.03追加
                            'v1.7.14　2007/4/25追記
                            DataGridView1(ii + 1, startTime + ks2).Style.ForeColor = IIf(sKickDataTbl(ss) = "", Color.Black, Color.Red)
                        End If
                    Next ks2

                Else
                    'v1.7.04 2007/2/13　開始時刻が終了時刻と一致するとき<Start

                    If DataGridView1(ii + 1, startTime).Tag.Substring(0, 2) = "00" Then
                        DataGridView1(ii + 1, startTime).Tag = (ss + 1).ToString("00") & "04"
                    Else
                        DataGridView1(ii + 1, startTime).Tag = (ss + 1).ToString("00") & "14"
                    End If

                    'カラーインデックス設定
                    DataGridView1(ii + 1, startTime).Tag = DataGridView1(ii + 1, startTime).Tag & sColorTbl(ss).ToString("00")

                    ' A one-row entry shows its whole title in one cell without splitting.
                    DataGridView1(ii + 1, startTime).Value = sTitleTbl(ss)
                    KanryoStrikeoutSetSub(DataGridView1, ii + 1, startTime, sKanryoFlagTbl(ss))  '2011.02.03追加
                    'v1.7.14　2007/4/25追記
                    DataGridView1(ii + 1, startTime).Style.ForeColor = IIf(sKickDataTbl(ss) = "", Color.Black, Color.Red)

                    'v1.7.04 2007/2/13　開始時刻が終了時刻と一致するとき<End
                End If
            End If
        Next ss
        ' Forces a repaint so cells drawn from the new tags are refreshed.
        DataGridView1.Invalidate()
    End Sub

End Class
