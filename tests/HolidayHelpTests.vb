' Drives the running program through its holiday, anniversary and help menus, then checks what
' each leaves behind: the holiday file and the small calendar's colours, the anniversary tooltip
' after a second start, and the path or link handed to xdg-open. Each test builds a data folder
' with NewRoot, answers the licence prompt, and runs the program with an action that queues
' Ui.Answer handlers before clicking the menu item, so each handler is in place when its modal
' form opens. FakeXdgOpen and Given work as a pair: the first puts a recording script on PATH, the
' second waits for what it recorded.
Imports System.Reflection
Imports System.Xml
Imports SelraLix.NX

''' <summary>
''' 補助機能→休日の登録 (frmHolidayMain, frmHolidayWeek), 補助機能→記念日の登録 (DalmeVo.NX.frmMain),
''' and the help menu: the help page beside the program, お支払い方法 (frmAbout1), バージョン情報 (frmAbout2).
''' </summary>
Public Class HolidayHelpTests
    ''' <summary>
    ''' The encoding declared in the holiday XML's header, used both to write that file and to read
    ''' it back.
    ''' </summary>
    Private Shared ReadOnly SJis As Text.Encoding = Text.Encoding.GetEncoding("shift_jis")
    ''' <summary>
    ''' The back colour the assertions expect for a day off in the small calendar.
    ''' </summary>
    Private Shared ReadOnly Pink As Color = ColorTranslator.FromHtml("#FFCCCC")

    ''' <summary>A data folder whose HolidayXmlFile.xml holds these days off (one of this year: no holiday message).</summary>
    Private Shared Function NewRoot(ParamArray daysOff As Date()) As String
        Dim root = StartTests.NewRoot()
        Directory.CreateDirectory(root)
        ' January 1st of the current year is always appended, so the file holds a day off of this
        ' year even when NewRoot is called with no days. Dates use yyyy/M/d without leading zeros,
        ' the same form the assertions later search for.
        File.WriteAllText(Path.Combine(root, "HolidayXmlFile.xml"), "<?xml version='1.0' encoding='shift_jis'?><休日Root>" &
                          String.Concat(daysOff.Concat({New Date(Today.Year, 1, 1)}).Select(Function(d) "<休日 date=""" & d.ToString("yyyy/M/d") & """/>")) &
                          "</休日Root>", SJis)
        ' CurrentView 0 opens the program in the calendar view, whose grids SmallCalendarColor and
        ' the anniversary test read.
        SaveSetting("SelraLix.NX", "Startup", "CurrentView", "0")
        Return root
    End Function

    Private Shared Sub ClickCell(grid As DataGridView, cell As DataGridViewCell)
        ' CurrentCell is set first so the grid's current cell matches the click, then the
        ' protected OnCellClick is invoked by reflection so the form's CellClick handlers run as
        ' for a real click.
        grid.CurrentCell = cell
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(
            grid, New Object() {New DataGridViewCellEventArgs(cell.ColumnIndex, cell.RowIndex)})
    End Sub

    ''' <summary>Clicks a day in frmHolidayMain's year calendar, turning to its year first.</summary>
    Private Shared Sub ClickDay(f As frmHolidayMain, d As Date)
        ' Only nextBtn is pressed, so d must be in the year shown or a later one.
        Do While f.Label2.Text <> d.Year & "年"
            f.nextBtn.PerformClick()
        Loop
        ' DGView1 is a non-public array of month grids read by reflection; index Month - 1 picks
        ' d's month.
        Dim grid = DirectCast(GetType(frmHolidayMain).GetField("DGView1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), DataGridView())(d.Month - 1)
        ' The cell is found by its Tag being d, so the search does not depend on which column the
        ' month starts in.
        ClickCell(grid, grid.Rows.Cast(Of DataGridViewRow)().SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)()).First(Function(c) Equals(c.Tag, d)))
    End Sub

    ''' <summary>The back colour of a day in the calendar view's first small calendar (next month).</summary>
    Private Shared Function SmallCalendarColor(d As Date) As Color
        ' yyyymmdd(1, k) holds the small calendar's dates in cell order; only the first 35 are
        ' searched, so d must fall among them or First throws.
        Dim i = Enumerable.Range(0, 35).First(Function(k) yyyymmdd(1, k) = d)
        ' k Mod 7 gives the column and k \ 7 + 1 the row, the + 1 skipping a header row; for k = 9
        ' that is column 2, row 2.
        Return SmallDGView1(i Mod 7, i \ 7 + 1).Style.BackColor
    End Function

    <Fact>
    Public Sub DaysOffRegisteredAndRemovedInTheDialogAreSavedAndColouredInTheView()
        ' d1 is the 15th of next month and d2 the 16th, both inside the month that the first small
        ' calendar shows.
        Dim d1 = New Date(Today.Year, Today.Month, 15).AddMonths(1), d2 = d1.AddDays(1)
        ' the weekday set for the year through frmHolidayWeek: neither d1's nor d2's
        Dim dow = d1.AddDays(3).DayOfWeek
        ' d2 starts as a day off, so the clicks in the dialog add d1 and remove d2.
        Dim root = NewRoot(d2)
        StartTests.AnswerLicence()
        Dim colours As New List(Of Color)
        StartTests.RunProgram(Sub(m)
                                  Ui.Answer("frmHolidayMain", Sub(f)
                                                                  Dim h = DirectCast(f, frmHolidayMain)
                                                                  ClickDay(h, d1)
                                                                  ClickDay(h, d2)
                                                                  Ui.Answer("frmHolidayWeek", Sub(w)
                                                                                                  Dim hw = DirectCast(w, frmHolidayWeek)
                                                                                                  ' Option1 applies a weekday to the whole year; the
                                                                                                  ' DayOfWeek value is used directly as the combo
                                                                                                  ' index, so the list must run in that order, Sunday
                                                                                                  ' first.
                                                                                                  hw.Option1.Checked = True
                                                                                                  hw.ComboBox1.SelectedIndex = dow
                                                                                                  Assert.True(hw.tsSave.Enabled)
                                                                                                  ClickItem(hw.tsSave)
                                                                                              End Sub)
                                                                  ' weekBtn opens frmHolidayWeek, answered by the
                                                                  ' handler queued just above; closeBtn then ends the
                                                                  ' holiday dialog.
                                                                  h.weekBtn.PerformClick()
                                                                  h.closeBtn.PerformClick()
                                                              End Sub)
                                  m.mnHoliday.PerformClick()
                                  ' the view is redrawn at once
                                  colours.Add(SmallCalendarColor(d1))
                                  colours.Add(SmallCalendarColor(d2))
                                  colours.Add(SmallCalendarColor(d1.AddDays(3)))
                              End Sub)
        Assert.Equal(0, Ui.Pending)
        ' d1 is newly a day off, d2 no longer is, and d1 plus three days is one through the
        ' weekday rule.
        Assert.Equal({Pink, Color.White, Pink}, colours)
        Dim doc As New XmlDocument
        ' The file is read through SJis explicitly, matching how NewRoot wrote it.
        Using r As New StreamReader(Path.Combine(root, "HolidayXmlFile.xml"), SJis)
            doc.Load(r)
        End Using
        Dim saved = doc.SelectNodes("//休日/@date").Cast(Of XmlNode)().Select(Function(a) a.Value).ToList()
        Assert.Contains(d1.ToString("yyyy/M/d"), saved)
        Assert.DoesNotContain(d2.ToString("yyyy/M/d"), saved)
        ' Every date of d1's year on the chosen weekday; 366 offsets cover a leap year, and the
        ' Year filter drops January 1st of the next year in other years.
        Dim days = Enumerable.Range(0, 366).Select(Function(k) New Date(d1.Year, 1, 1).AddDays(k)).Where(Function(d) d.Year = d1.Year AndAlso d.DayOfWeek = dow)
        Assert.All(days, Sub(d) Assert.Contains(d.ToString("yyyy/M/d"), saved))
    End Sub

    <Fact>
    Public Sub AnniversaryRegisteredFromTheMenuShowsOnItsDayAfterARestart()
        Dim day = New Date(Today.Year, Today.Month, 10)
        ' The folder's path is not kept, since this test reads nothing back from it.
        NewRoot()
        StartTests.AnswerLicence()
        StartTests.RunProgram(Sub(m)
                                  Ui.Answer("frmMain", Sub(f)
                                                           Dim k = DirectCast(f, DalmeVo.NX.frmMain)
                                                           Ui.Answer("frmInput", Sub(i)
                                                                                     DirectCast(i, DalmeVo.NX.frmInput).Text1_0.Text = "結婚記念日"
                                                                                     DirectCast(i, DalmeVo.NX.frmInput).okBtn.PerformClick()
                                                                                 End Sub)
                                                           ' day 10: second week row, third column of the month's grid
                                                           ClickCell(k.DataGridView1(day.Month - 1), k.DataGridView1(day.Month - 1).Rows(1).Cells(2))
                                                           Ui.Answer("MessageBoxForm", Sub(b)
                                                                                           ' The message says the anniversary appears only on
                                                                                           ' the next start, which is why a second RunProgram
                                                                                           ' follows.
                                                                                           Assert.Contains("再度起動した時点で反映", Ui.MessageText(b))
                                                                                           Ui.Click("OK")(b)
                                                                                       End Sub)
                                                           k.closeBtn.PerformClick()
                                                       End Sub)
                                  m.mnKinenbiToroku.PerformClick()
                              End Sub)
        ' The second start shows the licence prompt again, so it needs its own answer.
        StartTests.AnswerLicence()
        Dim tip As String = ""
        StartTests.RunProgram(Sub(m)
                                  Dim cal = DirectCast(m.ActiveMdiChild, frmCalendar)
                                  ' The tooltip of the calendar's day cell, found as the index of
                                  ' day among its 42 dates.
                                  tip = cal.ToolTip1.GetToolTip(cal.DGView1(Enumerable.Range(0, 42).First(Function(i) yyyymmdd(0, i) = day)))
                              End Sub)
        Assert.Equal(0, Ui.Pending)
        Assert.Contains("[記念日]" & vbCrLf & "1.結婚記念日", tip)
    End Sub

    ''' <summary>Puts a fake xdg-open first on PATH; what it is given lands in the file named.</summary>
    Friend Shared Function FakeXdgOpen() As String
        ' A new folder with a random name under the temp path, so separate runs do not share a
        ' script.
        Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        ' The script writes its first argument to a .tmp file and renames it to .given, so Given
        ' never reads a half-written file; $0 is the script's own path, so both files sit beside
        ' it.
        File.WriteAllText(Path.Combine(dir, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > ""$0.tmp"" && mv ""$0.tmp"" ""$0.given""" & vbLf)
        Process.Start("chmod", "+x " & dir & "/xdg-open").WaitForExit()
        ' Putting the folder first on PATH makes this script found before any other xdg-open; the
        ' change lasts for the rest of the process.
        Environment.SetEnvironmentVariable("PATH", dir & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return Path.Combine(dir, "xdg-open.given")
    End Function

    Friend Shared Function Given(file As String) As String
        ' Polls every 100 ms for at most 50 tries, about five seconds, because the program starts
        ' xdg-open without the test waiting on it; on timeout a marker text is returned that fails
        ' the comparison.
        For tries = 1 To 50
            ' TrimEnd drops the newline that echo adds.
            If IO.File.Exists(file) Then Return IO.File.ReadAllText(file).TrimEnd()
            Threading.Thread.Sleep(100)
        Next
        Return "(xdg-open not started)"
    End Function

    <Fact>
    Public Sub HelpMenuHandsTheHelpPageBesideTheProgramToXdgOpen()
        ' The page beside the program's assembly must exist with its expected title; the later
        ' assertion checks the path built from Application.StartupPath.
        Dim help = Path.Combine(Path.GetDirectoryName(GetType(frmMDIForm).Assembly.Location), "Html", "Help.htm")
        Assert.Contains("<title>SelraLix.NX 操作方法</title>", File.ReadAllText(help))
        Dim opened = FakeXdgOpen()
        NewRoot()
        StartTests.AnswerLicence()
        StartTests.RunProgram(Sub(m) m.mnOperation.PerformClick())
        Assert.Equal(0, Ui.Pending)
        ' the page beside the entry assembly (SelraLixNX.exe when the program runs, the runner here)
        Assert.Equal(Path.Combine(Application.StartupPath, "Html", "Help.htm"), Given(opened))
    End Sub

    <Fact>
    Public Sub AboutDialogsOpenAndThePaymentAddressIsHandedToXdgOpen()
        Dim opened = FakeXdgOpen()
        NewRoot()
        StartTests.AnswerLicence()
        Dim about2 As String = ""
        StartTests.RunProgram(Sub(m)
                                  Ui.Answer("frmAbout1", Sub(f)
                                                             Dim a = DirectCast(f, frmAbout1)
                                                             Assert.Contains("【お支払いについて】", a.Label2.Text)
                                                             ' a click on the text's mailto address goes to HtmlLinkClicked
                                                             Dim at = a.Label2.GetPositionFromCharIndex(a.Label2.Text.IndexOf("mailto:") + 3)
                                                             ' The click lands 2 pixels right of and 4 below the
                                                             ' character three past the start of the link text,
                                                             ' inside the link, and is raised as a mouse click.
                                                             Ui.Raise(a.Label2, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, at.X + 2, at.Y + 4, 0))
                                                             Ui.Answer("MessageBoxForm", Ui.Click("OK"))
                                                             a.copyBtn.PerformClick()
                                                             ' copyBtn puts both labels on the clipboard, joined
                                                             ' by a blank line.
                                                             Assert.Equal(a.Label1.Text & vbCrLf & vbCrLf & a.Label2.Text, Clipboard.GetText())
                                                             a.closeBtn.PerformClick()
                                                         End Sub)
                                  m.mnShiharai.PerformClick()
                                  Ui.Answer("frmAbout2", Sub(f)
                                                             Dim a = DirectCast(f, frmAbout2)
                                                             about2 = a.Label1.Text & "|" & a.Label2.Text & "|" & a.Label3.Text
                                                             a.okBtn.PerformClick()
                                                         End Sub)
                                  m.mnVersion.PerformClick()
                              End Sub)
        Assert.Equal(0, Ui.Pending)
        ' name, version and copyright of the entry assembly (SelraLixNX.exe when the program runs, the runner here)
        Assert.Matches("^.+\|バージョン \d+\.\d+\.\d+\.\d+\|.+$", about2)
        ' The link's target reaches xdg-open as it stands in the text.
        Assert.Equal("mailto:author@mail.example", Given(opened))
    End Sub
End Class
