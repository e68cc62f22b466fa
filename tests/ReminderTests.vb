Imports System.Reflection
Imports System.Xml
Imports SelraLix.NX

''' <summary>
''' Reminders (通知): set on an entry from the calendar view's context menu, fired by the
''' main window's Timer1 as a pop-up or a mail, listed in the viewer, cleared at exit.
''' </summary>
Public Class ReminderTests
    ''' <summary>
    ''' Drives the running program through reminders, starting from data files and settings written
    ''' beforehand. Each test first stores the reminder settings and a data folder, then answers the
    ''' licence dialog, and only then starts the program. Inside the program, an entry a minute
    ''' ahead gets a reminder from the calendar grid's right-click menu, and Timer1 is made to tick
    ''' at once. The pop-up, the viewer's list, the reminder file left after exit and the mails
    ''' caught by a local SMTP server are then checked. The stored settings outlive each test, so
    ''' every test restores them in a Finally block.
    ''' </summary>
    Private Shared ReadOnly SJis As Text.Encoding = Text.Encoding.GetEncoding("shift_jis")

    ''' <summary>A data folder with a day off this year (no holiday message) and reminders on, as 環境設定→事前通知 stores them.</summary>
    Private Shared Function NewRoot(kickType As Integer) As String
        Dim root = StartTests.NewRoot()
        Directory.CreateDirectory(root)
        File.WriteAllText(Path.Combine(root, "HolidayXmlFile.xml"),
                          "<?xml version='1.0' encoding='shift_jis'?><休日Root><休日 date=""" & Today.Year & "/1/1""/></休日Root>", SJis)
        ' View 0 is the calendar view, which SetReminder needs because it casts the active child
        ' window to frmCalendar.
        SaveSetting("SelraLix.NX", "Startup", "CurrentView", "0")
        SaveSetting("SelraLix.NX", "kickTime", "kickTimeSw", "1")
        ' The pop-up test passes 0 here and the mail test passes 1.
        SaveSetting("SelraLix.NX", "kickTime", "kickTimeType", CStr(kickType))
        Return root
    End Function

    ''' <summary>
    ''' Puts every reminder and mail setting the tests touch back to off or empty, with port 25, so
    ''' the next test starts without reminders.
    ''' </summary>
    Private Shared Sub ResetSettings()
        SaveSetting("SelraLix.NX", "kickTime", "kickTimeSw", "0")
        SaveSetting("SelraLix.NX", "kickTime", "kickTimeType", "0")
        SaveSetting("SelraLix.NX", "kickTime", "kickMailAddr1", "")
        SaveSetting("SelraLix.NX", "kickTime", "kickMailAddr2", "")
        SaveSetting("SelraLix.NX", "kickTime", "kickPopupSw", "0")
        SaveSetting("SelraLix.NX", "eMail", "smtpSv", "")
        SaveSetting("SelraLix.NX", "eMail", "portNo", "25")
        SaveSetting("SelraLix.NX", "eMail", "sendAddr", "")
    End Sub

    ''' <summary>The entry's time as the input dialog writes it ("am 9:05", "pm11:45").</summary>
    Private Shared Function AmPm(t As Date) As String
        ' Worked examples: 13:05 gives "pm", 13 Mod 12 = 1 padded to " 1", so "pm 1:05". 0:30
        ' gives "am 0:30", and noon gives "pm 0:00".
        Return If(t.Hour < 12, "am", "pm") & (t.Hour Mod 12).ToString().PadLeft(2) & ":" & t.ToString("mm")
    End Function

    ''' <summary>An entry for today one minute ahead, away from the end of a minute and of the day.</summary>
    Private Shared Function EntryInAMinute(root As String, title As String) As Date
        ' Comparing "HHmm" as text works because it is always four digits. Waiting here keeps Now
        ' plus one minute on today, with at least ten seconds left before the minute turns.
        Do While Now.Second >= 50 OrElse Now.ToString("HHmm") >= "2358"
            Threading.Thread.Sleep(1000)
        Loop
        ' The seconds of t are dropped by AmPm, so the entry is due at the start of the next
        ' minute.
        Dim t = Now.AddMinutes(1)
        WriteDay(root, Today, title & "|" & AmPm(t))
        Return t
    End Function

    ''' <summary>Right button on today's first entry in the calendar view, then 通知時期 → timing.</summary>
    Private Shared Sub SetReminder(m As frmMDIForm, timing As String)
        Dim cal = DirectCast(m.ActiveMdiChild, frmCalendar)
        ' Finds which of the 42 grids shows today. First throws if today is not among them.
        Dim grid = cal.DGView1(Enumerable.Range(0, 42).First(Function(k) yyyymmdd(0, k) = Today))
        Dim r = grid.GetCellDisplayRectangle(0, 0, False)
        ' Raises the grid's MouseDown with the right button, 5 pixels inside cell (0, 0), as a
        ' user's right click on today's first entry would.
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(
            grid, New Object() {New MouseEventArgs(MouseButtons.Right, 1, r.X + 5, r.Y + 5, 0)})
        Assert.True(cal.csKick31.Enabled)
        ' First throws if the submenu has no item with this text.
        cal.csKick31.DropDownItems.Cast(Of ToolStripItem)().First(Function(x) x.Text = timing).PerformClick()
        cal.ContextMenuStrip1.Close()
    End Sub

    ''' <summary>Lets Timer1 tick at once, as it does when its interval runs out; TimerTickSub sets the next interval.</summary>
    Private Shared Sub TickNow(m As frmMDIForm)
        ' With a 50 ms interval the timer fires almost at once. The loop waits until TimerTickSub
        ' sets another interval, or gives up after 10 seconds without failing. The last 200 ms of
        ' pumping let the tick's pop-up or mail finish.
        m.Timer1.Interval = 50
        Dim until = Date.Now.AddSeconds(10)
        Do While m.Timer1.Interval = 50 AndAlso Date.Now < until
            Ui.Pump(50)
        Loop
        Ui.Pump(200)
    End Sub

    <Fact>
    Public Sub ReminderSetOnAnEntryPopsUpAtItsTimeAndStaysOpenWhenSet()
        Dim root = NewRoot(0)
        ' 「ポップアップを開いたままにする」 as 環境設定 saves it
        SaveSetting("SelraLix.NX", "kickTime", "kickPopupSw", "1")
        ' The Finally block restores the settings even when an assertion fails.
        Try
            Dim t = EntryInAMinute(root, "歯医者")
            StartTests.AnswerLicence()
            Dim popup As frmPopup = Nothing
            Dim stamped As String = ""
            StartTests.RunProgram(Sub(m)
                                      ' The entry is due a minute from now, so a one-minute-ahead
                                      ' reminder is due at once.
                                      SetReminder(m, "1分前")
                                      TickNow(m)
                                      popup = Application.OpenForms.OfType(Of frmPopup)().FirstOrDefault()
                                      Assert.NotNull(popup)
                                      Assert.Equal("歯医者", popup.Label2.Text)
                                      Assert.Equal(AmPm(t) & "の1分前になりました", popup.Label1.Text)
                                      Assert.Equal("閉じるﾎﾞﾀﾝを押すとｸﾛｰｽﾞします", popup.Label3.Text)
                                      ' Read while the program still runs. After the tick, the
                                      ' first reminder node should carry the time it was handled.
                                      stamped = xmlKtRoot.SelectSingleNode("日付/通知処理日時").InnerText
                                      ' Closed by hand, because the setting above keeps the pop-up
                                      ' open.
                                      popup.closeBtn.PerformClick()
                                  End Sub)
            Assert.Equal(0, Ui.Pending)
            Assert.NotEqual("", stamped)
        Finally
            ResetSettings()
        End Try
    End Sub

    ''' <summary>kickTimeXmlFile.xml as the program writes it: one waiting, one fired, one past and never fired.</summary>
    Private Shared Sub WriteReminders(root As String)
        ' The reminders are due tomorrow at 8:55, thirty minutes ago (marked as fired) and
        ' yesterday at 8:55 (never fired). An empty 通知処理日時 means not yet fired.
        Dim doc As New XmlDocument
        doc.LoadXml("<?xml version='1.0' encoding='shift_jis'?><予定通知Root></予定通知Root>")
        For Each r In {New With {.Due = Today.AddDays(1).AddHours(8).AddMinutes(55), .Title = "待機", .Fired = ""},
                       New With {.Due = Now.AddMinutes(-30), .Title = "通知済み", .Fired = Now.AddMinutes(-30).ToString()},
                       New With {.Due = Today.AddDays(-1).AddHours(8).AddMinutes(55), .Title = "過ぎた", .Fired = ""}}
            Dim n = doc.CreateElement("日付")
            n.SetAttribute("date", r.Due.ToString("yyyy/M/d"))
            ' Each pair holds an element name and its text.
            For Each kv In {({"通知予定日時", r.Due.ToString()}), ({"予定時刻", "am 9:00"}), ({"予定内容", r.Title}), ({"通知タイミング", "5分前"}), ({"通知処理日時", r.Fired})}
                n.AppendChild(doc.CreateElement(kv(0))).InnerText = kv(1)
            Next
            doc.DocumentElement.AppendChild(n)
        Next
        ' A Shift_JIS writer makes the bytes match the encoding declared in the XML.
        Using w As New StreamWriter(Path.Combine(root, "kickTimeXmlFile.xml"), False, SJis)
            doc.Save(w)
        End Using
    End Sub

    <Fact>
    Public Sub ViewerListsWaitingAndFiredReminders()
        Dim root = NewRoot(0)
        Try
            WriteReminders(root)
            StartTests.AnswerLicence()
            ' opened from 補助機能→通知監視ビューア, then from the toolbar
            Dim lists As New List(Of String())
            StartTests.RunProgram(Sub(m)
                                      For Each open As Action In {Sub() m.mnKickTimeViewer.PerformClick(), Sub() ClickItem(m.tsKickTimeViewer)}
                                          ' The answer is registered before the viewer opens, so
                                          ' the viewer is handled as soon as it appears.
                                          Ui.Answer("frmKickTime", Sub(f)
                                                                       Dim v = DirectCast(f, frmKickTime)
                                                                       ' Each row becomes its subitems' texts joined with
                                                                       ' "|".
                                                                       lists.Add(v.ListView1.Items.Cast(Of ListViewItem)().Select(Function(it) String.Join("|", it.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(c) c.Text))).ToArray())
                                                                       v.closeBtn.PerformClick()
                                                                   End Sub)
                                          open()
                                      Next
                                  End Sub)
            Assert.Equal(0, Ui.Pending)
            Assert.Equal(2, lists.Count)
            Assert.Equal(lists(0), lists(1))
            Dim tomorrow = Today.AddDays(1)
            ' The never-fired past reminder is still listed, as the third row.
            Assert.Equal(3, lists(0).Length)
            ' Both sides use Date.ToString() in the current culture, as WriteReminders did. The
            ' empty last column means not yet fired.
            Assert.Equal(tomorrow.AddHours(8).AddMinutes(55).ToString() & "|" & tomorrow.ToString("yyyy/M/d") & " am 9:00|待機|5分前|", lists(0)(0))
            Assert.Matches("\|通知済み\|5分前\|.+$", lists(0)(1))
        Finally
            ResetSettings()
        End Try
    End Sub

    <Fact>
    Public Sub ExitRemovesFiredAndPastReminders()
        Dim root = NewRoot(0)
        Try
            WriteReminders(root)
            ' a fresh process: nothing changed the reminders yet
            Md時刻監視.kickUpdateSw = False
            StartTests.AnswerLicence()
            ' Starting and exiting with nothing done is enough for the cleanup on exit to run.
            StartTests.RunProgram(Sub(m)
                                  End Sub)
            Dim doc As New XmlDocument
            Using r As New StreamReader(Path.Combine(root, "kickTimeXmlFile.xml"), SJis)
                doc.Load(r)
            End Using
            Assert.Equal({"待機"}, doc.SelectNodes("//予定内容").Cast(Of XmlNode)().Select(Function(n) n.InnerText))
        Finally
            ResetSettings()
        End Try
    End Sub

    ''' <summary>An SMTP server on 127.0.0.1 (Debian's python3-aiosmtpd) that keeps what it receives in a maildir.</summary>
    Private Shared Function StartSmtp(maildir As String, ByRef port As Integer) As Process
        ' Port 0 lets the system choose a free port. The listener is stopped so that the server
        ' can bind that port.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        port = DirectCast(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Dim p = Process.Start(New ProcessStartInfo("/usr/bin/python3",
                    "-m aiosmtpd -n -l 127.0.0.1:" & port & " -c aiosmtpd.handlers.Mailbox " & maildir) With {.UseShellExecute = False})
        Dim until = Date.Now.AddSeconds(15)
        ' Polls every 200 ms until a connection succeeds. After 15 seconds the When filter no
        ' longer matches and the SocketException propagates.
        Do
            Try
                Using c As New Net.Sockets.TcpClient("127.0.0.1", port)
                End Using
                Return p
            Catch ex As Net.Sockets.SocketException When Date.Now < until
                Threading.Thread.Sleep(200)
            End Try
        Loop
    End Function

    <Fact>
    Public Sub ReminderSetOnAnEntryIsMailedToBothAddresses()
        Dim root = NewRoot(1)
        Dim maildir = root & "_mail"
        Dim port As Integer
        ' Started before the Try block, so the Finally block can always kill it.
        Dim smtp = StartSmtp(maildir, port)
        Try
            SaveSetting("SelraLix.NX", "eMail", "smtpSv", "127.0.0.1")
            SaveSetting("SelraLix.NX", "eMail", "portNo", CStr(port))
            SaveSetting("SelraLix.NX", "eMail", "sendAddr", "plan@example.com")
            SaveSetting("SelraLix.NX", "kickTime", "kickMailAddr1", "one@example.com")
            SaveSetting("SelraLix.NX", "kickTime", "kickMailAddr2", "two@example.com")
            EntryInAMinute(root, "歯医者")
            StartTests.AnswerLicence()
            StartTests.RunProgram(Sub(m)
                                      SetReminder(m, "1分前")
                                      TickNow(m)
                                  End Sub)
            Assert.Equal(0, Ui.Pending)
            ' each mail: its envelope recipient, and its body (base64 UTF-8) names the entry
            Dim mails = Directory.GetFiles(Path.Combine(maildir, "new")).Select(Function(f) File.ReadAllText(f).Replace(vbCr, "").Split({vbLf & vbLf}, 2, StringSplitOptions.None)).ToList()
            ' Sorted so that the order in which the two mails arrive does not matter.
            Assert.Equal({"X-RcptTo: one@example.com", "X-RcptTo: two@example.com"},
                         mails.Select(Function(x) x(0).Split(CChar(vbLf)).Single(Function(h) h.StartsWith("X-RcptTo:"))).OrderBy(Function(h) h))
            For Each x In mails
                ' The body's lines are joined before decoding the base64 text.
                Assert.Contains("予定内容：歯医者", Text.Encoding.UTF8.GetString(Convert.FromBase64String(x(1).Replace(vbLf, ""))))
            Next
        Finally
            smtp.Kill()
            smtp.WaitForExit()
            ResetSettings()
        End Try
    End Sub
End Class
