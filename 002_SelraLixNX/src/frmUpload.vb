' Uploads the local MyPlanPath data to an FTP folder while the form is shown, then closes itself
' and exposes the outcome through UploadResult. The Shown handler runs doFTPSetSub and classifies
' the target with FtpDirectoryExistCheck. Depending on the result, it clears the folder, creates
' it or uses it as is, and then calls CompressAndFtpUploadSub. Every request is built from the
' shared ftpFullUrl, ftpCredential and nwPasv values, and all work runs synchronously on the UI
' thread, with Label1 and Application.DoEvents showing progress. When an upload fails, the same
' delete helpers try to empty and remove the remote folder.
Option Strict On
Imports System.Net
Imports System.IO
Imports LorraRia.TALNOREL_Library.TALNOREL_Library

Public Class frmUpload

    ''' <summary>
    ''' Starts False and is set True only at the end of a complete upload; every failure path leaves
    ''' or sets it False.
    ''' </summary>
    Private Result As Boolean

    Public ReadOnly Property UploadResult() As Boolean
        Get
            Return Result
        End Get
    End Property

    Private Sub frmUpload_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
       
    End Sub

    Private Sub frmUpload_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        Me.Cursor = Cursors.WaitCursor

        doFTPSetSub()

        Label1.Text = "サーバに接続中"
        ' DoEvents lets the label repaint, because the whole upload runs inside this handler on
        ' the UI thread.
        Application.DoEvents()

        ' Code 0 means the folder exists and is emptied first, 1 means it must be created, 2
        ' uploads straight away, and any other value is treated as a failed connection.
        Select Case FtpDirectoryExistCheck(ftpFullUrl)

            '' 既にフォルダあり 
            Case 0

                ''古い内容をクリア後にアップロード

                'アップロードディレクトのすべてのファイルを削除
                FtpContentsDeleteSub()

                'アップロード
                'データを圧縮してアップロード
                CompressAndFtpUploadSub()

            Case 1

                ' フォルダなし
                ' フォルダ作成後アップロード

                'フォルダ作成
                Label1.Text = "FTPサイトにアップロード用フォルダ作成中"
                Application.DoEvents()
                ' CompressAndFtpUploadSub catches its own errors, so this handler is for the
                ' folder-creation request.
                Try
                    FtpMakeFolderSub(ftpFullUrl)

                    ' アップロード
                    'データを圧縮してアップロード
                    CompressAndFtpUploadSub()
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    MsgBox("アップロード用フォルダを作成できませんでした。" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "徒然MyPlan.NX")
                    Me.Result = False
                End Try

            Case 2

                ' データを圧縮してアップロード
                CompressAndFtpUploadSub()

            Case Else
                Dim msg As String = ""
                msg &= "サーバに接続できませんでした。" & vbCrLf
                msg &= "URI、ユーザ名、パスワード、あるいはネットワーク環境を確認して下さい。" & vbCrLf & vbCrLf
                msg &= "アップロードを中止します。"
                MsgBox(msg, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "徒然MyPlan.NX")
                Me.Result = False

        End Select

        Me.Cursor = Cursors.Default
        ' Closing hands control back with the outcome held in Result.
        Me.Close()

    End Sub
    ''' <summary>
    ''' Sends either one zip built in the temp folder or each file in MyPlanPath plus the files of
    ''' its direct subfolders, with deeper folders not walked, and then a timestamp file.
    ''' </summary>
    Private Sub CompressAndFtpUploadSub()

        Try
            If nwCompressSw = True Then

                Label1.Text = "データを圧縮中"
                Dim zipPath As String = IO.Path.GetTempPath & "MyPlanData.zip"
                ZipCompressSub(zipPath)
                Label1.Text = "アップロード中" & vbCrLf & vbCrLf & Path.GetFileName(zipPath)
                Application.DoEvents()
                FtpUploadEngineSub(ftpFullUrl & IO.Path.GetFileName(zipPath), zipPath)
                If IO.File.Exists(zipPath) = True Then IO.File.Delete(zipPath)

            Else

                ' 直下
                For Each filepath As String In System.IO.Directory.GetFiles(MyPlanPath)

                    Label1.Text = "アップロード中" & vbCrLf & vbCrLf & Path.GetFileName(filepath)
                    Application.DoEvents()
                    FtpUploadEngineSub(ftpFullUrl & IO.Path.GetFileName(filepath), filepath)

                Next filepath

                ' サブフォルダ
                For Each dirPath As String In System.IO.Directory.GetDirectories(MyPlanPath)
                    ' Names are appended directly to ftpFullUrl, so it must already end with "/";
                    ' files in subfolders get their own "/" at the upload call below.
                    Dim url As String = ftpFullUrl & Path.GetFileName(dirPath)

                    Label1.Text = "フォルダ作成中" & vbCrLf & vbCrLf & Path.GetFileName(url)
                    Application.DoEvents()

                    'フォルダ作成
                    FtpMakeFolderSub(url)

                    ' 各ファイルアップロード
                    For Each filepath As String In System.IO.Directory.GetFiles(dirPath)

                        Label1.Text = "アップロード中" & vbCrLf & vbCrLf & Path.GetFileName(filepath)
                        Application.DoEvents()
                        FtpUploadEngineSub(url & "/" & Path.GetFileName(filepath), filepath)

                    Next filepath

                Next dirPath

            End If

            ' 非同期でダウンロードが始まった場合にFTPサイトに作成されているファイルを検出するため
            ' 最終更新日時のファイルを作成してアップロードする
            Dim tmpFilePath As String = IO.Path.GetTempPath & "LastModifiedFile.txt"
            ' The stamp holds Now in the current culture's format, encoded as Shift_JIS, and is
            ' closed before uploading so its content is flushed to disk.
            Dim sw As New System.IO.StreamWriter(tmpFilePath, False, System.Text.Encoding.GetEncoding("Shift_Jis"))
            sw.Write(Now.ToString)
            sw.Close()
            Label1.Text = "アップロード中　" & vbCrLf & vbCrLf & "LastModifiedFile.txt"
            Application.DoEvents()
            FtpUploadEngineSub(ftpFullUrl & IO.Path.GetFileName(tmpFilePath), tmpFilePath)

            ' Reached only when every request above returned, since each upload throws on failure.
            Me.Result = True

        Catch ex As Exception

            Me.Cursor = Cursors.Default
            Dim msg As String = ""
            msg &= "アップロードが失敗しました。" & vbCrLf
            msg &= "次回のダウンロードによるデータの破壊を防ぐため、FTPサイトのデータをクリアします。"
            MsgBox(msg & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "徒然MyPlan.NX")
            Me.Cursor = Cursors.WaitCursor
            Try
                Label1.Text = "サーバに接続中"
                Application.DoEvents()

                ' The folder is checked again; any code below 8, including 0, 1 and 2, leads to
                ' deletion, and anything else is thrown to the handler below.
                Select Case FtpDirectoryExistCheck(ftpFullUrl)

                    '' 既にフォルダあり 
                    Case Is < 8

                        'アップロードサイトのすべてのファイルを削除
                        FtpContentsDeleteSub()
                        'アップロードサイトのすべてのフォルダを削除
                        FtpDirectoryRemoveEngineSub(ftpFullUrl)

                    Case Else
                        ' A plain exception jumps to the handler below so the user is warned that
                        ' incomplete data may remain.
                        Throw New Exception

                End Select

            Catch exp As Exception
                Me.Cursor = Cursors.Default
                Dim msg2 As String = ""
                msg2 &= "FTPサイトのデータを削除中に異常が発生しました。" & vbCrLf
                msg2 &= "このままアップロードを終了します。" & vbCrLf & vbCrLf
                msg2 &= "FTPサイトに不完全なデータが残っている可能性があります。" & vbCrLf
                msg2 &= "この状態でダウンロードを行なうとデータが破壊される危険がありますので"
                msg2 &= "次回の徒然MyPlan.NXの起動時にはダウンロードを行わずに起動することをお勧めします。"
                MsgBox(msg2 & vbCrLf & vbCrLf & exp.Message, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "徒然MyPlan.NX")

            End Try
            ' Result ends False whether or not the cleanup succeeded.
            Me.Result = False

        Finally
            ' Runs on both success and failure, so the label is always cleared.
            Label1.Text = ""

        End Try

    End Sub
    ''' <summary>
    ''' Deletes every file first, recursing through subfolders, then removes each directory from the
    ''' top-level listing, so each directory has already been emptied of files when its removal is
    ''' tried.
    ''' </summary>
    Private Sub FtpContentsDeleteSub()

        FtpAllFileDeleteSub(ftpFullUrl)

        Dim dirList As String() = GetFtpDirectoryList(ftpFullUrl)

        If dirList IsNot Nothing Then
            For Each dirPath As String In dirList
                Label1.Text = "FTPサイトからサブフォルダ削除中　" & vbCrLf & vbCrLf & Path.GetFileName(dirPath)
                Application.DoEvents()
                FtpDirectoryRemoveEngineSub(ftpFullUrl & dirPath)
            Next dirPath

        End If

    End Sub
    ''' <summary>
    ''' FTPサイトの全てのファイルを削除
    ''' </summary>
    ''' <param name="dirUri">「ftp://」から始まる文字列を指定</param>
    ''' <remarks>再帰</remarks>
    Private Sub FtpAllFileDeleteSub(ByVal dirUri As String)

        Dim dirList As String() = GetFtpDirectoryList(dirUri)

        If dirList IsNot Nothing Then
            For Each fPath As String In dirList

                ' An entry with no "." is treated as a directory and walked, for example "data"
                ' becomes dirUri & "data/"; a name such as "memo.txt", and "." and "..", go to
                ' file deletion.
                If fPath <> "." And fPath <> ".." AndAlso _
                    fPath.IndexOf(".") = -1 Then
                    ' The trailing "/" lets the recursive call append child names directly.
                    FtpAllFileDeleteSub(dirUri & fPath & "/")

                Else
                    Label1.Text = "FTPサイトからファイル削除中 " & vbCrLf & vbCrLf & fPath
                    Application.DoEvents()
                    ' Failures are swallowed inside, so one failed delete does not stop the loop.
                    FtpFileDeleteEngineSub(dirUri & fPath)

                End If


            Next
        End If


    End Sub
    ''' <summary>
    ''' FTPサイトのファイル１件を削除
    ''' </summary>
    ''' <param name="fileUri">「ftp://」から始まる文字列を指定</param>
    ''' <remarks></remarks>
    Private Sub FtpFileDeleteEngineSub(ByVal fileUri As String)

        Try
            Dim req As FtpWebRequest = DirectCast(WebRequest.Create(fileUri), FtpWebRequest)
            If ftpCredential IsNot Nothing Then req.Credentials = ftpCredential
            ' An empty WebProxy makes the request connect directly instead of through a default
            ' proxy.
            req.Proxy = New WebProxy
            ' nwPasv selects passive or active data connections.
            req.UsePassive = nwPasv
            req.Method = WebRequestMethods.Ftp.DeleteFile
            ' GetResponse sends the command; any failure, such as a missing file, ends in the
            ' empty Catch.
            Dim res As FtpWebResponse = DirectCast(req.GetResponse(), FtpWebResponse)
            res.Close()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Removes one remote directory; any failure is ignored.
    ''' </summary>
    Private Sub FtpDirectoryRemoveEngineSub(ByVal tarDirUri As String)

        Try
            Dim req As FtpWebRequest = DirectCast(WebRequest.Create(tarDirUri), FtpWebRequest)
            If ftpCredential IsNot Nothing Then req.Credentials = ftpCredential
            req.Proxy = New WebProxy
            req.UsePassive = nwPasv
            req.Method = WebRequestMethods.Ftp.RemoveDirectory
            Dim res As FtpWebResponse = DirectCast(req.GetResponse(), FtpWebResponse)
            res.Close()

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' FTPサイトにフォルダを作成
    ''' </summary>
    ''' <param name="path">"ftp://"から始まる文字列を指定</param>
    ''' <remarks>FTPサイトにすでにフォルダがある場合(FtpWebException)は呼び出し側にスロー</remarks>
    Private Sub FtpMakeFolderSub(ByVal path As String)
        ' With no Catch, any failure reaches the caller, so in CompressAndFtpUploadSub a failed
        ' subfolder creation triggers its rollback.
        Dim req As FtpWebRequest = DirectCast(WebRequest.Create(path), FtpWebRequest)
        If ftpCredential IsNot Nothing Then req.Credentials = ftpCredential
        req.Proxy = New WebProxy
        req.UsePassive = nwPasv
        req.Method = WebRequestMethods.Ftp.MakeDirectory
        Dim res As FtpWebResponse = DirectCast(req.GetResponse(), FtpWebResponse)
        res.Close()
    End Sub
    ''' <summary>
    ''' Streams one local file to Uri in binary mode and then waits for the server's reply.
    ''' </summary>
    Private Sub FtpUploadEngineSub(ByVal Uri As String, ByVal fPath As String)

        Dim req As FtpWebRequest = DirectCast(WebRequest.Create(Uri), FtpWebRequest)
        If ftpCredential IsNot Nothing Then req.Credentials = ftpCredential
        req.Proxy = New WebProxy
        req.UsePassive = nwPasv
        req.UseBinary = True
        req.Method = WebRequestMethods.Ftp.UploadFile

        Dim reqStream As System.IO.Stream = req.GetRequestStream
        Dim fs As System.IO.FileStream = Nothing
        Try
            ' ファイルを読み込みながらストリームに書き込む
            fs = New System.IO.FileStream(fPath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            ' With a 1,024-byte buffer, a 2,500-byte file is sent as 1,024, 1,024 and 452 bytes,
            ' and the next Read returns 0.
            Dim buffer(1023) As Byte
            While True
                Dim readSize As Integer = fs.Read(buffer, 0, buffer.Length)
                If readSize = 0 Then
                    Exit While
                End If

                reqStream.Write(buffer, 0, readSize)
            End While
        Finally
            If fs IsNot Nothing Then fs.Close()
            ' Closing the request stream ends the data transfer; it runs even if reading fails, in
            ' which case the exception skips the response below.
            reqStream.Close()
        End Try

        ' The response is requested after the stream is closed, so it reports whether the server
        ' accepted the file and throws if not.
        Dim res As FtpWebResponse = DirectCast(req.GetResponse(), FtpWebResponse)
        res.Close()

    End Sub

End Class
