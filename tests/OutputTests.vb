Imports System.Drawing.Printing
Imports System.Text
Imports System.Text.RegularExpressions
Imports SelraLix.NX

''' <summary>
''' Output: printing and its preview, Excel output and the text export, from the start.
''' The printer is CUPS's cups-pdf queue (tests/cups-pdf.sh).
''' </summary>
Public Class OutputTests
    Private Shared ReadOnly SJis As Encoding = Encoding.GetEncoding("shift_jis")
    Private Shared ReadOnly Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ''' <summary>A data folder with this year's day off (no reminder at start) and no day files; the
    ''' program will start in this view, its licence dialog answered.</summary>
    Private Shared Function NewData(view As Integer) As String
        Dim root = StartTests.NewRoot()
        SaveSetting("SelraLix.NX", "Startup", "CurrentView", CStr(view))
        Directory.CreateDirectory(root)
        File.WriteAllText(Path.Combine(root, "HolidayXmlFile.xml"),
            "<?xml version='1.0' encoding='shift_jis'?><休日Root><休日 date=""" & Today.Year & "/1/2""/></休日Root>", SJis)
        StartTests.AnswerLicence()
        Return root
    End Function

    ''' <summary>A user's click on a tool or menu item (under Mono PerformClick raises only Click, not ItemClicked).</summary>
    Private Shared Sub ClickItem(item As ToolStripItem)
        Dim args = New Object() {New ToolStripItemClickedEventArgs(item)}
        If TypeOf item.OwnerItem Is ToolStripDropDownItem Then
            GetType(ToolStripDropDownItem).GetMethod("OnDropDownItemClicked", Flags).Invoke(item.OwnerItem, args)
        Else
            GetType(ToolStrip).GetMethod("OnItemClicked", Flags).Invoke(item.Owner, args)
        End If
    End Sub

    ''' <summary>The text of each page that frmPrint's PrintPage lays out: RichTextBoxCls2 from FromCharPos to where it stopped.</summary>
    Private Shared Function PageTexts(p As frmPrint) As List(Of String)
        Dim pages As New List(Of String)
        AddHandler p.PrintDocument1.BeginPrint, Sub(s, e) pages.Clear()
        AddHandler p.PrintDocument1.PrintPage,
            Sub(s, e)
                Dim box = DirectCast(GetType(frmPrint).GetField("RichTextBoxCls2", Flags).GetValue(p), RichTextBoxCls2)
                Dim stopped = CInt(GetType(frmPrint).GetField("printPosition", Flags).GetValue(p))
                pages.Add(box.Text.Substring(box.FromCharPos, stopped - box.FromCharPos))
            End Sub
        Return pages
    End Function

    ''' <summary>The preview's page images, made as its first paint makes them; then it is closed.</summary>
    Private Shared Function PreviewPages(dialog As Form) As Bitmap()
        Dim control = GetType(PrintPreviewDialog).GetField("print_preview", Flags).GetValue(dialog)
        GetType(PrintPreviewControl).GetMethod("GeneratePreview", Flags).Invoke(control, Nothing)
        Dim infos = DirectCast(GetType(PrintPreviewControl).GetField("page_infos", Flags).GetValue(control), PreviewPageInfo())
        Dim pages = infos.Select(Function(i) New Bitmap(i.Image)).ToArray()
        dialog.Close()
        Return pages
    End Function

    ''' <summary>Something is drawn in this box of the page (pixels are hundredths of an inch).</summary>
    Private Shared Function Inked(page As Bitmap, x As Integer, y As Integer, w As Integer, h As Integer) As Boolean
        For px = x To x + w - 1
            For py = y To y + h - 1
                If page.GetPixel(px, py).GetBrightness() < 0.5 Then Return True
            Next
        Next
        Return False
    End Function

    ''' <summary>frmPrint closes at once without a default printer: CUPS with cups-pdf must be up.</summary>
    Private Shared Sub NeedPrinter()
        Assert.True(PrinterSettings.InstalledPrinters.Count > 0, "no printer: run tests/cups-pdf.sh as root")
    End Sub

    ''' <summary>cups-pdf's folder: Out in /etc/cups/cups-pdf.conf, for this user.</summary>
    Private Shared Function PdfFolder() As String
        Dim outDir = File.ReadAllLines("/etc/cups/cups-pdf.conf").Last(Function(l) l.StartsWith("Out ")).Substring(4).Trim()
        Dim home = File.ReadAllLines("/etc/passwd").Select(Function(l) l.Split(":"c)).First(Function(f) f(0) = Environment.UserName)(5)
        Return outDir.Replace("${HOME}", home).Replace("${USER}", Environment.UserName)
    End Function

    Private Shared Function PdfFiles() As String()
        Return If(Directory.Exists(PdfFolder()), Directory.GetFiles(PdfFolder(), "*.pdf"), New String() {})
    End Function

    ''' <summary>The pages (pdftotext) of the first PDF that was not there before, once the printer has made it.</summary>
    Private Shared Function PrintedPages(before As String()) As String()
        For tries = 1 To 120
            Threading.Thread.Sleep(500)
            Dim pdf = PdfFiles().Except(before).FirstOrDefault()
            If pdf Is Nothing Then Continue For
            Dim p = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim text = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode = 0 Then Return text.TrimEnd(ChrW(12)).Split(ChrW(12))
        Next
        Throw New TimeoutException("nothing printed into " & PdfFolder())
    End Function

    ''' <summary>The pages of that PDF at 100 dpi, so that pixels are hundredths of an inch as in the preview.</summary>
    Private Shared Function PrintedImages(before As String()) As Bitmap()
        Dim prefix = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Process.Start(New ProcessStartInfo("pdftoppm", "-r 100 -png """ & PdfFiles().Except(before).First() & """ " & prefix) With {.UseShellExecute = False}).WaitForExit()
        Return Directory.GetFiles(Path.GetTempPath(), Path.GetFileName(prefix) & "-*.png").OrderBy(Function(f) f).Select(Function(f) New Bitmap(f)).ToArray()
    End Function

    ''' <summary>The dates of the day headings in the laid-out pages.</summary>
    Private Shared Function Headings(pages As IEnumerable(Of String)) As String()
        Return Regex.Matches(String.Concat(pages), "\d{4}/\d{2}/\d{2} \(").Cast(Of Match)().Select(Function(x) x.Value.Substring(0, 10)).ToArray()
    End Function

    <Fact>
    Public Sub MonthViewPrintGoesOverPagesWithFooterAndNumbersToPreviewAndPrinter()
        NeedPrinter()
        Dim root = NewData(0)
        Dim first = New Date(Today.Year, Today.Month, 1)
        first = first.AddDays(-first.DayOfWeek)
        Dim last = first.AddDays(41)   ' the month view's 42nd cell: a six-week month prints whole
        Dim many = Enumerable.Range(1, 70).Select(Function(i) "n" & i.ToString("00")).ToArray()
        WriteDay(root, first.AddDays(-1), "before")
        WriteDay(root, first, "opening|am 9:00|am 10:00")
        WriteDay(root, first.AddDays(10), many)
        WriteDay(root, last, "closing")
        WriteDay(root, last.AddDays(1), "after")
        Dim pages As List(Of String) = Nothing
        Dim images As Bitmap() = Nothing
        Dim before = PdfFiles()
        StartTests.RunProgram(
            Sub(m)
                Ui.Answer("frmPrint", Sub(f)
                                          Dim p = DirectCast(f, frmPrint)
                                          p.RadioButton2.PerformClick()
                                          pages = PageTexts(p)
                                          ClickItem(p.tsPreview)
                                      End Sub)
                Ui.Answer("PrintPreviewDialog", Sub(f) images = PreviewPages(f))
                Ui.Answer("frmPrint", Sub(f) ClickItem(DirectCast(f, frmPrint).tsPrint))
                Ui.Answer("DialogForm", Ui.Click("OK"))
                Ui.Answer("frmPrint", Sub(f) ClickItem(DirectCast(f, frmPrint).tsExit))
                ClickItem(m.mnPrint)
            End Sub)
        Assert.Equal(0, Ui.Pending)
        ' the preview: the range's days, the long day going on to the next page, and on each page
        ' the rectangle, the footer and its number
        Assert.True(images.Length >= 2, "pages: " & images.Length)
        Assert.Equal(images.Length, pages.Count)
        Dim all = String.Concat(pages)
        Assert.Equal({first, first.AddDays(10), last}.Select(Function(d) d.ToString("yyyy/MM/dd")), Headings(pages))
        Assert.Contains("1.opening", pages(0))
        Assert.EndsWith("1.closing", pages.Last().TrimEnd())
        Assert.Equal(many.Select(Function(n, i) (i + 1) & "." & n), Regex.Matches(all, "\d+\.n\d\d").Cast(Of Match)().Select(Function(x) x.Value))
        Assert.DoesNotContain("before", all)
        Assert.DoesNotContain("after", all)
        For Each page In images
            Assert.True(Inked(page, 724, 580, 6, 10) AndAlso Inked(page, 300, 1066, 10, 6), "rectangle")
            Assert.True(Inked(page, 100, 1073, 80, 30), "footer")
            Assert.True(Inked(page, 395, 1073, 40, 30), "page number")
        Next
        ' the printer: whole pages, down to each page's last line and its footer
        Dim printed = PrintedPages(before)
        Assert.Equal(pages.Count, printed.Length)
        Assert.Contains(first.ToString("yyyy/MM/dd"), printed(0))
        Assert.Contains("1.opening", printed(0))
        For i = 0 To printed.Length - 1
            Assert.Contains(pages(i).TrimEnd().Split(ControlChars.Lf).Last(), printed(i))
        Next
        For Each page In PrintedImages(before)
            Assert.True(Inked(page, 300, 1066, 10, 6) AndAlso Inked(page, 100, 1073, 80, 30) AndAlso Inked(page, 395, 1073, 40, 30), "printed rectangle, footer and number")
        Next
    End Sub

    ''' <summary>印刷 of the open view, shown in the preview and closed; gives the text of each page laid out.</summary>
    Private Shared Function PrintedWithPreview(m As frmMDIForm) As List(Of String)
        Dim pages As List(Of String) = Nothing
        Ui.Answer("frmPrint", Sub(f)
                                  pages = PageTexts(DirectCast(f, frmPrint))
                                  ClickItem(DirectCast(f, frmPrint).tsPreview)
                              End Sub)
        Ui.Answer("PrintPreviewDialog", Sub(f) PreviewPages(f))
        Ui.Answer("frmPrint", Sub(f) ClickItem(DirectCast(f, frmPrint).tsExit))
        ClickItem(m.tsPrint)
        Return pages
    End Function

    <Fact>
    Public Sub JapaneseEntriesArePrintedWholeOnTheirOwnLines()
        NeedPrinter()
        Dim root = NewData(0)
        WriteDay(root, Today, "会議 with 田中|am 0:30|am 1:00", "次の予定")
        Dim pages As List(Of String) = Nothing
        StartTests.RunProgram(Sub(m) pages = PrintedWithPreview(m))
        Assert.Equal(0, Ui.Pending)
        Assert.Contains(vbLf & "▽ " & Today.ToString("yyyy/MM/dd") & " (", pages.Single())
        Assert.Contains(vbLf & "1.会議 with 田中（am 0:30～am 1:00）" & vbLf & "2.次の予定" & vbLf, pages.Single())
    End Sub

    <Fact>
    Public Sub NoteListAndTwoDaysViewsPrintTheirOwnDays()
        NeedPrinter()
        Dim root = NewData(1)
        For i = -20 To 20
            WriteDay(root, Today.AddDays(i), "d" & Today.AddDays(i).ToString("MMdd"))
        Next
        Dim printed As New Dictionary(Of Integer, String())
        Dim shown As New Dictionary(Of Integer, String())
        StartTests.RunProgram(
            Sub(m)
                For Each v In {1, 3, 4}
                    m.ViewOpenSub(v)
                    shown(v) = If(v = 3, Enumerable.Range(0, ListDays).Select(Function(i) iFirstDate.AddDays(i)).Where(Function(d) d <= Today.AddDays(20)).Select(Function(d) d.ToString("yyyy/MM/dd")).ToArray(),
                                  Enumerable.Range(0, If(v = 1, 14, 2)).Select(Function(i) yyyymmdd(0, i).ToString("yyyy/MM/dd")).ToArray())
                    printed(v) = Headings(PrintedWithPreview(m))
                Next
                m.ViewOpenSub(0)
            End Sub)
        Assert.Equal(0, Ui.Pending)
        Assert.Equal(14, shown(1).Distinct().Count())
        Assert.Equal(shown(1), printed(1))
        Assert.Equal(shown(3), printed(3))
        Assert.Equal({Today.ToString("yyyy/MM/dd"), Today.AddDays(1).ToString("yyyy/MM/dd")}, printed(4))
    End Sub

    <Fact>
    Public Sub EachBorderStyleIsDrawnRoundTheText()
        NeedPrinter()
        Dim root = NewData(0)
        WriteDay(root, Today, "entry")
        ' per style: right edge, bottom edge, top right corner
        Dim drawn As New List(Of String)
        StartTests.RunProgram(
            Sub(m)
                Dim styles = Function(p As frmPrint) {p.RadioButton1, p.RadioButton2, p.RadioButton3, p.RadioButton4}
                For i = 0 To 3
                    Dim style = i
                    Ui.Answer("frmPrint", Sub(f)
                                              styles(DirectCast(f, frmPrint))(style).PerformClick()
                                              ClickItem(DirectCast(f, frmPrint).tsPreview)
                                          End Sub)
                    Ui.Answer("PrintPreviewDialog", Sub(f)
                                                        Dim page = PreviewPages(f).Single()
                                                        drawn.Add(String.Concat({Inked(page, 724, 580, 6, 10), Inked(page, 300, 1066, 10, 6), Inked(page, 722, 98, 6, 6)}.Select(Function(b) If(b, "1", "0"))))
                                                    End Sub)
                Next
                Ui.Answer("frmPrint", Sub(f) ClickItem(DirectCast(f, frmPrint).tsExit))
                ClickItem(m.tsPrint)
            End Sub)
        Assert.Equal(0, Ui.Pending)
        ' none, rectangle, rounded rectangle (no corner), lines at top and bottom
        Assert.Equal({"000", "111", "110", "011"}, drawn)
        Assert.Equal("3", GetSetting("SelraLix.NX", "print", "borderFlag"))
    End Sub

    <Fact>
    Public Sub ExcelOutputOfEachViewHoldsItsDaysWithDoneEntriesStruckThrough()
        Dim root = NewData(0)
        WriteDay(root, Today, "alpha|am 9:00|am 10:00", "beta|||1", "gamma")
        WriteDay(root, Today.AddDays(1), "delta|||1", "epsilon|pm 2:00")
        Dim sheets As New List(Of String)
        StartTests.RunProgram(
            Sub(m)
                For Each v In {0, 1, 4, 3}
                    m.ViewOpenSub(v)
                    Dim before = Date.Now.AddSeconds(-1)
                    ClickItem(If(v = 0, DirectCast(m.mnExcel, ToolStripItem), m.tsExcel))
                    ' the copy that ExcelSaveSub saves in the temporary folder
                    Dim xls = Directory.GetFiles(Path.GetTempPath(), "*.xls").Single(Function(p) File.GetLastWriteTime(p) >= before)
                    sheets.Add(File.ReadAllText(xls))
                Next
                m.ViewOpenSub(0)
            End Sub)
        Assert.Equal(0, Ui.Pending)
        Dim todayCell = """○alpha" & vbTab & "（am 9:00～）" & vbCrLf & "~~○beta" & vbTab & "~~" & vbCrLf & "○gamma" & vbTab & vbCrLf & """"
        Dim tomorrowCell = """~~○delta" & vbTab & "~~" & vbCrLf & "○epsilon" & vbTab & "（pm 2:00～）" & vbCrLf & """"
        ' the calendar: each week a row of dates and under it a row of their entries
        Assert.StartsWith("[カレンダービュー]", sheets(0))
        Dim rows = sheets(0).Replace(todayCell, "TODAY").Replace(tomorrowCell, "TOMORROW").Split(ControlChars.Lf).Select(Function(l) l.TrimEnd(ControlChars.Cr).Split(ControlChars.Tab)).ToList()
        Dim week = rows.FindIndex(Function(r) r.Contains("TODAY"))
        Assert.Equal(Array.IndexOf(rows(week - 1), Today.Day.ToString()), Array.IndexOf(rows(week), "TODAY"))
        ' the note view: the same cells, under the dates of two weeks
        Assert.StartsWith("[ノートビュー]", sheets(1))
        Assert.Contains(todayCell, sheets(1))
        Assert.Contains(tomorrowCell, sheets(1))
        ' 2Days: one row a day
        Assert.StartsWith("[２デイズビュー]", sheets(2))
        Assert.Matches(Today.ToString("MM/dd") & " \(.\)\t""alpha\t（am 9:00～）\r\n~~beta~~\r\ngamma\r\n", sheets(2))
        Assert.Matches(Today.AddDays(1).ToString("MM/dd") & " \(.\)\t""~~delta~~\r\nepsilon\t（pm 2:00～）\r\n", sheets(2))
        ' the list view: a row a day, its entries in one cell
        Assert.StartsWith("[リストビュー]", sheets(3))
        Assert.Matches(Today.ToString("yyyy/MM/dd") & " \(.\)\t""alpha\t（am 9:00～）\r\n~~beta\t~~\r\ngamma\t\r\n""", sheets(3))
        Assert.Matches(Today.AddDays(1).ToString("yyyy/MM/dd") & " \(.\)\t""~~delta\t~~\r\nepsilon\t（pm 2:00～）\r\n""", sheets(3))
    End Sub

    ''' <summary>Runs the export to this file as a user does (the save dialog answered with it), and
    ''' エディタで開く where asked; gives the dialog's three labels.</summary>
    Private Shared Function Export(outFile As String, Optional editor As Boolean = False) As String()
        Dim labels As String() = Nothing
        StartTests.RunProgram(
            Sub(m)
                Ui.Answer("frmExport", Sub(f) ClickItem(DirectCast(f, frmExport).tsExport))
                ' Mono's SaveFileDialog: the file name box, then Save
                Ui.Answer("DialogForm", Sub(f)
                                            AllControls(f).First(Function(c) c.Text = "新しいファイル.txt").Text = outFile
                                            Ui.Click("Save")(f)
                                        End Sub)
                ' once the export has ended (its DoEvents would otherwise run this step before it)
                Ui.Answer("frmExport", Sub(f)
                                           Dim ex = DirectCast(f, frmExport)
                                           labels = {ex.Label1.Text, ex.Label2.Text, ex.Label3.Text}
                                           If editor Then ClickItem(ex.tsEditor)
                                           ClickItem(ex.tsClose)
                                       End Sub, Function(f) DirectCast(f, frmExport).tsEditor.Enabled)
                ClickItem(m.mnExport)
            End Sub)
        Assert.Equal(0, Ui.Pending)
        Return labels
    End Function

    Private Shared Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(ch) {ch}.Concat(AllControls(ch)))
    End Function

    <Fact>
    Public Sub ExportListsEachDayByDateAndTheUndatedToDos()
        Dim root = NewData(0)
        Dim older = New Date(Today.Year - 1, 3, 9)
        WriteDay(root, Today, "alpha|am 9:00|am 10:00", "beta|||1", "gamma")
        WriteDay(root, older, "予定|pm 2:00")
        WriteCoded(Path.Combine(root, "todoDataFile.dat"),
                   "00000" & vbTab & "26/12/01" & vbTab & "todo one" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbCrLf &
                   "00001" & vbTab & "26/12/02" & vbTab & "やること" & vbTab & "0" & vbTab & "1" & vbTab & "0")
        Dim outFile = Path.Combine(root, "export.txt")
        Dim given = HolidayHelpTests.FakeXdgOpen()
        Dim labels = Export(outFile, True)
        Assert.Equal(outFile, HolidayHelpTests.Given(given))
        Assert.Equal({outFile, "2 日分のスケジュールデータを出力しました", "2 件の日時未定分データを出力しました"}, labels)
        Dim heading = Function(d As Date) "■ " & d.ToString("yyyy/MM/dd") & "  (" & WeekdayName(Weekday(d), True) & ")"
        Assert.Equal({heading(older), "予定" & vbTab & "pm 2:00",
                      heading(Today), "alpha" & vbTab & "am 9:00～am 10:00", "beta", "gamma",
                      "", "■ 日時未定分", "26/12/01" & vbTab & "todo one", "26/12/02" & vbTab & "やること"},
                     File.ReadAllLines(outFile, SJis))
    End Sub

    <Fact>
    Public Sub ExportWithNoDataSaysSoAndLeavesTheFileEmpty()
        NewData(0)
        Dim outFile = Path.Combine(Path.GetTempPath(), "export_" & Guid.NewGuid().ToString("N") & ".txt")
        Dim labels = Export(outFile)
        Assert.Equal("該当するデータは存在しませんでした", labels(1))
        Assert.Equal("", File.ReadAllText(outFile))
        File.Delete(outFile)
    End Sub
End Class
