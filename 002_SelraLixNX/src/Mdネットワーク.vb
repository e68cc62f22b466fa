' Reads from and lists a remote FTP save folder for the cloud save feature. doFTPSetSub must run
' first, because it builds ftpFullUrl and the shared ftpCredential that the other functions read.
' The other functions report failure through return values rather than exceptions: an empty
' string, a numeric status code, or Nothing.
Imports System.Net
Imports System.IO
Imports System.Collections.Generic

Module Mdネットワーク
    Public ftpCredential As NetworkCredential = Nothing
    Public ftpUrl As String
    Public ftpFullUrl As String

    Private ftpSaveDirName As String
    Private ftpUsername As String
    Private ftpPassword As String

    ''' <summary>
    ''' The folder URL becomes nwURI + "/MyPlanNXSaveFolder/". The credential is created only while
    ''' ftpCredential is Nothing, so later calls keep the first user ID and password even if
    ''' nwUserID or nwPassword change.
    ''' </summary>
    Public Sub doFTPSetSub()
        ftpUrl = nwURI ' # 20190504 nwURI各ドメインアドレス
        ftpSaveDirName = "MyPlanNXSaveFolder"     ' # 20190504 クラウド上のアップロード先ディレクトリ名
        ftpUsername = nwUserID                'FTP接続するアカウントのID
        ftpPassword = nwPassword            'FTP接続するアカウントのパスワード
        ftpFullUrl = ftpUrl + "/" + ftpSaveDirName + "/"
        If ftpCredential Is Nothing Then
            ftpCredential = New NetworkCredential(ftpUsername, ftpPassword)
        End If
    End Sub

    ''' <summary>
    ''' Downloads LastModifiedFile.txt from the save folder and decodes it as Shift_JIS. Any
    ''' exception, such as a missing file or a failed login, returns "", so callers cannot tell an
    ''' error apart from an empty file.
    ''' </summary>
    Public Function FtpGetLastModifiedDateTime() As String
        Dim outLine As String
        Try
            Dim req As FtpWebRequest = DirectCast(WebRequest.Create(ftpFullUrl & "LastModifiedFile.txt"), FtpWebRequest)
            If Not ftpCredential Is Nothing Then
                req.Credentials = ftpCredential
            End If
            'プロキシを使用しない
            req.Proxy = New WebProxy()
            req.UsePassive = nwPasv
            req.UseBinary = True
            req.Method = WebRequestMethods.Ftp.DownloadFile

            Dim res As FtpWebResponse = DirectCast(req.GetResponse(), FtpWebResponse)

            '読み込んだアクセスポイントの最終変更をファイルから得る（ファイルを読み込む）
            Dim resStream As Stream = res.GetResponseStream()
            Dim sR As Integer
            Dim rBytes() As Byte
            rBytes = New Byte(1023) {}
            ' A single Read of at most 1024 bytes, so longer content is cut off. Only the sR bytes
            ' actually read are decoded.
            sR = resStream.Read(rBytes, 0, rBytes.Length)
            outLine = System.Text.Encoding.GetEncoding("Shift_Jis").GetString(rBytes, 0, sR)
            resStream.Close()
            res.Close()
        Catch ex As Exception
            '読み込んだアクセスポイントの最終変更をファイルから得る（比較した時点）
            outLine = ""
        End Try
        '読み込んだアクセスポイントの最終変更(文字列）をリターン
        Return outLine
    End Function

    ''' <summary>
    ''' Uses an NLST listing to probe the URL. It returns 0 when the listing succeeds, 1 on a 550
    ''' reply, 2 on a 450 reply, 8 on any other FTP status, and 9 on a WebException that is not a
    ''' protocol error. Exceptions of any other type are thrown to the caller. Unlike the other
    ''' requests here, UsePassive is left at its default.
    ''' </summary>
    Public Function FtpDirectoryExistCheck(ByVal tarUrl As String) As Integer
        Dim request As WebRequest = WebRequest.Create(tarUrl)
        If Not ftpCredential Is Nothing Then
            request.Credentials = ftpCredential
        End If
        'プロキシを使用しない
        request.Proxy = New WebProxy()
        request.Method = WebRequestMethods.Ftp.ListDirectory  'NLST
        Dim response As WebResponse = Nothing
        Try
            response = request.GetResponse()
            Return 0 'ディレクトリが存在する値を返す
            '存在しないディレクトリでダウンロードなどを試みるとWebException例外が発生する
        Catch ex As WebException
            If ex.Status = WebExceptionStatus.ProtocolError Then
                Dim ftpResponse As FtpWebResponse = ex.Response
                '550が返された時はディレクトリが存在しない
                Select Case ftpResponse.StatusCode
                    Case FtpStatusCode.ActionNotTakenFileUnavailable
                        Return 1 'ディレクトリが存在しないことを表す値を返す
                    Case FtpStatusCode.ActionNotTakenFileUnavailableOrBusy
                        Return 2 'ディレクトリが存在しないことを表す値を返す
                    Case Else
                        Return 8 'FTPエラー
                End Select
            End If
            Return 9 'FTP以外のエラー
        Finally
            If Not response Is Nothing Then
                response.Close()
            End If
        End Try
        'WebException例外でない場合はディレクトリが存在することに違いないので
        '戻り値はゼロにしておいて判断は呼び出し側にまかす。でも何とか暫定対応
    End Function

    ''' <summary>
    ''' NLST returns one name per line, and each line is collected as it is. An empty directory
    ''' yields an empty array, while any failure yields Nothing, so callers must check for Nothing
    ''' before use.
    ''' </summary>
    Public Function GetFtpDirectoryList(ByVal dirUri As String) As String()
        Try
            Dim req As FtpWebRequest = DirectCast(WebRequest.Create(dirUri), FtpWebRequest)
            If Not ftpCredential Is Nothing Then
                req.Credentials = ftpCredential
            End If
            'プロキシを使用しない
            req.Proxy = New WebProxy()
            req.UsePassive = nwPasv
            req.Method = WebRequestMethods.Ftp.ListDirectory 'NLST
            Dim names As List(Of String) = New List(Of String)()
            Dim res As FtpWebResponse = DirectCast(req.GetResponse(), FtpWebResponse)
            Using reader As StreamReader = New StreamReader(res.GetResponseStream())

                While (True)
                    Dim line As String = reader.ReadLine()
                    If line Is Nothing Then
                        Exit While
                    Else
                        names.Add(line)
                    End If
                End While
            End Using
            res.Close()
            Return names.ToArray()
        Catch ex As Exception
            Return Nothing
        End Try
    End Function


End Module
