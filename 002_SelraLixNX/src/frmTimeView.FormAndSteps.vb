Imports System.Runtime.InteropServices

Partial Friend Class frmTimeView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' While TextBox1 is visible an entry is open in the chart, so Resize, FormClosing and
    ''' MouseDown commit it with doTimeViewEnterSub("enter") or skip the menu.
    ''' </summary>
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents TextBox3 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Maps a chart row to {bold font, original font} for each cell made bold when the context menu
    ''' opens; Closing uses it to put the fonts back and then empties it.
    ''' </summary>
    Private csFontSaveTbl As New Dictionary(Of Integer, Font())

    Private Sub frmTimeView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        InputDGView = Nothing
        InputAreaReadySub(TextBox1)
        InputAreaReadySub(TextBox3)

        ' Mono does not re-anchor a hidden control when the view is maximized after Load, so that the
        ' lower part of the view would lie under the step buttons: there nothing is hidden.
        If Type.GetType("Mono.Runtime") Is Nothing Then
            SplitContainer1.Visible = False

            DataGridView1.Visible = False ' ちらつき軽減のため

            Panel2.Visible = False
            Panel3.Visible = False
            Panel4.Visible = False
            OnePointButton.Visible = False
        End If

        Me.ControlBox = False
        Me.WindowState = FormWindowState.Maximized
        Me.BackColor = BaseMiddleColor2
        ToolStrip3.BackColor = BaseMiddleColor2
        SplitContainer1.Panel1.BackColor = BaseMiddleColor2
        SplitContainer1.BackColor = BaseMiddleColor2

        ToolTip1.Active = True
        ToolTip1.ShowAlways = True   ' Mono pops a tooltip in an MDI child up only with ShowAlways
        ToolTip1.IsBalloon = True
        ToolTip1.AutoPopDelay = 10000 ' 見えている時間(ミリ秒)
        ToolTip1.ToolTipIcon = ToolTipIcon.Info
        ToolTip1.ToolTipTitle = "" ' タイトル

        dragBox = Rectangle.Empty
        ' The shared reference to this form is set here and cleared to Nothing in FormClosed.
        m_frmTimeView = Me

        ' The chart has four rows per hour, so a start hour of 8 makes FirstRowIdx 32.
        FirstRowIdx = timeviewIniTime * 4

        DataGridViewInitSub1()

        WidthBtnInitSub()

        ToolStripLabel1.Width = CInt(35.0F * perDPIX)

        MiteiDGViewCreateSub()

        SmallCalendarInitSub(1, DataGridView4, Label4)
        SmallCalendarInitSub(2, DataGridView5, Label5)

        SmallContextMenuCreateSub(DataGridView4)
        SmallContextMenuCreateSub(DataGridView5)

        TodoContextMenuCreateSub()

        OnePointAdviceSetSub()
        kickContextMenuSub(csKick7)
    End Sub

    Private Sub frmTimeView_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' The current distance is passed as the default, so with nothing saved yet the designer
        ' value stays; a stored value that is not numeric makes CInt throw.
        SplitContainer1.SplitterDistance = CInt(GetSetting("SelraLix.NX", "Startup", "MDISplitter", CType(SplitContainer1.SplitterDistance, String)))
        SplitContainer2.SplitterDistance = CInt(GetSetting("SelraLix.NX", "Startup", "TimeSplitter2", CType(SplitContainer2.SplitterDistance, String)))

        Date7InitSub()
        TodoDGViewInitSub(SplitContainer1, TodoDGView, tsSort1, tsSort2, tsSort3) ' 初期化No.7

        TodoVisibleChangeEngineSub1()

        DataGridView1.Visible = True

        TodayColExpandSub()

        BtnAndMiteiColWidthSub()

        disp7Sub(0)
        ' Mono keeps FirstDisplayedScrollingRowIndex without scrolling to it: there the chart is
        ' scrolled down to the start hour by making current the cell a screenful below it.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            ' With FirstRowIdx 32 and 20 rows on screen, row 51 becomes current, which leaves row
            ' 32 at the top; Math.Min keeps the index inside the grid when few rows follow.
            DataGridView1.CurrentCell = DataGridView1(0, Math.Min(FirstRowIdx + DataGridView1.DisplayedRowCount(False) - 1, DataGridView1.RowCount - 1))
            DataGridView1.ClearSelection()
        End If

        ' The buttons are placed only after every width above is set, because BtnPosSetSub centres
        ' them in the client width.
        BtnPosSetSub()

        SplitContainer1.Visible = True

        Panel2.Visible = True
        Panel3.Visible = True
        Panel4.Visible = True
        OnePointButton.Visible = True

        ' LoadSw is set last, so the Resize and SplitterMoved events raised while the form is
        ' being built do not relayout a form that is only half ready.
        LoadSw = True

    End Sub
    Private Sub frmTimeView_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        If LoadSw = False Then Exit Sub

        ' An open entry is committed before the chart is hidden and relaid out.
        If TextBox1.Visible = True Then doTimeViewEnterSub("enter")

        ' The grids are hidden during the width changes and shown again at the end, so they are
        ' not redrawn at each step.
        DataGridView1.Visible = False
        TableLayoutPanel1.Visible = False
        TodoDGView.Visible = False

        BtnAndMiteiColWidthSub()

        TodoDGViewInitSub(SplitContainer1, TodoDGView, tsSort1, tsSort2, tsSort3) ' 初期化No.7

        BtnPosSetSub()

        DataGridView1.Visible = True
        TableLayoutPanel1.Visible = True
        TodoDGView.Visible = True

    End Sub

    Private Sub frmTimeView_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If TextBox1.Visible = True Then doTimeViewEnterSub("enter")

        ' TextBox1 and the two class context menus are disposed only when taskTrayFlag is False;
        ' otherwise they are left in place.
        If taskTrayFlag = False Then
            TextBox1.Dispose()
            TodoClassContextMenuDisposeSub()
            SmallClassContextMenuDisposeSub()
        End If

    End Sub
    Private Sub frmTimeView_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        m_frmTimeView = Nothing
    End Sub
    Private Sub SplitContainer1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        If LoadSw = False Then Exit Sub

        BtnAndMiteiColWidthSub()
        TodoDGViewInitSub(SplitContainer1, TodoDGView, tsSort1, tsSort2, tsSort3)         ' 初期化No.7

        If TodoVisibleFlag = False Then
            SaveSetting("SelraLix.NX", "Startup", "MDISplitter", CType(SplitContainer1.SplitterDistance, String))
        End If

    End Sub
    Private Sub BtnPosSetSub()

        ' The span of the seven buttons is read before they move; the 2-pixel chaining below keeps
        ' it the same. For a client width of 1000 and a span of 400, idx is 588 and BackMBtn goes
        ' to 294. When the buttons do not fit, idx is negative and they start at 0.
        Dim idx As Integer = Me.ClientSize.Width - (NextMBtn.Right - BackMBtn.Left) - 12
        BackMBtn.Left = CInt(IIf(idx >= 0, idx / 2.0, 0))
        BackWBtn.Left = BackMBtn.Right + 2
        BackDBtn.Left = BackWBtn.Right + 2
        HomeBtn.Left = BackDBtn.Right + 2
        NextDBtn.Left = HomeBtn.Right + 2
        NextWBtn.Left = NextDBtn.Right + 2
        NextMBtn.Left = NextWBtn.Right + 2

    End Sub
    Private Sub BackMBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackMBtn.Click, BackMBtn2.Click

        Dim idx As Integer
        Dim tDate As Date = tFirstDate.AddMonths(-1)
        ' The date a month earlier is moved back to the start of its week: Sunday when weekFlag is
        ' False, and Monday otherwise, with Sunday mapped to 6. A Wednesday (3) goes back 3 days
        ' to Sunday, or 2 days to Monday.
        idx = CInt(IIf(weekFlag = False, tDate.DayOfWeek, IIf(tDate.DayOfWeek = 0, 6, tDate.DayOfWeek - 1)))
        tFirstDate = tDate.AddDays(-idx)

        Date7InitSub()
        TodayColExpandSub()
        disp7Sub(1)
    End Sub

    Private Sub NextMBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextMBtn.Click, NextMBtn2.Click

        Dim idx As Integer
        Dim tDate As Date = tFirstDate.AddMonths(1)
        ' This is the same week alignment as BackMBtn, applied one month ahead.
        idx = CInt(IIf(weekFlag = False, tDate.DayOfWeek, IIf(tDate.DayOfWeek = 0, 6, tDate.DayOfWeek - 1)))
        tFirstDate = tDate.AddDays(-idx)

        Date7InitSub()
        TodayColExpandSub()
        disp7Sub(1)
    End Sub
    Private Sub BackWBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackWBtn.Click

        ' Week and day steps move tFirstDate as it is, with no alignment to the start of a week.
        tFirstDate = tFirstDate.AddDays(-7)

        Date7InitSub()
        TodayColExpandSub()
        disp7Sub(1)
    End Sub
    Private Sub NextWBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextWBtn.Click

        tFirstDate = tFirstDate.AddDays(7)

        Date7InitSub()
        TodayColExpandSub()
        disp7Sub(1)
    End Sub
    Private Sub BackDBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackDBtn.Click, BackDBtn2.Click

        tFirstDate = tFirstDate.AddDays(-1)

        Date7InitSub()
        TodayColExpandSub()
        disp7Sub(1)
    End Sub
    Private Sub NextDBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextDBtn.Click, NextDBtn2.Click

        tFirstDate = tFirstDate.AddDays(1)

        Date7InitSub()
        TodayColExpandSub()
        disp7Sub(1)
    End Sub

    Private Sub HomeBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HomeBtn.Click, HomeBtn2.Click

        ' This uses the same Sunday or Monday start-of-week rule as the month buttons, applied to
        ' today.
        Dim idx As Integer = IIf(weekFlag = False, Today.DayOfWeek, IIf(Today.DayOfWeek = 0, 6, Today.DayOfWeek - 1))
        ' If TodayCenterFlag is True, today goes in the middle column: with 7 columns the view
        ' starts 3 days earlier, and with 6 columns Int(2.5) starts it 2 days earlier.
        tFirstDate = IIf(TodayCenterFlag = False, Today.AddDays(-idx), Today.AddDays(-Int((timeviewCols - 1) / 2.0)))

        Date7InitSub()
        TodayColExpandSub()
        disp7Sub(1)
    End Sub

    '時刻表ウィンドウ
    Private Sub tsTodoVisibleBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsTodoVisibleBtn.Click

        TodoVisibleChangeSub()

    End Sub
    '時刻表ウィンドウ
    Private Sub ToolStrip2_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip2.ItemClicked
        TodoSortSub(e, tsSort1, tsSort2, tsSort3)
    End Sub

    ' コンテクストメニュー表示 
    Private Sub DataGridView1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown

        ' The menu opens only when no entry is being typed. The click point is kept so that
        ' csInput7 can place the input engine at that position on screen.
        If TextBox1.Visible = False Then

            csTimeCursorPosition.X = e.X
            csTimeCursorPosition.Y = e.Y
            TimeContextMenuOpenSub(ContextMenuStrip1, csDelete7, csCopy71, csCopy72, _
                                   csCut71, csCut72, csPaste7, csInput7, _
                                   csClass7, csKick7, csKanryo7, DataGridView1, e)
        End If

    End Sub
    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

        ' The cell's colour is saved before the highlight so that Closing, and csInput7 after
        ' input, can restore it.
        csBackColorSave = DataGridView1.Item(csColIdx, csRowIdx).Style.BackColor
        DataGridView1.Item(csColIdx, csRowIdx).Style.BackColor = Color.LightSteelBlue

        With DataGridView1.Item(csColIdx, csRowIdx).Tag.ToString

            ' The first two characters of the cell tag are a number, and 0 means no group. For a
            ' non-zero value, every row in the column whose tag starts with the same number is set
            ' in bold.
            Dim col As Integer = CInt(.Substring(0, 2))

            If col > 0 Then
                For row As Integer = 0 To DataGridView1.RowCount - 1
                    With DataGridView1.Item(csColIdx, row)
                        If col = CInt(.Tag.ToString.Substring(0, 2)) Then

                            ' The bold font is stored with the font it replaces, so Closing can
                            ' tell whether the bold font is still in place.
                            Dim boldFont As New Font(.Style.Font, .Style.Font.Style Or FontStyle.Bold)
                            csFontSaveTbl(row) = New Font() {boldFont, .Style.Font}
                            .Style.Font = boldFont
                        End If
                    End With
                Next
            End If
        End With

        If csKick7.Enabled = True Then
            Dim tMenu As ToolStripMenuItem
            For Each tMenu In csKick7.DropDownItems
                ' Only the kick item whose text matches this position's entry in sKickDataTbl gets
                ' a check mark.
                tMenu.Checked = CType(IIf(tMenu.Text = sKickDataTbl(csPosIdx), True, False), Boolean)
            Next
        End If
        ' The class submenu is built each time the menu opens and is disposed again in Closing.
        ClassContextMenuCreateSub(csClass7)
    End Sub

    Private Sub ContextMenuStrip1_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosingEventArgs) Handles ContextMenuStrip1.Closing


        ClassContextMenuDisposeSub()

        ' This relies on csColIdx and csRowIdx being unchanged since Opening, so the same cell and
        ' group are restored.
        DataGridView1.Item(csColIdx, csRowIdx).Style.BackColor = csBackColorSave

        With DataGridView1.Item(csColIdx, csRowIdx).Tag.ToString

            Dim col As Integer = CInt(.Substring(0, 2))

            If col > 0 Then
                For row As Integer = 0 To DataGridView1.RowCount - 1
                    With DataGridView1.Item(csColIdx, row)
                        If col = CInt(.Tag.ToString.Substring(0, 2)) Then
                            ' If the saved bold font is still on the cell, the original font goes
                            ' back and the bold font is disposed.
                            If csFontSaveTbl.ContainsKey(row) AndAlso csFontSaveTbl(row)(0) Is .Style.Font Then
                                .Style.Font = csFontSaveTbl(row)(1)
                                csFontSaveTbl(row)(0).Dispose()
                            Else
                                ' If no font was saved for the row, or the cell's font has
                                ' changed, a new non-bold copy of the current font is set instead.
                                .Style.Font = New Font(.Style.Font, .Style.Font.Style And Not FontStyle.Bold)
                            End If
                        End If
                    End With
                Next
            End If
        End With
        ' The table is cleared so entries from this opening do not carry over to the next one.
        csFontSaveTbl.Clear()

    End Sub

    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked

        Dim csTag As ToolStripItem = e.ClickedItem

        Select Case csTag.Name


            Case "csDelete7"
                ' Each data-changing action is placed between PreUndoDataSaveSub and
                ' UndoDataSaveSub for the same date, so one undo step covers it. Copies change no
                ' data here and take no snapshot.
                PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Date.MinValue)
                ScheduleDeleteSub(yyyymmdd(0, csDateIdx), csPosIdx)
                UndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Date.MinValue)

                ' After a delete or csKanryo7 the chart is redrawn with disp7Sub2(1). This handler
                ' does not redraw after a paste.
                disp7Sub2(1)

            Case "csCopy71" : csCopySub(yyyymmdd(0, csDateIdx), csPosIdx, 0)

            Case "csCopy72" : csCopySub(yyyymmdd(0, csDateIdx), csPosIdx, 1)

            Case "csCut71"
                PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Date.MinValue)
                csCutSub(yyyymmdd(0, csDateIdx), csPosIdx, 0)
                UndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Date.MinValue)
                ' After a cut the chart is redrawn only while kickRunSw1 is False.
                If kickRunSw1 = False Then disp7Sub2(1)

            Case "csCut72"
                PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Date.MinValue)
                csCutSub(yyyymmdd(0, csDateIdx), csPosIdx, 1)
                UndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Date.MinValue)
                If kickRunSw1 = False Then disp7Sub2(1)

            Case "csPaste7"
                PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Date.MinValue)
                csTimePasteSub()
                UndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Date.MinValue)

            Case "csKanryo7"
                PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Date.MinValue)
                csKanryoSub(yyyymmdd(0, csDateIdx), csPosIdx)
                UndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Date.MinValue)

                disp7Sub2(1)

            Case "csInput7"
                ' Mono leaves the menu drawn over the dialog that its item opens, so it is closed first.
                ContextMenuStrip1.Close()
                ' With no selected cells, or a click outside the range last dragged (a right click
                ' leaves that range as it was), the clicked row is used as both the start and end row.
                If DataGridView1.SelectedCells.Count = 0 OrElse csColIdx <> selStartCol OrElse csRowIdx < Math.Min(selStartRow, selEndRow) OrElse csRowIdx > Math.Max(selStartRow, selEndRow) Then
                    InputEngineSub2(csColIdx, csRowIdx, DataGridView1.PointToScreen(csTimeCursorPosition), csRowIdx, csRowIdx) ' 入力エンジン
                Else
                    InputEngineSub2(csColIdx, csRowIdx, DataGridView1.PointToScreen(csTimeCursorPosition), selStartRow, selEndRow) ' 入力エンジン
                End If

                ' The highlight colour is removed again once the input engine returns.
                DataGridView1.Item(csColIdx, csRowIdx).Style.BackColor = csBackColorSave

        End Select

    End Sub

End Class
