' Runs the startup sequence. It seeds and reads registry settings, settles the data root folder
' (asking the user when its drive or folder is unavailable), and may download data over FTP. It
' then builds every data file path from that root, derives toolbar colours and the first dates of
' the calendar views, and loads or creates three XML documents before the license, login and
' splash screens. Order matters: RootFolderAssignSub may replace MyPlanPath, so FilePathSetSub and
' the XML loaders must follow it and any download. A second launch is refused, or the running
' window is restored from the tray.
Imports System.IO
Imports System.Xml
Imports LorraRia

Namespace My
Partial Friend Class MyApplication

    Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
        Dim cmdLne As String = ""
        ' Only the last argument survives the loop; with no arguments cmdLne stays empty, which
        ' later decides whether the splash screen appears.
        For Each arg As String In Me.CommandLineArgs
            cmdLne = arg
        Next
        SaveSetting("SelraLix.NX", "Startup", "App_Path", System.Windows.Forms.Application.StartupPath)

        ' setupYmd holds the first-launch date: it is written as yyyy/MM/dd only while the key is
        ' empty and merely read on later launches.
        setupYmd = GetSetting("AHGPN_CXEUYTQ_MNYTR", "XZPUTEABV_MyPlan.NX", "setupYmd", "")
        If setupYmd = "" Then
            setupYmd = Today().ToString("yyyy/MM/dd")
            SaveSetting("AHGPN_CXEUYTQ_MNYTR", "XZPUTEABV_MyPlan.NX", "setupYmd", setupYmd)
        End If

        ' The root folder is looked up in this order: the SelraLix.NX key, then the SelraLix key,
        ' then a default folder on the program's drive. The result is saved back under
        ' SelraLix.NX.
        MyPlanPath = GetSetting("SelraLix.NX", "Startup", "rootPath", "")
        If MyPlanPath = "" Then
            Dim rootPath = GetSetting("SelraLix", "Startup", "rootPath", "")
            If rootPath = "" Then
                ' GetPathRoot keeps the drive's trailing separator, so a startup path C:\Apps\X
                ' gives C:\MyPlan_Folder.
                MyPlanPath = IO.Path.GetPathRoot(System.Windows.Forms.Application.StartupPath) & "MyPlan_Folder"
            Else
                MyPlanPath = rootPath
            End If
            SaveSetting("SelraLix.NX", "Startup", "rootPath", MyPlanPath)
        End If

        ' Must precede the existence check below, because it can swap MyPlanPath for a folder the
        ' user picks or end the program.
        RootFolderAssignSub()

        ' A missing root is created here, so RootFolderAssignSub may leave a not-yet-existing
        ' path; an existing one goes to DirReadonlyAttrResetSub instead.
        If Directory.Exists(MyPlanPath) = False Then
            Directory.CreateDirectory(MyPlanPath)
        Else
            DirReadonlyAttrResetSub(MyPlanPath)
        End If

        ' RegInfoXmlFile lives in the root folder, so it can only be set once the root is final.
        RegInfoXmlFile = MyPlanPath & "\MyPlanNxRegInfoXmlFile.xml"
        RegInfoInitializeSub()
        RegistryGetSub()

        TALNOREL_Path = GetSetting("TALNOREL_Diary.NP", "Startup", "PATH", "")

        LZHArchiveFilePath = MyPlanPath & "\MyPlanData.lzh"

        If nwYesNo = True Then
            doFTPSetSub()
            Dim svDtTm = FtpGetLastModifiedDateTime()
            Dim lsvDt = GetRegInfo("Startup", "LastModifiedDateTime", "")
            Dim dlSw = True
            ' The age check runs only when both timestamps parse as dates; otherwise dlSw stays
            ' True and only the plain download question is asked.
            If IsDate(svDtTm) = True AndAlso IsDate(lsvDt) = True Then
                ' A server copy older than the client's last recorded change triggers an extra
                ' warning; answering Yes still leads to the second question below.
                If CDate(svDtTm) < CDate(lsvDt) Then
                    Dim msg = "FTPサーバ " & ftpUrl & " にはこのPCより古いデータがあります。"
                    msg &= vbCrLf & "それでもダウンロードを行いますか？"
                    msg &= vbCrLf & vbCrLf
                    msg &= "ＦＴＰサーバへの保存日時　" & CDate(svDtTm).ToString("yyyy/MM/dd HH:mm:ss") & vbCrLf
                    msg &= "クライアント側の更新日時　" & CDate(lsvDt).ToString("yyyy/MM/dd HH:mm:ss")
                    Dim ans = MsgBox(msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "徒然MyPlan.NX")
                    If ans = MsgBoxResult.No Then
                        dlSw = False
                    End If
                End If
            End If
            ' Reset before asking; it becomes True once the download dialog has been shown and
            ' closed, whatever happened inside it.
            DownloadDataSw = False
            If dlSw = True Then
                If MsgBox(ftpUrl & "からデータをダウンロードしますか？", CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo, Microsoft.VisualBasic.MsgBoxStyle), "徒然MyPlan.NX") = MsgBoxResult.Yes Then
                    fmDownload = New frmDownload
                    fmDownload.ShowDialog()
                    fmDownload.Dispose()
                    DownloadDataSw = True
                End If
            End If
        End If

        ' Paths are built after the download so they point into the final root folder.
        FilePathSetSub()

        ' The undo folder is wiped at every launch; a failed delete is swallowed so startup goes
        ' on.
        If Directory.Exists(UndoFolder) Then
            Try
                Directory.Delete(UndoFolder, True)
            Catch ex As Exception

            End Try
        End If

        ' BaseColorComp derives the lighter shades from BaseColor, and BaseColor itself is
        ' reassigned from the same object.
        Dim bc As New BaseColorComp(BaseColor, "render")
        BaseColor = bc.BaseColorPro
        BaseMiddleColor = bc.BaseMiddleColorPro
        BaseMiddleColor2 = bc.BaseMiddleColor2Pro
        BaseLightColor = bc.BaseLightColorPro
        bc = Nothing

        ' Must follow the shade assignments above, since the renderer reads them.
        CustomRendererSetSub()

        Togetu = Today().ToString("yyyy/MM")
        ' Days back to the week's first day. With weekFlag False the week starts on Sunday
        ' (DayOfWeek 0–6); with True it starts on Monday, Sunday mapping to 6. Example: Wednesday
        ' gives 3 (back to Sunday) or 2 (back to Monday).
        Dim weekDay As Integer = CInt(IIf(weekFlag = False, Today().DayOfWeek, IIf(Today().DayOfWeek = DayOfWeek.Sunday, 6, Today().DayOfWeek - 1)))
        nFirstDate = Today().AddDays(-weekDay)
        ' With TodayCenterFlag set, the time view starts Int((timeviewCols - 1) / 2) days back so
        ' today sits mid-view: 7 columns gives 3 days, 6 columns gives Int(2.5) = 2.
        tFirstDate = CDate(IIf(TodayCenterFlag = False, nFirstDate, Today().AddDays(-Int((timeviewCols - 1) / 2))))
        iFirstDate = nFirstDate
        dFirstDate = CDate(Today().ToString("yyyy/MM/dd"))

        ' These loaders read the paths set by FilePathSetSub, so they must run after it.
        KinenbiFileInitializeSub()
        holidayFileInitializeSub()
        kickTimeFileInitializeSub()

        ' Both dialogs are disposed once answered: under Mono the finalizer of an undisposed form
        ' lays out its font and owner after the program has ended, and the exit crashes.
        If LicensekeyCheckFunction() = False Then
            frmLicense.ShowDialog()
            frmLicense.Dispose()
        End If

        If loginFlag = True Then
            frmLogin.ShowDialog()
            frmLogin.Dispose()
        End If

        ' The splash shows only on an argument-free launch with SplashFlag False; the loop pumps
        ' messages for two seconds so it paints while startup is blocked.
        If cmdLne = "" Then
            If SplashFlag = False Then
                frmSplash.Show()

                Dim vld As Date = Date.Now.AddMilliseconds(2000)
                Do While vld > Date.Now
                    Application.DoEvents()
                Loop
            End If
        End If

    End Sub

    Private Sub MyApplication_StartupNextInstance(sender As Object, e As ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
        ' A hidden tray icon means the main window is on screen, so the second launch is refused;
        ' otherwise the window in the tray is restored with the saved window state.
        If frmMDIForm.NotifyIcon1.Visible = False Then
            MsgBox("既に起動されています。２重起動はできません", CType(MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, Microsoft.VisualBasic.MsgBoxStyle))
        Else
            frmMDIForm.NotifyReturnSub(WinStateSave)
        End If

    End Sub

    ''' <summary>
    ''' Installs one process-wide ToolStrip renderer, so every menu strip and toolbar draws with
    ''' these gradients; it reads the shade fields, which must already be set.
    ''' </summary>
    Public Sub CustomRendererSetSub()

        Dim rData As New CustomProfessionalRenderer
        rData.MenuStripGradientBeginColor = BaseMiddleColor2
        rData.MenuStripGradientEndColor = Color.White
        rData.tsGradientBeginColor = Color.White
        rData.tsGradientMiddleColor = BaseLightColor
        rData.tsGradientEndColor = BaseMiddleColor2
        rData.ImagemarginGradientBeginColor = BaseLightColor
        rData.ImagemarginGradientMiddleColor = BaseMiddleColor2
        rData.ImageMarginGradientEndColor = BaseMiddleColor

        ToolStripManager.RenderMode = ToolStripManagerRenderMode.Professional

        Dim toolRender As New ToolStripProfessionalRenderer(rData)
        ' Square corners instead of the professional renderer's rounded ones.
        toolRender.RoundedEdges = False
        ToolStripManager.Renderer = toolRender
    End Sub

    ''' <summary>
    ''' Every data path hangs off MyPlanPath; anything that changes the root must be followed by
    ''' this call.
    ''' </summary>
    Public Sub FilePathSetSub()
        todoDataFile = MyPlanPath & "\todoDataFile.dat"
        holidayXmlFile = MyPlanPath & "\HolidayXmlFile.xml"
        kickTimeXmlFile = MyPlanPath & "\kickTimeXmlFile.xml"

        ' TALNOREL_Path is joined without a separator, so it must already end in one.
        If KinenbiFlag = True And TALNOREL_Path <> "" Then
            kinenbiXmlFile = TALNOREL_Path & "kinenbiXmlFile.xml"
        Else
            kinenbiXmlFile = MyPlanPath & "\kinenbiXmlFile.xml"
        End If
        UndoFolder = MyPlanPath & "\UndoFolder"
    End Sub

    ''' <summary>
    ''' Three cases: the drive is not ready, the folder is missing on a removable drive, or
    ''' GetDriveInfo throws. In each, the user may pick another folder (saved to the registry) or
    ''' stop; cancelling the folder picker also ends the program via End.
    ''' </summary>
    Private Sub RootFolderAssignSub()
        Try
            Dim cdInfo = My.Computer.FileSystem.GetDriveInfo(MyPlanPath)
            If cdInfo.IsReady = False Then
                Dim ans = MsgBox("ルートフォルダがあるドライブ（" & Left(cdInfo.ToString(), 2) & "）が利用可能な状態ではありません" & vbCrLf & vbCrLf & "他のフォルダをルートフォルダとして割り当てる場合は「はい」、" & vbCrLf & "起動を中止する場合は「いいえ」をクリックして下さい。", Microsoft.VisualBasic.MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxSetForeground)
                Select Case ans
                    Case MsgBoxResult.No
                        End
                    Case MsgBoxResult.Yes
                        Using fb As FolderBrowserDialog = New FolderBrowserDialog()
                            fb.RootFolder = System.Environment.SpecialFolder.MyComputer
                            fb.ShowNewFolderButton = True
                            fb.Description = "ルートフォルダとして割り当てるフォルダを指定して下さい"
                            If fb.ShowDialog() = DialogResult.OK Then
                                MyPlanPath = fb.SelectedPath
                                SaveSetting("SelraLix.NX", "Startup", "rootPath", MyPlanPath)
                            Else
                                End
                            End If
                        End Using
                End Select
                ' After a pick the new folder is not checked further; Startup creates it if
                ' missing.
                Exit Sub
            End If

            ' A missing folder on a fixed drive is not asked about; Startup simply creates it.
            If Directory.Exists(MyPlanPath) = False Then
                If cdInfo.DriveType = IO.DriveType.Removable Then
                    Dim ans = MsgBox(Left(cdInfo.ToString(), 2) & "ドライブにルートフォルダが存在しません。" & vbCrLf & vbCrLf & _
                                                    "新しいルートフォルダを作成する場合は「はい」、" & vbCrLf & _
                                                    "他のフォルダをルートフォルダとして割り当てる場合は「いいえ」、" & vbCrLf & _
                                                    "起動を中止する場合は「キャンセル」をクリックして下さい。", _
                                                    Microsoft.VisualBasic.MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.MsgBoxSetForeground)
                    ' Only Cancel and No are handled; any other answer falls through and Startup
                    ' creates the folder.
                    Select Case ans
                        Case MsgBoxResult.Cancel
                            End
                        Case MsgBoxResult.No
                            Using fb As FolderBrowserDialog = New FolderBrowserDialog()
                                fb.RootFolder = System.Environment.SpecialFolder.MyComputer
                                fb.ShowNewFolderButton = True
                                fb.Description = "ルートフォルダとして割り当てるフォルダを指定して下さい"
                                If fb.ShowDialog() = DialogResult.OK Then
                                    MyPlanPath = fb.SelectedPath
                                    SaveSetting("SelraLix.NX", "Startup", "rootPath", MyPlanPath)
                                Else
                                    End
                                End If
                            End Using
                    End Select
                End If
            End If
        Catch ex As Exception
            ' GetDriveInfo throws for a path it cannot map to a drive; the user is then asked only
            ' if the folder does not exist.
            If Directory.Exists(MyPlanPath) = False Then
                Dim ans = MsgBox("ルートフォルダ 「" & MyPlanPath & "」が存在しません。" & vbCrLf & vbCrLf & _
                                 "他のフォルダをルートフォルダとして割り当てる場合は「OK」、" & vbCrLf & _
                                 "起動を中止する場合は「キャンセル」をクリックして下さい。", _
                                 Microsoft.VisualBasic.MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.MsgBoxSetForeground)

                Select Case ans
                    Case vbCancel
                        End
                    Case vbOK
                        Using fb As FolderBrowserDialog = New FolderBrowserDialog()
                            fb.RootFolder = System.Environment.SpecialFolder.MyComputer
                            fb.ShowNewFolderButton = True
                            fb.Description = "ルートフォルダとして割り当てるフォルダを指定して下さい"
                            If fb.ShowDialog() = DialogResult.OK Then
                                MyPlanPath = fb.SelectedPath
                                SaveSetting("SelraLix.NX", "Startup", "rootPath", MyPlanPath)
                            Else
                                End
                            End If
                        End Using
                End Select
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Replaces xmlKiDoc on every call, so a reload discards the earlier document; a null
    ''' XmlResolver stops external resources being fetched during loading.
    ''' </summary>
    Public Sub KinenbiFileInitializeSub()

        xmlKiDoc = New XmlDocument()
        xmlKiDoc.XmlResolver = Nothing

        ' An empty file is created only when KinenbiFlag is off; with the flag on and the file
        ' absent, xmlKiDoc stays empty with no root element.
        If KinenbiFlag = False And File.Exists(kinenbiXmlFile) = False Then
            Try
                ' The declaration makes Save write Shift-JIS, matching the Shift-JIS reader used
                ' to load it back.
                xmlKiDoc.LoadXml("<?xml version='1.0' encoding='shift_jis'?><記念日Root></記念日Root>")
                xmlKiDoc.Save(kinenbiXmlFile)
            Catch ex As Xml.XmlException
                MsgBox("記念日XMlファイルの初期化の際にエラーが発生しました。" & vbCrLf & ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground)
                Exit Sub
            End Try
        End If

        ' Unlike the other two loaders, no root-element field is assigned here; a load failure is
        ' only reported.
        If File.Exists(kinenbiXmlFile) Then
            Try
                Using xmlSr = New StreamReader(kinenbiXmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                    xmlKiDoc.Load(xmlSr)
                End Using
            Catch ex As Exception
                MsgBox("記念日XMLファィルが壊れているようです。" & vbCrLf & vbCrLf & ex.ToString(), MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for holidays: create an empty root if the file is missing, then load it.
    ''' </summary>
    Private Sub holidayFileInitializeSub()
        xmlHoDoc = New System.Xml.XmlDocument
        xmlHoDoc.XmlResolver = Nothing

        If File.Exists(holidayXmlFile) = False Then
            Try
                xmlHoDoc.LoadXml("<?xml version='1.0' encoding='shift_jis'?><休日Root></休日Root>")
                xmlHoDoc.Save(holidayXmlFile)
            Catch ex As Xml.XmlException
                MsgBox("休日XMlファイルの初期化の際にエラーが発生しました。" & vbCrLf & ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground)
                Exit Sub
            End Try
        End If

        Try
            Using xmlSr = New StreamReader(holidayXmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                xmlHoDoc.Load(xmlSr)
            End Using
            ' xmlHoRoot is assigned only after a successful load; a corrupt file leaves it
            ' unassigned here.
            xmlHoRoot = xmlHoDoc.DocumentElement
        Catch ex As Exception
            MsgBox("休日XMLファィルが壊れているようです。" & vbCrLf & vbCrLf & ex.ToString(), MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground)
        End Try

    End Sub

    Private Sub kickTimeFileInitializeSub()
        xmlKtDoc = New System.Xml.XmlDocument
        xmlKtDoc.XmlResolver = Nothing

        If File.Exists(kickTimeXmlFile) = False Then
            Try
                xmlKtDoc.LoadXml("<?xml version='1.0' encoding='shift_jis'?><予定通知Root></予定通知Root>")
                xmlKtDoc.Save(kickTimeXmlFile)
                ' Set only when the notification file is freshly created, not when an existing one
                ' is loaded.
                kickUpdateSw = True
            Catch ex As Xml.XmlException
                MsgBox("予定通知XMlファイルの初期化の際にエラーが発生しました。" & vbCrLf & ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground)
                Exit Sub
            End Try
        End If

        Try
            Using xmlSr = New StreamReader(kickTimeXmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                xmlKtDoc.Load(xmlSr)
            End Using
            ' As with holidays, xmlKtRoot is assigned only if loading succeeds.
            xmlKtRoot = xmlKtDoc.DocumentElement
        Catch ex As Exception
            MsgBox("予定通知XMLファィルが壊れているようです。" & vbCrLf & vbCrLf & ex.ToString(), MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground)
        End Try


    End Sub

End Class
End Namespace
