' Fills the configuration form's controls from the current settings globals, marks user edits as
' pending by enabling tekiBtn, and on apply writes the values back and refreshes the main window.
' BaseInitSub, ScheduleInitSub and LoginInitSub set InitFlag to True while they load values, and
' each change handler returns early under InitFlag, so loading is never counted as an edit.
' Applying is split in two. tekiyoSub0 validates the backup folder and any new data root folder,
' optionally moves data, then persists the basic settings. tekiyoSub1 persists the schedule and
' time-view settings and recomputes the first displayed dates. Both then reload through
' RegistryGetSub and redraw with frmMDIForm.ViewOpenSub(CurrentView).
Option Explicit On

Imports LorraRia

Partial Friend Class frmConfiguration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the basic-settings tab. InitFlag stays True from the first assignment to the last, so
    ''' every CheckedChanged or SelectedIndexChanged raised by these assignments is ignored.
    ''' </summary>
    Private Sub BaseInitSub()
        Dim compPath As CompactPath
        Dim i As Integer

        InitFlag = True

        '初期表示項目の設定
        TextBox1.ReadOnly = True
        TextBox1.BackColor = System.Drawing.Color.LightGray
        compPath = New CompactPath(MyPlanPath, TextBox1, Me)
        TextBox1.Text = compPath.CompactPathStringPro
        compPath = Nothing
        ' The box shows CompactPath's CompactPathStringPro rather than the raw path, so the
        ' tooltip carries the full MyPlanPath.
        ToolTip1.SetToolTip(TextBox1, "ここにMyplanのデータを保存します" & vbCrLf & MyPlanPath)

        Panel1.BackColor = BaseColor
        Panel2.BackColor = TojituBorderColor
        Panel3.BackColor = TodoFatBorderColor

        CheckBox1.Checked = SplashFlag
        CheckBox2.Checked = taskTrayFlag
        CheckBox18.Checked = taskTrayBaloon
        CheckBox11.Checked = KinenbiFlag
        ' Without TALNOREL_Path this option is forced off and locked. It happens under InitFlag, so
        ' it does not count as a change.
        If TALNOREL_Path = "" Then
            CheckBox11.Checked = False
            CheckBox11.Enabled = False
        End If
        CheckBox23.Checked = HolidayFlag

        CheckBox6.Checked = BackupFlag
        TextBox15.ReadOnly = True
        TextBox15.BackColor = System.Drawing.Color.LightGray
        TextBox15.Text = BackupRootFolder
        ' These three controls follow the backup checkbox here and again in
        ' CheckBox6_CheckStateChanged, which also toggles TextBox15.
        SelBtn.Enabled = CheckBox6.Checked
        Label18.Enabled = CheckBox6.Checked
        ComboBox6.Enabled = CheckBox6.Checked
        ComboBox6.Items.Clear()
        ' The interval list holds the integers 1 to 30. The value shown comes from BkupLoop, and
        ' ComboBox6.Text is what tekiyoSub0 saves.
        For i = 1 To 30
            ComboBox6.Items.Add(i)
        Next i
        ComboBox6.Text = BkupLoop

        '分類関係
        For i = 0 To 5
            ' The six class slots are filled by index 0 to 5; tekiyoSub1 reads classIdButton and
            ' classIdTextBox back by the same indexes.
            classIdButton(i).BackColor = classIdColor(i)
            classIdTextBox(i).Text = classIdText(i)
        Next i

        InitFlag = False
    End Sub

    ''' <summary>
    ''' Only records the chosen folder in folderPath and displays it; MyPlanPath and the stored data
    ''' stay as they are until tekiyoSub0 finds that folderPath differs from MyPlanPath. Cancelling
    ''' the dialog changes nothing.
    ''' </summary>
    Private Sub rootBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rootBtn.Click
        Dim compPath As CompactPath

        Using dlg As New System.Windows.Forms.FolderBrowserDialog
            With dlg
                .RootFolder = System.Environment.SpecialFolder.MyComputer
                .ShowNewFolderButton = True
                .Description = "MyPlan.NX用の新しいルートフォルダを指定して下さい。"
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    folderPath = .SelectedPath
                    compPath = New CompactPath(folderPath, TextBox1, Me)
                    TextBox1.Text = compPath.CompactPathStringPro
                    compPath = Nothing
                    ToolTip1.SetToolTip(TextBox1, "ここにMyplanのデータを保存します" & vbCrLf & folderPath)
                    tekiBtn.Enabled = True
                End If
            End With
        End Using
    End Sub

    ''' <summary>
    ''' ColorDialogClass starts from the panel's current colour. The new colour is taken and the
    ''' change marked pending only when ResultPro is 1. ColorBtn2 and ColorBtn3 do the same for
    ''' Panel2 and Panel3.
    ''' </summary>
    Private Sub ColorBtn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorBtn1.Click
        Dim clc As New ColorDialogClass(Panel1.BackColor)
        If clc.ResultPro = 1 Then
            Panel1.BackColor = clc.newColorPro
            tekiBtn.Enabled = True
        End If
        clc = Nothing
    End Sub

    Private Sub ColorBtn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorBtn2.Click
        Dim clc As New ColorDialogClass(Panel2.BackColor)
        If clc.ResultPro = 1 Then
            Panel2.BackColor = clc.newColorPro
            tekiBtn.Enabled = True
        End If
        clc = Nothing
    End Sub

    Private Sub ColorBtn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorBtn3.Click
        Dim clc As New ColorDialogClass(Panel3.BackColor)
        If clc.ResultPro = 1 Then
            Panel3.BackColor = clc.newColorPro
            tekiBtn.Enabled = True
        End If
        clc = Nothing
    End Sub

    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If InitFlag Then Return
        tekiBtn.Enabled = True
    End Sub

    Private Sub CheckBox2_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckStateChanged
        If InitFlag Then Return
        tekiBtn.Enabled = True
    End Sub

    Private Sub CheckBox18_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox18.CheckStateChanged
        If InitFlag Then Return
        tekiBtn.Enabled = True
    End Sub

    Private Sub CheckBox11_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox11.CheckStateChanged
        If InitFlag Then Return
        tekiBtn.Enabled = True
    End Sub

    Private Sub CheckBox23_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox23.CheckStateChanged
        If InitFlag Then Return
        tekiBtn.Enabled = True
    End Sub

    Private Sub CheckBox6_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckStateChanged
        If InitFlag Then Return
        ' TextBox15 is enabled or disabled here, but BaseInitSub leaves its Enabled state
        ' untouched and sets only ReadOnly.
        TextBox15.Enabled = CheckBox6.Checked
        SelBtn.Enabled = CheckBox6.Checked
        Label18.Enabled = CheckBox6.Checked
        ComboBox6.Enabled = CheckBox6.Checked
        tekiBtn.Enabled = True
    End Sub

    Private Sub ComboBox6_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox6.SelectedIndexChanged
        If InitFlag Then Return
        tekiBtn.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes the BackupRootFolder global at once, before any apply. tekiyoSub0's existence check
    ''' reads this global, while its emptiness check reads TextBox15.Text.
    ''' </summary>
    Private Sub SelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelBtn.Click
        Dim compPath As CompactPath

        Using dlg As New System.Windows.Forms.FolderBrowserDialog
            With dlg
                .RootFolder = System.Environment.SpecialFolder.MyComputer
                .ShowNewFolderButton = True
                .Description = "バックアップ用のフォルダを指定して下さい。"
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    BackupRootFolder = .SelectedPath
                    compPath = New CompactPath(BackupRootFolder, TextBox15, Me)
                    TextBox15.Text = compPath.CompactPathStringPro
                    compPath = Nothing
                    ToolTip1.SetToolTip(TextBox15, "このフォルダの中にバックアップします" & vbCrLf & BackupRootFolder)
                    tekiBtn.Enabled = True
                End If
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Applies the basic settings. Each check only sets abortFlag and does not return. A failed
    ''' backup check therefore still lets the root-folder step below prompt and even move data;
    ''' abortFlag then skips only the saving block at the end.
    ''' </summary>
    Private Sub tekiyoSub0()
        Dim abortFlag As Boolean = False
        Dim ret As Integer

        If CheckBox6.Checked Then
            If TextBox15.Text = "" Then
                MsgBox("バックアップ先フォルダを指定して下さい", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "徒然MyPlan.NX")
                abortFlag = True
            ElseIf Not System.IO.Directory.Exists(BackupRootFolder) Then
                MsgBox("存在しないバックアップ先フォルダです", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "徒然MyPlan.NX")
                abortFlag = True
            End If
        End If

        ' The comparison ignores case, so "C:\Plan" against "c:\plan" counts as the same folder
        ' and no prompt appears.
        If LCase(folderPath) <> LCase(MyPlanPath) Then      'フォルダの新しい場所を指定した場合
            If Not System.IO.Directory.Exists(folderPath) Then
                MsgBox("指定したフォルダは存在しません。確認後、処理をやり直して下さい。", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground)
                abortFlag = True
            Else
                ret = MsgBox("「はい」の場合は、従来のフォルダから" &
                             "指定したフォルダにデータを移行後、新しいルートフォルダとして利用します。" & vbCrLf & vbCrLf &
                             "「いいえ」の場合は、データを移行せず、指定したフォルダをそのまま新しいルートフォルダとして利用します。" & vbCrLf & vbCrLf &
                             "「キャンセル」の場合は設定変更を中止します。",
                             MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground)
                ' Yes moves the data and switches, No switches without moving, and Cancel aborts.
                ' Any other return value leaves abortFlag False.
                Select Case ret
                    Case MsgBoxResult.Cancel
                        MsgBox("設定変更は行なわれませんでした。",
                            vbCritical + vbQuestion + vbMsgBoxSetForeground)
                        abortFlag = True
                    Case MsgBoxResult.No
                        MsgBox("指定したフォルダを新しいフォルダとして利用します｡データは移行しませんでした｡",
                            vbInformation + vbMsgBoxSetForeground)
                        Exit Select
                    Case MsgBoxResult.Yes
                        ' Moving the data requires an empty target: a single file or subfolder in
                        ' folderPath aborts before RootPathChange is called.
                        If (System.IO.Directory.GetFiles(folderPath).GetLength(0) > 0) Or
                            (System.IO.Directory.GetDirectories(folderPath).GetLength(0) > 0) Then
                            MsgBox("指定したフォルダは空ではありません。中を空にしてからやり直して下さい。",
                                vbCritical + vbQuestion + vbMsgBoxSetForeground)
                            abortFlag = True
                            Exit Select
                        End If

                        ' The inputs and apply button are disabled while RootPathChange runs, so
                        ' no second change or apply can start. They are re-enabled afterwards
                        ' whether the move succeeded or not.
                        TextBox1.Enabled = False
                        rootBtn.Enabled = False
                        TabControl1.Enabled = False
                        tekiBtn.Enabled = False
                        If Not MdRootPathChange.RootPathChange(MyPlanPath, folderPath, Label19) Then
                            MsgBox("設定変更は行なわれませんでした。", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground)
                            abortFlag = True
                        End If
                        TextBox1.Enabled = True
                        rootBtn.Enabled = True
                        TabControl1.Enabled = True
                        tekiBtn.Enabled = True
                        Exit Select
                End Select
            End If
        End If

        If abortFlag = False Then
            ' rootPath goes through VB's SaveSetting under "SelraLix.NX", separately from the
            ' SaveRegInfo values. folderPath is written even when it equals MyPlanPath.
            SaveSetting("SelraLix.NX", "Startup", "rootPath", folderPath)
            ' Base colours are stored as Win32 integers via ToWin32, while tekiyoSub1 stores class
            ' colours with ToHtml. Whatever reads them back must use the matching FromWin32 or
            ' FromHtml.
            SaveRegInfo("Startup", "BaseColor", System.Drawing.ColorTranslator.ToWin32(Panel1.BackColor))
            SaveRegInfo("Startup", "TojituBorderColor", System.Drawing.ColorTranslator.ToWin32(Panel2.BackColor))
            SaveRegInfo("Startup", "TodoFatBorderColor", System.Drawing.ColorTranslator.ToWin32(Panel3.BackColor))
            SaveRegInfo("Startup", "SplashFlag", CheckBox1.Checked)
            SaveRegInfo("Startup", "taskTrayFlag", CheckBox2.Checked)
            SaveRegInfo("Startup", "taskTrayBaloon", CheckBox18.Checked)
            SaveRegInfo("Startup", "KinenbiFlag", CheckBox11.Checked)
            SaveRegInfo("Startup", "HolidayFlag", CheckBox23.Checked)
            SaveRegInfo("Startup", "LastModifiedDateTime", Now.ToString)

            SaveSetting("SelraLix.NX", "Startup", "BackupFlag", CheckBox6.Checked)
            SaveSetting("SelraLix.NX", "Startup", "BackupRootFolder", BackupRootFolder)
            SaveSetting("SelraLix.NX", "Startup", "BkupLoop", ComboBox6.Text)

            ' All saves above run before this switch. MyPlanPath must change first because
            ' FilePathSetSub and the RegInfoXmlFile path are derived after it, and
            ' RegInfoInitializeSub runs last.
            If LCase(folderPath) <> LCase(MyPlanPath) Then      'フォルダの新しい場所を指定した場合
                MyPlanPath = folderPath
                frmMDIForm.ssLabel1.Text = folderPath
                My.Application.FilePathSetSub()
                RegInfoXmlFile = MyPlanPath & "\MyPlanNxRegInfoXmlFile.xml"
                RegInfoInitializeSub()
            End If

            ' Reloads the settings globals so that what follows uses the values just saved.
            RegistryGetSub()

            ' The base colour and its middle, second middle and light variants are recomputed with
            ' LorraRia.BaseColorComp from the reloaded BaseColor and written back to the globals.
            Dim BaseColorObj As New LorraRia.BaseColorComp(BaseColor, "render")
            BaseColor = BaseColorObj.BaseColorPro
            BaseMiddleColor = BaseColorObj.BaseMiddleColorPro
            BaseMiddleColor2 = BaseColorObj.BaseMiddleColor2Pro
            BaseLightColor = BaseColorObj.BaseLightColorPro
            BaseColorObj = Nothing

            ' The menu is disabled only when KinenbiFlag is on and TALNOREL_Path is set; otherwise
            ' it is enabled.
            frmMDIForm.mnKinenbiToroku.Enabled = IIf(KinenbiFlag And TALNOREL_Path <> "", False, True)

            ' The anniversary file setup and the view refresh run after the menu state is set,
            ' using the reloaded KinenbiFlag.
            My.Application.KinenbiFileInitializeSub()
            frmMDIForm.ViewOpenSub(CurrentView)
        End If
    End Sub

    ''' <summary>
    ''' Loads the schedule and time-view tab under InitFlag. The lists are rebuilt on every call,
    ''' because Items.Clear runs before each fill.
    ''' </summary>
    Private Sub ScheduleInitSub()
        InitFlag = True

        '初期表示項目の設定
        CheckBox3.Checked = toolTipFlag
        CheckBox4.Checked = rokuyoFlag
        CheckBox5.Checked = weekFlag
        CheckBox15.Checked = deleteFlag
        ' The month count is editable only while the delete option is on;
        ' CheckBox15_CheckStateChanged keeps this in step afterwards.
        NumericUpDown4.Enabled = CheckBox15.Checked
        ' Set as Value: Mono's NumericUpDown drops a Text set here when Minimum below moves the value.
        NumericUpDown4.Value = deleteTukiSu
        NumericUpDown4.Maximum = 12
        NumericUpDown4.Minimum = 1
        CheckBox9.Checked = pageAnimeFlag
        CheckBox12.Checked = TodayExpandFlag
        CheckBox13.Checked = AutoExpandFlag
        CheckBox17.Checked = TodayCenterFlag
        ComboBox1.Items.Clear()

        'タイムビュー
        Dim i As Integer                            'タイムビュー関係-1
        ' Builds 96 quarter-hour entries, am before pm. The hour is padded to width 2: i = 5 gives
        ' " 5", so "am 5:00", and i = 10 gives "am10:00". defaultTime has to use this same format
        ' to match an entry.
        For i = 0 To 11
            ComboBox1.Items.Add("am" & Strings.Right(" " & i, 2) & ":00")
            ComboBox1.Items.Add("am" & Strings.Right(" " & i, 2) & ":15")
            ComboBox1.Items.Add("am" & Strings.Right(" " & i, 2) & ":30")
            ComboBox1.Items.Add("am" & Strings.Right(" " & i, 2) & ":45")
        Next i

        For i = 0 To 11
            ComboBox1.Items.Add("pm" & Strings.Right(" " & i, 2) & ":00")
            ComboBox1.Items.Add("pm" & Strings.Right(" " & i, 2) & ":15")
            ComboBox1.Items.Add("pm" & Strings.Right(" " & i, 2) & ":30")
            ComboBox1.Items.Add("pm" & Strings.Right(" " & i, 2) & ":45")
        Next i

        ComboBox1.Text = defaultTime

        ComboBox3.Text = TimeViewLineHeight

        ComboBox4.Items.Clear()
        ' The items are 0 to 16, so an item's index equals its value. SelectedIndex =
        ' timeviewIniTime therefore needs a value from 0 to 16, otherwise ComboBox raises
        ' ArgumentOutOfRangeException.
        For i = 0 To 16
            ComboBox4.Items.Add(i)
        Next i

        ComboBox4.SelectedIndex = timeviewIniTime            'タイムビュー関係-2

        ComboBox2.Items.Clear()
        ' Column counts offered are 7 to 10; tekiyoSub1 uses timeviewCols to centre today.
        For i = 7 To 10
            ComboBox2.Items.Add(i)
        Next i
        ComboBox2.Text = timeviewCols          'タイムビュー関係-3

        ComboBox5.Items.Clear()
        ' List-view day counts offered are 20 to 90.
        For i = 20 To 90
            ComboBox5.Items.Add(i)
        Next i
        ComboBox5.Text = ListDays


        ' The font name and size are kept as text. fontBtn builds its starting Font from these two
        ' boxes, and tekiyoSub1 saves them as typed.
        TextBox13.Text = fontName
        TextBox14.Text = fontSize
        InitFlag = False
    End Sub

    Private Sub CheckBox3_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckStateChanged
        If InitFlag Then Return
        tekiBtn.Enabled = True
    End Sub

    Private Sub CheckBox4_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckStateChanged
        If InitFlag Then Return
        tekiBtn.Enabled = True
    End Sub

    Private Sub CheckBox5_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckStateChanged
        If InitFlag Then Return
        tekiBtn.Enabled = True
    End Sub

    Private Sub Check10_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckStateChanged
        If InitFlag Then Return
        tekiBtn.Enabled = True
    End Sub

    Private Sub CheckBox12_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox12.CheckStateChanged
        If InitFlag Then Return
        tekiBtn.Enabled = True
    End Sub

    Private Sub CheckBox13_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox13.CheckStateChanged
        If InitFlag Then Return
        tekiBtn.Enabled = True
    End Sub

    Private Sub CheckBox17_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox17.CheckStateChanged
        If InitFlag Then Return
        tekiBtn.Enabled = True
    End Sub

    ''' <summary>
    ''' Enabling follows the checkbox, mirroring ScheduleInitSub.
    ''' </summary>
    Private Sub CheckBox15_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox15.CheckStateChanged
        If InitFlag Then Return
        NumericUpDown4.Enabled = CheckBox15.Checked
        tekiBtn.Enabled = True
    End Sub

    Private Sub NumericUpDown4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown4.ValueChanged
        If InitFlag Then Return
        tekiBtn.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes the defaultTime global at once, before apply; tekiyoSub1 saves the global rather than
    ''' the combo box.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If InitFlag Then Return
        defaultTime = ComboBox1.Text
        tekiBtn.Enabled = True
    End Sub

    ''' <summary>
    ''' Also wired to ComboBox2, so a ComboBox2 change runs this handler as well and re-reads
    ''' ComboBox3. CInt needs numeric text.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged, ComboBox3.SelectedIndexChanged
        If InitFlag Then Return
        TimeViewLineHeight = CInt(ComboBox3.Text)
        tekiBtn.Enabled = True
    End Sub

    ''' <summary>
    ''' The text is the hour itself (0 to 16), which matches the index set in ScheduleInitSub.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        If InitFlag Then Return
        timeviewIniTime = CInt(ComboBox4.Text)
        tekiBtn.Enabled = True
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        If InitFlag Then Return
        timeviewCols = CInt(ComboBox2.Text)
        tekiBtn.Enabled = True
    End Sub

    ''' <summary>
    ''' Shared by the six class colour buttons; sender is cast to Button and its own BackColor is
    ''' edited. It has no InitFlag check because it reacts only to clicks.
    ''' </summary>
    Private Sub classColorBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ClassColorButton_0.Click, ClassColorButton_1.Click, ClassColorButton_2.Click,
            ClassColorButton_3.Click, ClassColorButton_4.Click, ClassColorButton_5.Click
        Dim CDC As ColorDialogClass

        CDC = New ColorDialogClass(CType(sender, System.Windows.Forms.Button).BackColor)
        If CDC.ResultPro = 1 Then
            CType(sender, System.Windows.Forms.Button).BackColor = CDC.newColorPro
            tekiBtn.Enabled = True
        End If
        CDC = Nothing
    End Sub

    ''' <summary>
    ''' Shared by the six class text boxes. The text is read only when tekiyoSub1 saves it.
    ''' </summary>
    Private Sub ClassTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles ClassTextBox_0.TextChanged, ClassTextBox_1.TextChanged, ClassTextBox_2.TextChanged,
            ClassTextBox_3.TextChanged, ClassTextBox_4.TextChanged, ClassTextBox_5.TextChanged
        If InitFlag Then Return
        tekiBtn.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes ListDays at once; tekiyoSub1 stores it with CStr.
    ''' </summary>
    Private Sub ComboBox5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox5.SelectedIndexChanged
        If InitFlag Then Return
        ListDays = CInt(ComboBox5.Text)
        tekiBtn.Enabled = True
    End Sub

    ''' <summary>
    ''' The starting Font is built from TextBox13 and TextBox14, with the size text converted
    ''' implicitly to Single, so non-numeric size text raises an exception here. The dialog limits
    ''' sizes to 8 to 12.
    ''' </summary>
    Private Sub fontBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fontBtn.Click
        Using dlg As New System.Windows.Forms.FontDialog
            With dlg
                .FontMustExist = True
                .ShowColor = False
                .ShowEffects = False
                .MinSize = 8
                .MaxSize = 12
                .AllowVerticalFonts = False
                .FixedPitchOnly = False
                .AllowVectorFonts = True
                .Font = New System.Drawing.Font(TextBox13.Text, TextBox14.Text)
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    TextBox13.Text = .Font.Name
                    ' CInt rounds halves to even: 10.5 becomes 10 and 11.5 becomes 12.
                    TextBox14.Text = CInt(.Font.Size).ToString
                    tekiBtn.Enabled = True
                End If
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Persists the schedule settings. defaultTime, TimeViewLineHeight, timeviewCols,
    ''' timeviewIniTime and ListDays come from globals that the change handlers already set; the
    ''' rest are read from the controls.
    ''' </summary>
    Private Sub tekiyoSub1()
        SaveRegInfo("Startup", "toolTipFlag", CheckBox3.Checked)
        SaveRegInfo("Startup", "rokuyoFlag", CheckBox4.Checked)
        SaveRegInfo("Startup", "weekFlag", CheckBox5.Checked)
        SaveRegInfo("Startup", "deleteFlag", CheckBox15.Checked)
        SaveRegInfo("Startup", "deleteTukiSu", NumericUpDown4.Value)
        SaveRegInfo("Startup", "pageAnimeFlag", CheckBox9.Checked)
        SaveRegInfo("Startup", "defaultTime", defaultTime)
        SaveSetting("SelraLix.NX", "Startup", "TimeViewLineHeight", TimeViewLineHeight)
        SaveSetting("SelraLix.NX", "Startup", "timeviewCols", timeviewCols)
        SaveRegInfo("TimeView", "timeviewIniTime", timeviewIniTime)
        SaveRegInfo("Startup", "TodayExpandFlag", CheckBox12.Checked)
        SaveRegInfo("Startup", "AutoExpandFlag", CheckBox13.Checked)
        SaveRegInfo("Startup", "TodayCenterFlag", CheckBox17.Checked)
        SaveRegInfo("Startup", "ClassColor0", System.Drawing.ColorTranslator.ToHtml(classIdButton(0).BackColor))   '分類関係
        SaveRegInfo("Startup", "ClassColor1", System.Drawing.ColorTranslator.ToHtml(classIdButton(1).BackColor))   '分類関係
        SaveRegInfo("Startup", "ClassColor2", System.Drawing.ColorTranslator.ToHtml(classIdButton(2).BackColor))   '分類関係
        SaveRegInfo("Startup", "ClassColor3", System.Drawing.ColorTranslator.ToHtml(classIdButton(3).BackColor))   '分類関係
        SaveRegInfo("Startup", "ClassColor4", System.Drawing.ColorTranslator.ToHtml(classIdButton(4).BackColor))   '分類関係
        SaveRegInfo("Startup", "ClassColor5", System.Drawing.ColorTranslator.ToHtml(classIdButton(5).BackColor))   '分類関係
        SaveRegInfo("Startup", "ClassText0", classIdTextBox(0).Text)                                '分類関係
        SaveRegInfo("Startup", "ClassText1", classIdTextBox(1).Text)                                '分類関係
        SaveRegInfo("Startup", "ClassText2", classIdTextBox(2).Text)                                '分類関係
        SaveRegInfo("Startup", "ClassText3", classIdTextBox(3).Text)                                '分類関係
        SaveRegInfo("Startup", "ClassText4", classIdTextBox(4).Text)                                '分類関係
        SaveRegInfo("Startup", "ClassText5", classIdTextBox(5).Text)                                '分類関係

        SaveRegInfo("Startup", "LastModifiedDateTime", Now.ToString)
        SaveRegInfo("Startup", "ListDays", CStr(ListDays))
        SaveSetting("SelraLix.NX", "StartUp", "fontName", TextBox13.Text)
        SaveSetting("SelraLix.NX", "StartUp", "fontSize", TextBox14.Text)
        ' After the reload, the weekday names are reset and the first dates of each view are
        ' recomputed from today.
        RegistryGetSub()
        YobiSetSub()
        Dim i As Integer
        ' i is how many days to step back to the week start. With weekFlag False the week starts
        ' on Sunday: on a Wednesday (DayOfWeek 3), i = 3. With weekFlag True it starts on Monday:
        ' Wednesday gives 2 and Sunday gives 6.
        i = IIf(weekFlag = False, DateTime.Today.DayOfWeek, IIf(DateTime.Today.DayOfWeek = System.DayOfWeek.Sunday, 6, DateTime.Today.DayOfWeek - 1))
        nFirstDate = DateTime.Today.AddDays(-i)
        ' With TodayCenterFlag on, the time view starts Int((timeviewCols - 1) / 2) days before
        ' today. That is 3 days for 7 columns and Int(4.5) = 4 for 10, which puts today in the
        ' middle column. Otherwise it starts on the week start.
        tFirstDate = IIf(TodayCenterFlag = False, nFirstDate, DateTime.Today.AddDays(-Int((timeviewCols - 1) / 2)))
        iFirstDate = nFirstDate
        ' dFirstDate is stored as text. The "/" in the format is replaced by the current culture's
        ' date separator.
        dFirstDate = DateTime.Today.ToString("yyyy/MM/dd")
        frmMDIForm.ViewOpenSub(CurrentView)
    End Sub

    ''' <summary>
    ''' Loads the login tab. LoginPasswordSub runs under InitFlag here and again from
    ''' CheckBox8_CheckStateChanged, so it always sees the current checkbox state.
    ''' </summary>
    Private Sub LoginInitSub()
        InitFlag = True

        '初期表示項目の設定
        CheckBox8.Checked = loginFlag
        LoginPasswordSub()
        InitFlag = False
    End Sub

    Private Sub CheckBox8_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckStateChanged
        If InitFlag Then Return
        LoginPasswordSub()
        tekiBtn.Enabled = True
    End Sub

    ''' <summary>
    ''' Handles TextBox4; it only marks a change as pending.
    ''' </summary>
    Private Sub Text6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        If InitFlag Then Return
        tekiBtn.Enabled = True
    End Sub

    Private Sub Text8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged
        If InitFlag Then Return
        tekiBtn.Enabled = True
    End Sub

End Class
