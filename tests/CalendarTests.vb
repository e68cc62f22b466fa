Imports System.Reflection
Imports System.Text
Imports SelraLix.NX

''' <summary>
''' The month view (frmCalendar, CurrentView 0), run from the program's start.
''' </summary>
Public Class CalendarTests
    Private Shared ReadOnly SJis As Encoding = Encoding.GetEncoding(932)

    ''' <summary>A data folder with this year's day off (no reminder message) and the week start set.</summary>
    Private Shared Function NewData(mondayFirst As Boolean) As String
        Dim root = StartTests.NewRoot()
        Directory.CreateDirectory(root)
        File.WriteAllText(Path.Combine(root, "HolidayXmlFile.xml"),
            "<?xml version='1.0' encoding='shift_jis'?><休日Root><休日 date=""" & Today.Year & "/1/1"" /></休日Root>", SJis)
        File.WriteAllText(Path.Combine(root, "MyPlanNxRegInfoXmlFile.xml"),
            "<?xml version='1.0' encoding='shift_jis'?><MyPlanNxRegInfoRoot><Startup key=""weekFlag"">" & mondayFirst &
            "</Startup></MyPlanNxRegInfoRoot>", SJis)
        SaveSetting("SelraLix.NX", "Startup", "CurrentView", "0")
        Return root
    End Function

    ''' <summary>The value of one field of the n-th record of a day file.</summary>
    Private Shared Function Field(root As String, d As Date, n As Integer, name As String) As String
        Dim lines = ReadDay(root, d).Split(New String() {vbCrLf}, StringSplitOptions.None)
        Dim k = -1
        For i = 0 To lines.Length - 2
            If lines(i) = "##title" Then k += 1
            If k = n AndAlso lines(i) = "##" & name Then Return lines(i + 1)
        Next
        Return Nothing
    End Function

    ''' <summary>The cell of the month grid whose header shows this date's day.</summary>
    Private Shared Function Cell(cal As frmCalendar, d As Date) As DataGridView
        Dim first = FirstShown(d, weekFlag)
        Return cal.DGView1(CInt((d - first).TotalDays))
    End Function

    ''' <summary>The first date of the six weeks that show the month of d.</summary>
    Private Shared Function FirstShown(d As Date, mondayFirst As Boolean) As Date
        Dim first = New Date(d.Year, d.Month, 1)
        Dim off = If(mondayFirst, (CInt(first.DayOfWeek) + 6) Mod 7, CInt(first.DayOfWeek))
        Return first.AddDays(-off)
    End Function

    Private Shared Function Texts(g As DataGridView) As String
        Return String.Join("|", g.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)))
    End Function

    ''' <summary>Checks that the 42 headers show the six weeks of the month of d, in the order of the week start.</summary>
    Private Shared Sub AssertMonth(cal As frmCalendar, d As Date, mondayFirst As Boolean)
        Dim first = FirstShown(d, mondayFirst)
        For i = 0 To 41
            Dim dd = first.AddDays(i)
            Dim want = If(dd.Day < 10, " " & dd.Day, CStr(dd.Day)) & "　 " & "日月火水木金土".Substring(CInt(dd.DayOfWeek), 1)
            Assert.Equal(want, CStr(cal.DGView1(i).Columns(0).HeaderCell.Value))
        Next
        Assert.StartsWith(d.ToString("yyyy/MM"), cal.MonthLabel1.Text)
    End Sub

    ''' <summary>Raises a control's protected On... event as the window system does.</summary>
    ''' <summary>Left click below the entries of a day cell, types the text and presses Enter.</summary>
    Private Shared Sub TypeInto(cal As frmCalendar, g As DataGridView, text As String)
        Raise(g, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, g.Height - 5, 0))
        Assert.True(cal.TextBox1.Visible)
        cal.TextBox1.Text = text
        Raise(cal.TextBox1, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    ''' <summary>Clicks a menu or tool bar item as the mouse does: its strip's ItemClicked, then a menu closes
    ''' (Mono's PerformClick raises only the item's own Click).</summary>
    Private Shared Sub ClickItem(item As ToolStripItem)
        Ui.ClickItem(item)
        If TypeOf item.Owner Is ContextMenuStrip Then DirectCast(item.Owner, ContextMenuStrip).Close(ToolStripDropDownCloseReason.ItemClicked)
    End Sub

    ''' <summary>Right click on an entry of a day cell (row -1: below the entries): the day context menu opens.</summary>
    Private Shared Sub RightClick(g As DataGridView, row As Integer)
        Dim r = If(row < 0, New Rectangle(0, g.Height - 10, 10, 10), g.GetCellDisplayRectangle(0, row, True))
        Raise(g, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, r.X + 5, r.Y + r.Height \ 2, 0))
    End Sub

    ''' <summary>Runs the program on the month view; a failed check inside ends the run and is thrown after it.</summary>
    Private Shared Sub Run(onCalendar As Action(Of frmMDIForm, frmCalendar))
        StartTests.AnswerLicence()
        StartTests.RunProgram(Sub(m) onCalendar(m, DirectCast(m.ActiveMdiChild, frmCalendar)))
        Assert.Equal(0, Ui.Pending)
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub MonthShowsTheDayFilesAndSteps(mondayFirst As Boolean)
        Dim root = NewData(mondayFirst)
        Dim d15 = New Date(Today.Year, Today.Month, 15)
        WriteDay(root, d15, "会議|am 9:00")
        WriteDay(root, d15.AddMonths(1), "翌月の予定")
        Run(Sub(m, cal)
                AssertMonth(cal, Today, mondayFirst)
                Assert.Equal("○会議" & vbTab & "（am 9:00～）", Texts(Cell(cal, d15)))
                cal.NextMBtn.PerformClick()
                AssertMonth(cal, d15.AddMonths(1), mondayFirst)
                Assert.Equal("○翌月の予定" & vbTab, Texts(Cell(cal, d15.AddMonths(1))))
                Assert.Equal("", Texts(Cell(cal, d15.AddMonths(1).AddDays(1))))
                cal.BackMBtn.PerformClick()
                cal.BackMBtn.PerformClick()
                AssertMonth(cal, d15.AddMonths(-1), mondayFirst)
                cal.HomeBtn.PerformClick()
                AssertMonth(cal, Today, mondayFirst)
                Assert.Equal("○会議" & vbTab & "（am 9:00～）", Texts(Cell(cal, d15)))
            End Sub)
    End Sub

    <Fact>
    Public Sub TheViewsAreaFillsTheMainWindowBetweenItsBars()
        NewData(False)
        Run(Sub(m, cal)
                Dim client = m.Controls.OfType(Of MdiClient).Single()
                Assert.Equal(New Rectangle(0, m.ToolStrip1.Bottom, m.ClientSize.Width, m.StatusStrip1.Top - m.ToolStrip1.Bottom), client.Bounds)
            End Sub)
    End Sub

    <Fact>
    Public Sub SmallCalendarsShareTheirWidthAmongTheSevenDays()
        NewData(False)
        Run(Sub(m, cal)
                For Each g In {cal.DataGridView4, cal.DataGridView5}
                    Dim widths = g.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Width).ToArray()
                    Assert.Equal(1, widths.Distinct().Count())
                    Assert.InRange(widths.Sum(), g.ClientSize.Width - 7, g.ClientSize.Width + 7)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub EntriesEditedInACellAreWrittenAndUndone()
        Dim root = NewData(False)
        Dim d = New Date(Today.Year, Today.Month, 10)
        Dim d2 = d.AddDays(1)
        WriteDay(root, d, "会議|am 9:00")
        Run(Sub(m, cal)
                ' direct typing: a new entry below the others (entries sort by time & title)
                TypeInto(cal, Cell(cal, d), "朝会")
                Assert.Equal("朝会", Field(root, d, 1, "title"))
                Assert.Equal("○会議" & vbTab & "（am 9:00～）|○朝会" & vbTab, Texts(Cell(cal, d)))
                ' context menu on 会議: class, reminder, done
                RightClick(Cell(cal, d), 0)
                cal.csClass31.DropDownItems("csClass01").PerformClick()
                Assert.Equal("2", Field(root, d, 0, "color"))
                Assert.Equal(classIdColor(1), Cell(cal, d).Rows(0).Cells(0).Style.BackColor)
                RightClick(Cell(cal, d), 0)
                cal.csKick31.DropDownItems("csKick02").PerformClick()
                Assert.Equal("5分前", Field(root, d, 0, "kida"))
                Assert.Equal(Color.Red, Cell(cal, d).Rows(0).Cells(0).Style.ForeColor)
                RightClick(Cell(cal, d), 0)
                ClickItem(cal.csKanryo31)
                Assert.Equal("1", Field(root, d, 0, "kanr"))
                Assert.True(Cell(cal, d).Rows(0).Cells(0).Style.Font.Strikeout)
                ' copy to the next day, then cut it there
                RightClick(Cell(cal, d), 0)
                ClickItem(cal.csCopy31)
                RightClick(Cell(cal, d2), -1)
                ClickItem(cal.csPaste31)
                Assert.Equal("会議", Field(root, d2, 0, "title"))
                Assert.Equal("am 9:00", Field(root, d2, 0, "time"))
                Assert.Equal("○会議" & vbTab & "（am 9:00～）", Texts(Cell(cal, d2)))
                RightClick(Cell(cal, d2), 0)
                ClickItem(cal.csCut31)
                Assert.Equal("", ReadDay(root, d2))
                Assert.Equal("", Texts(Cell(cal, d2)))
                ' delete 朝会
                RightClick(Cell(cal, d), 1)
                ClickItem(cal.csDelete31)
                Assert.Null(Field(root, d, 1, "title"))
                ' input dialog: rename 会議 and add a row
                Ui.Answer("frmScheduleInput", Sub(f)
                                                  Dim g = DirectCast(f, frmScheduleInput).DataGridView1
                                                  g.Item(3, 0).Value = "定例会議"
                                                  g.Item(3, 1).Value = "資料作成"
                                                  ClickItem(DirectCast(f, frmScheduleInput).tsSave)
                                              End Sub)
                RightClick(Cell(cal, d), 0)
                ClickItem(cal.csInput31)
                Assert.Equal("定例会議", Field(root, d, 0, "title"))
                Assert.Equal("資料作成", Field(root, d, 1, "title"))
                Assert.Equal("○定例会議" & vbTab & "（am 9:00～）|○資料作成" & vbTab, Texts(Cell(cal, d)))
                ' undo the dialog, then redo it
                ClickItem(m.tsUndo)
                Assert.Equal("会議", Field(root, d, 0, "title"))
                Assert.Equal("○会議" & vbTab & "（am 9:00～）", Texts(Cell(cal, d)))
                ClickItem(m.tsRedo)
                Assert.Equal("定例会議", Field(root, d, 0, "title"))
                Assert.Equal("○定例会議" & vbTab & "（am 9:00～）|○資料作成" & vbTab, Texts(Cell(cal, d)))
            End Sub)
    End Sub

    <Fact>
    Public Sub ADayShowsItsToolTipWhenThePointerRestsOnIt()
        Dim root = NewData(False)
        Dim day = FirstShown(Today, False).AddDays(10)
        WriteDay(root, day, "会議")
        Run(Sub(m, cal)
                ' a day with an entry has a tooltip, which pops up titled with its date (the day
                ' under the pointer of the display may come first; under Mono it pops up in an MDI
                ' child only with ShowAlways)
                Raise(cal.DGView1(10), "OnMouseEnter", EventArgs.Empty)
                Ui.Pump(1500)
                Assert.Equal(day.ToString("yyyy/M/d"), cal.ToolTip1.ToolTipTitle)
            End Sub)
    End Sub
End Class
