' Copies the plan data folder held in MyPlanPath either to a folder on a chosen drive or into a
' new timestamped MyPlanBackup folder under BackupRootFolder, and rewrites day data files to drop
' rows with no work text. doBackup drives the backup in a fixed order: BackupReady checks the
' target and sets subFolder, goBackupEngine counts files into fCtr1 and runs the recursive
' FolderFileCopySub, which counts copied files in fCtr3 for the status bar, then BkupFolderGet
' fills dirPathTbl so the oldest backups beyond BkupLoop can be deleted. subFolder, fCtr1, fCtr3,
' crDateTbl and dirPathTbl are shared form fields, so goBackupEngine depends on BackupReady having
' set subFolder, and the pruning loop depends on BkupFolderGet having just refilled dirPathTbl.
Option Explicit On
Option Strict On
Imports LorraRia.NX
Imports System.IO
Imports System.Math
Imports Microsoft.VisualBasic.FileIO
Partial Class frmMDIForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies MyPlanPath into FolderName under the given drive root, first permanently deleting any
    ''' folder already there. It returns True only when the copy finishes; every failure path
    ''' returns False after resetting the wait cursor.
    ''' </summary>
    Public Function CopyToUSBSub(ByVal USBDriveChar As String, _
                               ByVal EjectFlag As Boolean, _
                               ByVal FolderName As String) As Boolean


        'ルートフォルダをコピーする

        Dim USBDrivePlusFolder As String
        'フォルダコピー
        ' USBDriveChar is the drive's root folder: "E:\", or a mount point such as /media/usb.
        USBDrivePlusFolder = Path.Combine(USBDriveChar, FolderName)



        ' When the check of the destination against MyPlanPath returns True, nothing is deleted or
        ' copied; the message says the destination overlaps the root folder.
        If IsSameParentPathFunction(USBDrivePlusFolder, MyPlanPath) = False Then
            Cursor.Current = Cursors.WaitCursor
            If My.Computer.FileSystem.DirectoryExists(USBDrivePlusFolder) = True Then
                ' The old copy is removed before the drive readiness and source checks, so a later
                ' failure leaves the destination with no copy at all.
                My.Computer.FileSystem.DeleteDirectory(USBDrivePlusFolder, _
                                                   Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, _
                                                   Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
            End If
            Dim dInfo As System.IO.DriveInfo = _
         My.Computer.FileSystem.GetDriveInfo(USBDriveChar)
            If dInfo.IsReady = True Then
                If My.Computer.FileSystem.DirectoryExists( _
                                                      MyPlanPath) = True Then
                    ' With UIOption.AllDialogs the shell shows its own progress and conflict
                    ' dialogs; any exception, including a cancel, lands in the Catch and returns
                    ' False.
                    Try
                        My.Computer.FileSystem.CopyDirectory( _
                            MyPlanPath, USBDrivePlusFolder, _
                            Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, _
                            Microsoft.VisualBasic.FileIO.UICancelOption.ThrowException)

                        Cursor.Current = Cursors.Default
                        ' Shell is called with Wait set to False, so this only opens the hardware
                        ' removal control panel for the user and returns at once; the returned
                        ' process ID is not used.
                        If EjectFlag = True Then
                            'USB排出
                            Dim fromCode As Integer = _
                                Shell("rundll32.exe shell32.dll,Control_RunDLL hotplug.dll", _
                                    AppWinStyle.MinimizedFocus, False, -1)
                        End If
                        ' With UICancelOption.ThrowException, cancelling the copy dialog raises an
                        ' exception, so this point is reached only when the copy completes.
                        Return True
                    Catch ex As Exception
                        Cursor.Current = Cursors.Default
                        MsgBox("コピーが失敗しました", _
                           MsgBoxStyle.OkOnly Or MsgBoxStyle.MsgBoxSetForeground Or vbCritical, _
                           "徒然MyPlan.NX")
                        Return False
                    End Try
                Else
                    ' A missing source folder returns False without any message.
                    Cursor.Current = Cursors.Default
                    Return False
                End If
            Else
                Cursor.Current = Cursors.Default
                ' Choosing Retry calls this function again from the start, so the overlap check
                ' and the delete of the destination run again; each retry adds one level of
                ' recursion until the drive is ready or Cancel is chosen.
                If MsgBox("コピー先ドライブが利用できる状態ではありません", _
                              MsgBoxStyle.RetryCancel Or MsgBoxStyle.MsgBoxSetForeground Or vbCritical, _
                                   "徒然MyPlan.NX") = MsgBoxResult.Retry Then
                    Dim f As Boolean = CopyToUSBSub(USBDriveChar, EjectFlag, FolderName)
                    Return f
                Else
                    Return False
                End If
            End If
        Else
            MsgBox("コピー先がルートフォルダと重複しているためコピーはできません", _
                               MsgBoxStyle.OkOnly Or MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.DefaultButton1 Or vbCritical Or MsgBoxStyle.Exclamation, _
                               "徒然MyPlan.NX")
            Return False
        End If
    End Function
    ''' <summary>
    ''' Walks folders under MyPlanPath whose names are six numeric characters and, inside them, .dat
    ''' files whose names are eight numeric characters. Any exception, such as a failed date or
    ''' integer conversion, ends the whole scan with one message, leaving the remaining files
    ''' unprocessed.
    ''' </summary>
    Private Sub EmptyDataDeletSub()

        Try

            Dim yymmDayPath As String
            Dim yymmDayfPath As String
            Dim extentionKun As String
            Dim fldrNameOnly As String
            Dim flNameOnly As String
            Dim yotei As String
            Dim deletFlag As Boolean
            Dim yoteiDate As String

            For Each yymmDayPath In Directory.GetDirectories(MyPlanPath)

                fldrNameOnly = System.IO.Path.GetFileName(yymmDayPath)


                If IsNumeric(fldrNameOnly) And Len(fldrNameOnly) = 6 Then

                    For Each yymmDayfPath In Directory.GetFiles(yymmDayPath)
                        flNameOnly = System.IO.Path.GetFileNameWithoutExtension(yymmDayfPath)
                        extentionKun = System.IO.Path.GetExtension(yymmDayfPath)
                        If IsNumeric(flNameOnly) = True AndAlso Len(flNameOnly) = 8 AndAlso extentionKun = ".dat" Then
                            'データが書かれているかどうか調べる
                            'データ全てクリアされていたらカラファイルを削除する
                            deletFlag = False
                            'まず処理対象日と同じ年月日のデータをファイルから読む
                            yoteiDate = Strings.Left(flNameOnly, 4) & "/" & Strings.Mid(flNameOnly, 5, 2) & "/" & Strings.Mid(flNameOnly, 7, 2)
                            ' The content is fetched by date through yoteiReadFunction rather than
                            ' from yymmDayfPath itself; an empty result leaves the file untouched.
                            yotei = MdスケジュールReadWrite.yoteiReadFunction(CDate(yoteiDate))
                            If yotei = "" Then
                                'データは何も書かれていない。
                            Else
                                Dim yoteiDataBuld As String = ""
                                Dim lineData() As String
                                Dim lineData1() As String
                                Dim GyouCtr As Integer
                                lineData = Strings.Split(yotei, vbCrLf)
                                For GyouCtr = 0 To lineData.GetUpperBound(0)
                                    lineData1 = Strings.Split(lineData(GyouCtr), vbTab)
                                    ' Pads each row to six fields so indexes 0 to 5 are always
                                    ' valid even for short rows; fields 3 and 5 go through CInt,
                                    ' so a non-numeric value there raises an exception.
                                    ReDim Preserve lineData1(5)
                                    ' A row counts as empty when its first field is blank or holds
                                    ' the placeholder text. If the content ends with CRLF, the
                                    ' last split element is blank, so deletFlag is set even when
                                    ' every real row has text.
                                    If CStr(lineData1(0)) = "" Or CStr(lineData1(0)) = "（このセルは未入力です）" Then
                                        deletFlag = True
                                        '作業内容が書かれていない場合はレコードの書き込みをしない
                                    Else
                                        If yoteiDataBuld <> "" Then
                                            yoteiDataBuld = yoteiDataBuld & vbCrLf
                                        End If
                                        yoteiDataBuld = yoteiDataBuld & DataBuildFunction(CStr(lineData1(0)), _
                                        CStr(lineData1(1)), CStr(lineData1(2)), CInt(lineData1(3)), CStr(lineData1(4)), CInt(lineData1(5)))
                                    End If
                                Next
                                ' The file is rewritten only when at least one row was dropped: it
                                ' is deleted, then the kept rows are written back through
                                ' enCryptSub. When no row is kept, the file stays deleted.
                                If deletFlag = True Then
                                    '予定行を書き込む

                                    If File.Exists(yymmDayfPath) Then
                                        File.Delete(yymmDayfPath)
                                    End If
                                    If yoteiDataBuld <> "" Then
                                        enCryptSub(yoteiDataBuld, yymmDayfPath)
                                    End If
                                End If


                            End If
                        End If
                    Next
                End If
            Next

        Catch ex As Exception
            MsgBox("未入力データの削除中に異常が発生しました", _
                   MsgBoxStyle.Information, _
                   "徒然Myplan.NX")
        End Try

    End Sub

    ''' <summary>
    ''' Returns False when BackupReady refuses, since BACKUPFlag keeps its default. Pruning runs
    ''' only after a successful copy, and the count includes the folder just created, because its
    ''' name also starts with MyPlanBackup.
    ''' </summary>
    Private Function doBackup() As Boolean
        Dim READYFlag As Boolean
        Dim BACKUPFlag As Boolean
        Dim Generation As Integer
        Dim BkupNumber As Integer
        Dim KeepGeneration As Integer = BkupLoop

        READYFlag = BackupReady()
        If READYFlag = True Then

            BACKUPFlag = goBackupEngine()
            If BACKUPFlag = True Then
                '世代数のセットアップ
                Generation = BkupFolderGet()
                If Generation <= KeepGeneration Then
                    'バックアップ世代数の上限以下だったら、ここでおしまい。
                Else
                    '続きは一番ふるいフォルダを削除する処理
                    For BkupNumber = 0 To Generation - KeepGeneration - 1

                        Dim deleteFlag As Boolean = False
                        Dim LoopCtr As Integer = 0
                        Do
                            Try
                                Directory.Delete( _
                                    dirPathTbl(BkupNumber), True)
                                deleteFlag = True
                            Catch ex As Exception
                                ' A failed delete is retried every 500 ms; on the tenth failure,
                                ' about five seconds, the user is told to delete the folder by
                                ' hand and the loop moves on to the next folder.
                                System.Threading.Thread.Sleep(500)
                                LoopCtr += 1
                                If LoopCtr = 10 Then
                                    deleteFlag = True
                                    Dim msg As String
                                    msg = "世代数をオーバーした過去のバックアップフォルダを削除できませんでした。" & vbCrLf
                                    msg = msg & "マニュアルで削除して下さい。" & vbCrLf & vbCrLf
                                    msg = msg & dirPathTbl(BkupNumber) & vbCrLf & vbCrLf
                                    msg = msg & ex.Message
                                    MsgBox(msg, _
                                        MsgBoxStyle.OkOnly Or MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.DefaultButton1 Or vbCritical Or MsgBoxStyle.Exclamation, _
                                        "徒然MyPlan.NX")
                                End If
                            End Try

                        Loop Until deleteFlag = True

                    Next
                End If
            End If
        End If
        Return BACKUPFlag
    End Function
    ''' <summary>
    ''' Returns True only when BackupRootFolder exists and its drive has at least as much free space
    ''' as MyPlanPath occupies. It also sets subFolder, which goBackupEngine and FolderFileCopySub
    ''' depend on.
    ''' </summary>
    Private Function BackupReady() As Boolean
        'True  バックアップ開始
        'False キャンセル
        Dim READYFlag As Boolean = False


        If Directory.Exists(BackupRootFolder) Then
            Dim backupDf As DriveInfo
            Dim MyPlanDi As DirectoryInfo
            Dim MyPlanSize As Integer
            ' The folder name carries the time to the second; two backups in the same second
            ' target the same folder, and the no-overwrite File.Copy then raises an exception.
            Dim nowDateTime As String = Now.ToString("yyyyMMdd_HHmmss")

            'フォルダの存在を確認する

            subFolder = BackupRootFolder & "\MyPlanBackup" & nowDateTime
            '更新中の表示
            ssLabel1.Text = subFolder & " へバックアップ中です...　　"
            ' DoEvents lets the status label repaint before the size scan, which may take a while.
            Application.DoEvents()
            ssLabel2.Text = "空き容量を確認中です"
            ssLabel2.ForeColor = Color.Blue

            MyPlanDi = New System.IO.DirectoryInfo(MyPlanPath)
            ' Both sizes are compared in whole KiB. For example, a 2,048,000-byte plan folder is
            ' 2000 KiB, and 1,500,000 free bytes is 1464 KiB, so the backup is refused. A size
            ' above Integer range makes CInt throw here.
            MyPlanSize = CInt(Int(MdFileSystem.GetDirectorySize(MyPlanDi) / 1024)) 'MyPlanのディスクサイズ
            backupDf = New DriveInfo(BackupRootFolder)
            If Int(backupDf.AvailableFreeSpace / 1024) < MyPlanSize Then
                MsgBox("バックアップ先に十分な空き容量がありません。バックアップ処理を中断します", _
                       MsgBoxStyle.OkOnly Or MsgBoxStyle.MsgBoxSetForeground Or vbCritical, _
                       "徒然MyPlan.NX")
                READYFlag = False
            Else
                READYFlag = True
            End If
            backupDf = Nothing
            MyPlanDi = Nothing

        Else
            MsgBox("バックアップ先のフォルダが存在しません。バックアップ処理を中断します", _
                   MsgBoxStyle.OkOnly Or MsgBoxStyle.MsgBoxSetForeground Or vbCritical, _
                   "徒然MyPlan.NX")
            READYFlag = False

        End If
        Return READYFlag
    End Function
    ''' <summary>
    ''' Any exception during folder creation, counting or copying shows the details and returns
    ''' False; files already copied stay in subFolder, and doBackup then skips pruning.
    ''' </summary>
    Private Function goBackupEngine() As Boolean
        'バックアップフォルダへのコピー
        Dim rtnFlag As Boolean

        Try
            '作業フォルダの存在を確認し、無ければ作る
            If Directory.Exists(subFolder) = False Then
                Directory.CreateDirectory(subFolder)
            End If

            ssLabel2.Text = "ファイル件数をカウントしています"
            Application.DoEvents()
            ' fCtr1 is the total shown as the denominator of the progress text; FileCount counts
            ' the same files FolderFileCopySub copies, so fCtr3 reaches fCtr1 on success.
            fCtr1 = FileCount(MyPlanPath)

            ssLabel2.Text = "バックアップ中です"
            ssLabel2.ForeColor = Color.Red
            Application.DoEvents()
            '再帰コピールーチンを発動する
            fCtr3 = 0
            FolderFileCopySub(MyPlanPath)
            '更新中の表示
            ssLabel2.Text = ""
            rtnFlag = True

        Catch ex As Exception
            'エラーの時はメッセージを表示してFalseを返し、関数を終了する
            ssLabel2.Text = ""
            Dim msg As String = "バックアップ中に異常が発生しました。OKボタンを押すと処理を続けます｡"
            msg = msg & vbCrLf & vbCrLf & ex.ToString
            MsgBox(msg, _
                   MsgBoxStyle.OkOnly Or MsgBoxStyle.MsgBoxSetForeground Or vbCritical, _
                   "徒然MyPlan.NX")
            Return False
        End Try

        Return rtnFlag
    End Function
    ''' <summary>
    ''' Recurses into subfolders before copying the files of the current folder. The destination
    ''' path is subFolder plus the part of the source path after MyPlanPath; for MyPlanPath itself
    ''' that part is empty, so its files go directly into subFolder.
    ''' </summary>
    Private Sub FolderFileCopySub(ByVal fo As String)

        'rootの中のディレクトリを取得してしらみつぶしにフォルダがなくなるまで潜る

        For Each FolderPath As String In Directory.GetDirectories(fo)

            '引数付きで自分自身を呼び出される
            FolderFileCopySub(FolderPath)
        Next FolderPath

        'rootの中のファイルを取得してコピーする

        For Each FilePath As String In Directory.GetFiles(fo)
            'バックアップ対象フォルダのファイルの構成をコピーする。
            If Directory.Exists(subFolder & "\" & Strings.Mid(fo, Len(MyPlanPath) + 1)) = False Then
                'フォルダが無いときは作ってやる
                Directory.CreateDirectory(subFolder & "\" & Strings.Mid(fo, Len(MyPlanPath) + 1))
            End If
            fCtr3 = fCtr3 + 1
            File.Copy(FilePath, subFolder & "\" & Strings.Mid(FilePath, Len(MyPlanPath) + 1))
            '更新中の表示
            ssLabel2.Text = fCtr3 & "/" & fCtr1
            Application.DoEvents()
        Next FilePath
    End Sub

    ''' <summary>
    ''' Collects MyPlanBackup folders directly under BackupRootFolder into parallel arrays and
    ''' returns their count, which is 0 when there are none or the root is missing. Array.Sort with
    ''' two arrays reorders dirPathTbl by ascending creation time, so index 0 is the oldest. With no
    ''' matches, the arrays keep earlier contents, but the count of 0 stops any deletion.
    ''' </summary>
    Private Function BkupFolderGet() As Integer
        Dim gtCtr As Integer = -1
        If Directory.Exists(BackupRootFolder) = True Then
            For Each BkupRoot As String In Directory.GetDirectories(BackupRootFolder, "MyPlanBackup*", System.IO.SearchOption.TopDirectoryOnly)
                gtCtr += 1
                ReDim Preserve crDateTbl(gtCtr)
                ReDim Preserve dirPathTbl(gtCtr)
                crDateTbl(gtCtr) = Directory.GetCreationTime(BkupRoot)
                dirPathTbl(gtCtr) = BkupRoot
            Next
            If gtCtr >= 0 Then
                Array.Sort(crDateTbl, dirPathTbl)
            End If
        End If
        Return (gtCtr + 1)
    End Function
    ''' <summary>
    ''' Counts files recursively: the files directly in fo plus FileCount of each subfolder, with
    ''' folders themselves not counted.
    ''' </summary>
    Public Function FileCount(ByVal fo As String) As Integer
        Dim rtnVal As Integer = 0
        Dim fi As String
        Dim fo2 As String
        For Each fi In Directory.GetFiles(fo)
            rtnVal = rtnVal + 1
        Next
        For Each fo2 In Directory.GetDirectories(fo)
            rtnVal = rtnVal + FileCount(fo2)
        Next
        Return rtnVal
    End Function

End Class
