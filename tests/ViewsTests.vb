Imports SelraLix.NX

''' <summary>
''' The note, time, list and 2Days views run from the program's start: showing and stepping,
''' direct typing in a cell, the 2Days copy to the next day, and the to-do pane.
''' </summary>
Public Class ViewsTests
    ''' <summary>
    ''' Code page 932 is Shift_JIS. The holiday file below declares it, and the to-do file is
    ''' decoded with it at the end.
    ''' </summary>
    Private Shared ReadOnly SJis As Text.Encoding = Text.Encoding.GetEncoding(932)

    ''' <summary>A data folder with a day off of this year, so no holiday reminder shows.</summary>
    Private Shared Function NewData() As String
        Dim root = StartTests.NewRoot()
        Directory.CreateDirectory(root)
        ' Declaring 2 January of the current year as a day off gives the program a holiday entry
        ' for this year. The text is encoded as its XML declaration states.
        File.WriteAllText(Path.Combine(root, "HolidayXmlFile.xml"),
                          "<?xml version='1.0' encoding='shift_jis'?><休日Root><休日 date=""" & Today.Year & "/1/2"" /></休日Root>", SJis)
        Return root
    End Function

    ''' <summary>The titles of a day file, in file order.</summary>
    Private Shared Function Titles(root As String, d As Date) As String()
        ' The `lines.Length - 1` range keeps `lines(i + 1)` inside the array, so a "##title" on
        ' the very last line is ignored. For example, "##title", "今日", "##time", "am 9:00" gives
        ' {"今日"}.
        Dim lines = ReadDay(root, d).Split(New String() {vbCrLf}, StringSplitOptions.None)
        Return Enumerable.Range(0, lines.Length - 1).Where(Function(i) lines(i) = "##title").Select(Function(i) lines(i + 1)).ToArray()
    End Function

    ''' <summary>
    ''' Stores the start view, queues the licence answer and runs the program with onMain on its
    ''' main window. It then restores view 0, rethrows any failure from inside the program, and
    ''' checks that every queued dialog answer was used.
    ''' </summary>
    Private Shared Sub Start(view As Integer, onMain As Action(Of frmMDIForm))
        SaveSetting("SelraLix.NX", "Startup", "CurrentView", view.ToString())
        StartTests.AnswerLicence()
        Dim failed As Exception = Nothing
        Try
            ' a failed check inside the program is carried out, so the main window still closes
            StartTests.RunProgram(Sub(m)
                                      Try
                                          onMain(m)
                                      Catch ex As Exception
                                          ' The exception is only kept here. Letting it escape the
                                          ' callback would stop the main window from closing.
                                          failed = ex
                                      End Try
                                  End Sub)
        Finally
            ' Runs even if RunProgram throws, so later tests start in view 0.
            SaveSetting("SelraLix.NX", "Startup", "CurrentView", "0")
        End Try
        ' ExceptionDispatchInfo rethrows with the exception's original stack trace rather than one
        ' starting here.
        If failed IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failed).Throw()
        ' Any Ui.Answer step still queued means an expected dialog never opened.
        Assert.Equal(0, Ui.Pending)
    End Sub

    ''' <summary>The date of the i-th day a view shows, as the view has set it.</summary>
    Private Shared Function Shown(i As Integer) As Date
        Return yyyymmdd(0, i)
    End Function

    Private Shared Function Column(g As DataGridView, col As Integer) As String
        ' Joins the column's values with no separator, and CStr turns empty cells into "". A
        ' column holding one entry therefore equals that entry's text exactly.
        Return String.Concat(Enumerable.Range(0, g.RowCount).Select(Function(r) CStr(g(col, r).Value)))
    End Function

    ''' <summary>A click on a cell (left unless told), or a press there and a release on toRow; a
    ''' row past the last clicks the empty space below the rows. The point is where the grid's own HitTest finds the
    ''' row among those shown (Mono's cell rectangles are off for a scrolled grid).</summary>
    Private Shared Sub ClickCell(g As DataGridView, col As Integer, row As Integer, Optional toRow As Integer = -1, Optional button As MouseButtons = MouseButtons.Left)
        ' Five pixels inside the column's left edge, so HitTest reports this column.
        Dim x = g.GetColumnDisplayRectangle(col, False).X + 5
        Dim at = Function(r As Integer)
                     If r >= g.RowCount Then
                         ' With no rows, the middle of the grid is clicked. Otherwise the point is
                         ' 5 pixels below the last pixel row that hits the last row, which is the
                         ' empty space under it.
                         Return New Point(x, If(r = 0, g.Height \ 2, Enumerable.Range(0, g.Height).Last(Function(y) g.HitTest(x, y).RowIndex = r - 1) + 5))
                     End If
                     ' The first pixel row that HitTest maps to row r, plus 2, so the point sits
                     ' inside that row even when the grid is scrolled.
                     Return New Point(x, Enumerable.Range(0, g.Height).First(Function(y) g.HitTest(x, y).RowIndex = r) + 2)
                 End Function
        ' Without toRow, press and release fall on the same point: a plain click.
        Dim p0 = at(row), p1 = at(If(toRow < 0, row, toRow))
        ' Down, move, then up through the protected handlers, so a press on row and a release on
        ' toRow select the rows between as a drag would.
        Raise(g, "OnMouseDown", New MouseEventArgs(button, 1, p0.X, p0.Y, 0))
        Raise(g, "OnMouseMove", New MouseEventArgs(button, 0, p1.X, p1.Y, 0))
        Raise(g, "OnMouseUp", New MouseEventArgs(button, 1, p1.X, p1.Y, 0))
    End Sub

    ''' <summary>Types into the input box laid over the cell and ends with Enter (ChrW(13)) or Esc (ChrW(27)).</summary>
    Private Shared Sub Type(box As TextBox, text As String, key As Char)
        ' The input box must already be open over the cell, and the key must close it. This proves
        ' Enter or Esc ended the edit.
        Assert.True(box.Visible)
        box.Text = text
        Raise(box, "OnKeyPress", New KeyPressEventArgs(key))
        Assert.False(box.Visible)
    End Sub

    <Fact>
    Public Sub EachViewShowsTheDayFilesAndStepsForwardAndBack()
        Dim root = NewData()
        ' DayOfWeek counts Sunday as 0. On a Wednesday this subtracts 3, giving this week's
        ' Sunday.
        Dim wk = Today.AddDays(-CInt(Today.DayOfWeek))      ' the views start on Sunday
        ' The first of the month before the month holding wk+13, the last of the 14 days the note
        ' view shows. For example, wk+13 on 11 April gives 1 March.
        Dim m1 = New Date(wk.AddDays(13).Year, wk.AddDays(13).Month, 1).AddMonths(-1)
        WriteDay(root, Today, "今日|am 9:00|am10:00")
        WriteDay(root, Today.AddDays(1), "明日")
        WriteDay(root, Today.AddDays(7), "来週")
        WriteDay(root, Today.AddDays(14), "再来週")
        WriteDay(root, m1, "前月")
        ' Today's index among the days from wk: 0 on Sunday up to 6 on Saturday.
        Dim t = (Today - wk).Days
        Start(1, Sub(m)
                     ' note view: 14 days from the week's start, steps of 1 and 2 weeks and a month
                     Dim n = DirectCast(m.ActiveMdiChild, frmNoteView)
                     Assert.Equal(wk, Shown(0))
                     ' A timed entry shows as ○, the title, a tab and the start time in full-width
                     ' brackets.
                     Assert.Equal("○今日" & vbTab & "（am 9:00～）", n.DGView1(t)(0, 0).Value)
                     Assert.Equal("○来週" & vbTab, n.DGView1(t + 7)(0, 0).Value)
                     ' Two days after today has no day file, so its grid has no rows.
                     Assert.Equal(0, n.DGView1((t + 2) Mod 14).RowCount)
                     n.BackMBtn.PerformClick() : Ui.Pump(500)
                     ' A month back, the view starts on the Sunday on or before m1. Pump gives the
                     ' step time to redraw.
                     Assert.Equal(m1.AddDays(-CInt(m1.DayOfWeek)), Shown(0))
                     Assert.Equal("○前月" & vbTab, n.DGView1(m1.DayOfWeek)(0, 0).Value)
                     n.NextMBtn.PerformClick() : Ui.Pump(500)
                     ' A month forward, the cell for the weekday of the next month's first shows
                     ' day 1.
                     Assert.Equal(1, Shown(CInt(m1.AddMonths(1).DayOfWeek)).Day)
                     n.NextW1Btn.PerformClick() : Ui.Pump(500)       ' a spread from mid-month
                     n.NextMBtn.PerformClick() : Ui.Pump(500)
                     ' A week forward and then a month forward still lands on the first of a
                     ' month, two months after m1.
                     Assert.Equal(m1.AddMonths(2), Shown(CInt(m1.AddMonths(2).DayOfWeek)))
                     n.HomeBtn.PerformClick() : Ui.Pump(500)
                     Assert.Equal(wk, Shown(0))
                     n.NextW2Btn.PerformClick() : Ui.Pump(500)
                     ' After two weeks forward, index t shows the entry written for Today+14.
                     Assert.Equal("○再来週" & vbTab, n.DGView1(t)(0, 0).Value)
                     n.BackW1Btn.PerformClick() : Ui.Pump(500)
                     Assert.Equal(wk.AddDays(7), Shown(0))
                     Assert.Equal("○来週" & vbTab, n.DGView1(t)(0, 0).Value)

                     ' time view: timeviewCols days by quarter hours, today's entry from 9:00 to 10:00
                     n.HomeBtn.PerformClick() : Ui.Pump(500)
                     ClickItem(m.tsTimeView)
                     Dim tv = DirectCast(m.ActiveMdiChild, frmTimeView)
                     ' 24 hours times 4 quarter hours gives 96 rows.
                     Assert.Equal(96, tv.DataGridView1.RowCount)
                     Assert.Equal(timeviewCols + 2, tv.DataGridView1.Columns.Cast(Of DataGridViewColumn).Count(Function(c) c.Visible))
                     Assert.Equal(wk, Shown(0))
                     ' Day columns are offset by one here, so today's column is t+1.
                     Assert.Equal("今日", Column(tv.DataGridView1, t + 1))
                     ' Rows 36 and 39 are 9:00 and 9:45, both tagged as part of the entry. Row 40,
                     ' 10:00, is free, so the entry fills 9:00 up to 10:00.
                     Assert.StartsWith("01", tv.DataGridView1(t + 1, 36).Tag)
                     Assert.StartsWith("01", tv.DataGridView1(t + 1, 39).Tag)
                     Assert.Equal("000000", tv.DataGridView1(t + 1, 40).Tag)
                     ' An entry with no time appears in the day's own grid above the chart, not in
                     ' the chart.
                     Assert.Contains("明日", Column(tv.DGView1((t + 1) Mod 7), 0))
                     ' No Pump is needed here, because Shown changes as soon as the click returns.
                     tv.NextWBtn.PerformClick()
                     Assert.Equal(wk.AddDays(7), Shown(0))
                     Assert.Contains("来週", Column(tv.DGView1(t), 0))
                     tv.BackDBtn.PerformClick()
                     ' A week forward and one day back starts at wk+6.
                     Assert.Equal(wk.AddDays(6), Shown(0))
                     tv.HomeBtn.PerformClick()
                     Assert.Equal("今日", Column(tv.DataGridView1, t + 1))

                     ' list view: ListDays days as rows, each entry a row
                     ClickItem(m.tsListView)
                     Dim lv = DirectCast(m.ActiveMdiChild, frmListView)
                     ' A day's own row carries the date followed by "00000" in its tag. First
                     ' throws InvalidOperationException when no row has it, which the check after
                     ' NextWBtn relies on.
                     Dim rowOf = Function(d As Date) Enumerable.Range(0, lv.DataGridView1.RowCount).First(Function(r) CStr(lv.DataGridView1(0, r).Tag) = d.ToString("yyyy/MM/dd") & "00000")
                     Assert.Equal(ListDays, lv.DataGridView1.RowCount)
                     Assert.Equal("今日" & vbTab & "（am 9:00～）", lv.DataGridView1(1, rowOf(Today)).Value)
                     Raise(lv.DataGridView1, "OnCellMouseEnter", New DataGridViewCellEventArgs(1, rowOf(Today)))
                     ' Entering the cell sets a tooltip that lists the day's entries numbered,
                     ' each with its start-end time.
                     Assert.Contains("1.今日/am 9:00-am10:00", lv.ToolTip1.GetToolTip(lv.DataGridView1))
                     lv.NextWBtn.PerformClick()
                     Assert.Equal(wk.AddDays(7).ToString("yyyy/MM/dd"), CStr(lv.DataGridView1(0, 0).Tag).Substring(0, 10))
                     Assert.Throws(Of InvalidOperationException)(Function() rowOf(Today))
                     lv.BackMBtn.PerformClick()
                     ' From wk+7, a month back starts the list a month earlier on the same date.
                     Assert.Equal(wk.AddDays(7).AddMonths(-1).ToString("yyyy/MM/dd"), CStr(lv.DataGridView1(0, 0).Tag).Substring(0, 10))
                     lv.HomeBtn.PerformClick()
                     ' In the list view, Home starts at today, not at the week's Sunday.
                     Assert.Equal(Today.ToString("yyyy/MM/dd") & "00000", lv.DataGridView1(0, 0).Tag)

                     ' 2Days view: today and tomorrow, a day each step
                     ClickItem(m.ts2DaysView)
                     Dim dv = DirectCast(m.ActiveMdiChild, frm2Days)
                     Assert.Equal("今日" & vbTab & "（am 9:00～）", dv.DGView1(0)(0, 0).Value)
                     Assert.Equal("明日", dv.DGView1(1)(0, 0).Value)
                     dv.BackBtn.PerformClick()
                     Assert.Equal(0, dv.DGView1(0).RowCount)
                     ' The header begins with yesterday as M/d and a space.
                     Assert.StartsWith(Today.AddDays(-1).ToString("M/d "), dv.DGView1(0).Columns(0).HeaderText)
                     dv.NextBtn.PerformClick() : dv.NextBtn.PerformClick()
                     ' Yesterday stepped forward twice puts tomorrow in the first column.
                     Assert.Equal("明日", dv.DGView1(0)(0, 0).Value)
                     dv.HomeBtn.PerformClick()
                     Assert.Equal("明日", dv.DGView1(1)(0, 0).Value)
                 End Sub)
    End Sub

    <Fact>
    Public Sub TypingInACellSavesOnEnterAndCancelsOnEsc()
        Dim root = NewData()
        ' The same index as t in the first test, because views start on Sunday.
        Dim t = CInt(Today.DayOfWeek)
        WriteDay(root, Today, "今日|am 8:00|am 9:00")
        WriteDay(root, Today.AddDays(1), "明日")
        Start(1, Sub(m)
                     Dim n = DirectCast(m.ActiveMdiChild, frmNoteView)
                     ' Row 1 lies past today's only row, so the click lands on the empty space and
                     ' opens a new entry.
                     ClickCell(n.DGView1(t), 0, 1)
                     Type(n.TextBox1, "ノート", ChrW(13))
                     ' The new entry is appended after the existing one in the day file.
                     Assert.Equal({"今日", "ノート"}, Titles(root, Today))
                     Assert.Equal(2, n.DGView1(t).RowCount)
                     ClickCell(n.DGView1(t), 0, 0)
                     ' Clicking an existing entry loads its title into the box. Esc then leaves
                     ' the file as it was.
                     Assert.Equal("今日", n.TextBox1.Text)
                     Type(n.TextBox1, "取消", ChrW(27))
                     Assert.Equal({"今日", "ノート"}, Titles(root, Today))

                     ' time view: a range of quarter hours gives the start and end times (rows below
                     ' the start hour, 6:00, where the chart opens)
                     ClickItem(m.tsTimeView)
                     Dim tv = DirectCast(m.ActiveMdiChild, frmTimeView)
                     ' Rows 28 and 29 are 7:00 and 7:15. The drag covers both, so the entry runs
                     ' from 7:00 to the end of row 29, 7:30.
                     ClickCell(tv.DataGridView1, t + 1, 28, 29)
                     Type(tv.TextBox1, "朝", ChrW(13))
                     ' The assertion expects the 7:00 entry to be written before the existing
                     ' entries.
                     Assert.Equal({"朝", "今日", "ノート"}, Titles(root, Today))
                     Assert.Contains("##time" & vbCrLf & "am 7:00" & vbCrLf & "##tim2" & vbCrLf & "am 7:30", ReadDay(root, Today))
                     ' Row 33 is 8:15, inside today's 8:00–9:00 entry, so its title loads.
                     ClickCell(tv.DataGridView1, t + 1, 33)
                     Assert.Equal("今日", tv.TextBox1.Text)
                     Type(tv.TextBox1, "取消", ChrW(27))
                     ' Row 1 is past the untimed grid's single row, so a new untimed entry opens
                     ' there.
                     ClickCell(tv.DGView1(t), 0, 1)      ' the untimed entries over the chart
                     Type(tv.TextBox3, "終日", ChrW(13))
                     Assert.Equal({"朝", "今日", "ノート", "終日"}, Titles(root, Today))
                     ' a new row left empty goes again
                     ClickCell(tv.DGView1(t), 0, 2)
                     ' Esc on an empty new row removes it, leaving the grid with two rows.
                     Type(tv.TextBox3, "", ChrW(27))
                     Assert.Equal(2, tv.DGView1(t).RowCount)

                     ' list view: an empty day's row, then an entry's row
                     ClickItem(m.tsListView)
                     Dim lv = DirectCast(m.ActiveMdiChild, frmListView)
                     Dim rowOf = Function(d As Date) Enumerable.Range(0, lv.DataGridView1.RowCount).First(Function(r) CStr(lv.DataGridView1(0, r).Tag) = d.ToString("yyyy/MM/dd") & "00000")
                     ' Two days ahead has no file. Its row starts a new entry, which creates the
                     ' day file with one title.
                     ClickCell(lv.DataGridView1, 1, rowOf(Today.AddDays(2)))
                     Type(lv.TextBox1, "リスト", ChrW(13))
                     Assert.Equal({"リスト"}, Titles(root, Today.AddDays(2)))
                     ClickCell(lv.DataGridView1, 1, rowOf(Today.AddDays(2)))
                     ' Clicking the same row again edits that entry instead of adding another.
                     Type(lv.TextBox1, "リスト変更", ChrW(13))
                     Assert.Equal({"リスト変更"}, Titles(root, Today.AddDays(2)))
                     ClickCell(lv.DataGridView1, 1, rowOf(Today.AddDays(1)))
                     Type(lv.TextBox1, "取消", ChrW(27))
                     ' 行の挿入と入力ﾎﾞｯｸｽ: an empty box over the new row, whose placeholder stays in gray
                     ClickCell(lv.DataGridView1, 1, rowOf(Today.AddDays(3)), , MouseButtons.Right)
                     ClickItem(lv.csInsertAndInputBox50)
                     lv.ContextMenuStrip1.Close()
                     Type(lv.TextBox1, "", ChrW(27))
                     ' The inserted row, left empty, stays as a gray placeholder rather than being
                     ' removed.
                     Assert.Equal(Color.Gray, lv.DataGridView1(1, rowOf(Today.AddDays(3))).Style.ForeColor)
                     ClickCell(lv.DataGridView1, 1, rowOf(Today.AddDays(3)))
                     Assert.Equal("", lv.TextBox1.Text)
                     Type(lv.TextBox1, "", ChrW(27))

                     ' 2Days view: a new row under tomorrow's; an emptied entry is deleted
                     ClickItem(m.ts2DaysView)
                     Dim dv = DirectCast(m.ActiveMdiChild, frm2Days)
                     ' Row 1 lies below tomorrow's single entry, and the assertion after it
                     ' expects the new entry first in that day's file.
                     ClickCell(dv.DGView1(1), 0, 1)
                     Type(dv.TextBox1, "二日", ChrW(13))
                     Assert.Equal({"二日", "明日"}, Titles(root, Today.AddDays(1)))
                     ClickCell(dv.DGView1(1), 0, 2)
                     Type(dv.TextBox1, "", ChrW(27))
                     Assert.Equal(2, dv.DGView1(1).RowCount)
                     ClickCell(dv.DGView1(1), 0, 1)
                     Assert.Equal("明日", dv.TextBox1.Text)
                     ' Enter with empty text deletes the entry instead of saving an empty title.
                     Type(dv.TextBox1, "", ChrW(13))
                     Assert.Equal({"二日"}, Titles(root, Today.AddDays(1)))
                 End Sub)
    End Sub

    <Fact>
    Public Sub TwoDaysViewCopiesAllOrTheUnfinishedEntriesToTheNextDay()
        Dim root = NewData()
        ' Today holds two entries. Only the first has a fourth field, "1", and the unfinished copy
        ' leaves that entry out.
        WriteDay(root, Today, "済|am 9:00||1", "未|am10:00")
        WriteDay(root, Today.AddDays(1), "既存")
        Start(4, Sub(m)
                     Dim dv = DirectCast(m.ActiveMdiChild, frm2Days)
                     Dim menu = Sub(item As ToolStripItem)
                                    ' a right click on today's first entry opens the menu
                                    Dim g = dv.DGView1(0)
                                    ' The first pixel row at x 5 that hits row 0, plus 2, so the
                                    ' right press lands on today's first entry.
                                    Dim y = Enumerable.Range(0, g.Height).First(Function(v) g.HitTest(5, v).RowIndex = 0) + 2
                                    Raise(g, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, y, 0))
                                    ' The menu must be open with the item shown before it is
                                    ' clicked, so hidden items fail here rather than silently
                                    ' doing nothing.
                                    Assert.True(dv.ContextMenuStrip1.Visible)
                                    Assert.True(item.Visible)
                                    ClickItem(item)
                                    dv.ContextMenuStrip1.Close()
                                End Sub
                     menu(dv.csMiCopy2)
                     ' The copied entries go before tomorrow's existing entry.
                     Assert.Equal({"未", "既存"}, Titles(root, Today.AddDays(1)))
                     menu(dv.csAllCopy2)
                     ' A second copy adds both entries again in front, keeping the earlier copy,
                     ' so "未" appears twice.
                     Assert.Equal({"済", "未", "未", "既存"}, Titles(root, Today.AddDays(1)))
                     ' The copy keeps every field of the finished entry, in the order title,
                     ' color, time, tim2, kida, kanr.
                     Assert.StartsWith("##title" & vbCrLf & "済" & vbCrLf & "##color" & vbCrLf & "0" & vbCrLf & "##time" & vbCrLf & "am 9:00" & vbCrLf & "##tim2" & vbCrLf & vbCrLf & "##kida" & vbCrLf & vbCrLf & "##kanr" & vbCrLf & "1" & vbCrLf, ReadDay(root, Today.AddDays(1)))
                     Assert.Equal(4, dv.DGView1(1).RowCount)
                     ' Copying leaves today's file as it was.
                     Assert.Equal({"済", "未"}, Titles(root, Today))
                 End Sub)
    End Sub

    <Fact>
    Public Sub EachViewEndsAboveItsStepButtons_AndTheTimeChartOpensAtItsStartHour()
        NewData()
        Start(0, Sub(m)
                     Dim wrong As New List(Of String)
                     ' Views 0 to 4 are opened in turn. Each needs a pump to finish laying out
                     ' before its positions are measured.
                     For v = 0 To 4
                         m.ViewOpenSub(v) : Ui.Pump(300)
                         ' the lowest grid: the month's sixth week, the note's last day, the chart, the list, a day of 2Days
                         Dim f = m.ActiveMdiChild
                         Dim pair As Control() = Nothing
                         ' 42 cells make six weeks of seven days, so cell 41 is the lowest.
                         If TypeOf f Is frmCalendar Then pair = {DirectCast(f, frmCalendar).DGView1(41), DirectCast(f, frmCalendar).HomeBtn}
                         If TypeOf f Is frmNoteView Then pair = {DirectCast(f, frmNoteView).DGView1(13), DirectCast(f, frmNoteView).HomeBtn}
                         If TypeOf f Is frmTimeView Then pair = {DirectCast(f, frmTimeView).DataGridView1, DirectCast(f, frmTimeView).HomeBtn}
                         If TypeOf f Is frmListView Then pair = {DirectCast(f, frmListView).DataGridView1, DirectCast(f, frmListView).HomeBtn}
                         If TypeOf f Is frm2Days Then pair = {DirectCast(f, frm2Days).DGView1(0), DirectCast(f, frm2Days).HomeBtn}
                         ' Screen coordinates compare controls in different containers. A grid
                         ' whose bottom passes the Home button's top overlaps the step buttons.
                         If pair(0).RectangleToScreen(pair(0).ClientRectangle).Bottom > pair(1).RectangleToScreen(pair(1).ClientRectangle).Top Then wrong.Add(f.Name)
                         If v = 2 Then
                             ' the first whole row of the chart is the start hour's
                             Dim g = DirectCast(pair(0), DataGridView), top = timeviewIniTime * 4
                             Dim above = Enumerable.Range(0, top).Sum(Function(r) g.Rows(r).Height)
                             ' An offset in (above minus the previous row's height, above] shows
                             ' the start hour's row as the first whole row. With 20-pixel rows and
                             ' hour 6, top is 24, above is 480, and the range is 461 to 480.
                             Assert.InRange(g.VerticalScrollingOffset, above - g.Rows(top - 1).Height + 1, above)
                         End If
                     Next
                     ' Names are gathered over all views, so one run reports every view that
                     ' overlaps.
                     Assert.Empty(wrong)
                 End Sub)
    End Sub

    <Fact>
    Public Sub TwoDaysStepRepaintsTheDaysHeaders()
        NewData()
        Start(4, Sub(m)
                     ' empty days: only the headers change, which Mono repaints on no call of its own
                     Dim g = DirectCast(m.ActiveMdiChild, frm2Days).DGView1(1)
                     ' the two days share the width
                     Assert.InRange(g.Width - DirectCast(m.ActiveMdiChild, frm2Days).DGView1(0).Width, -3, 3)
                     Dim repainted As New List(Of Rectangle)
                     AddHandler g.Invalidated, Sub(s, e) repainted.Add(e.InvalidRect)
                     DirectCast(m.ActiveMdiChild, frm2Days).NextBtn.PerformClick()
                     ' The header cell of column 0 (row -1) must lie within an invalidated area,
                     ' or the new date would not be drawn.
                     Assert.Contains(repainted, Function(r) r.Contains(g.GetCellDisplayRectangle(0, -1, False)))
                 End Sub)
    End Sub

    <Fact>
    Public Sub TypingInTheToDoPaneWritesTheToDoFileWithTabs()
        Dim root = NewData()
        ' The test moves the splitter, and that position is kept as a setting. The old value is
        ' kept here so it can be put back afterwards.
        Dim split = GetSetting("SelraLix.NX", "Startup", "MDISplitter", "")
        Try
            Start(3, Sub(m)
                         ' the pane is shown (≫) and widened by the splitter
                         Dim lv = DirectCast(m.ActiveMdiChild, frmListView)
                         lv.tsTodoVisibleBtn.PerformClick()
                         Assert.True(lv.TodoDGView.Visible)
                         ' Leaves about 300 pixels for the to-do pane on the right, so its cells
                         ' can be hit.
                         lv.SplitContainer1.SplitterDistance = lv.SplitContainer1.Width - 300
                         ' Row 0 of the empty to-do grid is past its last row, so the click lands
                         ' on the space for a new item.
                         ClickCell(lv.TodoDGView, 1, 0)
                         Type(Md日時未定Schedule.TextBox2, "買い物", ChrW(13))
                         ClickCell(lv.TodoDGView, 1, 0)
                         ' Clicking the saved item loads it into the box. Esc then must leave the
                         ' grid's value unchanged.
                         Assert.Equal("買い物", Md日時未定Schedule.TextBox2.Text)
                         Type(Md日時未定Schedule.TextBox2, "取消", ChrW(27))
                         Assert.Equal("買い物", lv.TodoDGView(1, 0).Value)
                     End Sub)
        Finally
            ' Restores the earlier value, or deletes the setting if the run created it where none
            ' existed.
            If split <> "" Then
                SaveSetting("SelraLix.NX", "Startup", "MDISplitter", split)
            ElseIf GetSetting("SelraLix.NX", "Startup", "MDISplitter", "") <> "" Then
                DeleteSetting("SelraLix.NX", "Startup", "MDISplitter")
            End If
        End Try
        ' row, date, content, class, done, frame; a new row has no class or frame yet
        Assert.Equal("00000" & vbTab & Today.ToString("yy/MM/dd") & vbTab & "買い物" & vbTab & vbTab & "0" & vbTab,
                     SJis.GetString(Crypt(File.ReadAllBytes(Path.Combine(root, "todoDataFile.dat")))))
    End Sub
End Class
