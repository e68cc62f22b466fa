''' <summary>
''' Handles the right-click context menus of several schedule grids and runs the edit commands
''' chosen from them: a day grid, a two-day form, a list view, a time-table grid and an
''' undetermined-time grid. Each open handler hit-tests the click, stores the target in this
''' module's public fields (grid, row, column, day index) and enables or disables each menu item.
''' The command routines later read those fields instead of taking the target again. Copy, cut and
''' paste exchange items through the clipboard as a tab-separated record that starts with a "?*%"
''' field, while any other clipboard text is pasted as a bare title. Cut, paste, completion and row
''' insertion first call Md時刻監視.kickTimeMailSending and return while it reports True.
''' </summary>
Module MdContextMenu操作

    ''' <summary>
    ''' Grid that was last right-clicked, set by the open handlers so later commands know which view
    ''' the menu belongs to.
    ''' </summary>
    Public csDGView As DataGridView
    Public csDGViewIdx As Integer
    ''' <summary>
    ''' Schedule row targeted by the menu. Set to -1 when the empty area below the rows is clicked.
    ''' In the list and undetermined views it comes from a cell Tag rather than the grid row.
    ''' </summary>
    Public csRowIdx As Integer
    Public csColIdx As Integer
    ''' <summary>
    ''' Day index used with yyyymmdd(0, …) and scheduleData(0, …) by the command routines. Each open
    ''' handler sets it before the menu is shown.
    ''' </summary>
    Public csDateIdx As Integer
    Public csBackColorSave As Color
    Public csTodoCursorPosition As Point
    ''' <summary>
    ''' Zero-based schedule position taken from the two-digit Tag prefix of a time-table cell.
    ''' </summary>
    Public csPosIdx As Integer
    Public csTimeCursorPosition As Point
    ''' <summary>
    ''' Grid row clicked in the undetermined-time grid, or -1 when the empty area was clicked.
    ''' </summary>
    Public MiteiColIdx As Integer
    Public MiteiRowIdx As Integer
    Public csCursorPosition As Point
    Public csOpenFlag As Boolean
    ''' <summary>
    ''' Date parsed from the list-view row Tag, used as the target day for list-view commands.
    ''' </summary>
    Public csDataDate As Date
    ''' <summary>
    ''' Grid row of the list view under the last right-click. The row-insert routine starts its
    ''' placeholder search from this row.
    ''' </summary>
    Public csDgvRowIdx As Integer

#Region "「完了」テキストのセット"
    '----------------------------------------------------------------------------
    'サブルーチン名： kanryoTextSetSub
    '機能：        完了テキストのセット
    '戻り値：      なし
    '----------------------------------------------------------------------------
    Public Sub kanryoTextSetSub(ByVal dgvCell As DataGridViewCell, ByRef csKanryo As ToolStripMenuItem)
        ' A cell that is empty or holds the input placeholder (in the list view followed by its tab)
        ' has nothing to mark as done.
        If dgvCell.Value = "" Or dgvCell.Value = "（このセルは未入力です）" Or dgvCell.Value = "（このセルは未入力です）" & vbTab Then
            ' The label is reset as well, so a menu last opened on a finished item does not keep
            ' showing the reset text.
            csKanryo.Enabled = False
            csKanryo.Text = "完了"
        Else
            csKanryo.Enabled = True
            ' A struck-out cell font is the only completion marker read here. A cell with no
            ' Style.Font counts as not done, and the item then offers "完了" instead of "完了をリセット".
            If Not dgvCell.Style.Font Is Nothing AndAlso dgvCell.Style.Font.Strikeout _
                Then csKanryo.Text = "完了をリセット" Else csKanryo.Text = "完了"
        End If
    End Sub
#End Region

#Region "スケジュールの複写"
    '----------------------------------------------------------------------------
    'サブルーチン名： csCopySub
    '機能：        スケジュールの複写
    '戻り値：      なし
    '----------------------------------------------------------------------------
    Public Sub csCopySub(ByVal yyyymmddw As Date, ByVal rowIdx As Integer, ByVal span As Integer)
        Dim szCopyBuff, data1, data2 As String
        Dim useRow As Integer

        ' Loads the day's schedule through yoteiReadFunction and passes it to
        ' ScheduleExtendFunction before the row tables below are read.
        useRow = MdスケジュールReadWrite.ScheduleExtendFunction(MdスケジュールReadWrite.yoteiReadFunction(yyyymmddw))
        ' Times are copied only when span is 0. With any other span both time fields go out empty,
        ' so the pasted copy has no time.
        data1 = IIf(span = 0, sTimeTbl(rowIdx), "")
        data2 = IIf(span = 0, sTimeTbl2(rowIdx), "")

        ' Record layout: field 0 is the "?*%" marker, then start time, end time, title, colour,
        ' kick data and completion flag. That gives seven fields at indexes 0 to 6, which the
        ' paste routines split and index by position.
        szCopyBuff = "?*%" & vbTab & data1 & vbTab & data2 & vbTab _
            & sTitleTbl(rowIdx) & vbTab & sColorTbl(rowIdx) & vbTab & sKickDataTbl(rowIdx) & vbTab & sKanryoFlagTbl(rowIdx)
        'クリップボードに書き込む
        Clipboard.SetDataObject(szCopyBuff, False)
    End Sub
#End Region

#Region "スケジュールのカット"
    '----------------------------------------------------------------------------
    'サブルーチン名： csCutSub
    '機能：        スケジュールのカット
    '戻り値：      なし
    '----------------------------------------------------------------------------
    Public Sub csCutSub(ByVal yyyymmddw As Date, ByVal rowIdx As Integer, ByVal span As Integer)
        '時刻監視メール送付中チェック
        If Md時刻監視.kickTimeMailSending() = True Then
            Exit Sub
        End If
        ' kickRunSw2 is held True while the copy and delete run, and it is cleared again at the
        ' end.
        Md時刻監視.kickRunSw2 = True

        '【Copy】
        csCopySub(yyyymmddw, rowIdx, span)

        '【Delete】
        MdスケジュールReadWrite.ScheduleDeleteSub(yyyymmddw, rowIdx)

        Md時刻監視.kickRunSw2 = False
    End Sub
#End Region

#Region "スケジュールの貼付け"
    '----------------------------------------------------------------------------
    'サブルーチン名： csPasteSub
    '機能：        スケジュールの貼付け
    '戻り値：      なし
    '----------------------------------------------------------------------------
    Public Sub csPasteSub(ByVal yyyymmddw As Date)
        Dim TimeStrData() As String: Dim data2 As String
        Dim csData As String

        '時刻監視メール送付中チェック
        If Md時刻監視.kickTimeMailSending() = True Then
            Exit Sub
        End If
        Md時刻監視.kickRunSw2 = True

        csData = MdClipboard.ClipboardGetText()
        If csData = "" Then
            ' The flag is lowered before this early return, so an empty clipboard does not leave
            ' kickRunSw2 set.
            Md時刻監視.kickRunSw2 = False
            Exit Sub
        End If
        ' The first four characters are checked: the three-character marker plus the tab that
        ' follows it.
        If Left(csData, 4) = "?*%" & vbTab Then
            TimeStrData = Split(csData, vbTab)
            ' Pads the array to seven entries so that indexes 1 to 6 exist even when the record
            ' has fewer fields. csTimePasteSub relies on this, because it writes six-field
            ' records.
            ReDim Preserve TimeStrData(6)
            ' Colour (field 4) and completion flag (field 6) are converted to Integer, and the
            ' other fields pass through as text.
            Call ScheduleAddSub(yyyymmddw, TimeStrData(1), TimeStrData(2), TimeStrData(3), CInt(TimeStrData(4)), TimeStrData(5), CInt(TimeStrData(6)))
        Else
            ' Foreign text has every tab and line break removed, so a multi-line selection becomes
            ' one title. It is added with no times, colour 0, empty kick data and flag 0.
            data2 = csData.Replace(vbTab, "").Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "")
            Call ScheduleAddSub(yyyymmddw, "", "", data2, 0, "", 0)
        End If
        Md時刻監視.kickRunSw2 = False
    End Sub
#End Region

#Region "スケジュールの完了"
    '----------------------------------------------------------------------------
    'サブルーチン名： csKanryoSub
    '機能：        スケジュールの完了
    '戻り値：      なし
    '----------------------------------------------------------------------------
    Public Sub csKanryoSub(ByVal yyyymmddw As Date, ByVal rowIdx As Integer)
        '時刻監視メール送付中チェック
        If Md時刻監視.kickTimeMailSending() = True Then
            Exit Sub
        End If
        Md時刻監視.kickRunSw2 = True
        ' Passes field number 6 with an empty value to ScheduleUpdateSub4 for the row chosen when
        ' the menu opened.
        Call ScheduleUpdateSub4(yyyymmddw, rowIdx, 6, "")
        Md時刻監視.kickRunSw2 = False
    End Sub
#End Region

#Region "コンテキストメニューOPEN処理"
    '----------------------------------------------------------------------------
    'サブルーチン名： ContextMenuOpenSub
    '機能：        コンテキストメニューOPEN処理
    '戻り値：      なし
    '----------------------------------------------------------------------------
    Public Sub ContextMenuOpenSub(ByRef CMenu As ContextMenuStrip, ByRef csDelete As ToolStripMenuItem, _
            ByRef csCopy As ToolStripMenuItem, ByRef csCut As ToolStripMenuItem, ByRef csPaste As ToolStripMenuItem, _
            ByRef csClass As ToolStripMenuItem, ByRef csKanryo As ToolStripMenuItem, ByRef csKick As ToolStripMenuItem, ByRef DateIdx As Integer, _
            ByVal sender As DataGridView, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Only the right button opens the menu. Other buttons fall through with no effect.
        If e.Button = MouseButtons.Right Then
            Dim dgv中 As DataGridView.HitTestInfo = sender.HitTest(e.X, e.Y)
            '日付テキスト以外が押された場合のみコンテキストメニューを表示する
            If dgv中.Type = DataGridViewHitTestType.Cell Or dgv中.Type = DataGridViewHitTestType.None Then
                csDGView = sender
                ' Stores the day index the caller passed, so later commands such as paste use
                ' yyyymmdd(0, csDateIdx).
                csDateIdx = DateIdx
                Dim useRow As Integer
                'スケジュールエリアの使用行数の取得
                useRow = MdスケジュールReadWrite.ScheduleExtendFunction(MdスケジュールReadWrite.yoteiReadFunction(yyyymmdd(0, csDateIdx)))

                Dim text1 As String

                If dgv中.Type = DataGridViewHitTestType.Cell Then
                    'カーソルのある行の取得
                    csRowIdx = dgv中.RowIndex
                    csColIdx = dgv中.ColumnIndex

                    ' Copy, cut, delete and classify are allowed only when the clicked cell has
                    ' text.
                    text1 = csDGView(csColIdx, csRowIdx).Value
                    csDelete.Enabled = IIf(text1 = "", False, True)
                    csCopy.Enabled = csDelete.Enabled
                    csCut.Enabled = csDelete.Enabled
                    csClass.Enabled = IIf(text1 = "", False, True)
                    kanryoTextSetSub(csDGView(csColIdx, csRowIdx), csKanryo)
                    '時刻が入っていない時はkick機能不許可(メール送付不可)
                    csKick.Enabled = IIf(sTimeTbl(csRowIdx) = "", False, True)
                Else
                    '行を超えた領域を右クリックした場合
                    csRowIdx = -1
                    csColIdx = -1
                    csDelete.Enabled = False
                    csCopy.Enabled = False
                    csCut.Enabled = False
                    csClass.Enabled = False
                    csKanryo.Enabled = False
                    csKick.Enabled = False
                End If
                ' Paste depends only on what is on the clipboard, whichever area was clicked.
                csPaste.Enabled = MdClipboard.ClipboardPresentCheck()

                'コンテキストメニュー表示
                CMenu.Show(sender, e.X, e.Y)
            End If
        End If
    End Sub
#End Region

#Region "コンテキストメニューOPEN処理"
    '----------------------------------------------------------------------------
    'サブルーチン名： ContextMenuOpenSub4
    '機能：        コンテキストメニューOPEN処理
    '戻り値：      なし
    '----------------------------------------------------------------------------
    Public Sub ContextMenuOpenSub4(ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim useRow As Integer
        Dim text1 As String

        If e.Button = MouseButtons.Right Then
            Dim dgv中 As DataGridView.HitTestInfo = frmListView.DataGridView1.HitTest(e.X, e.Y)
            'カーソルのある行の取得
            csDgvRowIdx = dgv中.RowIndex
            ' Only the text column (column 1) opens the menu. Clicks on the date column or outside
            ' the cells do nothing.
            If dgv中.Type = DataGridViewHitTestType.Cell AndAlso dgv中.ColumnIndex = 1 Then
                ' The Tag of the row's column-0 cell packs the schedule date in its first ten
                ' characters. The next five characters hold the schedule row, so "00012" gives
                ' csRowIdx 12.
                csDataDate = CType(frmListView.DataGridView1(0, csDgvRowIdx).Tag.ToString.Substring(0, 10), Date)
                csRowIdx = CType(frmListView.DataGridView1(0, csDgvRowIdx).Tag.ToString.Substring(10, 5), Integer)
                'スケジュールエリアの使用行数の取得
                useRow = MdスケジュールReadWrite.ScheduleExtendFunction(MdスケジュールReadWrite.yoteiReadFunction(csDataDate))
                text1 = frmListView.DataGridView1(1, csDgvRowIdx).Value

                '「行追加」の使用可否
                frmListView.csInsert50.Enabled = IIf(text1 = "" Or text1 = "（このセルは未入力です）" & vbTab, False, True)

                ' Delete, copy, cut and classify all follow the insert item's state.
                frmListView.csDelete50.Enabled = frmListView.csInsert50.Enabled
                frmListView.csCopy50.Enabled = frmListView.csInsert50.Enabled
                frmListView.csCut50.Enabled = frmListView.csInsert50.Enabled
                frmListView.csClass50.Enabled = frmListView.csInsert50.Enabled
                MdContextMenu操作.kanryoTextSetSub(frmListView.DataGridView1(1, dgv中.RowIndex), frmListView.csKanryo50)
                ' Kick is allowed only when the schedule row has a start time, looked up with the
                ' Tag-derived row index, not the grid row.
                frmListView.csKick50.Enabled = IIf(sTimeTbl(csRowIdx) = "", False, True)
                frmListView.csPaste50.Enabled = MdClipboard.ClipboardPresentCheck()

                'コンテキストメニュー表示
                frmListView.ContextMenuStrip1.Show(frmListView.DataGridView1, e.X, e.Y)
            End If
        End If
    End Sub
#End Region

#Region "セル入力の為の行挿入(Undo,Redo対応)"
    '----------------------------------------------------------------------------
    'サブルーチン名： csRowInsertAndInputSub
    '機能：        セル入力の為の行挿入
    '戻り値：      なし
    '----------------------------------------------------------------------------
    Public Sub csRowInsertAndInputSub(ByVal yyyymmddw As Date)
        Dim i As Integer

        'Undo用にデータを保存します
        MdUndoRedo.PreUndoDataSaveSub(1, yyyymmddw, Date.MinValue)

        'csRowIdxで指定された行にデータを挿入します
        csRowInsertSub(yyyymmddw)

        'Undoデータ保存
        MdUndoRedo.UndoDataSaveSub(1, yyyymmddw, Date.MinValue)

        'セルへの直接入力を行う為の変数＆表示設定

        'スケジュールの中から「（このセルは未入力です）」を見つけ、その行を入力対象とする
        InputRowIdx = -1
        ' Searches downward from the clicked row, because csRowInsertSub has already redrawn the
        ' list with the new placeholder entry.
        For i = csDgvRowIdx To frmListView.DataGridView1.RowCount - 1
            ' The placeholder appears in the list with a trailing tab, so the test uses StartsWith
            ' on that exact prefix.
            If frmListView.DataGridView1(1, i).Value.ToString.StartsWith("（このセルは未入力です）" & vbTab) Then
                InputRowIdx = i
                Exit For
            End If
        Next

        If InputRowIdx >= 0 Then
            ' Places TextBox1 over column 1 of the found row, so typing appears to edit that cell
            ' directly.
            TextBoxSetSub(frmListView.DataGridView1, 1, InputRowIdx, frmListView.TextBox1)
            frmListView.TextBox1.Text = ""
            oldCellText = ""
            ' The tooltip is switched off while the overlay textbox is active.
            frmListView.ToolTip1.Active = False
            frmListView.TextBox1.Visible = True
            frmListView.TextBox1.BringToFront()
            frmListView.TextBox1.Focus()
        End If

    End Sub
#End Region

#Region "セル入力の為の行挿入"
    '----------------------------------------------------------------------------
    'サブルーチン名： csRowInsertSub
    '機能：        セル入力の為の行挿入
    '戻り値：      なし
    '----------------------------------------------------------------------------
    Public Sub csRowInsertSub(ByVal yyyymmddw As Date)
        '時刻監視メール送付中チェック
        If Md時刻監視.kickTimeMailSending() = True Then
            Exit Sub
        End If
        Md時刻監視.kickRunSw2 = True
        ' Adds an entry whose title is the placeholder text, with no times, colour 0, no kick data
        ' and flag 0.
        ScheduleAddSub(yyyymmddw, "", "", "（このセルは未入力です）", 0, "", 0)

        'フォームの再表示
        frmListView.reDispListSub()
        Md時刻監視.kickRunSw2 = False
    End Sub
#End Region

#Region "コンテキストメニューOPEN処理(時刻表対応)"
    '----------------------------------------------------------------------------
    'サブルーチン名： TimeContextMenuOpenSub
    '機能：        コンテキストメニューOPEN処理
    '戻り値：      なし
    '----------------------------------------------------------------------------
    Public Sub TimeContextMenuOpenSub(ByRef CMenu As ContextMenuStrip, ByRef csDelete As ToolStripMenuItem, _
        ByRef csCopy1 As ToolStripMenuItem, ByRef csCopy2 As ToolStripMenuItem, _
        ByRef csCut1 As ToolStripMenuItem, ByRef csCut2 As ToolStripMenuItem, ByRef csPaste As ToolStripMenuItem, ByRef csInput As ToolStripMenuItem, _
        ByRef csClass As ToolStripMenuItem, ByRef csKick As ToolStripMenuItem, ByRef csKanryo As ToolStripMenuItem, _
        ByVal sender As DataGridView, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim text1 As String: Dim useRow As Integer

        If e.Button = MouseButtons.Right Then
            Dim dgv中 As DataGridView.HitTestInfo = sender.HitTest(e.X, e.Y)
            '日付テキスト以外が押された場合のみコンテキストメニューを表示する
            If dgv中.Type = DataGridViewHitTestType.Cell Then
                csDGView = sender
                'カーソルのある行＆列の取得
                csRowIdx = dgv中.RowIndex
                csColIdx = dgv中.ColumnIndex
                ' Column 0 is excluded by the check below. Column 1 maps to day 0, column 2 to day
                ' 1, and so on up to timeviewCols.
                csDateIdx = csColIdx - 1

                If (csColIdx >= 1 And csColIdx <= timeviewCols And csRowIdx >= 0) Then
                    'スケジュールエリアの使用行数の取得
                    useRow = MdスケジュールReadWrite.ScheduleExtendFunction(scheduleData(0, csDateIdx))
                    ' The first two characters of a cell Tag hold a 1-based schedule number, with
                    ' "00" for an empty slot. A Tag beginning "03" gives csPosIdx 2.
                    csPosIdx = CType(csDGView(csColIdx, csRowIdx).Tag.Substring(0, 2), Integer) - 1
                    text1 = CType(csDGView(csColIdx, csRowIdx).Tag.Substring(0, 2), String)

                    '削除
                    csDelete.Enabled = IIf(text1 = "00", False, True)
                    '複写
                    csCopy1.Enabled = csDelete.Enabled
                    csCopy2.Enabled = csDelete.Enabled
                    '切取り
                    csCut1.Enabled = csDelete.Enabled
                    csCut2.Enabled = csDelete.Enabled
                    '貼付け
                    If MdClipboard.ClipboardPresentCheck() = False Then
                        csPaste.Enabled = False
                    Else
                        csPaste.Enabled = True
                    End If
                    '入力
                    csInput.Enabled = True      '常に許可
                    '分類
                    csClass.Enabled = csDelete.Enabled
                    'キック
                    csKick.Enabled = csDelete.Enabled
                    '完了
                    If text1 = "00" Then
                        ' For an empty slot, the clicked cell itself is tested.
                        kanryoTextSetSub(sender(csColIdx, csRowIdx), csKanryo)
                    Else
                        Dim rowPos As Integer
                        ' For an item, the strike-out state is read from the cell at the row where
                        ' the item's start time falls, not from the clicked cell. This keeps the
                        ' label the same wherever the item's span is clicked.
                        rowPos = frmTimeView.FromRowPos(sTimeTbl(CType(text1, Integer) - 1))
                        kanryoTextSetSub(sender(csColIdx, rowPos), csKanryo)
                    End If

                    'コンテキストメニュー表示
                    CMenu.Show(sender, e.X, e.Y)
                End If
            End If
        End If
    End Sub
#End Region

#Region "スケジュールの貼付け(時刻表対応)"
    '----------------------------------------------------------------------------
    'サブルーチン名： csTimePasteSub
    '機能：        スケジュールの貼付け
    '戻り値：      なし
    '----------------------------------------------------------------------------
    Public Sub csTimePasteSub()
        Dim csData, TimeStr As String
        Dim TimeStrData() As String

        '時刻監視メール送付中チェック
        If Md時刻監視.kickTimeMailSending() = True Then
            Exit Sub
        End If
        csData = MdClipboard.ClipboardGetText()
        If csData = "" Then
            Exit Sub
        End If
        If Left(csData, 4) = "?*%" & vbTab Then
            TimeStrData = Split(csData, vbTab)
            ' A copied item with no start time is pinned to the clicked row, with start and end
            ' set to the same time.
            If TimeStrData(1) = "" Then
                TimeStrData(1) = frmTimeView.TimeHensyuFunction(csRowIdx)
                TimeStrData(2) = TimeStrData(1)
            Else
                Dim csSpan As Integer
                ' Span counts the rows the item covered, both ends included. An item spanning rows
                ' 40 to 43 gives 43 - 40 + 1 = 4.
                csSpan = frmTimeView.ToRowPos(TimeStrData(1), TimeStrData(2)) - frmTimeView.FromRowPos(TimeStrData(1)) + 1
                ' A paste that would run past row 96 is dropped. For example, a span of 4 at row
                ' 94 gives 98 and returns without changing the clipboard. At row 10 the new times
                ' become those of rows 10 and 14.
                If csRowIdx + csSpan > 96 Then
                    Exit Sub
                Else
                    TimeStrData(1) = frmTimeView.TimeHensyuFunction(csRowIdx)
                    TimeStrData(2) = frmTimeView.TimeHensyuFunction(csRowIdx + csSpan)
                End If
            End If
            ' The rewritten record replaces the clipboard text, because csPasteSub takes its input
            ' only from the clipboard.
            System.Windows.Forms.Clipboard.SetDataObject(System.String.Join(vbTab, TimeStrData), False)
        Else
            Dim Date1 As String
            TimeStr = frmTimeView.TimeHensyuFunction(csRowIdx)
            Date1 = csData.Replace(vbTab, "").Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "")
            ' Plain text is wrapped as a six-field record with the clicked row's time as both
            ' start and end. csPasteSub's ReDim Preserve then supplies the missing completion
            ' field.
            System.Windows.Forms.Clipboard.SetDataObject("?*%" & vbTab & TimeStr & vbTab & TimeStr & vbTab & Date1 & vbTab & "0" & vbTab & "0", False)
        End If
        ' Pending window messages are processed before csPasteSub reads the clipboard back.
        Application.DoEvents()
        ' The actual add, including the mail-sending check and kickRunSw2, is done by csPasteSub
        ' for the day chosen when the menu opened.
        Call csPasteSub(yyyymmdd(0, csDateIdx))
        frmTimeView.disp7Sub(1)
        ' Puts back the text the user had copied, so the temporary record is not left on the
        ' clipboard. This step is skipped on the early returns above.
        System.Windows.Forms.Clipboard.SetDataObject(csData, False)
    End Sub
#End Region

#Region "コンテキストメニューOPEN処理(未定対応)"
    '----------------------------------------------------------------------------
    'サブルーチン名： MiteiContextMenuOpenSub
    '機能：        コンテキストメニューOPEN処理
    '戻り値：      なし
    '----------------------------------------------------------------------------
    Public Sub MiteiContextMenuOpenSub(ByRef DGView As DataGridView, ByRef CMenu As ContextMenuStrip, ByRef csDelete As ToolStripMenuItem, _
        ByRef csCopy As ToolStripMenuItem, ByRef csCut As ToolStripMenuItem, ByRef csPaste As ToolStripMenuItem, _
         ByRef csClass As ToolStripMenuItem, ByRef csKanryo As ToolStripMenuItem, ByVal e As System.Windows.Forms.MouseEventArgs)

        If e.Button = MouseButtons.Right Then
            Dim dgv中 As DataGridView.HitTestInfo = DGView.HitTest(e.X, e.Y)
            'セルが押された場合
            If dgv中.Type = DataGridViewHitTestType.Cell Then
                MiteiRowIdx = dgv中.RowIndex
                ' The day index is taken from the last two characters of the grid's Name. A name
                ' ending in "03" gives csDateIdx 3.
                csDateIdx = CType(Right(DGView.Name, 2), Integer)
                'カーソルのある行の取得
                If DGView(0, MiteiRowIdx).Tag <> "" Then
                    csRowIdx = CType(DGView(0, MiteiRowIdx).Tag, Integer)
                Else
                    csRowIdx = 0
                End If
                'スケジュールエリアの使用行数の取得
                Dim useRow As Integer
                useRow = MdスケジュールReadWrite.ScheduleExtendFunction(scheduleData(0, csDateIdx))
                ' Delete, and the copy, cut and classify items that follow it, are enabled only
                ' when the column-0 cell shows text.
                csDelete.Enabled = IIf(DGView(0, MiteiRowIdx).Value = "", False, True)
                '複写
                csCopy.Enabled = csDelete.Enabled
                '切取り
                csCut.Enabled = csDelete.Enabled
                '貼付け
                csPaste.Enabled = MdClipboard.ClipboardPresentCheck()
                '分類
                csClass.Enabled = csDelete.Enabled
                '完了
                kanryoTextSetSub(DGView(0, MiteiRowIdx), csKanryo)

                'コンテキストメニュー表示
                CMenu.Show(DGView, e.X, e.Y)
            ElseIf dgv中.Type = DataGridViewHitTestType.None Then
                ' Clicking below the rows targets no item (-1). Only paste can be enabled, and the
                ' menu is still shown.
                MiteiRowIdx = -1
                csDateIdx = CType(Right(DGView.Name, 2), Integer)
                csRowIdx = -1
                'スケジュールエリアの使用行数の取得
                Dim useRow As Integer
                useRow = MdスケジュールReadWrite.ScheduleExtendFunction(scheduleData(0, csDateIdx))
                csDelete.Enabled = False
                '複写
                csCopy.Enabled = csDelete.Enabled
                '切取り
                csCut.Enabled = csDelete.Enabled
                '貼付け
                csPaste.Enabled = MdClipboard.ClipboardPresentCheck()
                '分類
                csClass.Enabled = csDelete.Enabled
                '完了
                csKanryo.Enabled = csDelete.Enabled

                'コンテキストメニュー表示
                CMenu.Show(DGView, e.X, e.Y)
            End If
        End If
    End Sub
#End Region

#Region "スケジュールの貼付け(未定対応)"
    '----------------------------------------------------------------------------
    'サブルーチン名： csMiteiPasteSub
    '機能：        スケジュールの貼付け
    '戻り値：      なし
    '----------------------------------------------------------------------------
    Public Sub csMiteiPasteSub()
        Dim data2 As String
        Dim csData As String
        Dim TimeStrData() As String

        '時刻監視メール送付中チェック
        If Md時刻監視.kickTimeMailSending() = True Then
            Exit Sub
        End If
        csData = MdClipboard.ClipboardGetText()
        If csData = "" Then
            Exit Sub
        End If
        If Left(csData, 4) = "?*%" & vbTab Then
            TimeStrData = Split(csData, vbTab)
            ' Start time, end time and kick data (field 5) are cleared, so the item is added
            ' without a time whatever the copied record held.
            TimeStrData(1) = ""
            TimeStrData(2) = ""
            TimeStrData(5) = ""
            ' The target day is the one stored in csDateIdx when the menu was opened.
            Call ScheduleAddSub(yyyymmdd(0, csDateIdx), TimeStrData(1), TimeStrData(2), TimeStrData(3), CInt(TimeStrData(4)), TimeStrData(5), CInt(TimeStrData(6)))
        Else
            data2 = csData.Replace(vbTab, "").Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "")
            Call ScheduleAddSub(yyyymmdd(0, csDateIdx), "", "", data2, 0, "", 0)
        End If
    End Sub
#End Region

#Region "スケジュールの完了(未定対応)"
    '----------------------------------------------------------------------------
    'サブルーチン名： csMiteiKanryoSub
    '機能：        スケジュールの完了
    '戻り値：      なし
    '----------------------------------------------------------------------------
    Public Sub csMiteiKanryoSub()
        '時刻監視メール送付中チェック
        If Md時刻監視.kickTimeMailSending() = True Then
            Exit Sub
        End If
        Md時刻監視.kickRunSw2 = True
        ' csKanryoSub repeats the mail-sending check and sets and clears kickRunSw2 itself, using
        ' the row stored by MiteiContextMenuOpenSub.
        Call csKanryoSub(yyyymmdd(0, csDateIdx), csRowIdx)
        ' The time-table form is redrawn after the change.
        frmTimeView.disp7Sub(1)
        Md時刻監視.kickRunSw2 = False
    End Sub
#End Region

#Region "コンテキストメニューOPEN処理(2日間表示対応)"
    '----------------------------------------------------------------------------
    'サブルーチン名： ContextMenuOpenSub
    '機能：        コンテキストメニューOPEN処理
    '戻り値：      なし
    '----------------------------------------------------------------------------
    Public Sub ContextMenuOpenSub(ByRef DateIdx As Integer, ByVal sender As DataGridView, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim text1 As String: Dim useRow As Integer
        If e.Button = MouseButtons.Right Then
            Dim dgv中 As DataGridView.HitTestInfo = sender.HitTest(e.X, e.Y)
            '日付テキスト以外が押された場合のみコンテキストメニューを表示する
            If dgv中.Type = DataGridViewHitTestType.Cell Or dgv中.Type = DataGridViewHitTestType.None Then
                csDGView = sender
                csDateIdx = DateIdx
                ' The all-copy, undetermined-copy items and their separator are shown only for the
                ' first of the two days (csDateIdx 0).
                frm2Days.csAllCopy2.Visible = IIf(csDateIdx = 0, True, False)
                frm2Days.csMiCopy2.Visible = IIf(csDateIdx = 0, True, False)
                frm2Days.csSplitBar1.Visible = IIf(csDateIdx = 0, True, False)
                'スケジュールエリアの使用行数の取得
                useRow = MdスケジュールReadWrite.ScheduleExtendFunction(MdスケジュールReadWrite.yoteiReadFunction(yyyymmdd(0, csDateIdx)))

                If dgv中.Type = DataGridViewHitTestType.Cell Then
                    'カーソルのある行の取得
                    csRowIdx = dgv中.RowIndex
                    ' The two-day grids have a single text column, so the column is always 0.
                    csColIdx = 0
                    text1 = csDGView(csColIdx, csRowIdx).Value
                    frm2Days.csDelete2.Enabled = IIf(text1 = "", False, True)
                    frm2Days.csCopy2.Enabled = frm2Days.csDelete2.Enabled
                    frm2Days.csCut2.Enabled = frm2Days.csDelete2.Enabled
                    frm2Days.csClass2.Enabled = IIf(text1 = "", False, True)
                    kanryoTextSetSub(csDGView(csColIdx, csRowIdx), frm2Days.csKanryo2)
                    ' The kick item needs a start time in sTimeTbl for the same row index as the
                    ' grid row.
                    frm2Days.csKick2.Enabled = IIf(sTimeTbl(csRowIdx) = "", False, True)
                Else
                    ' Empty area below the rows: no target item, so everything except paste is
                    ' disabled.
                    csRowIdx = -1
                    csColIdx = -1
                    frm2Days.csDelete2.Enabled = False
                    frm2Days.csCopy2.Enabled = False
                    frm2Days.csCut2.Enabled = False
                    frm2Days.csClass2.Enabled = False
                    frm2Days.csKanryo2.Enabled = False
                    frm2Days.csKick2.Enabled = False
                End If
                frm2Days.csPaste2.Enabled = MdClipboard.ClipboardPresentCheck()

                'コンテキストメニュー表示
                frm2Days.ContextMenuStrip1.Show(sender, e.X, e.Y)
            End If
        End If
    End Sub
#End Region

End Module
