' Drags schedule entries between the day grids, the to-do list, the time view grids and the list
' view grid. On mouse-down, a start sub stores the source grid, row, date and a tab-separated
' payload in the module fields. doDragMoveSub starts DoDragDrop once the pointer leaves the drag
' box, and doDragOverSub picks Copy, Move or None for each target. On drop, a doDrop function adds
' or updates the entry at the target and opens an undo snapshot; a matching delete sub then
' removes the source entry unless Ctrl is held and closes the snapshot. Every stage reads the same
' module fields, so each drop depends on the start sub run for the same drag.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Windows.Forms

Module MdDragAndDrop操作

    ''' <summary>
    ''' The source grid; drops and delete subs compare it by reference to choose the undo kind and
    ''' how to find the source entry again.
    ''' </summary>
    Public dragDGView As DataGridView
    ''' <summary>
    ''' A default (empty) rectangle means no drag is pending: failed hit tests and every drop reset
    ''' it, and doDragMoveSub then starts nothing.
    ''' </summary>
    Public dragBox As Rectangle
    ''' <summary>
    ''' Two-digit suffix of a day grid's name, passed as the second argument of yyyymmdd to get the
    ''' source date.
    ''' </summary>
    Public dragDGVIndex As Integer
    ''' <summary>
    ''' For day grids and the list view this holds the entry's position in the day's schedule; for
    ''' the to-do and time view grids it is the grid row.
    ''' </summary>
    Public dragRowIndex As Integer
    ''' <summary>
    ''' Column of DataGridView1, or the name suffix of an untimed "DGView1_NN" grid.
    ''' </summary>
    Public dragColIndex As Integer
    Public dragDate As DateTime
    ''' <summary>
    ''' Payload of the current drag; the drops set it back to "", so doDragOverSub refuses every
    ''' target until the next start sub runs.
    ''' </summary>
    Public dragText As String
    Public dragTag As String
    Public dragExpandFlag As Integer = 0
    ''' <summary>
    ''' The open time view. frmTimeView sets it on Load and clears it on FormClosed.
    ''' </summary>
    Public m_frmTimeView As Form
    Private Ct1 As Integer = 0
    '------------------------------------------------------------------------
    ' The start subs run on mouse-down. They record the source and the payload
    ' "*", start, end, title, class, reminder, done flag (tab-separated) that doDrop1..4 read,
    ' and the drag box that doDragMoveSub leaves to start the drag.
    '------------------------------------------------------------------------
    ' Day grids named "..NN" (NN is the yyyymmdd(0, NN) index), one row per entry of the day.
    Public Sub doDragStartSub(ByVal DGView As DataGridView,
                              ByVal e As MouseEventArgs)
        ' HitTest gives row -1 over headers or empty space; emptying the box there keeps
        ' doDragMoveSub from starting a drag.
        Dim rowIdx As Integer = DGView.HitTest(e.X, e.Y).RowIndex
        If rowIdx < 0 Then
            dragBox = Rectangle.Empty
            Exit Sub
        End If
        dragDGView = DGView
        ' CInt of the last two name characters, so a grid whose name ends in 07 gives index 7; a
        ' non-numeric suffix throws.
        dragDGVIndex = CInt(Strings.Right(DGView.Name, 2))
        dragRowIndex = rowIdx
        ' The grid row is used directly as the entry's position within that day.
        dragDate = yyyymmdd(0, dragDGVIndex)
        dragText = DragTextSetFunction(dragDate, dragRowIndex)
        DragBoxSetSub(e)
    End Sub

    ' To-do list: columns are date (yy/MM/dd), content, class and frame flag.
    Public Sub doDragStartSub2(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim rowIdx As Integer = Md日時未定Schedule.TodoDGView.HitTest(e.X, e.Y).RowIndex
        ' With Option Strict Off, a Nothing cell value compares equal to "", so blank rows are
        ' refused as well as empty strings.
        If rowIdx < 0 OrElse Md日時未定Schedule.TodoDGView.Item(1, rowIdx).Value = "" Then
            dragBox = Rectangle.Empty
            Exit Sub
        End If
        dragDGView = Md日時未定Schedule.TodoDGView
        dragRowIndex = rowIdx
        ' ParseExact throws if column 0 is not in yy/MM/dd form.
        dragDate = DateTime.ParseExact(Md日時未定Schedule.TodoDGView.Item(0, rowIdx).Value, "yy/MM/dd", Globalization.CultureInfo.InvariantCulture)
        dragTag = "9999"
        With Md日時未定Schedule.TodoDGView
            ' To-do rows carry no times or reminder, so those fields are empty; an eighth field,
            ' the frame flag from column 3, is appended, and only doDrop2 reads it.
            dragText = "*" & vbTab & "" & vbTab & "" & vbTab & .Item(1, rowIdx).Value & vbTab & .Item(2, rowIdx).Value & vbTab & "" &
                       vbTab & kanryoFlagSetFunction(.Item(1, rowIdx)) & vbTab & .Item(3, rowIdx).Value
        End With
        DragBoxSetSub(e)
    End Sub

    ' Time view untimed grids "DGView1_NN": the column-0 Tag is the entry's position in the day.
    ' Time view DataGridView1: the column is the day plus one and the cell Tag is the 1-based
    ' entry number, the edge kind and the class. The caller has checked that a filled cell was hit.
    Public Sub doDragStartSub3(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim DGView As DataGridView = CType(sender, DataGridView)
        dragDGView = DGView
        If DGView Is frmTimeView.DataGridView1 Then
            dragRowIndex = DGView.HitTest(e.X, e.Y).RowIndex
            dragColIndex = DGView.HitTest(e.X, e.Y).ColumnIndex
            ' Column 0 is not a day, so column c maps to day index c - 1.
            dragDate = yyyymmdd(0, dragColIndex - 1)
            dragTag = DGView.Item(dragColIndex, dragRowIndex).Tag
            ' The first two Tag characters are the 1-based entry number, so a Tag starting "03"
            ' gives schedule position 2.
            dragText = DragTextSetFunction(dragDate, CInt(dragTag.Substring(0, 2)) - 1)
            DragBoxSetSub(e)
            Exit Sub
        End If
        dragRowIndex = DGView.HitTest(e.X, e.Y).RowIndex
        dragColIndex = CInt(Strings.Right(DGView.Name, 2))
        dragDate = yyyymmdd(0, dragColIndex)
        dragTag = "8888"
        ' Here the column-0 Tag is already the 0-based position and is passed unchanged.
        dragText = DragTextSetFunction(dragDate, CInt(DGView.Item(0, dragRowIndex).Tag))
        DragBoxSetSub(e)
    End Sub

    ' List view: the column-0 Tag is "yyyy/MM/dd" and the five-digit entry position.
    Public Sub doDragStartSub4(ByVal e As MouseEventArgs)
        Dim rowIdx As Integer = frmListView.DataGridView1.HitTest(e.X, e.Y).RowIndex
        If rowIdx < 0 OrElse frmListView.DataGridView1.Item(1, rowIdx).Value = "" Then
            dragBox = Rectangle.Empty
            Exit Sub
        End If
        dragDGView = frmListView.DataGridView1
        ' Characters 0–9 of the Tag are the date and characters 10–14 the position, so a suffix
        ' "00012" gives position 12.
        dragDate = CDate(frmListView.DataGridView1.Item(0, rowIdx).Tag.ToString.Substring(0, 10))
        ' dragRowIndex keeps the schedule position here, not the grid row, because the delete subs
        ' pass it straight to ScheduleDeleteSub.
        dragRowIndex = CInt(frmListView.DataGridView1.Item(0, rowIdx).Tag.ToString.Substring(10, 5))
        dragText = DragTextSetFunction(dragDate, dragRowIndex)
        DragBoxSetSub(e)
    End Sub

    Private Function DragTextSetFunction(ByVal ymd As Date, ByVal pos As Integer) As String
        ' Reading the day's schedule refills the shared s*Tbl arrays, so pos must index an entry
        ' of that same day; the seven fields are built from those arrays.
        ScheduleExtendFunction(yoteiReadFunction(ymd))
        DragTextSetFunction = "*" & vbTab & sTimeTbl(pos) & vbTab & sTimeTbl2(pos) & vbTab & sTitleTbl(pos) & vbTab &
                              sColorTbl(pos) & vbTab & sKickDataTbl(pos) & vbTab & sKanryoFlagTbl(pos)
    End Function

    Private Sub DragBoxSetSub(ByVal e As MouseEventArgs)
        ' A DragSize rectangle centred on the mouse-down point.
        Dim dragSize As Size = SystemInformation.DragSize
        ' For a 4×4 DragSize and a press at (100, 50), the box spans from (98, 48) with size 4×4,
        ' so small jitter does not start a drag.
        dragBox = New Rectangle(New Point(e.X - (dragSize.Width \ 2), e.Y - (dragSize.Height \ 2)), dragSize)
    End Sub

    '========================================================================
    ' D r a g X x x Sub
    '========================================================================
    ' ドラッグスタート時・・・ドラッグ＆ドロップされた時
    '------------------------------------------------------------------------
    Public Sub doDragMoveSub(ByVal DGView As DataGridView,
                             ByVal e As MouseEventArgs)
        '----------------------------------
        ' e.button ・・・　押下されたボタンの確認
        '----------------------------------
        Dim Result As DragDropEffects
        If ((e.Button And MouseButtons.Left) = MouseButtons.Left) Then 'イベントの起こったボタンが、左ボタンか調べる
            ' Comparing with Nothing tests against the default Rectangle, which equals
            ' Rectangle.Empty.
            If dragBox <> Nothing Then
                If Not (dragBox.Contains(e.X, e.Y)) Then                   '＊＊マウスの移動先座標が ドラッグボックス内で無ければドラッグ開始
                    ' DoDragDrop blocks until the drop completes or is cancelled, so the target's
                    ' drop handlers run inside this call.
                    Result = DGView.DoDragDrop(dragText, DragDropEffects.All)
                End If
            End If
        End If
    End Sub

    '------------------------------------------------------------------------
    '------------------------------------------------------------------------
    Public Sub doDragOverSub(ByRef e As System.Windows.Forms.DragEventArgs,
                             ByRef sender As DataGridView)
        ' The check for "" must come before Substring, because every drop sets dragText to "".
        If dragText = "" Then
            e.Effect = DragDropEffects.None
        ElseIf dragText.Substring(0, 2) <> "*" & vbTab Then
            e.Effect = DragDropEffects.None
        ElseIf sender Is frmTimeView.DataGridView1 Then
            Dim pos As Point = sender.PointToClient(New Point(e.X, e.Y))
            Dim chkColIdx As Integer = CType(sender.HitTest(pos.X, pos.Y).ColumnIndex, Integer)
            ' Only columns strictly between the first and last columns accept a drop; with 9
            ' columns, columns 1 to 7 do. IIf evaluates both branches, so DragDropEffectSet runs
            ' every time.
            e.Effect = CType(IIf(chkColIdx > 0 And chkColIdx < (sender.Columns.Count - 1), DragDropEffectSet(e), DragDropEffects.None), DragDropEffects)
        ElseIf sender.FindForm Is m_frmTimeView AndAlso Strings.Left(sender.Name, 7).ToLower = "dgview1" Then
            ' Untimed grids of the open time view accept every payload, including one dragged from
            ' the same grid.
            e.Effect = CType(DragDropEffectSet(e), DragDropEffects)
        ElseIf sender Is frmListView.DataGridView1 Then
            If dragDGView Is frmListView.DataGridView1 Then
                Dim pos As Point = frmListView.DataGridView1.PointToClient(New Point(e.X, e.Y))
                Dim chkRowIdx As Integer = frmListView.DataGridView1.HitTest(pos.X, pos.Y).RowIndex
                ' Rows without a Tag carry no date and refuse the drop.
                If chkRowIdx < 0 OrElse frmListView.DataGridView1.Item(0, chkRowIdx).Tag Is Nothing Then
                    e.Effect = DragDropEffects.None
                Else
                    Dim chkDate As Date = CType(frmListView.DataGridView1.Item(0, chkRowIdx).Tag.ToString.Substring(0, 10), Date)
                    ' A drop onto a row of the source's own date is refused, since moving within
                    ' the list view must change the day.
                    e.Effect = CType(IIf(dragDate = chkDate, DragDropEffects.None, DragDropEffectSet(e)), DragDropEffects)
                End If
            Else
                e.Effect = CType(DragDropEffectSet(e), DragDropEffects)
            End If
        ElseIf sender Is Md日時未定Schedule.TodoDGView Then
            '*******************************************************
            ' ドロップ先がToDoリストの場合
            '*******************************************************
            If dragDGView Is Md日時未定Schedule.TodoDGView Then
                '*****************************************
                ' ドラッグ元が同じToDoリストの場合
                '*****************************************
                Dim pos As Point = Md日時未定Schedule.TodoDGView.PointToClient(New Point(e.X, e.Y))
                Dim chkRowIdx As Integer = Md日時未定Schedule.TodoDGView.HitTest(pos.X, pos.Y).RowIndex
                ' Dropping on the source row or the row just below would put the entry back in the
                ' same place, so both are refused.
                e.Effect = CType(IIf(dragRowIndex = chkRowIdx OrElse dragRowIndex = chkRowIdx - 1, DragDropEffects.None, DragDropEffectSet(e)), DragDropEffects)
            Else
                '*****************************************
                ' ドラッグ元が他のグリッドの場合
                '*****************************************
                e.Effect = CType(DragDropEffectSet(e), DragDropEffects)
            End If
        Else    ' 同じグリッド上はドロップを抑止
            ' Every other grid refuses drops from itself.
            e.Effect = CType(IIf(dragDGView Is sender, DragDropEffects.None, DragDropEffectSet(e)), DragDropEffects)
        End If
    End Sub

    Private Function DragDropEffectSet(ByRef e As System.Windows.Forms.DragEventArgs) As Integer
        ' KeyState bit 8 is the Ctrl key: Ctrl gives Copy, otherwise Move. The Integer is cast
        ' back to DragDropEffects by the callers.
        DragDropEffectSet = CType(IIf((e.KeyState And 8) = 8, DragDropEffects.Copy, DragDropEffects.Move), Integer)
    End Function

    ''' <summary>
    ''' dropDGViewIdx and dateIdx pick the target day through yyyymmdd. Returns True when the entry
    ''' was added.
    ''' </summary>
    Public Function doDrop1(ByVal dropDGViewIdx As Integer,
                            ByVal dateIdx As Integer) As Boolean
        Dim drgAry() As String
        doDrop1 = False
        drgAry = Split(dragText, vbTab)                                       ' データをタブ毎に切り分け
        If drgAry(0) = "*" Then                                'マークの確認"*"が付いた
            ' When kickTimeMailSending returns True, the drop is dropped but the drag fields are
            ' still reset below.
            If Not kickTimeMailSending() Then
                doDrop1 = True
                ' Opens the undo snapshot before any change: kind 3 with the target date for to-do
                ' sources, kind 4 with source and target dates otherwise. The source date is
                ' recomputed as its start sub derived it.
                If dragDGView Is Md日時未定Schedule.TodoDGView Then
                    PreUndoDataSaveSub(3, yyyymmdd(dropDGViewIdx, dateIdx), DateTime.MinValue)
                ElseIf dragDGView Is frmTimeView.DataGridView1 Then
                    PreUndoDataSaveSub(4, yyyymmdd(0, dragColIndex - 1), yyyymmdd(dropDGViewIdx, dateIdx))
                ElseIf dragDGView.FindForm Is m_frmTimeView AndAlso Strings.Left(dragDGView.Name.ToLower, 7) = "dgview1" Then
                    PreUndoDataSaveSub(4, yyyymmdd(0, dragColIndex), yyyymmdd(dropDGViewIdx, dateIdx))
                ElseIf dragDGView Is frmListView.DataGridView1 Then
                    PreUndoDataSaveSub(4, dragDate, yyyymmdd(dropDGViewIdx, dateIdx))
                Else
                    PreUndoDataSaveSub(4, yyyymmdd(0, dragDGVIndex), yyyymmdd(dropDGViewIdx, dateIdx))
                End If
                ' Fields 4 and 6 must be numeric text, because CType throws on an empty string,
                ' for example a to-do row with no class.
                ScheduleAddSub(yyyymmdd(dropDGViewIdx, dateIdx), drgAry(1), drgAry(2), drgAry(3), CType(drgAry(4), Integer), drgAry(5), CType(drgAry(6), Integer))
            End If
        End If

        ' Resetting here stops doDragOverSub accepting a stale payload and stops doDragMoveSub
        ' starting a second drag.
        dragBox = Nothing
        dragText = ""
    End Function

    Public Function doDrop2(ByVal e As DragEventArgs) As Boolean

        Dim drgAry() As String
        doDrop2 = False
        Dim pos As Point = Md日時未定Schedule.TodoDGView.PointToClient(New Point(e.X, e.Y))
        ' e.X and e.Y are screen coordinates, so they are converted to client coordinates before
        ' the hit test.
        Dim chkRowIdx As Integer = Md日時未定Schedule.TodoDGView.HitTest(pos.X, pos.Y).RowIndex
        drgAry = Split(dragText, vbTab)                                       ' データをタブ毎に切り分け
        ' A drop outside any row (row -1) is ignored.
        If drgAry(0) = "*" AndAlso chkRowIdx >= 0 Then                                'マークの確認"*"が付いた
            If Not kickTimeMailSending() Then
                doDrop2 = True
                If dragDGView Is Md日時未定Schedule.TodoDGView Then
                    ' Kind 2 means to-do to to-do; other sources use kind 3 with the source date,
                    ' which AfterTodoDrop_DragDataDeleteSub matches.
                    PreUndoDataSaveSub(2, DateTime.MinValue, DateTime.MinValue)
                ElseIf dragDGView Is frmTimeView.DataGridView1 Then
                    PreUndoDataSaveSub(3, yyyymmdd(0, dragColIndex - 1), DateTime.MinValue)
                ElseIf dragDGView.FindForm Is m_frmTimeView AndAlso Strings.Left(dragDGView.Name.ToLower, 7) = "dgview1" Then
                    PreUndoDataSaveSub(3, yyyymmdd(0, dragColIndex), DateTime.MinValue)
                ElseIf dragDGView Is frmListView.DataGridView1 Then
                    PreUndoDataSaveSub(3, dragDate, DateTime.MinValue)
                Else
                    PreUndoDataSaveSub(3, yyyymmdd(0, dragDGVIndex), DateTime.MinValue)
                End If
                ' Payloads from day, time view and list view sources have only seven fields; this
                ' adds an empty eighth field, which then defaults to "0".
                ReDim Preserve drgAry(7)
                If drgAry(4) = "" Then
                    drgAry(4) = "0"
                End If
                If drgAry(6) = "" Then
                    drgAry(6) = "0"
                End If
                If drgAry(7) = "" Then
                    drgAry(7) = "0"
                End If
                If Md日時未定Schedule.TodoDGView.Item(0, chkRowIdx).Value <> "" Then ' ドロップされた行が空白行じゃなかったら行追加
                    Dim dataAry As String() = {"", "", ""}
                    Md日時未定Schedule.TodoDGView.Rows.Insert(chkRowIdx, CType(dataAry, Object()))
                    ' The inserted row pushes the rows below down by one, so a source below the
                    ' drop point moves too. Dragging row 5 onto row 2 leaves the source at row 6
                    ' for the delete sub to remove.
                    If dragDGView Is Md日時未定Schedule.TodoDGView And dragRowIndex > chkRowIdx Then
                        dragRowIndex += 1
                    End If
                End If
                ' Appending a blank row whenever the last row is used keeps an empty row at the
                ' bottom for later drops.
                If chkRowIdx + 1 = Md日時未定Schedule.TodoDGView.RowCount Then  '一番下にドロップされた場合、新規行追加
                    Dim dataAry As String() = {"", "", ""}
                    Md日時未定Schedule.TodoDGView.Rows.Add(CType(dataAry, Object()))
                End If
                If dragDGView IsNot Md日時未定Schedule.TodoDGView Then   'コピー処理
                    ' An entry copied in from another grid is stamped with today's date; one moved
                    ' within the list keeps its own date.
                    Md日時未定Schedule.TodoDGView.Item(0, chkRowIdx).Value = Today.ToString("yy/MM/dd")
                Else
                    Md日時未定Schedule.TodoDGView.Item(0, chkRowIdx).Value = dragDate.ToString("yy/MM/dd")
                End If
                Md日時未定Schedule.TodoDGView.Item(1, chkRowIdx).Value = drgAry(3)
                Md日時未定Schedule.TodoDGView.Item(2, chkRowIdx).Value = drgAry(4)
                Md日時未定Schedule.TodoDGView.Item(3, chkRowIdx).Value = drgAry(7)
                KanryoStrikeoutSetSub(Md日時未定Schedule.TodoDGView, 0, chkRowIdx, CType(drgAry(6), Integer))    ' 完了フラグのセット
                ' The class colour is applied to both the date and content columns.
                Md日時未定Schedule.TodoDGView.Item(0, chkRowIdx).Style.BackColor = classIDColorSet(CType(drgAry(4), Integer))
                Md日時未定Schedule.TodoDGView.Item(1, chkRowIdx).Style.BackColor = Md日時未定Schedule.TodoDGView.Item(0, chkRowIdx).Style.BackColor
                ' Saves the changed row to the to-do store.
                Md日時未定Schedule.doTodoSaveSub(chkRowIdx)
                Md日時未定Schedule.TodoDGView.ClearSelection()
            End If
        End If

        dragBox = Nothing
        dragText = ""
    End Function

    ''' <summary>
    ''' Overwrites entry tableIdx of day dateIdx with the payload. Undo kind 1 is saved before and
    ''' after, so this drop completes its own snapshot.
    ''' </summary>
    Public Function doDrop3(ByVal dateIdx As Integer,
                            ByVal tableIdx As Integer) As Boolean
        Dim drgAry() As String
        doDrop3 = False
        drgAry = Split(dragText, vbTab)                                       ' データをタブ毎に切り分け
        If drgAry(0) = "*" Then                                'マークの確認"*"が付いた？
            If Not kickTimeMailSending() Then
                PreUndoDataSaveSub(1, yyyymmdd(0, dateIdx), DateTime.MinValue)
                ScheduleUpdateSub(yyyymmdd(0, dateIdx), tableIdx, drgAry(1), drgAry(2), drgAry(3), CType(drgAry(4), Integer), drgAry(5), CType(drgAry(6), Integer))
                UndoDataSaveSub(1, yyyymmdd(0, dateIdx), DateTime.MinValue)
                doDrop3 = True
            End If
        End If

        dragBox = Nothing
        dragText = ""
        dragDate = Nothing
    End Function

    ''' <summary>
    ''' Adds the payload on dropDate. An undo snapshot is opened only for to-do and list view
    ''' sources.
    ''' </summary>
    Public Function doDrop4(ByVal dropDate As Date) As Boolean
        Dim drgAry() As String
        doDrop4 = False
        drgAry = Split(dragText, vbTab)
        If drgAry(0) = "*" Then
            If Not kickTimeMailSending() Then
                doDrop4 = True
                If dragDGView Is Md日時未定Schedule.TodoDGView Then
                    PreUndoDataSaveSub(3, dropDate, DateTime.MinValue)
                ElseIf dragDGView Is frmListView.DataGridView1 Then
                    PreUndoDataSaveSub(4, dragDate, dropDate)
                End If
                ScheduleAddSub(dropDate, drgAry(1), drgAry(2), drgAry(3), CType(drgAry(4), Integer), drgAry(5), CType(drgAry(6), Integer))
            End If
        End If

        dragBox = Nothing
        dragText = ""
    End Function

    '------------------------------------------------------------------------
    '------------------------------------------------------------------------
    Public Sub DragDataDeleteSub(ByRef dropDGView As DataGridView,
                                 ByVal dateIdx As Integer)

        ' SmallDGView1 maps to 1, SmallDGView2 to 2 and every other grid to 0, matching the first
        ' yyyymmdd argument used by doDrop1.
        Dim dropDGVidx As Integer = CType(IIf(dropDGView Is SmallDGView1, 1, IIf(dropDGView Is SmallDGView2, 2, 0)), Integer)

        ' Without Ctrl the source entry is deleted (a move) and undo kind 3 or 4 closes the
        ' snapshot doDrop1 opened; with Ctrl only undo kind 1 is saved for the target day.
        If (Control.ModifierKeys And Keys.Control) <> Keys.Control Then       ' ctrlキーが押されていたら、コピー & Undoバッファー保存
            If dragDGView Is Md日時未定Schedule.TodoDGView Then
                Md日時未定Schedule.TodoDGView.Rows.RemoveAt(dragRowIndex)
                ' The row is removed first, then the to-do list is saved from that index.
                Md日時未定Schedule.doTodoSaveSub(dragRowIndex)
                UndoDataSaveSub(3, yyyymmdd(dropDGVidx, dateIdx), DateTime.MinValue)
            ElseIf dragDGView Is frmTimeView.DataGridView1 Then
                ' Recovers the 0-based position from the cell Tag, as doDragStartSub3 did.
                Dim pos As Integer = CType(dragDGView.Item(dragColIndex, dragRowIndex).Tag.Substring(0, 2), Integer) - 1
                ScheduleDeleteSub(yyyymmdd(0, dragColIndex - 1), pos)
                UndoDataSaveSub(4, yyyymmdd(0, dragColIndex - 1), yyyymmdd(dropDGVidx, dateIdx))
            ElseIf dragDGView.FindForm Is m_frmTimeView AndAlso Strings.Left(dragDGView.Name, 7).ToLower = "dgview1" Then
                Dim pos As Integer = CType(dragDGView.Item(0, dragRowIndex).Tag, Integer)
                ScheduleDeleteSub(yyyymmdd(0, dragColIndex), pos)
                UndoDataSaveSub(4, yyyymmdd(0, dragColIndex), yyyymmdd(dropDGVidx, dateIdx))
            ElseIf dragDGView Is frmListView.DataGridView1 Then
                ' For the list view, dragRowIndex already holds the schedule position taken from
                ' the Tag.
                ScheduleDeleteSub(dragDate, dragRowIndex)
                UndoDataSaveSub(4, dragDate, yyyymmdd(dropDGVidx, dateIdx))
            Else
                ScheduleDeleteSub(yyyymmdd(0, dragDGVIndex), dragRowIndex)
                UndoDataSaveSub(4, yyyymmdd(0, dragDGVIndex), yyyymmdd(dropDGVidx, dateIdx))
            End If
        Else
            UndoDataSaveSub(1, yyyymmdd(dropDGVidx, dateIdx), DateTime.MinValue)
        End If
    End Sub

    '------------------------------------------------------------------------
    ' AfterListViewDropDragDataDelete Sub
    '------------------------------------------------------------------------
    Public Sub AfterListViewDrop_DragDataDeleteSub(ByVal dropDate As Date)

        If (Control.ModifierKeys And Keys.Control) <> Keys.Control Then       ' ctrlキーが押されていたら、ドラックデータを消さない
            If dragDGView Is Md日時未定Schedule.TodoDGView Then
                Md日時未定Schedule.TodoDGView.Rows.RemoveAt(dragRowIndex)
                Md日時未定Schedule.doTodoSaveSub(dragRowIndex)
                UndoDataSaveSub(3, dropDate, DateTime.MinValue)
            ElseIf dragDGView Is frmListView.DataGridView1 Then
                ScheduleDeleteSub(dragDate, dragRowIndex)
                UndoDataSaveSub(4, dragDate, dropDate)
            End If
        Else
            UndoDataSaveSub(1, dropDate, DateTime.MinValue)
        End If
    End Sub
    '------------------------------------------------------------------------
    ' AfterTodoDropDragDataDelete Sub
    '------------------------------------------------------------------------
    Public Sub AfterTodoDrop_DragDataDeleteSub()

        If (Control.ModifierKeys And Keys.Control) <> Keys.Control Then       ' ctrlキーが押されていたら、ドラックデータを消さない
            If dragDGView Is Md日時未定Schedule.TodoDGView Then
                ' dragRowIndex was already shifted by doDrop2 if a row was inserted above the
                ' source.
                Md日時未定Schedule.TodoDGView.Rows.RemoveAt(dragRowIndex)
                Md日時未定Schedule.doTodoSaveSub(dragRowIndex)
                UndoDataSaveSub(2, DateTime.MinValue, DateTime.MinValue)
            Else
                If dragDGView Is frmTimeView.DataGridView1 Then
                    Dim pos As Integer = CType(dragDGView.Item(dragColIndex, dragRowIndex).Tag.Substring(0, 2), Integer) - 1
                    ScheduleDeleteSub(yyyymmdd(0, dragColIndex - 1), pos)
                    UndoDataSaveSub(3, yyyymmdd(0, dragColIndex - 1), DateTime.MinValue)
                ElseIf dragDGView.FindForm Is m_frmTimeView AndAlso Strings.Left(dragDGView.Name.ToLower, 7) = "dgview1" Then
                    Dim pos As Integer = CType(dragDGView.Item(0, dragRowIndex).Tag, Integer)
                    ScheduleDeleteSub(yyyymmdd(0, dragColIndex), pos)
                    UndoDataSaveSub(3, yyyymmdd(0, dragColIndex), DateTime.MinValue)
                ElseIf dragDGView Is frmListView.DataGridView1 Then
                    ScheduleDeleteSub(dragDate, dragRowIndex)
                    UndoDataSaveSub(3, dragDate, DateTime.MinValue)
                Else
                    ScheduleDeleteSub(yyyymmdd(0, dragDGVIndex), dragRowIndex)
                    UndoDataSaveSub(3, yyyymmdd(0, dragDGVIndex), DateTime.MinValue)
                End If
            End If
        Else
            UndoDataSaveSub(2, DateTime.MinValue, DateTime.MinValue)
        End If
    End Sub
End Module
