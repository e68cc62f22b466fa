''' <summary>
''' Shows schedules as a scrolling list of consecutive days starting at iFirstDate, with two small
''' month calendars, an undated to-do list and a row of week and month navigation buttons. Load
''' hides and configures the controls; Shown restores the splitter, draws everything and sets
''' LoadSw, which the resize, scroll, paint and hover handlers check before doing anything.
''' reDispListSub is the single redraw path: navigation, context-menu edits, drops and committed
''' in-place edits all change the schedule data and then call it. Clicking a title cell opens
''' TextBox1 over the cell for direct entry, and doListViewEnterSub either commits or discards the
''' edit. Each grid row's column-0 Tag carries the date and the entry index, and the edit, drop,
''' paint and tooltip code all parse it back.
''' </summary>
Friend Class frmListView
    ''' <summary>
    ''' Stays False until Shown has finished drawing, so that the events fired while the form is
    ''' being built, maximized and split do not redraw or paint a grid that is only partly set up.
    ''' </summary>
    Dim LoadSw As Boolean = False
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' True only while dispScheduleListSub is rebuilding the rows, so that CellMouseEnter does not
    ''' build a tooltip from rows that are being removed and added.
    ''' </summary>
    Dim ListDispFlag As Boolean = False
    ''' <summary>
    ''' First visible row index, read before each rebuild and restored after it, so the list keeps
    ''' its scroll position when it is redrawn. It starts at 0, which is the top row on the first
    ''' draw.
    ''' </summary>
    Dim FirstRowIdx2 As Integer
    '*********************************************************************************
    '　処理内容 : Load時処理
    '*********************************************************************************
    Private Sub frmList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '個別メニューの設定
        Call InputAreaReadySub(TextBox1)
        '先ず、非表示にする
        ' (not under Mono, which does not re-anchor a hidden control when the view is maximized after Load)
        If Type.GetType("Mono.Runtime") Is Nothing Then Call VisibleChangeSub(False)
        ' Together with the maximized state on the next line, this makes the view fill its parent
        ' with no window buttons, so it can only be closed by the surrounding code.
        CType(Me, System.Windows.Forms.Form).ControlBox = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.BackColor = BaseMiddleColor2
        Panel1.BackColor = Color.White
        TodoDGView.ImeMode = Windows.Forms.ImeMode.On


        ' Scroll position for the first dispScheduleListSub. LoadSw is still False at that point,
        ' so this value is not overwritten from the empty grid.
        FirstRowIdx2 = 0
        '           ツールチップの設定
        Me.ToolTip1.Active = True
        ' The balloon style, 10-second pop delay and info icon set here are set again in
        ' CellMouseEnter before each new tooltip text.
        Me.ToolTip1.ShowAlways = True   ' Mono pops a tooltip in an MDI child up only with ShowAlways
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.ToolTipIcon = ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = ""
        '           DataGridViewの設定
        Call DataGridViewInitSub1()
        '小さなカレンダーの設定
        Call SmallCalendarInitSub(1, DataGridView4, Label4)
        ' The index 1 or 2 pairs each small calendar grid with its label. reDispListSub later
        ' fills them with the current month and the next month.
        Call SmallCalendarInitSub(2, DataGridView5, Label5)
        Call SmallContextMenuCreateSub(DataGridView4)
        Call SmallContextMenuCreateSub(DataGridView5)
        '           日時未定（Todo）リストの設定
        Call TodoContextMenuCreateSub()
        '           ワンポイントボタンの設定
        Call OnePointAdviceSetSub()
        '時刻監視の為の設定
        Call kickContextMenuSub(csKick50)
    End Sub
    '**********************************************************************************
    '　処理内容 : OnLoad後、完全に表示されたときの処理
    '**********************************************************************************
    Private Sub frmList_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        '前回終了時のTodoリストの幅を呼びだし、セットする
        SplitContainer1.SplitterDistance = GetSetting("SelraLix.NX", "Startup", "MDISplitter", SplitContainer1.SplitterDistance)
        '以下の項目は、blnVisibleSubがTrueでないと操作できない
        Call reDispListSub()
        ' Sizing of the to-do grid uses the restored SplitterDistance, so it has to run after the
        ' setting above.
        Call TodoDGViewInitSub(SplitContainer1, TodoDGView, tsSort1, tsSort2, tsSort3)
        ' Controls are shown only now, after the list and to-do grid have been laid out, so the
        ' user does not see them being built.
        Call VisibleChangeSub(True)
        Call TodoVisibleChangeEngineSub1()
        Call BtnPosSetSub()
        ' LoadSw is set last, so the Resize and SplitterMoved events raised by the steps above are
        ' ignored instead of redrawing a second time.
        DataGridView1.Focus()
        LoadSw = True
    End Sub
    '*********************************************************************************
    '　処理内容 : Resize時処理
    '*********************************************************************************
    Private Sub frmList_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Before Shown has finished, the grid, buttons and tags this handler uses are not ready.
        If LoadSw = False Then Exit Sub
        If TextBox1.Visible Then
            ' An open edit box is committed instead of discarded, because after resizing it would
            ' sit over the wrong cell.
            Call doListViewEnterSub("enter")
        End If
        ' The list itself is rebuilt without reloading the small calendars, and the previous
        ' scroll position is kept because LoadSw is True.
        Call dispScheduleListSub()
        Call BtnPosSetSub()
    End Sub
    '*********************************************************************************
    '　処理内容 : Close時処理
    '*********************************************************************************
    Private Sub frmList_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An edit still in progress when the form closes is saved, in the same way as pressing
        ' Enter.
        If TextBox1.Visible Then
            Call doListViewEnterSub("enter")
        End If
        ' When taskTrayFlag is set, the edit box and the to-do and calendar context menus are not
        ' disposed here.
        If taskTrayFlag = False Then
            Call TextBox1.Dispose()
            Call TodoClassContextMenuDisposeSub()
            Call SmallClassContextMenuDisposeSub()
        End If
    End Sub
    '*********************************************************************************
    '　処理内容 : Todoとカレンダーエリアの境界が移動したとき
    '*********************************************************************************
    Private Sub SplitContainer1_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        ' The SplitterDistance assignment in Shown also raises this event, and LoadSw keeps it
        ' from running at that point.
        If LoadSw = False Then Exit Sub
        Call TodoDGViewInitSub(SplitContainer1, TodoDGView, tsSort1, tsSort2, tsSort3)
        'カレンダー表示中の時、幅の記録
        If TodoVisibleFlag = False Then
            ' The value is read back in Shown as the default splitter position. The current
            ' distance is passed as the default there, so a missing setting leaves the layout as
            ' designed.
            SaveSetting("SelraLix.NX", "Startup", "MDISplitter", SplitContainer1.SplitterDistance)
        End If

    End Sub
    '*********************************************************************************
    '　処理内容 : 表示要素の表示/非表示
    '*********************************************************************************
    Private Sub VisibleChangeSub(ByVal Bool As Boolean)
        ' The list grid itself is not included: DataGridView1 stays visible even while the other
        ' parts are hidden during Load.
        SplitContainer1.Visible = Bool
        DataGridView4.Visible = Bool
        DataGridView5.Visible = Bool
        Panel2.Visible = Bool
        Panel3.Visible = Bool
        Panel4.Visible = Bool
        OnePointButton.Visible = Bool
    End Sub

    Private Sub BtnPosSetSub()
        ' Free horizontal space is the client width minus the span from BackMBtn's left edge to
        ' NextMBtn's right edge, minus 8. For example, a width of 800 and a 300-pixel button span
        ' give 492, so BackMBtn is placed at 246 and the row is centred.
        Dim spaceW As Integer = Me.ClientSize.Width - (NextMBtn.Right - BackMBtn.Left) - 8
        ' If the window is narrower than the buttons, spaceW is negative and the row starts at 0,
        ' clipping on the right instead of going off the left edge.
        BackMBtn.Left = IIf(spaceW >= 0, spaceW / 2, 0)
        ' Each button is placed 2 pixels right of the previous one, in the order month back, week
        ' back, today, week forward, month forward. The buttons keep their widths, so the span
        ' used above stays the same.
        BackWBtn.Left = BackMBtn.Right + 2
        HomeBtn.Left = BackWBtn.Right + 2
        NextWBtn.Left = HomeBtn.Right + 2
        NextMBtn.Left = NextWBtn.Right + 2
    End Sub
    '*********************************************************************************
    '　処理内容 : ボタン
    '*********************************************************************************
    Private Sub BackMBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackMBtn.Click, BackMBtn2.Click, Button2.Click
        ' Code 2 moves back one month. The second set of buttons (BackMBtn2) and Button2 share
        ' this handler, so they all do the same thing.
        goNextBackSub(2)
    End Sub

    Private Sub NextMBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextMBtn.Click, NextMBtn2.Click
        goNextBackSub(3)
    End Sub

    Private Sub BackW1Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackWBtn.Click, BackWBtn2.Click
        goNextBackSub(0)
    End Sub

    Private Sub NextW1Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextWBtn.Click, NextWBtn2.Click
        goNextBackSub(1)
    End Sub

    Private Sub HomeBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HomeBtn.Click, HomeBtn2.Click
        goNextBackSub(4)
    End Sub

    ''' <summary>
    ''' Codes: 0 is back 7 days, 1 is forward 7 days, 2 is back one month, 3 is forward one month, 4
    ''' is today. Any other value leaves iFirstDate as it is but still redraws. AddMonths keeps the
    ''' day number and clamps it to the end of a shorter month, so going back and forth by a month
    ''' does not always return to the same first day.
    ''' </summary>
    Private Sub goNextBackSub(ByVal para As Integer)
        Select Case para
            Case 0
                iFirstDate = iFirstDate.AddDays(-7)
            Case 1
                iFirstDate = iFirstDate.AddDays(7)
            Case 2
                iFirstDate = iFirstDate.AddMonths(-1)
            Case 3
                iFirstDate = iFirstDate.AddMonths(1)
            Case 4
                iFirstDate = Today
        End Select
        Call reDispListSub()
    End Sub
    '*********************************************************************************
    '　処理内容 : 日時未定ビューの説明＆制御ボタン
    '*********************************************************************************
    Private Sub tsTodoVisibleBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsTodoVisibleBtn.Click
        Call TodoVisibleChangeSub()
    End Sub

    Private Sub ToolStrip2_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip2.ItemClicked
        Call TodoSortSub(e, tsSort1, tsSort2, tsSort3)
    End Sub
    '*********************************************************************************
    '　処理内容 : コンテキストメニュー表示前処理
    '*********************************************************************************
    '右クリック押下時
    Private Sub DataGridView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown
        ' Neither the context menu nor a drag starts while an in-place edit is open.
        If TextBox1.Visible Then Exit Sub
        csCursorPosition.X = e.X
        csCursorPosition.Y = e.Y
        ' The press position is stored in csCursorPosition for the shared menu code, before
        ' ContextMenuOpenSub4 runs.
        ContextMenuOpenSub4(e)
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' The row's own class colour is kept before it is replaced with the highlight. Closing
        ' restores it, and csClass50_DropDownOpening uses it to find the current class.
        csBackColorSave = DataGridView1.Item(1, csDgvRowIdx).Style.BackColor
        DataGridView1.Item(1, csDgvRowIdx).Style.BackColor = Color.LightSteelBlue
        If csKick50.Enabled Then
            Dim menu As ToolStripMenuItem
            For Each menu In csKick50.DropDownItems
                ' The notification-timing item whose text equals the row's stored kick value is
                ' checked, and every other item is cleared. sKickDataTbl must still hold
                ' csDataDate's entries here, since it is indexed by csRowIdx.
                menu.Checked = IIf(menu.Text = sKickDataTbl(csRowIdx), True, False)
            Next menu
        End If
        '           クラス名を設定する
        Call ClassContextMenuCreateSub(csClass50)
        ' Marks the highlight as still applied. Handlers that redraw the grid clear this flag, so
        ' Closing does not write the saved colour onto a row that has been rebuilt.
        csOpenFlag = True
    End Sub
    '*********************************************************************************
    '　処理内容 : コンテキストメニュークローズ後処理
    '*********************************************************************************
    Private Sub ContextMenuStrip1_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosingEventArgs) Handles ContextMenuStrip1.Closing
        'クラス関係のためのDispose
        Call ClassContextMenuDisposeSub()
        If csOpenFlag Then
            ' Only runs when the chosen action did not redraw the list, for example after Copy or
            ' after the menu was dismissed. The row at csDgvRowIdx is then still the row that was
            ' highlighted.
            DataGridView1.Item(1, csDgvRowIdx).Style.BackColor = csBackColorSave
            csOpenFlag = False
        End If
    End Sub
    '*********************************************************************************
    '　処理内容 : コンテキストメニュークリック時処理
    '*********************************************************************************
    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        ' Actions are selected by the menu item's Name. A name with no matching case does nothing
        ' here.
        Dim s As String = e.ClickedItem.Name
        Select Case s
            Case "csInsertAndInputBox50"
                Call csRowInsertAndInputSub(csDataDate)
            Case "csInsert50"
                ' Every action that changes data is bracketed by PreUndoDataSaveSub and
                ' UndoDataSaveSub on the same date, so one undo step covers the whole change.
                Call PreUndoDataSaveSub(1, csDataDate, Nothing)
                Call csRowInsertSub(csDataDate)
                Call UndoDataSaveSub(1, csDataDate, Nothing)
                ' Insert clears csOpenFlag but does not call reDispListSub, so the highlight is
                ' not restored by Closing.
                csOpenFlag = False
            Case "csDelete50"
                Call PreUndoDataSaveSub(1, csDataDate, Nothing)
                Call ScheduleDeleteSub(csDataDate, csRowIdx)
                Call UndoDataSaveSub(1, csDataDate, Nothing)
                csOpenFlag = False
                Call reDispListSub()
            Case "csCopy50"
                ' Copy does not change the data, so it has no undo bracket, leaves csOpenFlag set
                ' and does not redraw.
                Call csCopySub(csDataDate, csRowIdx, 0)
            Case "csCut50"
                Call PreUndoDataSaveSub(1, csDataDate, Nothing)
                Call csCutSub(csDataDate, csRowIdx, 0)
                Call UndoDataSaveSub(1, csDataDate, Nothing)
                csOpenFlag = False
                Call reDispListSub()
            Case "csPaste50"
                Call PreUndoDataSaveSub(1, csDataDate, Nothing)
                Call csPasteSub(csDataDate)
                Call UndoDataSaveSub(1, csDataDate, Nothing)
                csOpenFlag = False
                Call reDispListSub()
            Case "csKanryo50"
                Call PreUndoDataSaveSub(1, csDataDate, Nothing)
                Call csKanryoSub(csDataDate, csRowIdx)
                Call UndoDataSaveSub(1, csDataDate, Nothing)
                csOpenFlag = False
                Call reDispListSub()
        End Select
    End Sub
    '*********************************************************************************
    '　処理内容 : ツールストリップの処理（通知時期など）
    '*********************************************************************************
    Private Sub csKick50_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles csKick50.DropDownItemClicked
        ' The item labelled "(消去)" stores an empty kick value, which clears the notification; any
        ' other item stores its own text. An empty value also makes the row draw in black instead
        ' of red.
        Dim menu As String = IIf(e.ClickedItem.Text = "(消去)", "", e.ClickedItem.Text)
        Call PreUndoDataSaveSub(1, csDataDate, Nothing)
        Call DropDownData50UpdateSub(csDataDate, 5, menu)
        Call UndoDataSaveSub(1, csDataDate, Nothing)
    End Sub
    '*********************************************************************************
    '　処理内容 : クラスドロップダウンオープン前の処理
    '*********************************************************************************
    Private Sub csClass50_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles csClass50.DropDownOpening
        ' Stays 0 when the row's saved colour matches none of classIdColor(0) to (5), for example
        ' an unclassed white row. Otherwise colour index n gives class id n + 1.
        Dim classId As Integer = 0
        Select Case csBackColorSave
            Case classIdColor(0)
                classId = 1
            Case classIdColor(1)
                classId = 2
            Case classIdColor(2)
                classId = 3
            Case classIdColor(3)
                classId = 4
            Case classIdColor(4)
                classId = 5
            Case classIdColor(5)
                classId = 6
        End Select
        Call ClassDropDownOpeningSub(classId)
    End Sub
    '*********************************************************************************
    '　処理内容 : クラスドロップダウンクローズ後処理
    '*********************************************************************************
    Private Sub csClass50_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles csClass50.DropDownClosed
        Call ClassDropDownClosedSub()
    End Sub
    '*********************************************************************************
    '　処理内容 : クラスドロップダウンクリック後処理
    '*********************************************************************************
    Private Sub csClass50_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles csClass50.DropDownItemClicked
        '           クラスカラーにより色付け
        If e.ClickedItem.Name.ToString.ToLower >= "csclass00" And _
            e.ClickedItem.Name.ToString.ToLower <= "csclass06" Then
            ' The last two characters of the name become the class index. For example, "csClass03"
            ' gives 3, which is stored as "4", the same +1 offset that csClass50_DropDownOpening
            ' uses when reading a colour back.
            Dim classId As Integer = Int(Microsoft.VisualBasic.Right(e.ClickedItem.Name.ToString, 2))
            Call PreUndoDataSaveSub(1, csDataDate, Nothing)
            Call DropDownData50UpdateSub(csDataDate, 4, CStr(classId + 1))
            Call UndoDataSaveSub(1, csDataDate, Nothing)
            csOpenFlag = False
        End If
    End Sub
    '*********************************************************************************
    '　処理内容 : クラス、通知時期のスケジュール更新処理
    '*********************************************************************************
    Private Sub DropDownData50UpdateSub(ByVal csDatadate As Date, ByVal dKubun As Integer, ByVal dData As String)
        ' dKubun selects which field of the entry is replaced: callers pass 4 for the class and 5
        ' for the notification timing. The entry is the one at csRowIdx on csDatadate, both set
        ' when the menu opened.
        Call ScheduleUpdateSub4(csDatadate, csRowIdx, dKubun, dData)
        ' The flag is cleared before the redraw, so Closing does not restore the saved colour onto
        ' a rebuilt row.
        csOpenFlag = False
        Call reDispListSub()
    End Sub


    ''' <summary>
    ''' DataGridView1 has a second MouseDown handler, and this one prepares a drag from the pressed
    ''' row unless an edit box is open.
    ''' </summary>
    Private Sub DataGridView1_MouseDown_Drag(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown
        If TextBox1.Visible = False Then
            Call doDragStartSub4(e)
        End If
    End Sub

    Private Sub DataGridView1_MouseMove_Drag(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseMove
        If TextBox1.Visible = False Then
            Call doDragMoveSub(sender, e)
        End If
    End Sub

    Private Sub DataGridView1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragOver
        ' The drag feedback is handled by the shared drag-over code, which receives both the event
        ' arguments and the grid.
        Call doDragOverSub(e, sender)
    End Sub

    Private Sub DataGridView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragDrop
        ' Drop coordinates arrive in screen space, so they are converted to grid client
        ' coordinates before the hit test.
        Dim myDropPoint As Point = DataGridView1.PointToClient(New Point(e.X, e.Y))
        Dim targRowIdx As Integer = DataGridView1.HitTest(myDropPoint.X, myDropPoint.Y).RowIndex
        ' The target day is the first 10 characters of the row's Tag (yyyy/MM/dd), so a drop on
        ' any row of a day lands on that day.
        Dim myTargetDate As Date = CDate(DataGridView1.Item(0, targRowIdx).Tag.ToString.Substring(0, 10))
        Dim DropOK As Boolean = doDrop4(myTargetDate)
        If DropOK Then
            ' The dragged source entry is removed and the list redrawn only when doDrop4 reports
            ' that the drop succeeded. A refused drop leaves both the data and the list unchanged.
            Call AfterListViewDrop_DragDataDeleteSub(myTargetDate)
            Call reDispListSub()
        End If

    End Sub

    Private Sub frmList_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        ' Clearing the drag start box and the dragged text means that moving the mouse back in
        ' without a new press does not continue the old drag.
        dragBox = Rectangle.Empty
        dragText = ""
    End Sub
    '*********************************************************************************
    '　処理内容 : DataGridViewの設定
    '*********************************************************************************
    Private Sub DataGridViewInitSub1()
        Call DataGridViewCommonSub(DataGridView1)
        DataGridView1.RowHeadersVisible = False
        DataGridView1.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Raised
        DataGridView1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        ' Header height scales with the vertical DPI factor, so 20 pixels at 100% becomes 30 at
        ' 150%.
        DataGridView1.ColumnHeadersHeight = 20 * perDPIY
        DataGridView1.ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
        DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = BaseMiddleColor2
        DataGridView1.ColumnHeadersDefaultCellStyle.Font = New Font("メイリオ", 9, FontStyle.Regular)
        DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Rows grow to fit their text, which makes room for entries whose title contains line
        ' breaks.
        DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        DataGridView1.Rows.Clear()
        ' The grid stays read-only until an edit box is shown, and TextBox1_VisibleChanged turns
        ' read-only off only while editing.
        DataGridView1.ReadOnly = True
        DataGridView1.BackgroundColor = Color.White
        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.CellBorderStyle = DataGridViewCellBorderStyle.None
        DataGridView1.ScrollBars = ScrollBars.Vertical
        DataGridView1.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.ImeMode = Windows.Forms.ImeMode.On
        DataGridView1.BorderStyle = BorderStyle.None
        DataGridView1.Margin = New Padding(1, 0, 1, 2)
        DataGridView1.RowsDefaultCellStyle.Font = New Font(fontName, fontSize)
        DataGridView1.Columns(0).DefaultCellStyle.Padding = New Padding(2, 0, 0, 0)
        DataGridView1.Columns(1).DefaultCellStyle.Padding = New Padding(2, 0, 0, 0)
        DataGridView1.ClearSelection()
    End Sub
    '*********************************************************************************
    '　処理内容 : DataGridViewの再表示
    '*********************************************************************************
    Public Sub reDispListSub()
        ' The order here matters: the list is drawn first, and then the small calendars for the
        ' month of iFirstDate and the month after it.
        Call YobiSetSub()
        ' Togetu holds only year and month, so any starting day within a month gives the same
        ' calendar pair.
        Togetu = iFirstDate.ToString("yyyy/MM")
        '     メインスケジュールの表示
        Call dispScheduleListSub()
        '         小さなカレンダーの表示
        Yokugetu1 = CDate(Togetu & "/01").ToString("yyyy/MM")
        ' Adding one month to the first of the month gives the next month. For example, a first
        ' date in December gives Yokugetu1 for that December and Yokugetu2 for the following
        ' January.
        Yokugetu2 = CDate(Togetu & "/01").AddMonths(1).ToString("yyyy/MM")
        Call SmallCalendarDispSub(Yokugetu1, Yokugetu2)
    End Sub
    '*********************************************************************************
    '　処理内容 : スケジュールの表示
    '*********************************************************************************
    Private Sub dispScheduleListSub()
        ' After load, the current top row is remembered so that it can be restored once the rows
        ' are rebuilt.
        If LoadSw Then
            FirstRowIdx2 = DataGridView1.FirstDisplayedScrollingRowIndex
        End If
        ListDispFlag = True
        Dim datarow As Integer = -1
        Dim dispdate As String
        Dim cnt As Integer
        Dim ii As Integer
        ' Setting RowCount to 0 removes all rows before the rebuild, so rows from the previous
        ' range do not remain.
        DataGridView1.RowCount = 0  'いったんクリアしないと、変になる

        ' ListDays consecutive days are listed starting at iFirstDate. An empty day gets one blank
        ' row, and a day with n entries gets n rows. For example, entries of 2, 0 and 1 over three
        ' days give four rows, with Tags ending 00000, 00001, 00000, 00000.
        For cnt = 0 To ListDays - 1
            dispdate = iFirstDate.AddDays(cnt).ToString("yyyy/MM/dd")
            ' Loads the day's entries into the shared s...Tbl arrays. Everything that follows for
            ' this day reads those arrays by index.
            ii = ScheduleExtendFunction(yoteiReadFunction(CDate(dispdate)))   '内部配列に読込、件数を返す
            If ii = 0 Then   'データなし
                datarow = datarow + 1
                DataGridView1.Rows.Add(1)
                Call DateEditSub(datarow, cnt)  '日付セット
                ' A blank row uses index 00000, the same as the first real entry. A committed edit
                ' on it passes index 0 to CellEndEditSub along with the date.
                DataGridView1(0, datarow).Tag = dispdate & "00000"
                DataGridView1(1, datarow).Value = ""
                DataGridView1(1, datarow).Style.BackColor = Color.White
                DataGridView1(1, datarow).Style.ForeColor = Color.Black
            Else
                For scnt As Integer = 0 To ii - 1
                    datarow = datarow + 1
                    DataGridView1.Rows.Add(1)
                    ' The date text appears only on the first row of each day. The rows after it
                    ' are blank in column 0 but keep the day in their Tag.
                    If scnt = 0 Then Call DateEditSub(datarow, cnt) '日付セット
                    ' The Tag is the date followed by the entry index padded to 5 digits.
                    ' doListViewEnterSub reads it back with Substring(0, 10) and Substring(10, 5),
                    ' so both widths must stay fixed.
                    DataGridView1(0, datarow).Tag = dispdate & scnt.ToString("00000")
                    ' The title and the optional "（start～）" time are joined by a tab. The edit
                    ' code cuts at the first tab to get the title alone.
                    DataGridView1(1, datarow).Value = sTitleTbl(scnt) & vbTab & IIf(sTimeTbl(scnt) = "", "", "（" & sTimeTbl(scnt) & "～）")
                    DataGridView1(1, datarow).Style.BackColor = classIDColorSet(sColorTbl(scnt))
                    Call KanryoStrikeoutSetSub(DataGridView1, 1, datarow, sKanryoFlagTbl(scnt))
                    ' Red text marks entries that have a notification timing set. The gray
                    ' placeholder check below overrides it.
                    DataGridView1(1, datarow).Style.ForeColor = IIf(sKickDataTbl(scnt) = "", Color.Black, Color.Red)
                    If sTitleTbl(scnt) = "（このセルは未入力です）" Then
                        DataGridView1(1, datarow).Style.ForeColor = Color.Gray
                    End If
                Next scnt
            End If

        Next cnt
        DataGridView1.AutoResizeColumn(0)
        ' The saved top row is clamped to the last existing row. For example, a saved index of 40
        ' with only 25 rows now scrolls to row 24.
        DataGridView1.FirstDisplayedScrollingRowIndex = Math.Min(FirstRowIdx2, DataGridView1.RowCount - 1)
        ListDispFlag = False
        DataGridView1.Invalidate()
    End Sub
    '*********************************************************************************
    '　処理内容 : 日付セルの処理
    '*********************************************************************************
    Private Sub DateEditSub(ByVal mm As Integer, ByVal ii As Integer)
        Dim youbiColor As Color
        Dim youbi As Integer
        Dim youbiStr = New String() {"日", "月", "火", "水", "木", "金", "土"}
        ' DayOfWeek counts Sunday as 0 through Saturday as 6, which matches the order of youbiStr.
        ' Sunday is coloured red, Saturday blue, and other days black.
        youbi = CType(iFirstDate.AddDays(ii).DayOfWeek, Integer)
        DataGridView1(0, mm).Value = iFirstDate.AddDays(ii).ToString("yyyy/MM/dd") & " (" & youbiStr(youbi Mod 7) & ")"
        '祝祭日・土・日時刻の設定
        Select Case youbi Mod 7
            Case 0
                youbiColor = Color.Red
            Case 6
                youbiColor = Color.Blue
            Case Else
                youbiColor = Color.Black
        End Select
        DataGridView1(0, mm).Style.ForeColor = youbiColor
    End Sub

    '*********************************************************************************
    '　処理内容 : ワンポイント・マウス入った時の処理
    '*********************************************************************************
    Private Sub OnePointButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles OnePointButton.MouseEnter
        OnePointButton.Image = My.Resources.OnePointIcon2
    End Sub
    '*********************************************************************************
    '　処理内容 : ワンポイント・マウス出た時の処理
    '*********************************************************************************
    Private Sub OnePointButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles OnePointButton.MouseLeave
        OnePointButton.Image = My.Resources.OnePointIcon1
    End Sub
    '*********************************************************************************
    '　処理内容 : ワンポイントアドバイスの設定
    '*********************************************************************************
    Private Sub OnePointAdviceSetSub()
        ' ToolTip2 belongs only to the help button and uses a 30-second pop delay, so the long
        ' explanation stays readable.
        With ToolTip2
            .IsBalloon = True
            .UseAnimation = True
            .UseFading = True
            .ToolTipIcon = ToolTipIcon.Info
            .AutoPopDelay = 30000
            .ToolTipTitle = "機能説明"
        End With
        Dim msg As String
        msg = "中央の一覧表では、指定した範囲のスケジュールを管理（入力＆表示）することができます。" & vbCrLf & _
                    "◇基本的なスケジュール管理機能はカレンダービューに準じます｡" & vbCrLf & _
                    "◇スケジュールデータは他のビューと共通です。" & vbCrLf & _
                    "◇表示範囲は環境設定ダイアログで指定します。" & vbCrLf & _
                    "◇左側の小さなカレンダーをクリックすると､その日を先頭としたスケジュールに変わります。" & vbCrLf & _
                    "◇右下のボタンをクリックすると、週単位、月単位でスケジュールを移動することができます。" & vbCrLf & _
                    "◇右側のリストでは日時未定のスケジュールを管理することができます｡"
        ToolTip2.SetToolTip(OnePointButton, msg)
    End Sub
    '*********************************************************************************
    '　処理内容 : 行がクリックされた時（Cell(INDEX=0をのぞく)で直接入力を開始する)
    '*********************************************************************************
    Private Sub DataGridView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseUp
        ' Only a left-button release starts or ends editing. Right-button presses go through the
        ' context menu path in MouseDown.
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        Dim dgvHti As DataGridView.HitTestInfo = DataGridView1.HitTest(e.X, e.Y)
        If dgvHti.RowIndex = -1 Then Exit Sub
        ' Column 0 holds the date and is never edited, and the header row (index -1) is skipped on
        ' the line above.
        If dgvHti.ColumnIndex = 0 Then Exit Sub
        If csOpenFlag Then
            ' A click that closes an open context menu only clears the selection and does not
            ' start editing.
            DataGridView1.ClearSelection() : Exit Sub
        End If
        If TextBox1.Visible Then
            ' A click while an edit is open commits that edit and stops, so a second click is
            ' needed to start a new edit.
            Call doListViewEnterSub("enter") : DataGridView1.ClearSelection() : Exit Sub
        End If
        ' The edited row is taken from the grid's current cell, which the click has already moved,
        ' and is stored in InputRowIdx for doListViewEnterSub.
        InputRowIdx = DataGridView1.CurrentCell.OwningRow.Index
        Call TextBoxSetSub(DataGridView1, 1, InputRowIdx, TextBox1)
        ' The full cell text, including the tab and time suffix, is kept for the change check made
        ' on commit.
        oldCellText = DataGridView1.CurrentCell.Value
        ' The gray placeholder row opens with an empty box instead of showing the placeholder
        ' text.
        If DataGridView1.CurrentCell.Value.ToString.StartsWith("（このセルは未入力です）" & vbTab) Then
            TextBox1.Text = ""
        Else
            TextBox1.Text = DataGridView1.CurrentCell.Value
            Dim tabCode As Integer = TextBox1.Text.IndexOf(vbTab)
            If TextBox1.Text <> "" Then
                ' Only the title before the tab is offered for editing. A tab at position 0 (an
                ' empty title) leaves the text as it is.
                If tabCode > 0 Then
                    TextBox1.Text = TextBox1.Text.Substring(0, tabCode)
                End If
            End If
        End If
        ' The hover tooltip is switched off so it does not cover the edit box. doListViewEnterSub
        ' switches it back on.
        ToolTip1.Active = False
        TextBox1.Visible = True
        TextBox1.BringToFront()
        TextBox1.Focus()
    End Sub
    '*********************************************************************************
    '　処理内容 : スクロール時（入力中なら、終了させる)
    '*********************************************************************************
    Private Sub DataGridView1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView1.Scroll
        ' Mono scrolls the grid while the form is still being built, before Load makes TextBox1.
        If LoadSw = False Then Exit Sub
        If TextBox1.Visible Then
            ' Scrolling discards the edit instead of saving it, since the box would no longer sit
            ' over its cell.
            Call doListViewEnterSub("cancel")
        End If
        ' Forces a full repaint so that the day-boundary and today lines drawn in CellPainting
        ' stay correct after scrolling.
        DataGridView1.Invalidate()
    End Sub
    '*********************************************************************************
    '　処理内容 : 直接入力時の制御　その１
    '*********************************************************************************
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Select Case e.KeyChar
            Case ControlChars.Cr
                Call doListViewEnterSub("enter")
            Case ChrW(27)
                Call doListViewEnterSub("cancel")
            Case ControlChars.Tab 'Tabを抑止する(TextBoxのシステムに任せると改行したような動きをしてしまう)
                ' The tab is swallowed so it cannot enter the text, which keeps the tab available
                ' as the title and time separator in the cell text.
                e.Handled = True
        End Select
    End Sub
    '*********************************************************************************
    '　処理内容 : Visible状態の変化で、その他の部分をEnable,Disabledする
    '*********************************************************************************
    Private Sub TextBox1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.VisibleChanged
        If LoadSw = False Then Exit Sub
        ' The rest of the form is enabled or disabled with the edit box, and the grid stops being
        ' read-only only while the box is visible.
        Call ControlEnabledSub(TextBox1)
        DataGridView1.ReadOnly = Not (TextBox1.Visible)
    End Sub
    '*********************************************************************************
    '　処理内容 : 直接入力でのEnter時の処理（フォームのサイズに合わせたリサイズ処理）
    '*********************************************************************************
    Private Sub doListViewEnterSub(ByVal para As String)
        ' Any value other than "enter", compared case-insensitively, is treated as a cancel: the
        ' text is thrown away and only the hide and reset steps below run.
        If para.ToLower = "enter" Then
            'カーソルのあった位置のデータを更新する
            If TextBox1.Text <> oldCellText Then
                ' The date and the entry index come from the edited row's Tag, which means
                ' InputRowIdx must still refer to the same row and the grid must not have been
                ' rebuilt since the edit started.
                Dim cellDate As Date = CDate(DataGridView1.Item(0, InputRowIdx).Tag.ToString.Substring(0, 10))
                Dim cellRowIdx As Integer = CInt(DataGridView1.Item(0, InputRowIdx).Tag.ToString.Substring(10, 5))
                ' The text is passed on with tabs and line breaks removed, and the list is then
                ' redrawn from the updated data.
                Call CellEndEditSub(cellDate, cellRowIdx, TabCrlfDeleteSub(TextBox1))
                Call reDispListSub()
            End If
        End If
        ' These reset steps run on both commit and cancel, and hiding the box raises
        ' TextBox1_VisibleChanged, which re-enables the rest of the form.
        oldCellText = "" : TextBox1.Text = "" : TextBox1.Visible = False
        ToolTip1.Active = True
        DataGridView1.ClearSelection()

    End Sub
    '*********************************************************************************
    '　処理内容 : セル描画のオーバーライド　
    '*********************************************************************************
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        ' Header cells (row -1) and anything painted before Shown are left to the default painter.
        If LoadSw = False Then Exit Sub
        If e.RowIndex = -1 Then Exit Sub
        ' Green marks the border of today's rows. The other two pens use the theme colours, one
        ' for horizontal lines and one for vertical lines.
        Dim penK As New Pen(Color.Green, 1)     '今日の境界線
        Dim penM2 As New Pen(BaseMiddleColor2, 1)
        Dim penM As New Pen(BaseMiddleColor, 1)
        Dim datadate As String = DataGridView1.Item(0, e.RowIndex).Tag.ToString.Substring(0, 10)
        ' Horizontal lines use penA and vertical lines use penD. Both switch to green when the
        ' row's date is today.
        Dim penA As Pen = IIf(CDate(datadate) = Today, penK, penM2)
        Dim penD As Pen = IIf(CDate(datadate) = Today, penK, penM)
        Dim penA2 As Pen = penA
        If e.RowIndex < DataGridView1.RowCount - 1 Then
            ' When the next row starts a new day and that day is today, this row's bottom line
            ' becomes green, so the line between the previous day and today is also green.
            If DataGridView1.Item(0, e.RowIndex).Tag.ToString.Substring(0, 10) <> DataGridView1.Item(0, e.RowIndex + 1).Tag.ToString.Substring(0, 10) Then
                If CDate(DataGridView1.Item(0, e.RowIndex + 1).Tag.ToString.Substring(0, 10)) = Today Then
                    penA2 = penK
                End If
            End If
        End If

        Select Case e.ColumnIndex
            Case 0
                ' The date cell is filled with a left-to-right gradient that starts pink on days
                ' YasumiFunc marks as 1 and starts in the theme colour on other days. Only the
                ' text is drawn on top, so the default background is not painted.
                Call GradientBrushEngineSub(e, IIf(YasumiFunc(CDate(datadate)) = 1, Color.Pink, BaseMiddleColor2), Color.White)
                e.Paint(e.ClipBounds, DataGridViewPaintParts.ContentForeground)
                Call BottomLineDrawSub(e, penA2)
                Call LeftLineDrawEngineSub(e, penD)
                ' Setting Handled stops the default painting, which would otherwise draw over the
                ' custom lines.
                e.Handled = True
            Case 1
                ' The title cell keeps its class background colour and selection highlight. The
                ' right edge gets a vertical line, while the date cell gets a left line.
                e.Paint(e.ClipBounds, DataGridViewPaintParts.Background Or _
                                      DataGridViewPaintParts.SelectionBackground Or _
                                      DataGridViewPaintParts.ContentForeground)
                Call BottomLineDrawSub(e, penA2)
                Call RightLineDrawEngineSub(e, penD)
                e.Handled = True
        End Select
        ' penA, penA2 and penD only refer to these three pens, so disposing these three releases
        ' everything created in this call.
        penK.Dispose()
        penM2.Dispose()
        penM.Dispose()
    End Sub

    ''' <summary>
    ''' Lines are drawn only at day boundaries, so all rows of one day look like a single block. Row
    ''' 0 also gets a top line, the last row always gets a bottom line, and other rows get a bottom
    ''' line only when the next row's Tag date differs.
    ''' </summary>
    Private Sub BottomLineDrawSub(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs, ByVal pn As Pen)
        If e.RowIndex = 0 Then
            Call TopLineDrawEngineSub(e, pn)
            If DataGridView1.Item(0, e.RowIndex).Tag.ToString.Substring(0, 10) _
                        <> DataGridView1.Item(0, e.RowIndex + 1).Tag.ToString.Substring(0, 10) Then
                Call BottomLineDrawEngineSub(e, pn)
            End If
        ElseIf e.RowIndex = DataGridView1.RowCount - 1 Then
            Call BottomLineDrawEngineSub(e, pn)
        Else    'その他の行
            If DataGridView1.Item(0, e.RowIndex).Tag.ToString.Substring(0, 10) _
                        <> DataGridView1.Item(0, e.RowIndex + 1).Tag.ToString.Substring(0, 10) Then
                Call BottomLineDrawEngineSub(e, pn)
            End If
        End If
    End Sub

    Private Sub GradientBrushEngineSub(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs, ByVal color1 As Color, ByVal color2 As Color)
        ' The gradient runs horizontally across the full cell bounds, but the fill starts one
        ' pixel in, which leaves the leftmost pixel column for the left line.
        Dim oB As New Drawing2D.LinearGradientBrush(e.CellBounds, color1, color2, Drawing2D.LinearGradientMode.Horizontal)
        e.Graphics.FillRectangle(oB, e.CellBounds.X + 1, e.CellBounds.Y, e.CellBounds.Width - 1, e.CellBounds.Height)
        oB.Dispose()
    End Sub

    Private Sub TopLineDrawEngineSub(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs, ByVal pn As Pen)
        ' Drawn one pixel above the cell, on the row above it.
        e.Graphics.DrawLine(pn, e.CellBounds.X, e.CellBounds.Y - 1, e.CellBounds.Right - 1, e.CellBounds.Y - 1)
    End Sub

    Private Sub BottomLineDrawEngineSub(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs, ByVal pn As Pen)
        e.Graphics.DrawLine(pn, e.CellBounds.X, e.CellBounds.Bottom - 1, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
    End Sub

    Private Sub LeftLineDrawEngineSub(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs, ByVal pn As Pen)
        e.Graphics.DrawLine(pn, e.CellBounds.X, e.CellBounds.Y, e.CellBounds.X, e.CellBounds.Bottom - 1)
    End Sub

    Private Sub RightLineDrawEngineSub(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs, ByVal pn As Pen)
        e.Graphics.DrawLine(pn, e.CellBounds.Right - 1, e.CellBounds.Y, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
    End Sub

    ''' <summary>
    ''' The tooltip is rebuilt each time the mouse enters a cell. It is skipped during a rebuild
    ''' because the row Tags are being replaced then.
    ''' </summary>
    Private Sub DataGridView1_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellMouseEnter
        If LoadSw = False Then Exit Sub
        If e.RowIndex = -1 Then Exit Sub
        If ListDispFlag Then Exit Sub
        Dim s As String = ""
        Try

            Dim nowDate As Date = CDate(DataGridView1.Item(0, e.RowIndex).Tag.ToString.Substring(0, 10))
            ' Anniversaries come back as one string separated by "/". Each part is listed with a
            ' number starting at 1 under "[記念日]".
            Dim s2 As String = kinenFileReadEnginefunction(nowDate)
            If s2 <> "" Then
                s = "[記念日]"
                Dim sr() As String = Split(s2, "/")
                If UBound(sr) >= 0 Then
                    For cnt2 As Integer = 0 To UBound(sr)
                        Call AppendTextSub(s, vbCrLf, cnt2 + 1 & "." & sr(cnt2))
                    Next cnt2
                End If
            End If
            ' The day's entries are reloaded into the shared tables, and the "[スケジュール]" heading is
            ' added before the first entry, on a new line when anniversaries came first.
            Dim cc As Integer = ScheduleExtendFunction(yoteiReadFunction(nowDate))  '内部配列に読込、件数を返す
            Dim scnt As Integer = 0      'カウンター
            For cnt As Integer = 0 To cc - 1
                If scnt = 0 Then
                    Call AppendTextSub(s, IIf(s = "", "", vbCrLf), "[スケジュール]")
                End If
                ' Each entry adds its number and title, then "/" and the start time, "-" and the
                ' end time, and "/" and the notification timing, each through AppendTextSub.
                Call AppendTextSub(s, vbCrLf, scnt + 1 & "." & sTitleTbl(cnt))
                Call AppendTextSub(s, "/", sTimeTbl(cnt))
                Call AppendTextSub(s, "-", sTimeTbl2(cnt))
                Call AppendTextSub(s, "/", sKickDataTbl(cnt))
                scnt += 1
            Next cnt

            ToolTip1.IsBalloon = True
            ToolTip1.AutoPopDelay = 10000
            ToolTip1.ToolTipIcon = ToolTipIcon.Info

            ' Removing all previous tips first keeps the text of the cell left earlier from
            ' staying attached to the grid.
            ToolTip1.RemoveAll()

            ' When toolTipFlag is set, an empty text is attached, so no tooltip appears.
            ToolTip1.SetToolTip(DataGridView1, IIf(toolTipFlag = False, s, ""))
            ' The tooltip title is set to the hovered day's date.
            ToolTip1.ToolTipTitle = CDate(nowDate)
        Catch ex As Exception

        End Try

    End Sub

End Class
