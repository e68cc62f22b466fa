' Replaces the local schedule data folder with a copy fetched from an FTP server when the form is
' shown, then closes the form. The Shown handler checks the server and has FtpDownloadSub mirror
' the remote tree into a temporary folder, recursing through subfolders and passing each file to
' FtpDownloadEngineSub. It then unpacks an LZH or ZIP archive if one arrived, backs up the current
' data, and swaps the downloaded folder in. Each stage sets a stop flag on failure so later stages
' are skipped, and a failed swap is undone from the backup.
Imports System.IO
Imports System.Net
Imports SelraLix.NX.Mdネットワーク
Imports SelraLix.NX.Md圧縮展開LZH
Imports SelraLix.NX.Md圧縮展開ZIP

Public Class frmDownload

    Private Sub frmDownload_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
    End Sub

    ''' <summary>
    ''' All work runs here rather than in Load so the form is already visible. DoEvents after each
    ''' label change repaints the status text while the thread is busy.
    ''' </summary>
    Private Sub frmDownload_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown

        ' GetTempPath ends with a separator, so plain concatenation gives a folder directly under
        ' the temp directory. Each of the three folders is wiped before use.
        Dim BackupFullPath As String = Path.GetTempPath() & "MyPlanNxBackupFolder" '現在データのバックアップ用テンポラリフォルダ (Delete)
        Dim DownloadFullPath As String = Path.GetTempPath() & "MyPlanNxDownloadFolder" 'ダウンロードデータのテンポラリフォルダ (Delete)
        Dim ExtFullPath As String = Path.GetTempPath() & "MyPlanNxExtFolder" 'ダウンロードデータを解凍するためのフォルダ (Delete)

        Dim xStopFLG As Boolean = False

        Label1.Text = "サーバに接続中"
        Application.DoEvents()

        ' 0 means the remote folder holds data, 1 means there is no folder and 2 means the folder
        ' is empty. Any other value is treated as a connection failure. Every branch ends with the
        ' form closing and startup continuing.
        Select Case FtpDirectoryExistCheck(ftpFullUrl)

            Case 0 'データあり

                'FTPダウンロード
                Try

                    'ダウンロード先の事前チェック時に、見なしダウンロードした最終FTP更新日時ファイルを削除
                    FtpDownloadSub(ftpFullUrl, DownloadFullPath)
                    IO.File.Delete(DownloadFullPath & "\" & "LastModifiedFile.txt")

                    If IO.File.Exists(DownloadFullPath & "\" & "MyPlanData.lzh") Then

                        ' LZH extraction is not attempted on a 64-bit system. Exit Select leaves
                        ' the whole block, so no backup or setup happens and the current data
                        ' stays in place.
                        If OSArchitecture = "64bit" Then

                            Dim xMsg As String = ""
                            xMsg &= "ダウンロードデータの中に圧縮ファイルが含まれています。" & vbCrLf
                            xMsg &= "この64BitＰＣではダウンロードしたデータを利用することができません。" & vbCrLf & vbCrLf
                            xMsg &= "現在のＰＣ内のデータを利用してこのまま起動を続けます。"
                            MsgBox(xMsg, MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Information, "徒然MyPlan.NX")
                            Exit Select

                        Else

                            If Directory.Exists(ExtFullPath) Then Directory.Delete(ExtFullPath, True)
                            LZHExtractSub(DownloadFullPath & "\" & "MyPlanData.lzh", ExtFullPath & "\")

                            ' Only the first subfolder of the extracted tree is used, so the
                            ' archive is expected to wrap the data in one top folder. If it has
                            ' none, xFilename stays empty, CopyDirectory throws, and the Catch
                            ' below stops the update.
                            Dim xFilename As String = ""
                            For Each xDirectory As String In Directory.GetDirectories(ExtFullPath)
                                xFilename = xDirectory
                                Exit For
                            Next

                            If Directory.Exists(DownloadFullPath) Then Directory.Delete(DownloadFullPath, True)
                            My.Computer.FileSystem.CopyDirectory(xFilename, DownloadFullPath)

                        End If

                    ElseIf IO.File.Exists(DownloadFullPath & "\" & "MyPlanData.zip") Then

                        ' Unlike the LZH case, the ZIP contents are copied from the extraction
                        ' root itself. When neither archive is present, the downloaded files are
                        ' used as they are.
                        If Directory.Exists(ExtFullPath) Then Directory.Delete(ExtFullPath, True)
                        ZIPExtractSub(DownloadFullPath & "\" & "MyPlanData.zip", ExtFullPath)

                        If Directory.Exists(DownloadFullPath) Then Directory.Delete(DownloadFullPath, True)
                        My.Computer.FileSystem.CopyDirectory(ExtFullPath, DownloadFullPath)

                    End If

                Catch ex As Exception

                    Dim xMsg As String = "ダウンロード処理中に異常が発生しました。" & vbCrLf & vbCrLf
                    xMsg &= "ダウンロード処理を中断して起動を続けます。" & vbCrLf
                    xMsg &= "スケジュールデータはダウンロード前の状態のまま変化していません。" & vbCrLf & vbCrLf
                    xMsg &= ex.ToString
                    MsgBox(xMsg, MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Question + MsgBoxStyle.Critical, "徒然MyPlan.NX")
                    ' Setting the flag skips both backup and setup, leaving MyPlanPath untouched.
                    xStopFLG = True

                End Try

                'バックアップ
                Label1.Text = "セットアップ中"
                Application.DoEvents()

                If xStopFLG = False Then

                    Try

                        ' The backup must exist before MyPlanPath is deleted, because it is the
                        ' copy used to restore after a failed setup.
                        If Directory.Exists(BackupFullPath) Then Directory.Delete(BackupFullPath, True)
                        My.Computer.FileSystem.CopyDirectory(MyPlanPath, BackupFullPath)

                    Catch ex As Exception

                        Dim xMsg As String = "リカバリ用のバックアップ処理中に異常が発生しました。" & vbCrLf & vbCrLf
                        xMsg &= "バックアップ処理を中断して起動を続けます。" & vbCrLf
                        xMsg &= "スケジュールデータはダウンロード前の状態のまま変化していません。" & vbCrLf & vbCrLf
                        xMsg &= ex.ToString
                        MsgBox(xMsg, MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Question + MsgBoxStyle.Critical, "徒然MyPlan.NX")
                        xStopFLG = True

                    End Try

                    If xStopFLG = False Then

                        Try

                            ' Deleting and then copying replaces the folder outright, so local
                            ' files absent from the download do not survive.
                            If Directory.Exists(MyPlanPath) Then Directory.Delete(MyPlanPath, True)
                            My.Computer.FileSystem.CopyDirectory(DownloadFullPath, MyPlanPath)

                        Catch ex As Exception

                            Dim xMsg As String = "ダウンロードしたデータのセットアップ中に異常が発生しました。" & vbCrLf & vbCrLf
                            xMsg &= "スケジュールデータをセットアップ前の状態に復元して起動を続けます。" & vbCrLf & vbCrLf
                            xMsg &= ex.ToString
                            MsgBox(xMsg, MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Question + MsgBoxStyle.Critical, "徒然MyPlan.NX")

                            If Directory.Exists(MyPlanPath) Then Directory.Delete(MyPlanPath, True)
                            My.Computer.FileSystem.CopyDirectory(BackupFullPath, MyPlanPath)

                        End Try

                    End If

                End If

                ' This runs whether or not an earlier stage failed, as long as the 64-bit exit was
                ' not taken.
                If Directory.Exists(ExtFullPath) Then Directory.Delete(ExtFullPath, True)
                If Directory.Exists(DownloadFullPath) Then Directory.Delete(DownloadFullPath, True)
                If Directory.Exists(BackupFullPath) Then Directory.Delete(BackupFullPath, True)

            Case 1 'フォルダなし

                Dim xMsg As String = ""
                xMsg &= ftpUrl & "が存在しませんでした。" & vbCrLf & vbCrLf
                xMsg &= "現在のＰＣ内のデータを利用してこのまま起動を続けます。"
                MsgBox(xMsg, MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Information, "徒然MyPlan.NX")

            Case 2 'ファイルなし

                Dim xMsg As String = ""
                xMsg &= ftpUrl & "は空の状態です。ダウンロードする保存データは存在しませんでした。" & vbCrLf & vbCrLf
                xMsg &= "現在のＰＣ内のデータを利用してこのまま起動を続けます。"
                MsgBox(xMsg, MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, "徒然MyPlan.NX")

            Case Else 'サーバエラー

                Dim xMsg As String = ""
                xMsg &= "サーバに接続できませんでした。" & vbCrLf
                xMsg &= "URI、ユーザ名、パスワード、あるいはネットワーク環境を確認して下さい。" & vbCrLf & vbCrLf
                xMsg &= "現在のＰＣ内のデータを利用してこのまま起動を続けます。"
                MsgBox(xMsg, MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical, "徒然MyPlan.NX")

        End Select

        Me.Close()

    End Sub

    ''' <summary>
    ''' Mirrors the FTP folder DirUri into DirPath, recreating DirPath empty first. DirUri must end
    ''' with "/" because child names are appended directly, and the recursive call keeps that by
    ''' adding "/". Exceptions from any file download propagate to the caller.
    ''' </summary>
    Private Sub FtpDownloadSub(ByVal DirUri As String, ByVal DirPath As String)

        Label1.Text = "フォルダ作成中" & vbCrLf & vbCrLf & Path.GetFileName(DirPath)
        Application.DoEvents()

        If Directory.Exists(DirPath) Then Directory.Delete(DirPath, True)
        Directory.CreateDirectory(DirPath)

        Dim ArrayStrings() As String = GetFtpDirectoryList(DirUri)

        For Each Stritem In ArrayStrings
            ' Rejects listing names that would resolve outside DirPath or to DirPath itself, which
            ' also removes "." and "..".
            If Not IsInsideFolder(DirPath, DirPath & "\" & Stritem) Then Continue For
            ' A name with no dot is taken to be a subfolder and one with a dot a file. So an
            ' extensionless file would be requested as a folder, and a dotted folder would be
            ' downloaded as a file.
            If Stritem <> "." And Stritem <> ".." AndAlso Stritem.IndexOf(".") = -1 Then
                FtpDownloadSub(DirUri & Stritem & "/", DirPath & "\" & Stritem)
            Else
                Label1.Text = "ダウンロード中" & vbCrLf & vbCrLf & Stritem
                Application.DoEvents()
                FtpDownloadEngineSub(DirUri & Stritem, DirPath & "\" & Stritem)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns True only when ChildPath, fully resolved, lies strictly below BasePath, compared
    ''' without regard to case. The base gets exactly one trailing separator, so C:\Temp\DLX\a is
    ''' not counted inside C:\Temp\DL. C:\Temp\DL\..\x resolves to C:\Temp\x and fails.
    ''' </summary>
    Private Function IsInsideFolder(ByVal BasePath As String, ByVal ChildPath As String) As Boolean
        Dim xBase As String = Path.GetFullPath(BasePath).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim xChild As String = Path.GetFullPath(ChildPath)
        Return xChild.Length > xBase.Length AndAlso xChild.StartsWith(xBase, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Sub FtpDownloadEngineSub(ByVal DirUri As String, ByVal FilePath As String)

        Dim req As FtpWebRequest = System.Net.WebRequest.Create(DirUri)

        If ftpCredential IsNot Nothing Then
            req.Credentials = ftpCredential
        End If

        ' An empty WebProxy is assigned so the system proxy setting is not applied to this
        ' request.
        req.Proxy = New WebProxy
        req.UsePassive = nwPasv
        ' Binary mode keeps archive and data bytes unchanged.
        req.UseBinary = True
        req.Method = WebRequestMethods.Ftp.DownloadFile

        Using ftpFileResponse As FtpWebResponse = req.GetResponse()
        Using ftpFileStream As Stream = ftpFileResponse.GetResponseStream()

        ' FileMode.Create overwrites an existing file of the same name.
        Using saveFile As New FileStream(FilePath, FileMode.Create, FileAccess.Write)
        Dim buffer(1023) As Byte

        ' Copies in 1 KB chunks until Read returns 0 at the end of the stream. Only bytesRead
        ' bytes are written, since the last chunk may be partial.
        While True
            Dim bytesRead As Integer = ftpFileStream.Read(buffer, 0, buffer.Length)

            If bytesRead = 0 Then
                Exit While
            End If

            saveFile.Write(buffer, 0, bytesRead)
        End While

        End Using
        End Using
        End Using

    End Sub

End Class
