' Handles in-place text editing for two kinds of grid: the timed schedule chart (DataGridView1)
' and the per-day undated-schedule grids. It also builds hover tooltips and the help balloon. A
' left mouse-up checks the selection, places an overlay text box (TextBox1 or TextBox3) over the
' cell and fills it with the existing title. Enter, Escape or a scroll then goes to
' doTimeViewEnterSub or doMiteiViewEnterSub. These save through CellEndEditSub only when the text
' changed, then hide the box and clear the selection. Both editors share oldCellText, so only one
' edit should be open at a time.
Option Explicit On

Imports System.Windows.Forms
Imports System.Drawing.Drawing2D


Partial Friend Class frmTimeView
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------------------------
    'タイムチャートのドラグ＆ドロップ処理
    '---------------------------------------------------------------------------------
    Private Sub DataGridView1_Mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseUp

        ' When the flag is set, this mouse-up is swallowed once and the flag is reset, so a later
        ' plain click opens the editor normally.
        If QueryContinueDragFlag Then
            QueryContinueDragFlag = False
            Exit Sub
        End If

        ' Set before any check so that the ClearSelection calls below and doTimeViewEnterSub have
        ' a grid to act on; doTimeViewEnterSub sets it back to Nothing.
        InputDGView = DataGridView1

        If e.Button <> MouseButtons.Left Then Exit Sub

        ' Only day columns 1..timeviewCols are editable; column 0 and column timeviewCols+1 are
        ' rejected. For example, with timeviewCols = 7, columns 1 to 7 pass.
        If selStartCol <= 0 OrElse selStartCol >= timeviewCols + 1 Then
            InputDGView.ClearSelection()
            Exit Sub
        End If
        If selEndCol <= 0 OrElse selEndCol >= timeviewCols + 1 Then
            InputDGView.ClearSelection()
            Exit Sub
        End If

        If selStartRow = -1 Then
            InputDGView.ClearSelection()
            Exit Sub
        End If
        If selEndRow = -1 Then
            InputDGView.ClearSelection()
            Exit Sub
        End If

        ' A click while the editor is already open saves the pending text instead of starting a
        ' new edit.
        If TextBox1.Visible Then
            doTimeViewEnterSub("enter")
            Exit Sub
        End If

        ' A selection that spans two days gives a count of 2 and is dropped, so one edit never
        ' covers more than one day.
        If SelectedColumnCount(InputDGView, timeviewCols - 1) <> 1 Then  '複数セル選択の場合は何もしない
            InputDGView.ClearSelection()
            Exit Sub
        End If

        ' WidthBtn is indexed by zero-based day (selStartCol - 1), while ColumnExpandSub takes the
        ' grid column. After expanding, the widths are recomputed and that day is redrawn before
        ' the text box is placed.
        If AutoExpandFlag Then

            If WidthBtn(selStartCol - 1).Tag = "" Then
                '縮小列の時は拡大する()
                ColumnExpandSub(selStartCol)
                BtnAndMiteiColWidthSub()
                dispSchedule7Sub(selStartCol - 1)
            End If
        End If

        Dim cellText As String
        ' A Tag of "000000" marks an empty slot. Otherwise its first two characters are a
        ' one-based schedule number: Tag "03..." gives InputPosIdx 2, and the row and text come
        ' from sTimeTbl(2) and sTitleTbl(2). ScheduleExtendFunction runs first on this day's data,
        ' the same order CellMouseEnter uses before reading these tables.
        If InputDGView.CurrentCell.Tag <> "000000" Then
            Dim sEndPos As Integer
            sEndPos = ScheduleExtendFunction(scheduleData(0, selStartCol - 1))                          'タイムチャートのカレント列にスケジュールデータが既に存在すれば、その終了位置を返す
            InputPosIdx = CInt(InputDGView.CurrentCell.Tag.Substring(0, 2)) - 1
            InputRowIdx = FromRowPos(sTimeTbl(InputPosIdx))
            cellText = sTitleTbl(InputPosIdx)
        Else
            InputRowIdx = selStartRow
            cellText = ""
        End If

        ' oldCellText keeps the starting text so that Enter saves only a real change.
        TextBoxSetSub(InputDGView, selStartCol, InputRowIdx, TextBox1)
        oldCellText = cellText
        TextBox1.Text = oldCellText

        ' The tooltip is switched off while editing and switched back on in doTimeViewEnterSub.
        ToolTip1.Active = False
        TextBox1.Visible = True
        TextBox1.BringToFront()
        TextBox1.Focus()
    End Sub

    Private Sub DataGridView1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView1.Scroll
        ' Mono scrolls the grid while the form is still being built, before Load makes TextBox1.
        If LoadSw = False Then Exit Sub
        '前の内容を確定しないで別のセルを選択した場合も
        If TextBox1.Visible Then
            ' The overlay is placed for one cell, so scrolling cancels the edit rather than
            ' leaving the box over the wrong cell.
            doTimeViewEnterSub("cancel")
            Exit Sub
        End If
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            doTimeViewEnterSub("enter")
        ElseIf e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Escape) Then
            doTimeViewEnterSub("cancel")
        ElseIf e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Tab) Then
            ' Marking Tab as handled stops a tab character from being typed into the box.
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.VisibleChanged
        If LoadSw = False Then Exit Sub
        ControlEnabledSub(TextBox1)
        ' The grid is read-only whenever the editor is hidden and editable while it is shown.
        DataGridView1.ReadOnly = Not TextBox1.Visible
    End Sub

    ''' <summary>
    ''' Any para other than "enter" (case-insensitive) acts as cancel. Enter with unchanged text
    ''' also acts as cancel. Both paths then reset the editor and redraw the chart.
    ''' </summary>
    Private Sub doTimeViewEnterSub(ByVal para As String)
        If para.ToLower = "enter" Then

            '新しいテキストと比べて異なる場合にデータとの連結を行う
            If TextBox1.Text <> oldCellText Then
                ' Tabs and line breaks are removed and the text is trimmed before saving. The day
                ' index, schedule index, start row and selEndRow + 1 then go to CellEndEditSub.
                TextBox1.Text = TabCrlfDeleteSub(TextBox1)
                TextBox1.Text = Trim(TextBox1.Text)
                CellEndEditSub(selStartCol - 1, InputPosIdx, InputRowIdx, selEndRow + 1, TextBox1.Text)
            End If
        End If

        oldCellText = ""
        TextBox1.Text = ""
        TextBox1.Visible = False
        ToolTip1.Active = True
        InputDGView.ClearSelection()
        ' The next DataGridView1_Mouseup must assign InputDGView again.
        InputDGView = Nothing
        disp7Sub2(1)                                'スケジュールの再描画
        Exit Sub

    End Sub

    '選択されたセルが属するカラム数を返す
    Private Function SelectedColumnCount(ByRef DGview As DataGridView, ByVal Cols As Integer) As Integer
        ' row1 has Cols + 1 slots. Grid column c marks slot c - 1, so the first day column (1)
        ' lands in slot 0. Cells in columns 2 and 3 mark slots 1 and 2 and give 2. Several cells
        ' in one column set the same slot and count once.
        Dim row1(Cols) As Integer
        Dim cnt As Integer
        Dim cell As DataGridViewCell
        Dim i As Integer

        SelectedColumnCount = 0
        cnt = 0
        Array.Clear(row1, 0, row1.GetUpperBound(0))

        Dim selCells As DataGridViewSelectedCellCollection = DGview.SelectedCells()
        For Each cell In selCells
            row1(cell.ColumnIndex - 1) = 1
        Next

        For i = 0 To row1.GetUpperBound(0)
            If row1(i) = 1 Then
                cnt = cnt + 1
            End If
        Next
        SelectedColumnCount = cnt
    End Function

    '---------------------------------------------------------------------------------
    '未定スケジュールの処理の定義
    '---------------------------------------------------------------------------------
    Private Sub DGView1_Mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button <> MouseButtons.Left Then Exit Sub
        If TextBox3.Visible = True Then
            doMiteiViewEnterSub("enter")
            Exit Sub
        End If

        MiteiDGView = sender
        ' The last two characters of the grid's Name must be digits; CInt fails otherwise.
        MiteiCurCol = CInt(Microsoft.VisualBasic.Right(MiteiDGView.Name, 2))        '列のインデックス

        'マウスポインタの当該位置に新しい行を追加
        Dim rowIdx As Integer
        Dim hti As DataGridView.HitTestInfo = MiteiDGView.HitTest(e.X, e.Y)

        If AutoExpandFlag Then

            ' MiteiCurCol is a zero-based day, so the grid column passed to ColumnExpandSub is
            ' MiteiCurCol + 1. This matches the chart path's WidthBtn(selStartCol - 1) and
            ' ColumnExpandSub(selStartCol).
            If WidthBtn(MiteiCurCol).Tag = "" Then
                '縮小列の時は拡大する()
                ColumnExpandSub(MiteiCurCol + 1)
                BtnAndMiteiColWidthSub()
            End If
        End If

        Dim cellText As String

        ' A click below the last row appends a blank row, and MiteiPosIdx = -1 marks it as a new
        ' entry. A click on an existing row edits the current row instead: a leading "○" is
        ' stripped from the shown text, and the Tag gives the schedule index.
        If hti.RowIndex = -1 Then
            MiteiDGView.RowCount = MiteiDGView.RowCount + 1
            rowIdx = MiteiDGView.RowCount - 1
            cellText = ""
            MiteiPosIdx = -1
        Else
            rowIdx = MiteiDGView.CurrentCell.OwningRow.Index            '行のインデックス
            cellText = IIf(Microsoft.VisualBasic.Left(CStr(MiteiDGView.Item(0, rowIdx).Value), 1) = "○", Mid(CStr(MiteiDGView.Item(0, rowIdx).Value), 2), MiteiDGView.Item(0, rowIdx).Value)
            MiteiPosIdx = MiteiDGView.Item(0, rowIdx).Tag
        End If

        TextBoxSetSub(MiteiDGView, 0, rowIdx, TextBox3)
        oldCellText = cellText
        TextBox3.Text = oldCellText
        TextBox3.Visible = True
        TextBox3.BringToFront()
        TextBox3.Focus()
    End Sub

    Private Sub DGView1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        '前の内容を確定しないで別のセルを選択した場合も
        If TextBox3.Visible Then
            ' As with the chart, scrolling cancels an open edit because the box no longer lines up
            ' with its row.
            doMiteiViewEnterSub("cancel")
        End If
        Exit Sub
    End Sub

    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            doMiteiViewEnterSub("enter")
        ElseIf e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Escape) Then
            doMiteiViewEnterSub("cancel")
        ElseIf e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Tab) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox3_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.VisibleChanged
        If LoadSw = False Then Exit Sub
        ' Only the enabled state is toggled here; unlike TextBox1, the grid's ReadOnly is left
        ' alone.
        ControlEnabledSub(TextBox3)
    End Sub

    Private Sub doMiteiViewEnterSub(ByVal para As String)
        Dim saved As Boolean = False
        If para.ToLower = "enter" Then
            '新しいテキストと比べて異なる場合にデータとの連結を行う
            If TextBox3.Text <> oldCellText Then
                ' Only tabs and line breaks are removed here; the text is not trimmed as it is in
                ' the chart editor. The redraw happens only after a save.
                CellEndEditSub(MiteiCurCol, MiteiPosIdx, TabCrlfDeleteSub(TextBox3))
                disp7Sub2(1)                                'スケジュールの再描画
                saved = True
            End If
        End If

        ' A blank row appended for a new entry is removed again when nothing was saved.
        If Not saved AndAlso MiteiPosIdx = -1 AndAlso MiteiDGView.RowCount > 0 Then
            MiteiDGView.RowCount = MiteiDGView.RowCount - 1
        End If

        ' MiteiDGView stays assigned after the edit ends, unlike InputDGView.
        oldCellText = ""
        TextBox3.Text = ""
        TextBox3.Visible = False
        MiteiDGView.ClearSelection()
    End Sub

    '---------------------------------------------------------------------------------
    'タイムチャートのマウスオーバー処理
    '---------------------------------------------------------------------------------

    Private Sub DataGridView1_CellMouseEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellMouseEnter
        ' Nothing happens during load, while the chart editor is open, or over the first and last
        ' columns.
        If LoadSw = False Then Exit Sub
        If TextBox1.Visible Then Exit Sub
        If e.ColumnIndex = 0 Then Exit Sub
        If e.ColumnIndex = DataGridView1.Columns.Count - 1 Then Exit Sub

        ' colIdx2 caches the last column, so the tooltip is rebuilt only when the pointer moves
        ' into a different day.
        If colIdx2 <> e.ColumnIndex Then
            colIdx2 = e.ColumnIndex
            Dim i, cols, k As Integer
            Dim str As String = ""
            Dim text() As String
            i = colIdx2 - 1
            If kinen(0, i) <> "" Then
                str = "[記念日]"
                ' Anniversary entries are separated by "/" and listed with numbers from 1, each on
                ' its own line.
                text = Split(kinen(0, i), "/")
                If UBound(text) >= 0 Then
                    For k = 0 To UBound(text)
                        AppendTextSub(str, ChrW(13) & ChrW(10), k + 1 & "." & text(k))
                    Next
                End If
            End If

            cols = ScheduleExtendFunction(scheduleData(0, i))
            k = 0
            For j As Integer = 0 To cols - 1
                ' The schedule heading is written once, before the first entry. It is preceded by
                ' a line break only when anniversary text came first.
                If k = 0 Then AppendTextSub(str, IIf(str = "", "", ChrW(13) & ChrW(10)), "[スケジュール]")
                ' Each entry adds a number, title, start time, end time and sKickDataTbl value,
                ' joined by the separators passed to AppendTextSub.
                AppendTextSub(str, ChrW(13) & ChrW(10), k + 1 & "." & sTitleTbl(j))
                AppendTextSub(str, "/", sTimeTbl(j))
                AppendTextSub(str, "-", sTimeTbl2(j))
                AppendTextSub(str, "/", sKickDataTbl(j))
                k = k + 1
            Next
            ToolTip1.IsBalloon = True
            ToolTip1.AutoPopDelay = 10000
            ToolTip1.ToolTipIcon = ToolTipIcon.Info
            ToolTip1.RemoveAll()
            ' When toolTipFlag is set, the tip text is empty. The title shows the day's date as
            ' yyyy/M/d.
            ToolTip1.SetToolTip(DataGridView1, IIf(toolTipFlag = False, str, ""))
            ToolTip1.ToolTipTitle = yyyymmdd(0, i).ToString("yyyy/M/d")
        End If

    End Sub

    Private Sub OnePointAdviceSetSub()
        ToolTip2.IsBalloon = True
        ToolTip2.UseAnimation = True
        ToolTip2.UseFading = True
        ToolTip2.ToolTipIcon = ToolTipIcon.Info
        ' The help balloon stays up for 30 seconds because its text is long.
        ToolTip2.AutoPopDelay = 30000
        ToolTip2.ToolTipTitle = "機能説明"

        Dim str As String
        str = "中央に15分単位のスケジュール､左側の小さなカレンダーで当月と翌月分のスケジュール、" & ChrW(13) & ChrW(10)
        str = str & "その下には時刻未定のスケジュール、更に右側のリストでは日時未定のスケジュールを管理することができます｡" & ChrW(13) & ChrW(10)
        str = str & "◇基本的なスケジュール管理機能はカレンダービューに準じます｡" & ChrW(13) & ChrW(10)
        str = str & "◇基本的な操作方法もカレンダービューに準じます｡" & ChrW(13) & ChrW(10)
        str = str & "◇表示日数は7～10日の間で選択することができます。(環境設定ダイアログから)" & ChrW(13) & ChrW(10)
        str = str & "◇タイムチャートと時刻未定スケジュールの領域サイズを調整することができます。" & ChrW(13) & ChrW(10)
        str = str & "◇ドラグ＆ドロップによりスケジュールを直接操作することができます｡" & ChrW(13) & ChrW(10)
        str = str & "◇先頭に表示する時刻をウィンドウ下部で指定することができます。" & ChrW(13) & ChrW(10)
        str = str & "◇デザインや配色は固定です。変更することはできません。" & ChrW(13) & ChrW(10)
        str = str & "◇スケジュールデータはカレンダービュー､ノートビューと共通です。"

        ToolTip2.SetToolTip(OnePointButton, str)
    End Sub


    Private Sub OnePointButton_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles OnePointButton.MouseEnter
        ' The icon swaps on hover; the MouseLeave handler puts OnePointIcon1 back.
        OnePointButton.Image = My.Resources.OnePointIcon2
    End Sub

    ''' <summary>
    ''' マウスがコントロールから離れた時に実行
    ''' </summary>
    Private Sub OnePointButton_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles OnePointButton.MouseLeave
        OnePointButton.Image = My.Resources.OnePointIcon1
    End Sub

End Class
