Imports System.Net
Imports System.Net.Sockets
Imports SelraLix.NX

''' <summary>
''' Network (FTP) save at exit and start, simple backup, automatic backup at exit, removable
''' media. The FTP server is pyftpdlib on 127.0.0.1, started and stopped by the test.
''' </summary>
Public Class TransferTests
    Implements IDisposable

    Private ftpServer As Process
    Private ftpDir As String
    Private ftpPort As Integer
    Private ReadOnly wrong As New List(Of String)

    Private Shared ReadOnly Sjis As Text.Encoding = Text.Encoding.GetEncoding(932)

    Public Sub Dispose() Implements IDisposable.Dispose
        If ftpServer IsNot Nothing Then
            ftpServer.Kill()
            ftpServer.WaitForExit()
            Directory.Delete(ftpDir, True)
        End If
        SaveSetting("SelraLix.NX", "NetWork", "nwYesNo", "False")
        SaveSetting("SelraLix.NX", "Startup", "BackupFlag", "False")
        SaveSetting("SelraLix.NX", "Backup", "TarFolder", "")
    End Sub

    ''' <summary>A day file as the program writes it: Shift_JIS, every byte XOR 0xFF.</summary>
    Private Shared Function DayFile(title As String) As Byte()
        Return Crypt(SJis.GetBytes(Record(title, "am 9:00", "", "1", "", "0")))
    End Function

    ''' <summary>A new data folder with this year's day off and two day files (relative path → bytes).</summary>
    Private Shared Function NewData(ByRef root As String) As Dictionary(Of String, Byte())
        root = StartTests.NewRoot()
        Directory.CreateDirectory(root)
        File.WriteAllText(Path.Combine(root, "HolidayXmlFile.xml"),
                          "<?xml version='1.0' encoding='shift_jis'?><休日Root><休日 date=""" & Today.Year & "/1/1""/></休日Root>", Sjis)
        Dim days As New Dictionary(Of String, Byte())
        For Each d In {Today, Today.AddMonths(1)}
            Dim rel = Path.Combine(d.ToString("yyyyMM"), d.ToString("yyyyMMdd") & ".dat")
            days(rel) = DayFile("会議 " & d.ToString("M/d"))
            Directory.CreateDirectory(Path.Combine(root, d.ToString("yyyyMM")))
            File.WriteAllBytes(Path.Combine(root, rel), days(rel))
        Next
        Return days
    End Function

    Private Shared Function SameDays(days As Dictionary(Of String, Byte()), folder As String) As Boolean
        Return days.All(Function(kv) File.Exists(Path.Combine(folder, kv.Key)) AndAlso
                                     File.ReadAllBytes(Path.Combine(folder, kv.Key)).SequenceEqual(kv.Value))
    End Function

    Private Shared Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    ''' <summary>pyftpdlib on 127.0.0.1 (user tester / secret, writable), and the program's network settings.</summary>
    Private Sub StartFtp(pasv As Boolean, compress As Boolean, Optional password As String = "secret")
        ftpDir = Path.Combine(Path.GetTempPath(), "ftp_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(ftpDir)
        ftpPort = FreePort()
        Dim py = If(File.Exists("/usr/bin/python3"), "/usr/bin/python3", "python3")
        Dim psi As New ProcessStartInfo(py, "-m pyftpdlib -i 127.0.0.1 -p " & ftpPort & " -d """ & ftpDir & """ -u tester -P secret -w") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        ftpServer = Process.Start(psi)
        ftpServer.BeginOutputReadLine()
        ftpServer.BeginErrorReadLine()
        Dim until = Date.Now.AddSeconds(10)
        Do
            Try
                Using c As New TcpClient("127.0.0.1", ftpPort)
                End Using
                Exit Do
            Catch ex As SocketException
                If Date.Now > until Then Throw
                Threading.Thread.Sleep(100)
            End Try
        Loop
        NetSettings("ftp://127.0.0.1:" & ftpPort, password, pasv, compress)
    End Sub

    ''' <summary>環境設定→ﾈｯﾄﾜｰｸ保存 as a user fills it in (the pause before upload stays off: it asks).</summary>
    Private Shared Sub NetSettings(uri As String, password As String, pasv As Boolean, compress As Boolean)
        SaveSetting("SelraLix.NX", "NetWork", "nwYesNo", "True")
        SaveSetting("SelraLix.NX", "NetWork", "nwURI", uri)
        SaveSetting("SelraLix.NX", "NetWork", "nwUserID", "tester")
        SaveSetting("SelraLix.NX", "NetWork", "nwPassword", password)
        SaveSetting("SelraLix.NX", "NetWork", "nwPasv", pasv.ToString())
        SaveSetting("SelraLix.NX", "NetWork", "nwCompressSw", compress.ToString())
        SaveSetting("SelraLix.NX", "NetWork", "nwUploadPauseSw", "False")
    End Sub

    ''' <summary>Answers the next message box; a message other than the one expected is noted for Run.</summary>
    Private Sub Reply(button As String, ParamArray contains As String())
        Ui.Answer("MessageBoxForm", Sub(f)
                                        Dim text = Ui.MessageText(f)
                                        If Not contains.All(Function(c) text.Contains(c)) Then wrong.Add(String.Join("+", contains) & " <> " & text)
                                        Ui.Click(button)(f)
                                    End Sub)
    End Sub

    ''' <summary>One start and exit, after the replies queued for the start (onMain must not throw: the window would stay).</summary>
    Private Sub Run(Optional onMain As Action(Of frmMDIForm) = Nothing)
        ' a new process starts without the credential the module keeps
        Mdネットワーク.ftpCredential = Nothing
        StartTests.AnswerLicence()
        StartTests.RunProgram(If(onMain, Sub(m)
                                         End Sub))
        Assert.Equal(0, Ui.Pending)
        Assert.Empty(wrong)
    End Sub


    <Theory>
    <InlineData(True, False)>
    <InlineData(False, True)>
    Public Sub NetworkSaveUploadsAtExitAndDownloadsAtNextStart(pasv As Boolean, compress As Boolean)
        Dim rootA As String = Nothing
        Dim days = NewData(rootA)
        StartFtp(pasv, compress)
        ' first start: nothing on the server yet, the download is declined; the exit uploads
        Reply("No", "からデータをダウンロードしますか")
        Run(Sub(m)
                Reply("Yes", "ダウンロードしたものではありません")
                Reply("Yes", "保存するよう指定されています")
            End Sub)
        Dim saved = Path.Combine(ftpDir, "MyPlanNXSaveFolder")
        Assert.True(File.Exists(Path.Combine(saved, "LastModifiedFile.txt")))
        Assert.Equal(compress, File.Exists(Path.Combine(saved, "MyPlanData.zip")))
        Assert.Equal(Not compress, File.Exists(Path.Combine(saved, days.Keys.First())))

        ' next start on an empty data folder: the download brings the day files back
        Dim rootB = StartTests.NewRoot()
        Reply("Yes", "からデータをダウンロードしますか")
        Run(Sub(m) Reply("No", "保存するよう指定されています"))
        Assert.True(SameDays(days, rootB))
    End Sub

    <Fact>
    Public Sub OlderServerCopyIsWarnedBeforeTheDownload()
        Dim root As String = Nothing
        Dim days = NewData(root)
        StartFtp(True, False)
        Dim saved = Directory.CreateDirectory(Path.Combine(ftpDir, "MyPlanNXSaveFolder")).FullName
        File.WriteAllText(Path.Combine(saved, "LastModifiedFile.txt"), Now.AddDays(-1).ToString(), Sjis)
        ' the local data is kept and changed; at exit the upload is declined, the exit saves still run
        Reply("No", "からデータをダウンロードしますか")
        Run(Sub(m)
                enCryptSub(DataBuildFunction("変更", "am 10:00", "", 2, "", 0), Path.Combine(root, days.Keys.First()))
                Reply("Yes", "ダウンロードしたものではありません")
                Reply("No", "保存するよう指定されています")
            End Sub)
        Assert.False(File.Exists(Path.Combine(saved, days.Keys.First())))
        ' next start: the server copy is older than the local data, and is not taken
        Reply("No", "このPCより古いデータがあります")
        Run(Sub(m) Reply("No", "ダウンロードしたものではありません"))
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub WrongPasswordOrNoServerBringsTheMessage(serverUp As Boolean)
        Dim root As String = Nothing
        NewData(root)
        If serverUp Then StartFtp(True, False, "wrong") Else NetSettings("ftp://127.0.0.1:" & FreePort(), "secret", True, False)
        Reply("Yes", "からデータをダウンロードしますか")
        Reply("OK", "サーバに接続できませんでした", "起動を続けます")
        Dim stays As Boolean
        Run(Sub(m)
                Reply("Yes", "保存するよう指定されています")
                Reply("OK", "サーバに接続できませんでした", "アップロードを中止します")
                m.Close()
                ' the failed upload keeps the window open
                stays = m.Visible
                Reply("No", "保存するよう指定されています")
            End Sub)
        Assert.True(stays)
    End Sub

    <Fact>
    Public Sub ExitPromptNamesTheServerWhenNetworkSavingWasSwitchedOnMeanwhile()
        Dim root As String = Nothing
        NewData(root)
        Dim uri = "ftp://127.0.0.1:" & FreePort()
        Run(Sub(m)
                ' 環境設定→ﾈｯﾄﾜｰｸ保存 switched on and applied (tekiyoSub5 saves, then reads the settings back)
                NetSettings(uri, "secret", True, False)
                RegistryGetSub()
                Reply("Yes", "ダウンロードしたものではありません")
                Reply("No", "終了時にデータを " & uri & " に保存する")
            End Sub)
    End Sub

    <Fact>
    Public Sub SimpleBackupCopiesTheDataAndAsksBeforeReplacingIt()
        Dim root As String = Nothing
        Dim days = NewData(root)
        Dim target = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "bk_" & Guid.NewGuid().ToString("N"))).FullName
        Dim copy = Path.Combine(target, Path.GetFileName(root))
        Dim gone = days.Keys.Last()
        Dim firstCopy As Boolean
        Run(Sub(m)
                ' the folder is picked in the folder dialog; it is there, so the code asks first
                Ui.Answer("frmBackup", Sub(f) DirectCast(f, frmBackup).selBtn.PerformClick())
                Ui.Answer("DialogForm", Sub(f)
                                            Dim dialog = f.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
                                            DirectCast(dialog, FolderBrowserDialog).SelectedPath = target
                                            Ui.Click("OK")(f)
                                        End Sub)
                Ui.Answer("frmBackup", Sub(f) ClickItem(DirectCast(f, frmBackup).tsStart))
                Reply("Yes", "削除してからバックアップを行ないます")
                Reply("OK", "簡易バックアップが終了しました")
                m.mnBackup.PerformClick()
                firstCopy = SameDays(days, copy)

                ' a day is emptied; the next backup into the remembered folder replaces the copy
                File.Delete(Path.Combine(root, gone))
                Ui.Answer("frmBackup", Sub(f) ClickItem(DirectCast(f, frmBackup).tsStart))
                Reply("Yes", target, "削除してからバックアップを行ないます")
                Reply("OK", "簡易バックアップが終了しました")
                ClickItem(m.tsBackup)
                ' refused, the copy stays as it is
                Ui.Answer("frmBackup", Sub(f) ClickItem(DirectCast(f, frmBackup).tsStart))
                Reply("No", "削除してからバックアップを行ないます")
                Reply("OK", "バックアップを中止します")
                Reply("OK", "バックアップをキャンセルしました")
                ClickItem(m.tsBackup)
            End Sub)
        Assert.True(firstCopy)
        Assert.True(File.Exists(Path.Combine(copy, days.Keys.First())))
        Assert.False(File.Exists(Path.Combine(copy, gone)))
    End Sub

    ''' <summary>The backup's overlap check (and the removable media's): a folder inside the root folder, by either separator.</summary>
    <Fact>
    Public Sub FolderInsideTheRootFolderIsSeenAsInsideIt()
        Dim root = Path.Combine(Path.GetTempPath(), "MyPlan")
        Assert.True(IsSameParentPathFunction(Path.Combine(root, "bk"), root))
        Assert.True(IsSameParentPathFunction(root & "\bk\", root & "\"))
        Assert.True(IsSameParentPathFunction(root, root))
        Assert.False(IsSameParentPathFunction(root & "2", root))
        Assert.False(IsSameParentPathFunction(Path.GetTempPath(), root))
    End Sub

    <Fact>
    Public Sub AutomaticBackupAtExitKeepsTheNewestGenerations()
        Dim root As String = Nothing
        Dim days = NewData(root)
        Dim backups = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "auto_" & Guid.NewGuid().ToString("N"))).FullName
        ' two earlier backups and an older folder of the user's (Mono takes a folder's creation time from its times on disk)
        Dim earlier As New Dictionary(Of String, Date) From {
            {"MyPlanBackup20240101_090000", #1/1/2024 9:00#}, {"MyPlanBackup20240201_090000", #2/1/2024 9:00#}, {"keep", #1/1/2023#}}
        For Each kv In earlier
            Dim d = Directory.CreateDirectory(Path.Combine(backups, kv.Key)).FullName
            Directory.SetCreationTime(d, kv.Value)
            Directory.SetLastWriteTime(d, kv.Value)
        Next
        SaveSetting("SelraLix.NX", "Startup", "BackupFlag", "True")
        SaveSetting("SelraLix.NX", "Startup", "BackupRootFolder", backups)
        SaveSetting("SelraLix.NX", "Startup", "BkupLoop", "2")
        Run()
        Dim left = Directory.GetDirectories(backups).Select(Function(d) Path.GetFileName(d)).ToList()
        Dim made = left.Except(earlier.Keys).Single()
        Assert.Matches("^MyPlanBackup\d{8}_\d{6}$", made)
        Assert.Equal({"MyPlanBackup20240201_090000", "keep"}, left.Where(Function(n) n <> made).OrderBy(Function(n) n, StringComparer.Ordinal))
        Assert.True(SameDays(days, Path.Combine(backups, made)))
    End Sub

    <Fact>
    Public Sub RemovableMediaCopiesGoIntoTheDrivesRootFolderAndBack()
        Dim root As String = Nothing
        Dim days = NewData(root)
        ' a drive mounted at a folder, as /media/usb
        Dim usb = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "usb_" & Guid.NewGuid().ToString("N"))).FullName
        Dim copied As Boolean
        Run(Sub(m)
                m.CopyToUSBSub(usb, False, "MyPlan_Folder_CopyToUSB")
                copied = SameDays(days, Path.Combine(usb, "MyPlan_Folder_CopyToUSB"))
                File.Delete(Path.Combine(root, days.Keys.First()))
                Using f As New frmCopyFromUSB
                    f.CopyFromUSBFunction(usb, False)
                End Using
            End Sub)
        Assert.True(copied)
        Assert.True(SameDays(days, root))
    End Sub

    <Fact>
    Public Sub RemovableMediaFormsReportNoDrive()
        Dim root As String = Nothing
        NewData(root)
        Run(Sub(m)
                Reply("OK", "コピー先ドライブが利用できる状態ではありません")
                m.mnCopyToUSB.PerformClick()
                Reply("OK", "コピー元ドライブが利用できる状態ではありません")
                m.mnCopyFromUSB.PerformClick()
            End Sub)
    End Sub
End Class
