Option Explicit On

Module Md日時未定Schedule
    '''''''''''''徒然スケジュール用''''''''''''''''''
    Public WithEvents TodoDGView As DataGridView
    ''' <summary>
    ''' Column and row of the cell being edited through TextBox2; set on MouseUp and read when the
    ''' edit is committed.
    ''' </summary>
    Public TodoColIdx As Integer
    Public TodoRowIdx As Integer
    Public WithEvents TextBox2 As TextBox
    ''' <summary>
    ''' Stays False until the first full initialisation, so CellPainting and TextBox2_VisibleChanged
    ''' do nothing during setup.
    ''' </summary>
    Private LoadSw As Boolean = False

    ''' <summary>
    ''' Binds the shared grid to a form's grid, formats it and loads it in file order (mode 0),
    ''' which is why the first sort button is disabled.
    ''' </summary>
    Sub TodoDGViewInitSub(ByRef SPLContainer As SplitContainer, ByRef DGView As DataGridView, ByRef tsSort1 As ToolStripItem, ByRef tsSort2 As ToolStripItem, ByRef tsSort3 As ToolStripItem)
        SPLContainer.Panel2.BackColor = BaseMiddleColor2
        TodoDGView = DGView
        TodoDGViewInitSub()
        TodoReadAndDispSub(0)
        tsSort1.Enabled = False
        tsSort2.Enabled = True
        tsSort3.Enabled = True
        ' Set last, so custom cell painting only starts once the grid is formatted and filled.
        LoadSw = True
    End Sub
    Public Sub TodoDGViewInitSub()
        TodoDGView.Rows.Clear()
        TodoDGView.EnableHeadersVisualStyles = False  '.Net形式のヘッダを使用しない
        ' Column 0 holds the date and column 1 the content. The hidden column 2 holds the class ID
        ' that picks the row colour, and the hidden column 3 holds a flag; a value of 1 draws a
        ' thick frame.
        TodoDGView.ColumnCount = 4
        ' Only a starting size: loading clears the rows and grows the grid to fit the stored row
        ' numbers.
        TodoDGView.RowCount = 50
        TodoDGView.RowHeadersVisible = False '行ヘッダは表示しない
        TodoDGView.ColumnHeadersVisible = True

        TodoDGView.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None

        '列ヘッダーの高さ調節
        TodoDGView.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        TodoDGView.ColumnHeadersHeight = 20 * perDPIY
        TodoDGView.ColumnHeadersDefaultCellStyle.ForeColor = Color.Black 'ヘッダーのフォントの色
        TodoDGView.ColumnHeadersDefaultCellStyle.BackColor = BaseMiddleColor2 'ヘッダーの背景色を指定

        TodoDGView.ColumnHeadersDefaultCellStyle.Font = New Font("メイリオ", 8) 'ヘッダーの文字フォントを指定
        TodoDGView.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        'ヘッダーのボーダースタイルを設定
        TodoDGView.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Raised

        TodoDGView.Columns(0).Name = "発生日"
        TodoDGView.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        TodoDGView.Columns(0).Width = 55
        ' The date column is never typed into; doTodoViewEnterSub fills it with today's date when
        ' it is empty.
        TodoDGView.Columns(0).ReadOnly = True
        TodoDGView.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        TodoDGView.Columns(1).Name = "行動予定(日時未定)"
        TodoDGView.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        TodoDGView.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        TodoDGView.Columns(1).DefaultCellStyle.WrapMode = DataGridViewTriState.True '折り返し
        ' The top and bottom padding is included when AutoResizeRow fits a wrapped row.
        TodoDGView.Columns(1).DefaultCellStyle.Padding = New Padding(2, 6, 0, 6)
        'カレントクラスColor
        TodoDGView.Columns(2).Visible = False
        TodoDGView.Columns(3).Visible = False

        TodoDGView.Dock = DockStyle.Fill
        TodoDGView.BackgroundColor = Color.White
        TodoDGView.BorderStyle = BorderStyle.Fixed3D
        TodoDGView.Margin = New Padding(3, 3, 3, 3)

        ' Automatic row sizing is off because RowHeightAndBgSetSub sets each row's height itself.
        TodoDGView.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        TodoDGView.CellBorderStyle = DataGridViewCellBorderStyle.None
        '列、行の移動は不可
        TodoDGView.AllowUserToResizeColumns = False
        TodoDGView.AllowUserToResizeRows = False
        TodoDGView.MultiSelect = False
        TodoDGView.ScrollBars = ScrollBars.Vertical
        TodoDGView.RowsDefaultCellStyle.Font = New Font(fontName, fontSize)
        TodoDGView.ShowCellToolTips = True

        TodoDGView.AllowDrop = True
        TodoDGView.SelectionMode = DataGridViewSelectionMode.CellSelect
        ' Keeps a trailing new row. doTodoViewEnterSub turns it into a real row before writing to
        ' it, and CellPainting relies on it as the row after the last data row.
        TodoDGView.AllowUserToAddRows = True '行追加可能
        TodoDGView.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        TodoDGView.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable 'ヘッダークリックによるソート機能は無効
    End Sub

    ''' <summary>
    ''' Ignored in the sorted, read-only modes and while editing. Otherwise it records the screen
    ''' cursor position for the context menu and opens it.
    ''' </summary>
    Private Sub TodoDGView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TodoDGView.MouseDown
        If TodoDGView.ReadOnly = True Then Exit Sub
        If TextBox2.Visible = True Then Exit Sub
        csTodoCursorPosition = Cursor.Position
        TodoContextMenuOpenSub(sender, e)
    End Sub

    'コネクター　SelectionMode=DataGridViewSelectionMode.CellSelect　に必要
    Private Sub TodoDGView_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TodoDGView.SelectionChanged
        ' In file-order mode any selection is cleared at once, so cells never show the selection
        ' colour.
        If TodoDGView.ReadOnly = True Then Exit Sub
        TodoDGView.ClearSelection()

    End Sub
    ''' <summary>
    ''' A second MouseDown handler on the same event; it starts a drag under the same two guards.
    ''' </summary>
    Private Sub TodoDGView_MouseDown_Drag(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TodoDGView.MouseDown
        If TodoDGView.ReadOnly = True Then Exit Sub
        If TextBox2.Visible = True Then Exit Sub
        doDragStartSub2(sender, e)
    End Sub
    Private Sub TodoDGView_MouseMove_Drag(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TodoDGView.MouseMove
        If TodoDGView.ReadOnly = True Then Exit Sub
        If TextBox2.Visible = True Then Exit Sub
        doDragMoveSub(sender, e)
    End Sub
    ''' <summary>
    ''' Allows a drop only over a grid row. HitTest returns RowIndex -1 over headers and empty
    ''' space, and the event's coordinates are screen coordinates, which is why PointToClient is
    ''' needed.
    ''' </summary>
    Private Sub TodoDGView_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TodoDGView.DragOver

        If TodoDGView.ReadOnly = True Then Exit Sub

        'マウスカーソルの下にあるセルを調べる
        Dim destPos As Point = _
            TodoDGView.PointToClient(New Point(e.X, e.Y))
        Dim hitInfo As DataGridView.HitTestInfo = _
            TodoDGView.HitTest(destPos.X, destPos.Y)
        '何かあったら
        If hitInfo.RowIndex = -1 Then
            'データの有効性の検査をしない時
            e.Effect = DragDropEffects.None
        Else
            'データの有効性の検査をする時
            doDragOverSub(e, sender)
        End If
    End Sub
    ''' <summary>
    ''' For views 0 to 4, a drop that doDrop2 reports as successful is followed by deleting the
    ''' dragged source data and redrawing that view. Any other CurrentView value does nothing.
    ''' </summary>
    Private Sub TodoDGView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TodoDGView.DragDrop
        If TodoDGView.ReadOnly = True Then Exit Sub
        Select Case CurrentView
            Case 0 'CalendarView
                If doDrop2(e) = True Then
                    AfterTodoDrop_DragDataDeleteSub()
                    frmCalendar.TogetuCalendarDispSub()
                    SmallCalendarDispSub(Yokugetu1, Yokugetu2)
                End If
            Case 1 'NoteView
                If doDrop2(e) = True Then
                    AfterTodoDrop_DragDataDeleteSub()
                    frmNoteView.reDisp14Sub()
                End If
            Case 2 'TimeView
                If doDrop2(e) = True Then
                    AfterTodoDrop_DragDataDeleteSub()
                    frmTimeView.disp7Sub2(1)
                End If
            Case 3 'ListView
                If doDrop2(e) = True Then
                    AfterTodoDrop_DragDataDeleteSub()
                    frmListView.reDispListSub()
                End If
            Case 4 '2Days
                If doDrop2(e) = True Then
                    'doDrop2関数内ではデータファイルの書き換えを完了させているが日付移動の場合、移動先の予定だけコピー、消す(移動前の位置にある)必要がある
                    AfterTodoDrop_DragDataDeleteSub()
                    frm2Days.reDisp2DaysSub() '画面再表示
                End If
        End Select

    End Sub
    'DataGridViewに文字列を表示
    Sub TodoReadAndDispSub(ByVal Sort As Integer)
        Dim sb() As String
        Dim idx As Integer = -1
        Dim i As Integer
        Dim dataRow() As String
        Dim j As Integer
        Dim scrollBars As Integer

        ' Saved because Rows.Clear resets the scroll position; it is restored at the end.
        scrollBars = TodoDGView.FirstDisplayedScrollingRowIndex

        TodoDGView.Rows.Clear()
        '徒然MyPlanファイルを開く
        If IO.File.Exists(todoDataFile) Then
            ' doCryptSub2 fills the shared dataArray with the file's lines; nothing is returned
            ' here.
            doCryptSub2(todoDataFile) 'dataArray
            '行が存在
            If IsArray(dataArray) Then
                For i = 0 To dataArray.GetUpperBound(0)
                    dataRow = Split(dataArray(i), TB)
                    ' Pads short records to six fields. The fields missing from older files become
                    ' empty strings, which the checks below replace with 0. Any fields past the
                    ' sixth are dropped.
                    ReDim Preserve dataRow(5)
                    '列が何もないときは0にする(旧バージョンのため)
                    'クラスのみ追加、行動予定(終了)
                    If dataRow(3) = "" Then
                        dataRow(3) = 0
                    End If
                    If dataRow(4) = "" Then
                        dataRow(4) = 0
                    End If
                    If dataRow(5) = "" Then
                        dataRow(5) = 0
                    End If
                    idx = idx + 1
                    ReDim Preserve sb(idx)
                    Select Case Sort
                        Case 1  '発生日順
                            sb(idx) = dataRow(1) & TB & dataRow(2) & TB & dataRow(0) & TB & dataRow(3) & TB & dataRow(4) & TB & dataRow(5)
                        Case 2  '行動予定順
                            sb(idx) = dataRow(2) & TB & dataRow(1) & TB & dataRow(0) & TB & dataRow(3) & TB & dataRow(4) & TB & dataRow(5)
                        Case Else  '標準
                            '一次元配列に行の列結合データを代入(各列Tabで結合)
                            sb(idx) = dataRow(0) & TB & dataRow(1) & TB & dataRow(2) & TB & dataRow(3) & TB & dataRow(4) & TB & dataRow(5)
                    End Select
                Next
                If Sort = 0 Then
                    For j = 0 To idx
                        '一次元配列に代入する値をタブ区切りに分解
                        dataRow = Split(sb(j), TB)
                        ' Grows the grid to stored row + 2. The target row then sits before the
                        ' trailing new row and is never the new row itself. For example, stored
                        ' row 7 with a count of 1 grows to 9 rows, so row 8 is the new row.
                        If TodoDGView.RowCount < CInt(dataRow(0)) + 2 Then
                            TodoDGView.RowCount = CInt(dataRow(0)) + 2
                        End If
                        TodoDGView.Item(0, CInt(dataRow(0))).Value = dataRow(1)
                        TodoDGView.Item(1, CInt(dataRow(0))).Value = dataRow(2)
                        ' Column 2 gets the class ID and column 3 gets the frame flag from field
                        ' 5. The done flag in field 4 is not kept in a cell; KanryoStrikeoutSetSub
                        ' applies it as formatting.
                        TodoDGView.Item(2, CInt(dataRow(0))).Value = CInt(dataRow(3))
                        TodoDGView.Item(3, CInt(dataRow(0))).Value = CInt(dataRow(5))
                        KanryoStrikeoutSetSub(TodoDGView, 0, CInt(dataRow(0)), CInt(dataRow(4)))
                        TodoDGView.Item(0, CInt(dataRow(0))).Style.BackColor = classIDColorSet(CInt(dataRow(3)))
                        TodoDGView.Item(1, CInt(dataRow(0))).Style.BackColor = TodoDGView.Item(0, CInt(dataRow(0))).Style.BackColor
                    Next

                Else
                    ' Sorted rows are packed from the top with no gaps and lose their stored
                    ' positions. That is why these modes are read-only: saving writes the grid
                    ' positions back as row numbers.
                    Array.Sort(sb)
                    TodoDGView.RowCount = idx + 1
                    For j = 0 To idx
                        '一次元配列に代入する値をタブ区切りに分解
                        dataRow = Split(sb(j), TB)
                        Select Case Sort
                            Case 1  '発生日順
                                ' The sort key was moved to field 0, so the date and content
                                ' fields swap back into their columns according to the mode. The
                                ' old row number now sits in field 2 and is not shown.
                                TodoDGView.Item(0, j).Value = dataRow(0)
                                TodoDGView.Item(1, j).Value = dataRow(1)
                            Case Else  '行動予定順
                                TodoDGView.Item(0, j).Value = dataRow(1)
                                TodoDGView.Item(1, j).Value = dataRow(0)
                        End Select
                        TodoDGView.Item(2, j).Value = CInt(dataRow(3))
                        TodoDGView.Item(3, j).Value = CInt(dataRow(5))
                        KanryoStrikeoutSetSub(TodoDGView, 0, j, CInt(dataRow(4)))
                        TodoDGView.Item(0, j).Style.BackColor = classIDColorSet(CInt(dataRow(3)))
                        TodoDGView.Item(1, j).Style.BackColor = TodoDGView.Item(0, j).Style.BackColor
                    Next
                End If
            End If
        End If
        ' Runs over every row, including blank ones and the new row, so spacer rows get their thin
        ' beige look.
        For j = 0 To TodoDGView.RowCount - 1
            RowHeightAndBgSetSub(j)
        Next
        TodoDGView.ClearSelection()
        ' Restored only when still in range, since a reload can leave fewer rows than before.
        If scrollBars >= 0 AndAlso scrollBars < TodoDGView.RowCount Then TodoDGView.FirstDisplayedScrollingRowIndex = scrollBars
    End Sub
    ''' <summary>
    ''' Gives a row with empty content a thin beige spacer look. Otherwise the row is fitted to its
    ''' wrapped text and coloured from the class ID in column 2. A Nothing value counts as empty in
    ''' VB's late-bound comparison with "".
    ''' </summary>
    Private Sub RowHeightAndBgSetSub(ByVal rowIdx As Integer)

        'RowHeightの設定
        If TodoDGView.Item(1, rowIdx).Value = "" Then
            TodoDGView.Rows(rowIdx).Height = 12 * perDPIY
            TodoDGView.Item(0, rowIdx).Style.BackColor = Color.Beige
            TodoDGView.Item(1, rowIdx).Style.BackColor = Color.Beige
        Else
            TodoDGView.AutoResizeRow(rowIdx, DataGridViewAutoSizeRowMode.AllCells)
            ' Mono sizes the row without its padding and then draws no text lower than a line.
            If Type.GetType("Mono.Runtime") IsNot Nothing Then TodoDGView.Rows(rowIdx).Height = TodoDGView.RowsDefaultCellStyle.Font.Height + 16
            TodoDGView.Item(0, rowIdx).Style.BackColor = classIDColorSet(CInt(TodoDGView.Item(2, rowIdx).Value))
            TodoDGView.Item(1, rowIdx).Style.BackColor = classIDColorSet(CInt(TodoDGView.Item(2, rowIdx).Value))
        End If
    End Sub

    ''' <summary>
    ''' doTodoSaveSub
    ''' 徒然スケジュールのデータを書き込む
    ''' </summary>
    Public Sub doTodoSaveSub(ByVal rowIdx As Integer)
        Dim sb As String = ""
        Dim rN As Integer
        Dim kanryoF As Integer
        If IO.Directory.Exists(MyPlanPath) = True Then
            For rN = 0 To TodoDGView.RowCount - 1
                '内容があるとき保存
                If TodoDGView.Item(1, rN).Value <> "" Then
                    If sb <> "" Then
                        sb = sb & vbCrLf
                    End If
                    sb = sb & rN.ToString("00000")
                    sb = sb & TB & TodoDGView.Item(0, rN).Value
                    sb = sb & TB & TodoDGView.Item(1, rN).Value
                    sb = sb & TB & TodoDGView.Item(2, rN).Value

                    kanryoF = kanryoFlagSetFunction(TodoDGView.Item(1, rN))

                    sb = sb & TB & kanryoF

                    sb = sb & TB & TodoDGView.Item(3, rN).Value
                End If
            Next
            '暗号化して書き込み
            enCryptSub(sb, todoDataFile)

            ' Only the given row is re-laid out. Other rows keep their current height and colour.
            RowHeightAndBgSetSub(rowIdx)
        Else
            Dim r9 As Microsoft.VisualBasic.MsgBoxResult
            ' If the data folder is missing, Yes retries by calling this method again, so the
            ' question repeats until the folder exists or the user stops. No ends the whole
            ' program with End, and any other result returns without saving.
            r9 = MsgBox("ルートフォルダ「" & MyPlanPath & "」が見つからないためデータを書き込みできませんでした。" & vbCrLf & vbCrLf & "書き込みを再試行する場合は「はい」、" & vbCrLf & "徒然MyPlan.NXを閉じる場合は「いいえ」をクリックして下さい。", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, MsgBoxStyle))
            Select Case r9
                Case MsgBoxResult.Yes
                    doTodoSaveSub(rowIdx)

                Case MsgBoxResult.No
                    '「いいえ」がクリックされたときの処理
                    End

                Case Else
                    Exit Sub

            End Select
        End If

    End Sub

    ''' <summary>
    ''' Blanks all four cells of a row and resets its font to regular and its background to white.
    ''' Nothing is saved here.
    ''' </summary>
    Sub TodoRowClearSub(ByVal RowIdx As Integer)
        TodoDGView.Item(0, RowIdx).Value = ""
        TodoDGView.Item(1, RowIdx).Value = ""
        TodoDGView.Item(2, RowIdx).Value = 0
        TodoDGView.Item(3, RowIdx).Value = 0
        TodoDGView.Item(0, RowIdx).Style.Font = New Font(TodoDGView.RowsDefaultCellStyle.Font, FontStyle.Regular)
        TodoDGView.Item(1, RowIdx).Style.Font = New Font(TodoDGView.RowsDefaultCellStyle.Font, FontStyle.Regular)
        TodoDGView.Item(0, RowIdx).Style.BackColor = Color.White
        TodoDGView.Item(1, RowIdx).Style.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Chooses the display mode from the clicked item's name. Only file order (tsSort1) is
    ''' editable, and the button for the current mode is disabled. An unknown name only clears the
    ''' selection.
    ''' </summary>
    Public Sub TodoSortSub(ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs, ByRef tsSort1 As ToolStripItem, tsSort2 As ToolStripItem, tsSort3 As ToolStripItem)
        Select Case e.ClickedItem.Name
            Case "tsSort1"
                TodoReadAndDispSub(0) '標準
                TodoDGView.ReadOnly = False
                tsSort1.Enabled = False
                tsSort2.Enabled = True
                tsSort3.Enabled = True
            Case "tsSort2"
                TodoReadAndDispSub(1) '発生日順
                TodoDGView.ReadOnly = True
                tsSort1.Enabled = True
                tsSort2.Enabled = False
                tsSort3.Enabled = True
            Case "tsSort3"
                TodoReadAndDispSub(2) '行動予定順
                TodoDGView.ReadOnly = True
                tsSort1.Enabled = True
                tsSort2.Enabled = True
                tsSort3.Enabled = False
        End Select
        TodoDGView.ClearSelection()
    End Sub
    ''' <summary>
    ''' TodoDGView_Mouseup
    ''' クリックしたセルに直接入力用のテキストボックスを表示する
    ''' </summary>
    Private Sub TodoDGView_Mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TodoDGView.MouseUp

        Dim rnRowIdx As Integer
        Dim rnColIdx As Integer

        ' In the sorted modes a click only clears the selection, so no text box opens.
        If TodoDGView.ReadOnly = True Then
            TodoDGView.ClearSelection()
            Exit Sub
        End If

        ' A left click on a content cell of a grid row opens TextBox2 for that cell. A click
        ' anywhere else, or any click while the box is open, commits the pending edit instead.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            rnColIdx = TodoDGView.HitTest(e.X, e.Y).ColumnIndex
            rnRowIdx = TodoDGView.HitTest(e.X, e.Y).RowIndex
            '列がContentの列以外又はセル範囲外なら処理中断

            If rnColIdx <> 1 Or rnRowIdx = -1 Then
                '直接入力状態のときEnter処理
                doTodoViewEnterSub("enter")
                TodoDGView.ClearSelection()
                Exit Sub
            ElseIf TextBox2.Visible = True Then
                '直接入力状態のときEnter処理
                doTodoViewEnterSub("enter")
                Exit Sub
            End If
            TodoColIdx = rnColIdx
            TodoRowIdx = rnRowIdx
            ' TextBoxSetSub receives the grid, the cell indices and the box before the box is
            ' shown.
            TextBoxSetSub(TodoDGView, TodoColIdx, TodoRowIdx, TextBox2)
            'テキストボックスに、セルの文字列を書き込む
            oldCellText = CStr(TodoDGView.Item(TodoColIdx, TodoRowIdx).Value)
            TextBox2.Text = oldCellText
            '表示する
            TextBox2.Visible = True
            TextBox2.BringToFront()
            TextBox2.Focus()

        End If
    End Sub

    ''' <summary>
    ''' The box is placed once on MouseUp and does not follow the grid, so scrolling abandons the
    ''' edit without saving.
    ''' </summary>
    Private Sub TodoDGView_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles TodoDGView.Scroll
        If TextBox2.Visible = True Then
            'スクロール時は直接入力を中止する
            doTodoViewEnterSub("cancel")
        End If
    End Sub
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        ' Enter commits and Escape discards. Tab is swallowed so it does not move focus away from
        ' the box.
        If e.KeyChar = Chr(Keys.Enter) Then
            doTodoViewEnterSub("enter")
        ElseIf e.KeyChar = Chr(Keys.Escape) Then
            doTodoViewEnterSub("cancel")
        ElseIf e.KeyChar = Chr(Keys.Tab) Then
            e.Handled = True  'Tabキーを無効にする
        End If
    End Sub
    Private Sub TextBox2_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.VisibleChanged
        ' Skipped before initialisation ends, so setting up TextBox2 does not call
        ' ControlEnabledSub early.
        If LoadSw = False Then Exit Sub
        ControlEnabledSub(TextBox2)
    End Sub

    ''' <summary>
    ''' Saves only for "enter" with changed text. It takes an undo snapshot before the change,
    ''' writes the cell, saves the file, records the undo state after the save and reloads in file
    ''' order. In every case the box is then emptied and hidden.
    ''' </summary>
    Private Sub doTodoViewEnterSub(ByVal para As String)
        If (para.ToLower = "enter" AndAlso TextBox2.Text <> oldCellText) Then
            ' Called with 2 and midnight dates, as UndoDataSaveSub is after the save, so the two
            ' calls bracket the change.
            PreUndoDataSaveSub(2, #12:00:00 AM#, #12:00:00 AM#)
            ' Mono drops values set in the grid's new row, so the row is made a real one first.
            If TodoDGView.Rows(TodoRowIdx).IsNewRow Then TodoDGView.Rows.Add()
            '発生日時が未入力なら発生日時を入力する
            If TodoDGView.Item(0, TodoRowIdx).Value = "" Then
                ' Fills an empty date with today in yy/MM/dd form, two digits each for year, month
                ' and day.
                TodoDGView.Item(0, TodoRowIdx).Value = Today.ToString("yy/MM/dd")
            End If
            '入力内容を書き込み
            TodoDGView.Item(1, TodoRowIdx).Value = TabCrlfDeleteSub(TextBox2)
            'ファイルに書き込み
            doTodoSaveSub(TodoRowIdx)
            'UNDO・REDOデータセーブ
            UndoDataSaveSub(2, #12:00:00 AM#, #12:00:00 AM#)
            'DGViewの再表示
            TodoReadAndDispSub(0)
        End If
        '直接入力中止
        oldCellText = ""
        ' Reset on every path, including cancel, so the next MouseUp starts from a clean box.
        TextBox2.Text = ""
        TextBox2.Visible = False
        TodoDGView.ClearSelection()
    End Sub

    ''' <summary>
    ''' Paints data cells itself once loading is done and sets Handled so the default painting is
    ''' skipped; header cells (row -1) keep the default. A row whose column 3 value is 1 gets a
    ''' 2-pixel frame: top and bottom lines on both visible cells, the left edge on column 0 and the
    ''' right edge on column 1, so the two cells form one box.
    ''' </summary>
    Private Sub TodoDGView_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles TodoDGView.CellPainting
        Dim pn As System.Drawing.Pen
        If LoadSw = False Then Exit Sub
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        '境界線以外のパーツを描画する
        PaintPartSub(e, Not DataGridViewPaintParts.Border)
        '徒然スケジュール
        If TodoDGView.Item(3, e.RowIndex).Value = "1" Then
            pn = New System.Drawing.Pen(TodoFatBorderColor, 2)
            '上線
            e.Graphics.DrawLine(pn, e.CellBounds.X, e.CellBounds.Y - 1, e.CellBounds.Right, e.CellBounds.Y - 1)
            '下線
            e.Graphics.DrawLine(pn, e.CellBounds.X, e.CellBounds.Bottom - 1, e.CellBounds.Right, e.CellBounds.Bottom - 1)
            Select Case e.ColumnIndex
                Case 0
                    '左線
                    e.Graphics.DrawLine(pn, e.CellBounds.X, e.CellBounds.Y - 1, e.CellBounds.X, e.CellBounds.Bottom - 1)
                Case 1
                    '右線
                    e.Graphics.DrawLine(pn, e.CellBounds.Right - 1, e.CellBounds.Y - 1, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
            End Select
            pn.Dispose()

        Else
            ' Other rows get a dotted bottom line unless the next row is framed, because that
            ' row's top line is drawn at the same height. OrElse skips the next-row lookup for the
            ' new row. Since the new row is always last, row + 1 exists for every other row.
            If TodoDGView.Rows(e.RowIndex).IsNewRow = True _
         OrElse (TodoDGView.Rows(e.RowIndex).IsNewRow = False And TodoDGView.Item(3, e.RowIndex + 1).Value <> "1") Then
                '通常セル
                pn = New System.Drawing.Pen(Color.Gray, 1)
                pn.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot

                BottomLineDrawSub(e, pn)
                pn.Dispose()
            End If
        End If
        e.Handled = True
    End Sub
    Private Sub TodoDGView_Line_Scroll(sender As Object, e As ScrollEventArgs) Handles TodoDGView.Scroll
        ' The frame lines start at Y - 1, outside the cell's own bounds, so the whole grid is
        ' repainted on scroll to redraw them completely.
        TodoDGView.Invalidate()
    End Sub
    Private Sub BottomLineDrawSub(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs, pn As System.Drawing.Pen)
        '下線を描画
        e.Graphics.DrawLine(pn, e.CellBounds.X, e.CellBounds.Bottom - 1, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
    End Sub
    Private Sub PaintPartSub(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs, ByVal PaintPartsBool As System.Windows.Forms.DataGridViewPaintParts)
        ' The mask keeps only the parts the event asked for, minus the ones the caller excludes;
        ' here that is the border.
        Dim partsToPaint As System.Windows.Forms.DataGridViewPaintParts = e.PaintParts And PaintPartsBool
        'パーツを描画する
        e.Paint(e.ClipBounds, partsToPaint)
    End Sub
    ''' <summary>
    ''' Flips the hidden flag, saves it to the settings and applies it to the current view at once.
    ''' </summary>
    Public Sub TodoVisibleChangeSub()
        TodoVisibleFlag = Not TodoVisibleFlag
        SaveRegInfo("Startup", "TodoVisibleFlag", TodoVisibleFlag)
        TodoVisibleChangeEngineSub1()
    End Sub
    ''' <summary>
    ''' Passes the current view's own splitter, grid and buttons. The time view also readjusts its
    ''' column widths afterwards.
    ''' </summary>
    Public Sub TodoVisibleChangeEngineSub1()

        Select Case CurrentView
            Case 0
                TodoVisibleChangeEngineSub2(frmCalendar.SplitContainer1, frmCalendar.TodoDGView, frmCalendar.tsSort1, frmCalendar.tsSort2, frmCalendar.tsSort3, frmCalendar.tsTodoVisibleBtn)


            Case 1
                TodoVisibleChangeEngineSub2(frmNoteView.SplitContainer1, frmNoteView.TodoDGView, frmNoteView.tsSort1, frmNoteView.tsSort2, frmNoteView.tsSort3, frmNoteView.tsTodoVisibleBtn)
            Case 2
                TodoVisibleChangeEngineSub2(frmTimeView.SplitContainer1, frmTimeView.TodoDGView, frmTimeView.tsSort1, frmTimeView.tsSort2, frmTimeView.tsSort3, frmTimeView.tsTodoVisibleBtn)
                frmTimeView.BtnAndMiteiColWidthSub()
            Case 3
                TodoVisibleChangeEngineSub2(frmListView.SplitContainer1, frmListView.TodoDGView, frmListView.tsSort1, frmListView.tsSort2, frmListView.tsSort3, frmListView.tsTodoVisibleBtn)
            Case 4
                TodoVisibleChangeEngineSub2(frm2Days.SplitContainer1, frm2Days.TodoDGView, frm2Days.tsSort1, frm2Days.tsSort2, frm2Days.tsSort3, frm2Days.tsTodoVisibleBtn)
        End Select
    End Sub
    ''' <summary>
    ''' A True flag hides the panel: the splitter moves so only Panel2MinSize remains, and it is
    ''' locked. Showing the panel restores the splitter from the "MDISplitter" setting, using the
    ''' current distance as the default, and unlocks it.
    ''' </summary>
    Public Sub TodoVisibleChangeEngineSub2(ByRef sContainer As SplitContainer, ByRef DGView As DataGridView, ByRef Sort1 As ToolStripButton, ByRef Sort2 As ToolStripButton, ByRef Sort3 As ToolStripButton, ByRef tsVisiBtn As ToolStripButton)
        If TodoVisibleFlag = True Then
            sContainer.SplitterDistance = sContainer.Width - sContainer.Panel2MinSize
            sContainer.Panel2.BackColor = BaseMiddleColor
            DGView.Visible = False
            Sort1.Visible = False
            Sort2.Visible = False
            Sort3.Visible = False
            tsVisiBtn.Text = "≪"
            tsVisiBtn.ToolTipText = "日時未定分を表示する"
            sContainer.IsSplitterFixed = True
        Else
            sContainer.Panel2.BackColor = Color.Transparent
            DGView.Visible = True
            Sort1.Visible = True
            Sort2.Visible = True
            Sort3.Visible = True

            tsVisiBtn.Text = "≫"
            tsVisiBtn.ToolTipText = "日時未定分を表示しない"
            sContainer.SplitterDistance = GetSetting("SelraLix.NX", "Startup", "MDISplitter", sContainer.SplitterDistance)
            sContainer.IsSplitterFixed = False
        End If

    End Sub

End Module
