Imports System.Xml
Imports System.Diagnostics
Imports SelraLix.NX

''' <summary>
''' The jobs around the start and the end of the program: login, exit housekeeping, the single
''' instance, the task tray and the desktop calendar.
''' </summary>
Public Class StartJobsTests
    ''' <summary>
    ''' Shift_JIS, matching the encoding that the XML declarations written below name, so the
    ''' program reads these files back as declared.
    ''' </summary>
    Private Shared ReadOnly Sjis As Text.Encoding = Text.Encoding.GetEncoding("shift_jis")

    ''' <summary>A data folder with these settings (as the settings dialog stores them) and a day off
    ''' of this year, so that no holiday reminder appears.</summary>
    Private Shared Function NewRootWith(settings As String) As String
        ' NewRoot also stores the folder as the program's rootPath setting, so the program started
        ' next uses this folder; the folder itself is created here.
        Dim root = StartTests.NewRoot()
        Directory.CreateDirectory(root)
        File.WriteAllText(Path.Combine(root, "MyPlanNxRegInfoXmlFile.xml"),
                          "<?xml version='1.0' encoding='shift_jis'?><MyPlanNxRegInfoRoot>" & settings & "</MyPlanNxRegInfoRoot>", Sjis)
        ' Without a day off for the current year, the start shows the unregistered-holiday message
        ' (see StartTests); January 1 of this year prevents it.
        File.WriteAllText(Path.Combine(root, "HolidayXmlFile.xml"),
                          "<?xml version='1.0' encoding='shift_jis'?><休日Root><休日 date=""" & Today.Year & "/1/1"" /></休日Root>", Sjis)
        Return root
    End Function

    ''' <summary>A day file of this plain text.</summary>
    Private Shared Sub WriteDay(root As String, d As Date, text As String)
        WriteCoded(DayPath(root, d), text)
    End Sub

    ''' <summary>The plain text of a day file, Nothing where there is none.</summary>
    Private Shared Function ReadDay(root As String, d As Date) As String
        ' The existence check comes first, so a day that the exit housekeeping deleted reads as
        ' Nothing instead of going to DayFiles.ReadDay.
        Return If(File.Exists(DayPath(root, d)), DayFiles.ReadDay(root, d), Nothing)
    End Function

    ''' <summary>
    ''' Builds one record in the day-file layout: a title, color 0, empty time, tim2 and kida, kanr
    ''' 0, then a blank line. Records can be concatenated, as the two-entry day below shows.
    ''' </summary>
    Private Shared Function Entry(title As String) As String
        Return "##title" & vbCrLf & title & vbCrLf & "##color" & vbCrLf & "0" & vbCrLf & "##time" & vbCrLf & vbCrLf &
               "##tim2" & vbCrLf & vbCrLf & "##kida" & vbCrLf & vbCrLf & "##kanr" & vbCrLf & "0" & vbCrLf & vbCrLf
    End Function

    ''' <summary>Starts the built program as a second process, as a user would, while this one runs;
    ''' pumps messages until it has ended.</summary>
    Private Shared Sub SecondStart()
        ' Runs the same built assembly under mono, with its path quoted so that a path with spaces
        ' stays one argument.
        Dim psi As New ProcessStartInfo("mono", """" & GetType(frmMDIForm).Assembly.Location & """") With {.UseShellExecute = False}
        Using p = Process.Start(psi)
            Dim until = Date.Now.AddSeconds(30)
            ' This process keeps pumping its own messages so that the running first instance can
            ' react to the second start while the test waits, for at most 30 seconds.
            Do While Not p.HasExited AndAlso Date.Now < until
                Ui.Pump(50)
            Loop
            ' A start that is still running is killed, so the assertion fails on the exit code
            ' instead of leaving the process behind.
            If Not p.HasExited Then p.Kill()
            Assert.True(p.HasExited AndAlso p.ExitCode = 0, "the second start did not hand over to the first")
        End Using
    End Sub

    ''' <summary>Minimizing needs a window manager (Xvfb has none): openbox runs on this display while
    ''' the action runs.</summary>
    Private Shared Sub WithWindowManager(action As Action)
        Using wm = Process.Start(New ProcessStartInfo("openbox", "--sm-disable") With {.UseShellExecute = False})
            Try
                ' Gives openbox 1.5 seconds to take over the display before the action minimizes
                ' anything.
                Ui.Pump(1500)
                action()
            Finally
                ' Runs in Finally, so the window manager is ended and waited for even when the
                ' action throws.
                wm.Kill()
                wm.WaitForExit()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Polls every 50 ms for up to 10 seconds and returns quietly on timeout; callers assert the
    ''' condition themselves afterwards.
    ''' </summary>
    Private Shared Sub PumpUntil(cond As Func(Of Boolean))
        Dim until = Date.Now.AddSeconds(10)
        Do While Not cond() AndAlso Date.Now < until
            Ui.Pump(50)
        Loop
    End Sub

    <Fact>
    Public Sub LoginRefusesAWrongPasswordAndLetsTheRightOneIn()
        ' Turns the login on, with pass1 as the password that the second login answer types.
        NewRootWith("<Startup key=""loginFlag"">True</Startup><Startup key=""Password"">pass1</Startup>")
        ' both dialogs are disposed once answered (under Mono an undisposed one crashed the exit in its finalizer)
        Dim dialogs As New List(Of Form)
        Ui.Answer("frmLicense", AddressOf dialogs.Add)
        StartTests.AnswerLicence()
        Ui.Answer("frmLogin", Sub(f)
                                  dialogs.Add(f)
                                  DirectCast(f, frmLogin).TextBox1.Text = "wrong"
                                  DirectCast(f, frmLogin).okBtn.PerformClick()
                              End Sub)
        Ui.Answer("MessageBoxForm", Sub(f)
                                        Assert.Contains("パスワードが正しくありません", Ui.MessageText(f))
                                        Ui.Click("OK")(f)
                                    End Sub)
        Ui.Answer("frmLogin", Sub(f)
                                  DirectCast(f, frmLogin).TextBox1.Text = "pass1"
                                  DirectCast(f, frmLogin).okBtn.PerformClick()
                              End Sub)
        ' Set only if the main window appears, which proves that the right password got through
        ' after the refusal.
        Dim reached = False
        StartTests.RunProgram(Sub(m) reached = True)
        ' Zero pending answers means that every queued dialog, including both login attempts and
        ' the refusal message, was actually shown.
        Assert.Equal(0, Ui.Pending)
        Assert.True(reached)
        ' Two forms are expected: the one recorded by the licence answer and the one recorded by
        ' the first login answer.
        Assert.Equal(2, dialogs.Count)
        Assert.All(dialogs, Sub(f) Assert.True(f.IsDisposed, f.Name))
    End Sub

    <Fact>
    Public Sub LicenceDialogShowsItsWholeText()
        NewRootWith("")
        Dim needed, shown As Integer
        Ui.Answer("frmLicense", Sub(f)
                                    Dim l = DirectCast(f, frmLicense).Label1
                                    ' Measures the height that the label text needs when
                                    ' word-wrapped at the label's current width.
                                    needed = TextRenderer.MeasureText(l.Text, l.Font, New Size(l.Width, 0), TextFormatFlags.WordBreak).Height
                                    shown = l.Height
                                End Sub)
        StartTests.AnswerLicence()
        StartTests.RunProgram(Sub(m)
                              End Sub)
        Assert.Equal(0, Ui.Pending)
        ' The lower bound of 1 also rejects empty text; the upper bound means that no wrapped line
        ' is cut off.
        Assert.InRange(needed, 1, shown)
    End Sub

    <Fact>
    Public Sub ExitSavesSettingsAndRemindersAndClearsOldAndEmptyData()
        ' With deletion on and a limit of 3 months, and a current month of June: the February day
        ' (−4 months) is removed and the March day (−3) is kept.
        Dim root = NewRootWith("<Startup key=""deleteFlag"">True</Startup><Startup key=""deleteTukiSu"">3</Startup>")
        Dim thisMonth = New Date(Today.Year, Today.Month, 1)
        WriteDay(root, thisMonth.AddMonths(-4), Entry("古い"))
        WriteDay(root, thisMonth.AddMonths(-3), Entry("残す"))
        ' A placeholder record next to a real one: the exit removes the placeholder and keeps the
        ' day file for the real record.
        WriteDay(root, thisMonth, Entry("（このセルは未入力です）") & Entry("本物"))
        ' A day that holds only a placeholder is removed completely, as the Null check further
        ' down confirms.
        WriteDay(root, thisMonth.AddDays(1), Entry("（このセルは未入力です）"))
        ' a reminder that has passed
        File.WriteAllText(Path.Combine(root, "kickTimeXmlFile.xml"),
                          "<?xml version='1.0' encoding='shift_jis'?><予定通知Root><日付 date=""2000/1/1""><通知予定日時>" & New Date(2000, 1, 1, 8, 55, 0).ToString() &
                          "</通知予定日時><予定時刻>am 9:00</予定時刻><予定内容>済み</予定内容><通知タイミング>5分前</通知タイミング><通知処理日時></通知処理日時></日付></予定通知Root>", Sjis)
        StartTests.AnswerLicence()
        Dim tomorrow = Today.AddDays(1)
        StartTests.RunProgram(Sub(m)
                ' an entry with a reminder, entered as the input dialog enters it (with its undo step)
                PreUndoDataSaveSub(1, tomorrow)
                ScheduleAddSub(tomorrow, "am 9:00", "", "会議", 0, "5分前", 0)
                UndoDataSaveSub(1, tomorrow)
                Assert.True(Directory.Exists(Path.Combine(root, "UndoFolder")))
            End Sub)
        Assert.Equal(0, Ui.Pending)
        Assert.False(Directory.Exists(Path.Combine(root, "UndoFolder")))
        ' The whole yyyyMM month folder is gone, not just the day file inside it.
        Assert.False(Directory.Exists(Path.Combine(root, thisMonth.AddMonths(-4).ToString("yyyyMM"))))
        Assert.Contains("残す", ReadDay(root, thisMonth.AddMonths(-3)))
        Dim kept = ReadDay(root, thisMonth)
        Assert.Contains("本物", kept)
        Assert.DoesNotContain("未入力", kept)
        Assert.Null(ReadDay(root, thisMonth.AddDays(1)))

        Dim kick As New XmlDocument
        kick.Load(Path.Combine(root, "kickTimeXmlFile.xml"))
        ' The new reminder is keyed by tomorrow's date in yyyy/M/d form, for example 2025/6/3,
        ' with the entered title as its content.
        Assert.Equal("会議", kick.SelectSingleNode("//日付[@date='" & tomorrow.ToString("yyyy/M/d") & "']/予定内容").InnerText)
        ' The reminder from 2000 had already passed, so the exit drops it from the file.
        Assert.Null(kick.SelectSingleNode("//日付[@date='2000/1/1']"))
        Dim reg As New XmlDocument
        reg.Load(Path.Combine(root, "MyPlanNxRegInfoXmlFile.xml"))
        ' The exit writes the LastModifiedDateTime key into the settings file.
        Assert.NotNull(reg.SelectSingleNode("//Startup[@key='LastModifiedDateTime']"))
    End Sub

    <Fact>
    Public Sub SecondStartShowsTheMessageOrRestoresTheWindowFromTheTray()
        ' The tray flag makes minimizing hide the window into the notification area; the balloon
        ' setting is switched on as well.
        NewRootWith("<Startup key=""taskTrayFlag"">True</Startup><Startup key=""taskTrayBaloon"">True</Startup>")
        StartTests.AnswerLicence()
        WithWindowManager(Sub() StartTests.RunProgram(Sub(m)
                                        ' the window is showing: the second start only gets the message
                                        Ui.Answer("MessageBoxForm", Sub(f)
                                                                        Assert.Contains("既に起動されています。２重起動はできません", Ui.MessageText(f))
                                                                        Ui.Click("OK")(f)
                                                                    End Sub)
                                        SecondStart()
                                        ' Waits until the second process's message box has been
                                        ' answered in this process.
                                        PumpUntil(Function() Ui.Pending = 0)
                                        Assert.Equal(0, Ui.Pending)
                                        ' the window is in the tray: the second start restores it
                                        m.WindowState = FormWindowState.Minimized
                                        ' With the tray flag on, minimizing hides the main window
                                        ' and shows the notify icon instead.
                                        PumpUntil(Function() m.NotifyIcon1.Visible)
                                        Assert.False(m.Visible)
                                        SecondStart()
                                        PumpUntil(Function() m.Visible AndAlso m.WindowState = FormWindowState.Normal)
                                        Assert.True(m.Visible)
                                        Assert.False(m.NotifyIcon1.Visible)
                                    End Sub))
        Assert.Equal(0, Ui.Pending)
    End Sub

    <Fact>
    Public Sub MinimizingGoesToTheTrayWithTheDesktopCalendarAndItsMenuRestores()
        NewRootWith("<Startup key=""taskTrayFlag"">True</Startup>")
        ' the window's last bounds and the desktop calendar switch, as the settings leave them
        Dim keys = {"Startup/MDITop", "Startup/MDILeft", "Startup/MDIWidth", "Startup/MDIHeight", "DTC/DTCYesNo"}.Select(Function(k) k.Split("/"c)).ToArray()
        ' The user's current values are captured before they are overwritten, so the Finally block
        ' can put them back.
        Dim saved = keys.Select(Function(k) GetSetting("SelraLix.NX", k(0), k(1), Nothing)).ToArray()
        ' An 800×600 window at 0,0, and the desktop calendar switched on, so minimizing should
        ' open it.
        Dim values = {"0", "0", "800", "600", "True"}
        For i = 0 To keys.Length - 1
            SaveSetting("SelraLix.NX", keys(i)(0), keys(i)(1), values(i))
        Next
        StartTests.AnswerLicence()
        Dim calendarOpen As Func(Of Boolean) = Function() Application.OpenForms.OfType(Of frmDesktopCalendar)().Any(Function(f) f.Visible)
        Try
            WithWindowManager(Sub() StartTests.RunProgram(Sub(m)
                                            m.WindowState = FormWindowState.Minimized
                                            PumpUntil(calendarOpen)
                                            Assert.False(m.Visible)
                                            Assert.True(m.NotifyIcon1.Visible)
                                            ' The tray icon must carry ContextMenuStrip4, the menu
                                            ' whose items the steps below click.
                                            Assert.Same(m.ContextMenuStrip4, m.NotifyIcon1.ContextMenuStrip)
                                            Assert.True(calendarOpen())
                                            ' this month's days in white, those of the months around it in gray
                                            Dim days = Application.OpenForms.OfType(Of frmDesktopCalendar)().First().Controls.OfType(Of Label)().Where(Function(l) IsNumeric(l.Text))
                                            Assert.Contains(Color.White, days.Select(Function(l) l.ForeColor))
                                            ' 元のサイズに戻す
                                            m.cmNotifyReturn.PerformClick()
                                            PumpUntil(Function() m.Visible AndAlso m.WindowState = FormWindowState.Normal)
                                            ' A further 500 ms of pumping before the size and
                                            ' state are read.
                                            Ui.Pump(500)
                                            Assert.True(m.Visible)
                                            Assert.Equal(FormWindowState.Normal, m.WindowState)
                                            ' 800 is the width stored in the settings above, so
                                            ' the restore must return to the saved bounds.
                                            Assert.Equal(800, m.Width)
                                            Assert.False(m.NotifyIcon1.Visible)
                                            Assert.False(calendarOpen())
                                            ' 最大化して開く (Mono on 64 bits never reads Maximized back: the size tells)
                                            m.WindowState = FormWindowState.Minimized
                                            PumpUntil(Function() m.NotifyIcon1.Visible)
                                            m.cmNotifyMax.PerformClick()
                                            ' Reaching the working-area width stands in for the
                                            ' Maximized state.
                                            PumpUntil(Function() m.Visible AndAlso m.Width >= Screen.PrimaryScreen.WorkingArea.Width)
                                            Assert.True(m.Visible)
                                            Assert.True(m.Width >= Screen.PrimaryScreen.WorkingArea.Width)
                                            Assert.False(calendarOpen())
                                        End Sub))
        Finally
            For i = 0 To keys.Length - 1
                ' A key that had no value before is deleted instead of being written back as an
                ' empty string.
                If String.IsNullOrEmpty(saved(i)) Then DeleteSetting("SelraLix.NX", keys(i)(0), keys(i)(1)) Else SaveSetting("SelraLix.NX", keys(i)(0), keys(i)(1), saved(i))
            Next
        End Try
        ' Checked after the settings are restored, so a failure here still leaves the user's
        ' settings intact.
        Assert.Equal(0, Ui.Pending)
    End Sub
End Class
