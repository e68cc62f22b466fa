' Menu, mouse and drag-and-drop handlers let the user edit schedule entries in the day-column time
' grid (DataGridView1) and in a second grid reached through tarDGView. The class and kick
' drop-downs rewrite one entry through DropDownData7UpdateSub, and the Mitei context menu deletes,
' copies, cuts, pastes, completes or reclassifies a row. A drag starts in a MouseDown handler,
' which records in dragExpandFlag whether it is a move (0), a top-edge resize (1) or a bottom-edge
' resize (2). DragOver then paints a preview, GiveFeedback sets the cursor, DragDrop applies the
' change and QueryContinueDrag cancels. Every ScheduleUpdateSub, ScheduleDeleteSub or
' ScheduleAddSub call made here runs between PreUndoDataSaveSub and UndoDataSaveSub for the same
' day, so the change can be undone as one step.
Imports System.Windows.Forms

Partial Class frmTimeView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the kick text of the entry at csPosIdx and leaves its class color as it was.
    ''' </summary>
    Private Sub csKick7_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles csKick7.DropDownItemClicked
        
        ' The "(消去)" item clears the kick text by storing an empty string; any other item stores
        ' its own caption.
        Dim KickStr As String = IIf(e.ClickedItem.Text = "(消去)", "", e.ClickedItem.Text)

        ' The current color is read before the update so that ScheduleUpdateSub writes it back
        ' unchanged.
        Dim colorid As Integer =  sColorTbl(csPosIdx)

        'Undo Redo 処理
        PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx), DateTime.MinValue)

        'データーの入れ替え処理
        DropDownData7UpdateSub(colorid, KickStr)

        'Undo Redo 処理
        UndoDataSaveSub(1, yyyymmdd(0, csDateIdx), DateTime.MinValue)

    End Sub

    ''' <summary>
    ''' Characters 4–5 of the cell Tag are converted to the entry's class id, and the drop-down
    ''' marks that class.
    ''' </summary>
    Private Sub csClass7_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles csClass7.DropDownOpening
        Dim ThisColId As Integer = DataGridView1.Item(csColIdx, csRowIdx).Tag.Substring(4, 2)
        ClassDropDownOpeningSub(ThisColId)
    End Sub
    Private Sub csClass7_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles csClass7.DropDownClosed
        ClassDropDownClosedSub()
    End Sub

    ''' <summary>
    ''' Changes the class of the entry at csPosIdx and keeps its kick text.
    ''' </summary>
    Private Sub csClass7_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles csClass7.DropDownItemClicked

        ' The range test compares strings, so only items named csClass00 through csClass06 pass
        ' and other items in the drop-down do nothing.
        If e.ClickedItem.Name.ToString.ToLower() >= "csclass00" And _
            e.ClickedItem.Name.ToString.ToLower() <= "csclass06" Then

            ' Item suffixes are shifted up by one, with csClass06 wrapping to 0: csClass00 gives
            ' class 1, csClass05 gives 6 and csClass06 gives 0. Class ids 1–6 match
            ' classIdColor(0..5), and 0 means no class.
            Dim nextColId As Integer = Int(Microsoft.VisualBasic.Right(e.ClickedItem.Name.ToString, 2))
            nextColId = IIf(nextColId = 6, 0, nextColId + 1)

            Dim kickData As String = sKickDataTbl(csPosIdx)

            'Undo Redo 処理
            PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx), DateTime.MinValue)

            'データーの入れ替え処理
            DropDownData7UpdateSub(nextColId, kickData)

            'Undo Redo 処理
            UndoDataSaveSub(1, yyyymmdd(0, csDateIdx), DateTime.MinValue)

        Else
        End If

    End Sub

    ''' <summary>
    ''' Rewrites the entry at csPosIdx for the day at csDateIdx, copying its start, end, title and
    ''' completion flag from the row tables and replacing only color and kick data. The caller saves
    ''' the undo snapshots around it, and disp7Sub2(1) redraws the view afterwards.
    ''' </summary>
    Private Sub DropDownData7UpdateSub(ByVal colorId As Integer, ByVal kickdata As String)

        Dim target As String = sTimeTbl(csPosIdx)
        Dim target2 As String = sTimeTbl2(csPosIdx)
        Dim Title As String = sTitleTbl(csPosIdx)
        Dim kanryoFlag As Integer = sKanryoFlagTbl(csPosIdx)

        'データの更新
        ScheduleUpdateSub(yyyymmdd(0, csDateIdx), csPosIdx, target, target2, _
            Title, colorId, kickdata, kanryoFlag)

        disp7Sub2(1)
    End Sub


    ''' <summary>
    ''' Opens the Mitei menu for whichever grid raised the press.
    ''' </summary>
    Private Sub DGView1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        'セルへの直接入力の時は抜ける
        If TextBox3.Visible Then Exit Sub
        ' tarDGView must be set before the menu opens, because the Opening and Closing handlers
        ' highlight and restore rows in that grid.
        tarDGView = sender

        MiteiContextMenuOpenSub(sender, MiteiContextMenuStrip, csMiteiDelete, _
                            csMiteiCopy, csMiteiCut, csMIteiPaste, csMiteiClass, _
                             csMiteikanryo, e)
    End Sub

    ''' <summary>
    ''' The row's own color is saved before it is highlighted. The class submenu later reads it back
    ''' to find the row's class.
    ''' </summary>
    Private Sub MiteiContextMenuStrip_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                           Handles MiteiContextMenuStrip.Opening

        If MiteiRowIdx > -1 Then
            csBackColorSave = tarDGView(0, MiteiRowIdx).Style.BackColor
            tarDGView(0, MiteiRowIdx).Style.BackColor = Color.LightSteelBlue
        End If

        ClassContextMenuCreateSub(csMiteiClass)
        csOpenFlag = True
    End Sub

    ''' <summary>
    ''' The class submenu is disposed on every close. The highlight is removed only once per
    ''' opening, and only if the row still exists and still shows the highlight.
    ''' </summary>
    Private Sub MiteiContextMenuStrip_Closing(ByVal sender As Object, ByVal e As ToolStripDropDownClosingEventArgs) _
                            Handles MiteiContextMenuStrip.Closing

        ClassContextMenuDisposeSub()

        If csOpenFlag Then
            ' The row-count check covers a delete or cut that made the grid shorter while the menu
            ' was open.
            If MiteiRowIdx < tarDGView.RowCount AndAlso MiteiRowIdx <> -1 Then
                If tarDGView(0, MiteiRowIdx).Style.BackColor = Color.LightSteelBlue Then
                    tarDGView(0, MiteiRowIdx).Style.BackColor = csBackColorSave
                End If
            End If
            csOpenFlag = False
        End If

    End Sub

    ''' <summary>
    ''' Dispatches on the item's Name, so renaming a menu item breaks its action. Copy changes no
    ''' data and takes no undo snapshot, while the other actions are wrapped by one.
    ''' </summary>
    Private Sub MiteiContextMenuStrip_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) _
                                Handles MiteiContextMenuStrip.ItemClicked
        Dim parentObjectName As String = e.ClickedItem.Name
        Select Case parentObjectName
            Case "csMiteiDelete"
                'Undo Redo 処理
                PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx), DateTime.MinValue)

                'データの消去
                ScheduleDeleteSub(yyyymmdd(0, csDateIdx), csRowIdx)

                'Undo Redo 処理
                UndoDataSaveSub(1, yyyymmdd(0, csDateIdx), DateTime.MinValue)
                disp7Sub2(1)
            Case "csMiteiCopy"
                csCopySub(yyyymmdd(0, csDateIdx), csRowIdx, 0)
            Case "csMiteiCut"
                'Undo Redo 処理
                PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx), DateTime.MinValue)

                '切り取り処理
                csCutSub(yyyymmdd(0, csDateIdx), csRowIdx, 0)

                'Undo Redo 処理
                UndoDataSaveSub(1, yyyymmdd(0, csDateIdx), DateTime.MinValue)

                disp7Sub2(1)
            Case "csMIteiPaste"
                'Undo Redo 処理
                PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx), DateTime.MinValue)

                '貼り付け処理
                csMiteiPasteSub()

                'Undo Redo 処理
                UndoDataSaveSub(1, yyyymmdd(0, csDateIdx), DateTime.MinValue)

                disp7Sub2(1)
            Case "csMiteikanryo"
                'Undo Redo 処理
                PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx), DateTime.MinValue)

                '完了処理
                csMiteiKanryoSub()

                'Undo Redo 処理
                UndoDataSaveSub(1, yyyymmdd(0, csDateIdx), DateTime.MinValue)

        End Select
    End Sub

    ''' <summary>
    ''' Finds the row's class id from the color saved before the highlight, so the submenu can mark
    ''' the current class. For example, a color equal to classIdColor(2) gives 3, and a color that
    ''' matches no class gives 0.
    ''' </summary>
    Private Sub csMiteiClass_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles csMiteiClass.DropDownOpening

        Dim colorIndex As Integer = 0

        Select Case csBackColorSave
            Case classIdColor(0)
                colorIndex = 1
            Case classIdColor(1)
                colorIndex = 2
            Case classIdColor(2)
                colorIndex = 3
            Case classIdColor(3)
                colorIndex = 4
            Case classIdColor(4)
                colorIndex = 5
            Case classIdColor(5)
                colorIndex = 6
        End Select


        ClassDropDownOpeningSub(colorIndex)

    End Sub

    Private Sub csMiteiClass_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles csMiteiClass.DropDownClosed
        ClassDropDownClosedSub()
    End Sub

    ''' <summary>
    ''' Reclassifies the row at csRowIdx using the same suffix-to-class mapping as the csClass7
    ''' menu. It keeps the title and completion flag and writes empty start, end and kick values.
    ''' </summary>
    Private Sub csMiteiClass_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles csMiteiClass.DropDownItemClicked

        If e.ClickedItem.Name.ToString.ToLower() >= "csclass00" And _
            e.ClickedItem.Name.ToString.ToLower() <= "csclass06" Then

            Dim nextColId As Integer = Int(Microsoft.VisualBasic.Right(e.ClickedItem.Name.ToString, 2))
            nextColId = IIf(nextColId = 6, 0, nextColId + 1)

            Dim target As String = sTitleTbl(csRowIdx)
            Dim kanryoFlag As Integer = sKanryoFlagTbl(csRowIdx)

            'Undo Redo 処理
            PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx), DateTime.MinValue)

            'データの更新
            ScheduleUpdateSub(yyyymmdd(0, csDateIdx), csRowIdx, "", "", _
                                target, nextColId, "", kanryoFlag)

            'Undo Redo 処理
            UndoDataSaveSub(1, yyyymmdd(0, csDateIdx), DateTime.MinValue)

            disp7Sub2(1)


        Else
        End If


    End Sub

    ''' <summary>
    ''' Shows the resize cursor over the grip bands that DataGridView1_MouseDown_Drag treats as
    ''' resize starts. Headers, column 0 and columns past timeviewCols are ignored.
    ''' </summary>
    Private Sub DataGridView1_MouseMove_Expand(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DataGridView1.MouseMove

        Dim hTest As DataGridView.HitTestInfo = DataGridView1.HitTest(e.X, e.Y)
        If hTest.RowIndex = -1 Then Exit Sub
        If hTest.ColumnIndex = 0 Then Exit Sub
        If hTest.ColumnIndex >= timeviewCols + 1 Then Exit Sub
        System.Windows.Forms.Cursor.Current = Cursors.Default

        Dim tagId As String
        Try
            tagId = DataGridView1(hTest.ColumnIndex, hTest.RowIndex).Tag.ToString
            ' Tag characters 2–3 mark the entry's segment. Codes 01/11/04/14 have a grip within 4
            ' pixels below hTest.RowY, and 03/13/04/14 have one within 4 pixels of the row's lower
            ' edge. Codes 04 and 14 get both grips.
            If Array.IndexOf(New String() {"01", "11", "04", "14"}, tagId.Substring(2, 2)) >= 0 Then
                If e.Y <= hTest.RowY + 4 Then
                    System.Windows.Forms.Cursor.Current = Cursors.SizeNS
                End If
            End If

            If Array.IndexOf(New String() {"03", "13", "04", "14"}, tagId.Substring(2, 2)) >= 0 Then
                If e.Y >= hTest.RowY + DataGridView1.Rows(hTest.RowIndex).Height - 4 Then
                    System.Windows.Forms.Cursor.Current = Cursors.SizeNS
                End If
            End If


        Catch ex As Exception
            ' A missing Tag, or one shorter than four characters, throws here and simply leaves
            ' the default cursor.
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' A second MouseMove handler on the same grid. It passes every move to doDragMoveSub, which is
    ''' where a drag can begin.
    ''' </summary>
    Private Sub DataGridView1_MouseMove_Drag(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DataGridView1.MouseMove

        doDragMoveSub(sender, e)

    End Sub

    ''' <summary>
    ''' While the pointer is over ToolStrip3 during a grid drag, the grid scrolls down by one row on
    ''' every fourth DragOver event, and only while the first shown row is below 95. Drags tagged
    ''' 8888 or 9999 never scroll.
    ''' </summary>
    Private Sub ToolStrip3_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles ToolStrip3.DragOver


        If dragTag = "8888" Then Exit Sub
        If dragTag = "9999" Then Exit Sub

        'ドラックしているとき
        Ct1 += 1
        ' Ct1 is shared with DGView1_DragOver_AutoScroll. Events 1, 2 and 3 return early, and the
        ' 4th resets the counter and scrolls.
        If Ct1 <> 4 Then Exit Sub
        Ct1 = 0
        If DataGridView1.FirstDisplayedScrollingRowIndex < 95 Then
            DataGridView1.FirstDisplayedScrollingRowIndex += 1
        End If

    End Sub


    ''' <summary>
    ''' The upward counterpart of ToolStrip3_DragOver: every fourth event scrolls up one row,
    ''' stopping at row 0.
    ''' </summary>
    Private Sub DGView1_DragOver_AutoScroll(ByVal sender As Object, ByVal e As DragEventArgs)

        If dragTag = "8888" Then Exit Sub
        If dragTag = "9999" Then Exit Sub

        'ドラックしているとき
        Ct1 += 1
        If Ct1 <> 4 Then Exit Sub
        Ct1 = 0
        If DataGridView1.FirstDisplayedScrollingRowIndex > 0 Then
            DataGridView1.FirstDisplayedScrollingRowIndex -= 1
        End If

    End Sub

    ''' <summary>
    ''' Starts a drag from the grid passed as sender, not DataGridView1. A press on a header row or
    ''' a blank cell does not start one.
    ''' </summary>
    Private Sub DGView1_MouseDown_Drag(ByVal sender As Object, ByVal e As MouseEventArgs)

        ' A box left by an earlier press elsewhere must not start a drag from here.
        dragBox = Rectangle.Empty
        Dim hTest As DataGridView.HitTestInfo = CType(sender, DataGridView).HitTest(e.X, e.Y)
        If hTest.RowIndex = -1 Then Exit Sub
        If CType(sender, DataGridView).Item(hTest.ColumnIndex, hTest.RowIndex).Value = "" Then Exit Sub
        doDragStartSub3(sender, e)

    End Sub

    ''' <summary>
    ''' Also clears dragExpandFlag first, so any press that is not on a grip band starts a plain
    ''' move.
    ''' </summary>
    Private Sub DataGridView1_MouseDown_Drag(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DataGridView1.MouseDown

        ' A press on an entry starts its move, and one on the grip band of its first or last row
        ' (the bands DataGridView1_MouseMove_Expand shows) a resize of that edge.
        dragBox = Rectangle.Empty
        dragExpandFlag = 0
        ' A visible TextBox1 means a cell is being typed into, and only the left button drags.
        If TextBox1.Visible OrElse e.Button <> MouseButtons.Left Then Exit Sub
        Dim hTest As DataGridView.HitTestInfo = DataGridView1.HitTest(e.X, e.Y)
        If hTest.RowIndex = -1 OrElse hTest.ColumnIndex <= 0 OrElse hTest.ColumnIndex >= timeviewCols + 1 Then Exit Sub
        Dim tagId As String = DataGridView1(hTest.ColumnIndex, hTest.RowIndex).Tag.ToString
        ' Tag characters 0–2 "00" mark a slot with no entry, so there is nothing to drag.
        If tagId.Substring(0, 2) = "00" Then Exit Sub
        ' The row's own rectangle, as Mono's HitTestInfo.RowY gives the pointer's y.
        Dim rowRect As Rectangle = DataGridView1.GetRowDisplayRectangle(hTest.RowIndex, False)
        ' The ElseIf gives the top band priority. For example, with a row spanning y 100–120,
        ' y=103 on code 01 sets flag 1, y=117 on code 03 sets flag 2, and y=110 leaves 0 (a move).
        If Array.IndexOf(New String() {"01", "11", "04", "14"}, tagId.Substring(2, 2)) >= 0 AndAlso e.Y <= rowRect.Top + 4 Then
            dragExpandFlag = 1
        ElseIf Array.IndexOf(New String() {"03", "13", "04", "14"}, tagId.Substring(2, 2)) >= 0 AndAlso e.Y >= rowRect.Bottom - 4 Then
            dragExpandFlag = 2
        End If
        doDragStartSub3(sender, e)

    End Sub

    Private Sub DGView1_MouseMove_Drag(ByVal sender As Object, ByVal e As MouseEventArgs)

        doDragMoveSub(sender, e)

    End Sub

    ''' <summary>
    ''' After forwarding to doDragOverSub, stores the hovered cell in DragOverRowIdx and
    ''' DragOverColIdx, which GiveFeedback then checks. During a resize it also paints the proposed
    ''' span in the dragged column.
    ''' </summary>
    Private Sub DataGridView1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
                            Handles DataGridView1.DragOver

        'ドラッグオーバー時の処理（外部からのD&D)
        doDragOverSub(e, sender)

        Dim pDGView As Point = DataGridView1.PointToClient(New Point(e.X, e.Y))
        DragOverRowIdx = DataGridView1.HitTest(pDGView.X, pDGView.Y).RowIndex
        DragOverColIdx = DataGridView1.HitTest(pDGView.X, pDGView.Y).ColumnIndex

        ' Nothing is painted while the pointer is outside the column the resize started in.
        If dragExpandFlag = 1 Or dragExpandFlag = 2 Then
            If dragColIndex = DragOverColIdx Then
                Dim acolumnMei As Integer

                acolumnMei = ScheduleExtendFunction(scheduleData(0, dragColIndex - 1))
                ' Characters 0–1 of dragTag hold the entry number, counted from 1, and minus one
                ' it indexes the row tables. Class 0 becomes palette −1, so the preview falls back
                ' to LightBlue.
                Dim setCol As Integer = dragTag.Substring(0, 2) - 1
                Dim ColorPallet As Integer = sColorTbl(setCol) - 1
                Dim bColor As Color = Color.LightBlue
                If ColorPallet >= 0 Then bColor = classIdColor(ColorPallet)
                Select Case dragExpandFlag
                    ''相手領域を着色
                    '自分領域を着色
                    '増殖部の色を白

                    Case 1
                        ' Top-edge resize paints the rows from the hovered row down to just above
                        ' the pressed row and clears every row above them. For example, pressing
                        ' row 40 and hovering row 36 paints rows 36–39 and clears rows 0–35.
                        BackColorDrawSub(DragOverRowIdx, dragRowIndex - 1, DragOverColIdx, bColor)
                        BackColorDrawSub(0, DragOverRowIdx - 1, DragOverColIdx, Color.Empty)

                        ''相手領域を着色
                        '自分領域を着色
                        '増殖部の色を白

                    Case 2
                        ' Bottom-edge resize paints the rows from the pressed row down to the
                        ' hovered row and clears every row below it.
                        BackColorDrawSub(dragRowIndex, DragOverRowIdx, DragOverColIdx, bColor)
                        BackColorDrawSub(DragOverRowIdx + 1, DataGridView1.RowCount - 1, DragOverColIdx, Color.Empty)
                End Select
            End If
        End If

    End Sub


    ''' <summary>
    ''' Applies a drop on DataGridView1. Grid column c shows the day yyyymmdd(0, c - 1). dragText
    ''' holds tab-separated fields, where 1 is start, 2 is end and 3–6 are the title, color, kick
    ''' data and completion flag, in ScheduleUpdateSub's order.
    ''' </summary>
    Private Sub DataGridView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
                            Handles DataGridView1.DragDrop


        With DataGridView1
            Dim pDGView As Point = .PointToClient(New Point(e.X, e.Y))
            Dim columnid As Integer = DataGridView1.HitTest(pDGView.X, pDGView.Y).ColumnIndex
            Dim rowid As Integer = DataGridView1.HitTest(pDGView.X, pDGView.Y).RowIndex
            ' dragTag is read as a number here, so this line assumes its first two characters are
            ' digits.
            Dim setCol As Integer = dragTag.Substring(0, 2) - 1


            'A領域上の上限、下限からドラッグされていないので拡大縮小ではない。
            If columnid <= 0 Or columnid = .Columns.Count - 1 Then Exit Sub

            If dragExpandFlag = 1 Then
                If dragColIndex = columnid Then

                    ' A resize applies only when it is dropped in the column it started in. In
                    ' either case the whole column's preview color is cleared afterwards.
                    Dim RowPos() As String = Microsoft.VisualBasic.Split(dragText, vbTab, -1)
                    ' Top-edge resize sets a new start. It is accepted only if the drop row is
                    ' strictly above the entry's end row.
                    If FromRowPos(RowPos(2)) > rowid Then
                        'アンドゥー用に残す
                        'Undo Redo 処理

                        PreUndoDataSaveSub(1, yyyymmdd(0, dragColIndex - 1), DateTime.MinValue)

                        'データを更新
                        RowPos(1) = TimeHensyuFunction(rowid)
                        ScheduleUpdateSub(yyyymmdd(0, dragColIndex - 1), setCol, RowPos(1), RowPos(2), _
                            RowPos(3), RowPos(4), RowPos(5), RowPos(6))

                        'Undo Redo 処理
                        UndoDataSaveSub(1, yyyymmdd(0, dragColIndex - 1), DateTime.MinValue)

                        disp7Sub2(1)
                    End If
                End If
                BackColorDrawSub(0, .RowCount - 1, dragColIndex, Color.Empty)

            ElseIf dragExpandFlag = 2 Then

                If dragColIndex = columnid Then
                    Dim RowPos() As String = Microsoft.VisualBasic.Split(dragText, vbTab, -1)
                    ' Bottom-edge resize is accepted when the drop row is at or below the start
                    ' row. The new end is the time of rowid + 1, so the drop row is part of the
                    ' entry; dropping on row 50 ends it at row 51's time.
                    If FromRowPos(RowPos(1)) <= rowid Then
                        'アンドゥー用に残す
                        'Undo Redo 処理
                        PreUndoDataSaveSub(1, yyyymmdd(0, dragColIndex - 1), DateTime.MinValue)

                        'データを更新
                        RowPos(2) = TimeHensyuFunction(rowid + 1)
                        ScheduleUpdateSub(yyyymmdd(0, dragColIndex - 1), setCol, RowPos(1), RowPos(2), _
                            RowPos(3), RowPos(4), RowPos(5), RowPos(6))

                        'Undo Redo 処理
                        UndoDataSaveSub(1, yyyymmdd(0, dragColIndex - 1), DateTime.MinValue)


                        disp7Sub2(1)
                    End If
                End If
                BackColorDrawSub(0, .RowCount - 1, dragColIndex, Color.Empty)
            Else
                '選択されたオブジェクトの場合
                'ツールストリップから貼り付け
                If (dragTag = "8888") Then
                    ' Drops tagged 8888 get zero length at the drop row. doDrop3 handles drops on
                    ' the same day as dragDate, and doDrop1 followed by DragDataDeleteSub handles
                    ' drops on any other day.
                    Dim RowPos() As String = Microsoft.VisualBasic.Split(dragText, vbTab, -1)
                    RowPos(1) = TimeHensyuFunction(rowid)
                    RowPos(2) = TimeHensyuFunction(rowid)
                    dragText = Join(RowPos, vbTab)

                    ' The color id is the Tag of column 0 on the source row of dragDGView.
                    Dim colorid As Integer = dragDGView(0, dragRowIndex).Tag
                    If dragDate = yyyymmdd(0, columnid - 1) Then
                        If doDrop3(columnid - 1, colorid) Then
                            disp7Sub2(1)
                        End If


                    Else
                        If doDrop1(0, columnid - 1) Then
                            DragDataDeleteSub(sender, columnid - 1)
                            disp7Sub2(1)
                        Else
                        End If
                    End If


                ElseIf (dragTag = "9999") Then
                    ' Drops tagged 9999 also start and end at the drop row, and they always go
                    ' through doDrop1 and DragDataDeleteSub.
                    Dim RowPos() As String = Microsoft.VisualBasic.Split(dragText, vbTab, -1)
                    RowPos(1) = TimeHensyuFunction(rowid)
                    RowPos(2) = TimeHensyuFunction(rowid)
                    dragText = Join(RowPos, vbTab)

                    If doDrop1(0, columnid - 1) Then
                        DragDataDeleteSub(sender, columnid - 1)
                        disp7Sub2(1)
                    Else

                    End If

                ElseIf dragTag.Substring(2, 2) = "00" Then

                    'widget
                Else
                    ' Moving an existing entry keeps its row length. If ToRowPos gives 13 and
                    ' FromRowPos gives 10, endCol is 4, so a drop on row 92 gives 96 and is
                    ' accepted, while a drop on row 93 gives 97 and is ignored.
                    Dim RowPos() As String = Microsoft.VisualBasic.Split(dragText, vbTab, -1)

                    Dim endCol As Integer = ToRowPos(RowPos(1), RowPos(2)) - FromRowPos(RowPos(1)) + 1


                    If (rowid >= 0 And (rowid + (endCol)) <= 96) Then

                        'ドラッグ前の時間の長さを取得(分時間の長さ)
                        'ドラッグ内容を変更
                        RowPos(1) = TimeHensyuFunction(rowid)
                        RowPos(2) = TimeHensyuFunction(rowid + (endCol))
                        dragText = Join(RowPos, vbTab)

                        'ドラッグ開始時からドロップ時の時刻の取得

                        Dim tfrom = FromRowPos(RowPos(1))
                        Dim tto = ToRowPos(RowPos(1), RowPos(2))

                        ' If the target start cell is blank, the end is cut back to the first
                        ' occupied cell below it, so the moved entry stops before the next entry.
                        If .Item(columnid, tfrom).Value = "" Then
                            For i = tfrom + 1 To tto
                                If .Item(columnid, i).Value <> "" Then
                                    RowPos(2) = TimeHensyuFunction(i)
                                    dragText = Join(RowPos, vbTab)
                                    Exit For
                                End If
                            Next
                        Else
                            'EndTimeＯ．Ｋ
                        End If

                        ' A drop in another day column goes through doDrop1, and only a successful
                        ' one removes the source through DragDataDeleteSub.
                        If dragColIndex <> columnid Then
                            If doDrop1(0, columnid - 1) Then
                                DragDataDeleteSub(sender, columnid - 1)
                                disp7Sub2(1)
                            End If
                        Else
                            ' A move within the same day needs a different row and a "*" in field
                            ' 0, and is skipped while kickTimeMailSending() returns True. The
                            ' entry is then deleted and re-added with the new times, inside a
                            ' single undo step.
                            If dragRowIndex <> rowid Then
                                If RowPos(0) = "*" Then
                                    If kickTimeMailSending() = False Then
                                        'Undo Redo 処理
                                        PreUndoDataSaveSub(1, yyyymmdd(0, columnid - 1), Date.MinValue)
                                        DragDataDeleteSub(sender, columnid - 1)
                                        Call ScheduleAddSub(yyyymmdd(0, columnid - 1), RowPos(1), RowPos(2), RowPos(3), RowPos(4), RowPos(5), RowPos(6))
                                        'Undo Redo 処理
                                        Call UndoDataSaveSub(1, yyyymmdd(0, columnid - 1), Date.MinValue)
                                        dragBox = Rectangle.Empty
                                        dragText = ""
                                        dragDate = Nothing
                                        disp7Sub2(1)
                                    Else

                                    End If
                                Else
                                End If
                            Else
                            End If 'If dragRowIndex<>rowid

                        End If

                    End If

                End If


            End If
        End With
        ' Every path that gets past the column check ends here, whether or not the drop changed
        ' any data.
        DragDropResetSub()
    End Sub


    ''' <summary>
    ''' Only resize drags get custom cursors. The cursor shows the same acceptance tests as
    ''' DataGridView1_DragDrop, so No appears wherever a drop would be ignored and SizeNS appears
    ''' elsewhere.
    ''' </summary>
    Private Sub DataGridView1_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles DataGridView1.GiveFeedback

        Try

            If dragExpandFlag = 1 Or dragExpandFlag = 2 Then
                e.UseDefaultCursors = False
                System.Windows.Forms.Cursor.Current = Cursors.SizeNS
                ' DragOverColIdx and DragOverRowIdx come from the last DataGridView1_DragOver
                ' call.
                If DragOverColIdx <> dragColIndex Then
                    System.Windows.Forms.Cursor.Current = Cursors.No
                    Exit Sub

                End If
                If DragOverRowIdx = -1 Then
                    System.Windows.Forms.Cursor.Current = Cursors.No
                    Exit Sub

                End If

                Select Case dragExpandFlag
                    Case 1
                        ' Case 1 needs the hovered row above the entry's end row, and case 2 needs
                        ' it at or below the start row.
                        Dim RowPos() As String = Microsoft.VisualBasic.Split(dragText, vbTab, -1)
                        If FromRowPos(RowPos(2)) > DragOverRowIdx Then

                            'ドラッグオーバー位置が「自分の終了以下ではないか？」
                            'リサイズエリアの検索
                        Else
                            System.Windows.Forms.Cursor.Current = Cursors.No
                            Exit Sub
                        End If
                    Case 2

                        Dim RowPos() As String = Microsoft.VisualBasic.Split(dragText, vbTab, -1)
                        If FromRowPos(RowPos(1)) <= DragOverRowIdx Then
                            'ドラッグオーバー位置が「自分の終了以下ではないか？」
                            'リサイズエリアの検索
                        Else
                            System.Windows.Forms.Cursor.Current = Cursors.No
                            Exit Sub

                        End If

                End Select

            End If

        Catch ex As Exception

            ' If dragText cannot be split into enough fields, the default drag cursors are
            ' restored.
            e.UseDefaultCursors = True

        End Try

    End Sub


    Private Sub DataGridView1_QueryContinueDrag(ByVal sender As Object, ByVal e As QueryContinueDragEventArgs) Handles DataGridView1.QueryContinueDrag

        'ESCキーが押されていないかを調べる
        'キーの状態を調べ、ESCキーならDragActionをCancelに変更
        If (e.KeyState And 2) = 2 OrElse e.EscapePressed = True Then
            ' KeyState bit 2 is the right mouse button, so a right click or Esc cancels the drag.
            ' The drag state is reset and the resize preview is cleared from the column that was
            ' dragged.
            e.Action = DragAction.Cancel
            QueryContinueDragFlag = True

            DragDropResetSub()

            BackColorDrawSub(0, DataGridView1.RowCount - 1, dragColIndex, Color.Empty)

        Else

        End If

    End Sub

    ''' <summary>
    ''' Forwards DragOver on the grid it is attached to. Unlike DataGridView1_DragOver, it tracks no
    ''' hover cell and paints no preview.
    ''' </summary>
    Private Sub DGView1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        'ドラッグオーバー時の処理（外部からのD&D)
        doDragOverSub(e, sender)
    End Sub
End Class
