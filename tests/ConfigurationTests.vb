Imports System.Reflection
Imports System.Xml
Imports SelraLix.NX

''' <summary>
''' 環境設定 (frmConfiguration): the six tabs, the root folder change and the colour dialog,
''' opened from the running program as a user opens them.
''' </summary>
Public Class ConfigurationTests
    Implements IDisposable

    ' registry values the tests change and put back (section, key)
    Private Shared ReadOnly Touched As String(,) = {
        {"Startup", "timeviewCols"}, {"kickTime", "kickTimeSw"}, {"kickTime", "kickTimeType"},
        {"kickTime", "kickPopupSw"}, {"kickTime", "kickMailAddr1"}, {"kickTime", "kickMailAddr2"},
        {"eMail", "sendName"}, {"eMail", "sendAddr"}, {"eMail", "smtpSv"}, {"eMail", "portNo"},
        {"NetWork", "nwYesNo"}, {"NetWork", "nwURI"}, {"NetWork", "nwUserID"}, {"NetWork", "nwPassword"},
        {"NetWork", "nwPasv"}, {"NetWork", "nwCompressSw"}, {"NetWork", "nwUploadPauseSw"},
        {"DTC", "DTCYesNo"}, {"DTC", "DTCBgColorKbn"}, {"DTC", "DTCBgColor"}, {"DTC", "DTCPos"},
        {"Startup", "BackupFlag"}, {"Startup", "BackupRootFolder"}, {"Startup", "BkupLoop"},
        {"Startup", "TimeViewLineHeight"}, {"Startup", "fontName"}, {"Startup", "fontSize"}}

    ''' <summary>A data folder with this year's day off, so that no reminder appears at the start.</summary>
    Private Shared Function NewStartRoot() As String
        ' The holiday file holds one date in the year taken from Today, so it matches whatever
        ' year the run falls in. It is encoded as shift_jis, the same encoding the XML declaration
        ' names, so the bytes and the declaration agree when the program parses the file.
        Dim root = StartTests.NewRoot()
        Directory.CreateDirectory(root)
        File.WriteAllText(Path.Combine(root, "HolidayXmlFile.xml"),
                          "<?xml version='1.0' encoding='shift_jis'?><休日Root><休日 date=""" & Today.Year & "/1/2"" /></休日Root>",
                          Text.Encoding.GetEncoding("shift_jis"))
        Return root
    End Function

    ''' <summary>
    ''' Maps "section|key" to the value held before the test. A vbNullChar value means the key was
    ''' absent, and Dispose hands this map to Restore to put things back.
    ''' </summary>
    Private ReadOnly old As New Dictionary(Of String, String)

    ''' <summary>Each test starts from the defaults of what it may change (nothing left on by another run).</summary>
    Public Sub New()
        For i = 0 To Touched.GetLength(0) - 1
            ' The default of GetSetting is returned only when the key is missing. Using vbNullChar
            ' as that default keeps a missing key apart from one that stores an empty string.
            old(Touched(i, 0) & "|" & Touched(i, 1)) = GetSetting("SelraLix.NX", Touched(i, 0), Touched(i, 1), vbNullChar)
        Next
        ' Every touched key is mapped to vbNullChar, so Restore deletes all of them and the test
        ' starts with none of these registry values set.
        Restore(old.ToDictionary(Function(kv) kv.Key, Function(kv) vbNullChar))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Keys that existed get their old text back. Keys that were absent before are deleted
        ' again, including any the test created.
        Restore(old)
        ' steps a failed test left unanswered would answer the next test's dialogs
        Dim steps = GetType(Ui).GetField("steps", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        steps.Clear()
    End Sub

    Private Shared Sub Restore(values As Dictionary(Of String, String))
        For Each kv In values
            ' Rebuilds section and key from the "|"-joined text made in the constructor. No
            ' section or key in Touched contains "|", so the split always yields two parts.
            Dim sk = kv.Key.Split("|"c)
            If kv.Value = vbNullChar Then
                Try
                    ' DeleteSetting throws ArgumentException when the key does not exist.
                    ' Swallowing it makes deleting an already absent key do nothing.
                    DeleteSetting("SelraLix.NX", sk(0), sk(1))
                Catch ex As ArgumentException
                End Try
            Else
                SaveSetting("SelraLix.NX", sk(0), sk(1), kv.Value)
            End If
        Next
    End Sub

    ''' <summary>A user's click on a check box or radio button (under Mono, setting Checked raises no CheckStateChanged).</summary>
    Private Shared Sub UserClick(c As Control)
        ' Calls the protected Control.OnClick through reflection. A check box or radio button then
        ' changes its own state there, as on a mouse click, and raises the change events the
        ' dialog listens to.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>The common dialog (ColorDialog, FolderBrowserDialog) that Mono's dialog form belongs to.</summary>
    Private Shared Function DialogOf(f As Form) As CommonDialog
        ' Reads the dialog form's private field "owner" by name. The Object it returns is
        ' converted to CommonDialog, so a form without that field makes this line fail.
        Return f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
    End Function

    ''' <summary>Runs the program; a failure inside the window is thrown here (not left hanging in its message loop).</summary>
    ''' <summary>環境設定→環境設定 (or the toolbar's button); onDialog acts on the modal dialog, which is then closed.</summary>
    Private Shared Sub OpenSettings(m As frmMDIForm, onDialog As Action(Of frmConfiguration), Optional viaToolbar As Boolean = False)
        ' The answer callback runs while the menu or toolbar click below is still in progress. An
        ' exception is therefore kept here and rethrown only after that click has returned.
        Dim failure As Exception = Nothing
        Ui.Answer("frmConfiguration", Sub(f)
                                          Try
                                              onDialog(DirectCast(f, frmConfiguration))
                                          Catch ex As Exception
                                              failure = ex
                                              ' The apply button is switched off before Close
                                              ' after a failed check. This keeps the close from
                                              ' going on to the unapplied-changes question that
                                              ' the tests answer with Yes when edits are left
                                              ' pending.
                                              DirectCast(f, frmConfiguration).tekiBtn.Enabled = False
                                          End Try
                                          ' Close is reached on both the passing and the failing
                                          ' path, so the dialog always ends and the click that
                                          ' opened it returns.
                                          f.Close()
                                      End Sub)
        If viaToolbar Then
            ' PerformClick on the toolbar button would raise only its own Click. Invoking the
            ' protected OnItemClicked raises the strip's ItemClicked for tsTool1, as a mouse click
            ' on the button does.
            GetType(ToolStrip).GetMethod("OnItemClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m.ToolStrip1, New Object() {New ToolStripItemClickedEventArgs(m.tsTool1)})
        Else
            m.mnTool1.PerformClick()
        End If
        ' ExceptionDispatchInfo rethrows the captured exception with its original stack trace, so
        ' the report points at the failing Assert inside the dialog callback.
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Loads the settings XML from the data root after the program has run, to check what the 適用
    ''' button wrote to that file rather than to the registry.
    ''' </summary>
    Private Shared Function RegXml(root As String) As XmlDocument
        Dim doc As New XmlDocument
        doc.Load(Path.Combine(root, "MyPlanNxRegInfoXmlFile.xml"))
        Return doc
    End Function

    Private Shared Function XmlValue(doc As XmlDocument, section As String, key As String) As String
        ' Matches an element named after the section with a key attribute, anywhere in the file.
        ' For example, ("Startup", "weekFlag") finds <Startup key="weekFlag">True</Startup> and
        ' returns "True". A missing element gives Nothing, which the password test relies on.
        Dim n = doc.SelectSingleNode("//" & section & "[@key='" & key & "']")
        Return If(n Is Nothing, Nothing, n.InnerText)
    End Function

    Private Shared Sub Answer(button As String)
        ' Ui.Click(button) makes the callback that presses the message box button with that
        ' caption. Successive calls answer successive messages, so they are written in the order
        ' the program shows them.
        Ui.Answer("MessageBoxForm", Ui.Click(button))
    End Sub

    ''' <summary>A message with this text was answered.</summary>
    Private Shared Sub AssertSeen(text As String)
        ' Entries in Ui.Seen begin with the form's name. Matching on part of the text lets one
        ' call find a message box whose full wording is longer.
        Assert.Contains(Ui.Seen, Function(s) s.StartsWith("MessageBoxForm") AndAlso s.Contains(text))
    End Sub

    <Fact>
    Public Sub EachTabShowsAppliesAndKeepsItsSettings()
        ' The root is kept so the settings XML can be read after the program has exited.
        Dim root = NewStartRoot()
        SaveSetting("SelraLix.NX", "Startup", "CurrentView", "0")     ' the calendar, rebuilt by スケジュール's 適用
        StartTests.AnswerLicence()
        ' Seen is emptied so that AssertSeen at the end only matches messages from this run.
        Ui.Seen.Clear()
        StartTests.RunProgram(Sub(m) OpenSettings(m, Sub(c)
                                       ' 基本設定: the current settings shown; no splash
                                       Assert.Equal(0, c.TabControl1.SelectedIndex)
                                       ' The fresh data root has no settings XML, so the splash
                                       ' box starts off. The apply button stays disabled until
                                       ' something is edited.
                                       Assert.False(c.CheckBox1.Checked)
                                       Assert.False(c.tekiBtn.Enabled)
                                       UserClick(c.CheckBox1)
                                       Assert.True(c.tekiBtn.Enabled)
                                       c.tekiBtn.PerformClick()
                                       ' Applying the first tab sets the program's SplashFlag at
                                       ' once; the XML check after the run shows it was also
                                       ' saved.
                                       Assert.True(SplashFlag)
                                       ' スケジュール: the week from Monday, 10 columns, a class caption
                                       c.TabControl1.SelectedIndex = 1
                                       Assert.False(c.CheckBox5.Checked)
                                       Assert.Equal("7", c.ComboBox2.Text)
                                       Assert.Equal(3D, c.NumericUpDown4.Value)
                                       UserClick(c.CheckBox5)
                                       ' Index 3 of the column list is the "10" entry: the restart
                                       ' shows ComboBox2.Text as "10", and timeviewCols becomes
                                       ' 10.
                                       c.ComboBox2.SelectedIndex = 3
                                       c.ClassTextBox_0.Text = "会議"
                                       c.tekiBtn.PerformClick()
                                       Assert.Equal(DayOfWeek.Monday, nFirstDate.DayOfWeek)
                                       ' After apply, the month view's first cell now begins the
                                       ' week on Monday (月). This shows that the open calendar was
                                       ' rebuilt by apply and not only reopened later.
                                       Assert.EndsWith("月", CStr(DirectCast(m.ActiveMdiChild, frmCalendar).DGView1(0).Columns(0).HeaderCell.Value))
                                       Assert.Equal(10, timeviewCols)
                                       ' NumericUpDown4 was left at its shown 3, and applying
                                       ' keeps that value in deleteTukiSu.
                                       Assert.Equal(3, deleteTukiSu)
                                       Assert.Equal("会議", classIdText(0))
                                       ' ログイン
                                       c.TabControl1.SelectedIndex = 2
                                       UserClick(c.CheckBox8)
                                       c.TextBox4.Text = "pw"
                                       ' Both password boxes get the same text. If they differ,
                                       ' apply is refused, as the last test shows.
                                       c.TextBox5.Text = "pw"
                                       c.tekiBtn.PerformClick()
                                       Assert.True(loginFlag)
                                       ' 事前通知 by mail
                                       c.TabControl1.SelectedIndex = 3
                                       UserClick(c.CheckBox10)
                                       ' RadioButton2 picks the mail form of the reminder, which
                                       ' is saved as kickTimeType "1" in the registry.
                                       UserClick(c.RadioButton2)
                                       c.TextBox2.Text = "to@localhost"
                                       c.TextBox7.Text = "from@localhost"
                                       c.TextBox8.Text = "127.0.0.1"
                                       c.TextBox9.Text = "2525"
                                       c.tekiBtn.PerformClick()
                                       ' Turning reminders on in CheckBox10 and applying starts
                                       ' the main window's Timer1.
                                       Assert.True(m.Timer1.Enabled)
                                       ' ﾈｯﾄﾜｰｸ保存 (its notice first): on, then off again, so that nothing is sent at exit
                                       Answer("OK")
                                       c.TabControl1.SelectedIndex = 4
                                       UserClick(c.CheckBox14)
                                       c.TextBox10.Text = "ftp://127.0.0.1/"
                                       c.TextBox11.Text = "user"
                                       c.TextBox12.Text = "pass"
                                       c.tekiBtn.PerformClick()
                                       Assert.True(nwYesNo)
                                       UserClick(c.CheckBox14)
                                       c.tekiBtn.PerformClick()
                                       Assert.False(nwYesNo)
                                       ' ﾃﾞｽｸﾄｯﾌﾟｶﾚﾝﾀﾞｰ: from bottom right to top left
                                       c.TabControl1.SelectedIndex = 5
                                       ' RadioButton7 is the position selected when no DTC setting
                                       ' is stored. RadioButton4 is stored as DTCPos 1.
                                       Assert.True(c.RadioButton7.Checked)
                                       UserClick(c.RadioButton4)
                                       c.tekiBtn.PerformClick()
                                       Assert.Equal(1, DTCPos)
                                   End Sub))
        ' Zero pending answers means every queued answer was used by a message that actually
        ' appeared.
        Assert.Equal(0, Ui.Pending)
        AssertSeen("ネットワーク保存機能を利用する前に")
        Dim doc = RegXml(root)
        ' Some settings are written to the settings XML in the data root, and others to the
        ' registry under SelraLix.NX, so each is checked where it is kept.
        Assert.Equal("True", XmlValue(doc, "Startup", "SplashFlag"))
        Assert.Equal("True", XmlValue(doc, "Startup", "weekFlag"))
        Assert.Equal("会議", XmlValue(doc, "Startup", "ClassText0"))
        Assert.Equal("True", XmlValue(doc, "Startup", "loginFlag"))
        Assert.Equal("10", GetSetting("SelraLix.NX", "Startup", "timeviewCols"))
        Assert.Equal("1", GetSetting("SelraLix.NX", "kickTime", "kickTimeSw"))
        Assert.Equal("1", GetSetting("SelraLix.NX", "kickTime", "kickTimeType"))
        Assert.Equal("127.0.0.1", GetSetting("SelraLix.NX", "eMail", "smtpSv"))
        Assert.Equal("ftp://127.0.0.1/", GetSetting("SelraLix.NX", "NetWork", "nwURI"))
        Assert.Equal("1", GetSetting("SelraLix.NX", "DTC", "DTCPos"))

        ' restart: the login asks for the password, no splash; the toolbar's dialog shows it all
        StartTests.AnswerLicence()
        ' The login form now appears because loginFlag was saved. It is answered with the password
        ' applied in the first run.
        Ui.Answer("frmLogin", Sub(f)
                                  DirectCast(f, frmLogin).TextBox1.Text = "pw"
                                  DirectCast(f, frmLogin).okBtn.PerformClick()
                              End Sub)
        Ui.Seen.Clear()
        StartTests.RunProgram(Sub(m)
                ' Monday-first weeks and the reminder timer are both in force at start, loaded
                ' from what the first run saved.
                Assert.Equal(DayOfWeek.Monday, nFirstDate.DayOfWeek)
                Assert.True(m.Timer1.Enabled)
                OpenSettings(m, Sub(c)
                                    Assert.True(c.CheckBox1.Checked)
                                    c.TabControl1.SelectedIndex = 1
                                    Assert.True(c.CheckBox5.Checked)
                                    Assert.Equal("10", c.ComboBox2.Text)
                                    Assert.Equal("会議", c.ClassTextBox_0.Text)
                                    c.TabControl1.SelectedIndex = 2
                                    Assert.True(c.CheckBox8.Checked)
                                    Assert.Equal("pw", c.TextBox4.Text)
                                    c.TabControl1.SelectedIndex = 3
                                    Assert.True(c.RadioButton2.Checked)
                                    Assert.Equal("127.0.0.1", c.TextBox8.Text)
                                    c.TabControl1.SelectedIndex = 5
                                    Assert.True(c.RadioButton4.Checked)
                                    ' This OK answers the network notice that appears on the way
                                    ' to tab 4, as in the first run.
                                    Answer("OK")
                                    c.TabControl1.SelectedIndex = 4
                                    ' The box is off because the first run turned network saving
                                    ' on and then off again before exit.
                                    Assert.False(c.CheckBox14.Checked)
                                    UserClick(c.CheckBox14)
                                    ' The URL applied in the first run is still shown even though
                                    ' the feature is off.
                                    Assert.Equal("ftp://127.0.0.1/", c.TextBox10.Text)
                                    ' not applied: closing asks first
                                    Answer("Yes")
                                End Sub, viaToolbar:=True)
            End Sub, New String() {})
        ' Seen was cleared before the restart, so these checks cover only the second run.
        Assert.Equal(0, Ui.Pending)
        AssertSeen("適用されていない設定変更")
        Assert.DoesNotContain(Ui.Seen, Function(s) s.StartsWith("frmSplash"))
        ' The network box was clicked but never applied, and closing with Yes kept nwYesNo at
        ' "False".
        Assert.Equal("False", GetSetting("SelraLix.NX", "NetWork", "nwYesNo"))
    End Sub

    ''' <summary>Mono's folder browser: this folder is chosen.</summary>
    Private Shared Sub ChooseFolder(folder As String)
        Ui.Answer("DialogForm", Sub(f)
                                    ' Sets the path on the FolderBrowserDialog that owns the form,
                                    ' then presses OK, so the program reads this path back as the
                                    ' user's choice.
                                    DirectCast(DialogOf(f), FolderBrowserDialog).SelectedPath = folder
                                    Ui.Click("OK")(f)
                                End Sub)
    End Sub

    <Fact>
    Public Sub RootFolderChangeCopiesOnYesAndTakesTheFolderAsItIsOnNo()
        Dim root = NewStartRoot()
        ' Guid format "N" gives 32 hex digits without hyphens, so each run gets two new empty
        ' folders under the temp path.
        Dim copyTo = Path.Combine(Path.GetTempPath(), "myplan_" & Guid.NewGuid().ToString("N"))
        Dim asIs = Path.Combine(Path.GetTempPath(), "myplan_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(copyTo)
        Directory.CreateDirectory(asIs)
        StartTests.AnswerLicence()
        Ui.Seen.Clear()
        StartTests.RunProgram(Sub(m) OpenSettings(m, Sub(c)
                                       ' Yes: the data is copied, then used
                                       ChooseFolder(copyTo)
                                       c.rootBtn.PerformClick()
                                       Assert.True(c.tekiBtn.Enabled)
                                       ' The Yes path shows six messages in this order; each
                                       ' Answer consumes one of them.
                                       Answer("Yes")   ' copy the data?
                                       Answer("Yes")   ' RootPathChange: go on?
                                       Answer("OK")    ' other programs stopped
                                       Answer("OK")    ' check the free space
                                       Answer("OK")    ' start
                                       Answer("OK")    ' done
                                       c.tekiBtn.PerformClick()
                                       Assert.Equal(copyTo, MyPlanPath)
                                       ' The holiday file from the old root now exists in the new
                                       ' folder, which shows the data was copied.
                                       Assert.True(File.Exists(Path.Combine(copyTo, "HolidayXmlFile.xml")))
                                       Assert.Equal(copyTo, m.ssLabel1.Text)
                                       Assert.Equal(copyTo, GetSetting("SelraLix.NX", "Startup", "rootPath"))
                                       ' No: the folder is used as it is
                                       ChooseFolder(asIs)
                                       c.rootBtn.PerformClick()
                                       ' Answering No skips the copy, and a single OK acknowledges
                                       ' the message that no data was moved.
                                       Answer("No")
                                       Answer("OK")
                                       c.tekiBtn.PerformClick()
                                       Assert.Equal(asIs, MyPlanPath)
                                       ' The path of the settings XML now points into the folder
                                       ' taken as it is.
                                       Assert.StartsWith(asIs, RegInfoXmlFile)
                                       Assert.Equal(asIs, GetSetting("SelraLix.NX", "Startup", "rootPath"))
                                   End Sub))
        Assert.Equal(0, Ui.Pending)
        AssertSeen("正常に終了しました")
        AssertSeen("データは移行しませんでした")
        ' Nothing was copied into asIs, yet it holds a settings XML, which the program wrote there
        ' after switching to it.
        Assert.False(File.Exists(Path.Combine(asIs, "HolidayXmlFile.xml")))
        Assert.True(File.Exists(Path.Combine(asIs, "MyPlanNxRegInfoXmlFile.xml")))
    End Sub

    <Fact>
    Public Sub LongBackupFolderIsShownShortenedAndSavedWhole()
        NewStartRoot()
        ' The second folder level is given a 60-character name, so the full path is too long for
        ' the text box and gets shortened with "...". CreateDirectory makes both levels, and
        ' FullName is the absolute path.
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "bk_" & Guid.NewGuid().ToString("N"), "バックアップ先_" & New String("x"c, 60))).FullName
        StartTests.AnswerLicence()
        StartTests.RunProgram(Sub(m) OpenSettings(m, Sub(c)
                                       ' Turns the backup option on before its folder is chosen.
                                       UserClick(c.CheckBox6)
                                       ChooseFolder(folder)
                                       c.SelBtn.PerformClick()
                                       Assert.Contains("...", c.TextBox15.Text)
                                       Answer("OK")    ' a refusal would take this answer
                                       c.tekiBtn.PerformClick()
                                       ' One answer still pending shows that apply raised no
                                       ' message, so the shortened text was accepted. Dispose
                                       ' clears the leftover answer.
                                       Assert.Equal(1, Ui.Pending)
                                   End Sub))
        ' The registry stores the whole path, not the shortened text shown in TextBox15.
        Assert.Equal(folder, GetSetting("SelraLix.NX", "Startup", "BackupRootFolder"))
    End Sub

    <Fact>
    Public Sub ColourChosenIsTakenAndCancelKeepsTheOld()
        Dim root = NewStartRoot()
        ' RGB 12 34 56 in hex. ColorTranslator.ToWin32 orders it as blue, green, red, which gives
        ' &H563412, or 5649426, as the stored text.
        Dim chosen = Color.FromArgb(&H12, &H34, &H56)
        StartTests.AnswerLicence()
        StartTests.RunProgram(Sub(m) OpenSettings(m, Sub(c)
                                       Dim before = c.Panel2.BackColor
                                       Ui.Answer("DialogForm", Sub(f)
                                                                   DirectCast(DialogOf(f), ColorDialog).Color = chosen
                                                                   Ui.Click("OK")(f)
                                                               End Sub)
                                       c.ColorBtn1.PerformClick()
                                       ' Compared by ARGB value, since Color equality also
                                       ' compares how a colour was made, not only its channels.
                                       Assert.Equal(chosen.ToArgb(), c.Panel1.BackColor.ToArgb())
                                       c.tekiBtn.PerformClick()
                                       Assert.Equal(CStr(ColorTranslator.ToWin32(chosen)), GetRegInfo("Startup", "BaseColor", ""))
                                       Ui.Answer("DialogForm", Sub(f)
                                                                   DirectCast(DialogOf(f), ColorDialog).Color = chosen
                                                                   Ui.Click("Cancel")(f)
                                                               End Sub)
                                       c.ColorBtn2.PerformClick()
                                       Assert.Equal(before, c.Panel2.BackColor)
                                       ' Cancel leaves Panel2's colour as it was and records no
                                       ' edit, so the apply button stays disabled.
                                       Assert.False(c.tekiBtn.Enabled)
                                   End Sub))
        Assert.Equal(0, Ui.Pending)
        ' After exit, the settings XML holds the same Win32 number that GetRegInfo returned during
        ' the run.
        Assert.Equal(CStr(ColorTranslator.ToWin32(chosen)), XmlValue(RegXml(root), "Startup", "BaseColor"))
    End Sub

    <Fact>
    Public Sub PasswordsThatDifferAndUnappliedChangesAreRefused()
        Dim root = NewStartRoot()
        StartTests.AnswerLicence()
        Ui.Seen.Clear()
        StartTests.RunProgram(Sub(m) OpenSettings(m, Sub(c)
                                       c.TabControl1.SelectedIndex = 2
                                       UserClick(c.CheckBox8)
                                       c.TextBox4.Text = "one"
                                       c.TextBox5.Text = "two"
                                       ' This OK answers the password-error message that apply
                                       ' shows when the two boxes differ.
                                       Answer("OK")
                                       c.tekiBtn.PerformClick()
                                       Assert.False(loginFlag)
                                       ' A refused apply leaves loginFlag off and marks the
                                       ' confirmation box pink.
                                       Assert.Equal(Color.Pink, c.TextBox5.BackColor)
                                       ' an edit not applied keeps the tab (the guard runs again as the tab is set back)
                                       c.TextBox5.Text = "one"
                                       Answer("OK")
                                       ' Two OKs are needed because leaving the tab with an
                                       ' unapplied edit shows the message, and setting the tab
                                       ' back runs the same check again.
                                       Answer("OK")
                                       c.TabControl1.SelectedIndex = 3
                                       ' The tab change was undone, so the dialog stays on the
                                       ' login tab.
                                       Assert.Equal(2, c.TabControl1.SelectedIndex)
                                       Answer("Yes")   ' close without applying
                                   End Sub))
        Assert.Equal(0, Ui.Pending)
        AssertSeen("パスワードに誤りがあります")
        AssertSeen("更新されている項目があります")
        ' No loginFlag element means the refused apply and the close without applying wrote
        ' nothing for it.
        Assert.Null(XmlValue(RegXml(root), "Startup", "loginFlag"))
    End Sub
End Class
