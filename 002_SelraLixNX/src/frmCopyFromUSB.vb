' Lets the user pick a removable drive and copy its MyPlan_Folder_CopyToUSB folder over the
' program's data folder MyPlanPath, then refreshes whichever main view is active. Load fills the
' drive list and the parallel DriveRoots list, Shown closes the form when no removable drive was
' found, and the tsStart toolbar button runs CopyFromUSBFunction with the chosen root. The copy
' replaces the destination as a whole, can open the Windows safe-removal dialog afterwards, and
' handles Retry by calling itself again. Callers set LocationXLink and LocationYLink before
' showing the form, since Load moves the window to those coordinates.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports LorraRia
Imports System.Windows.Forms

Public Class frmCopyFromUSB
    ''' <summary>
    ''' Stays False until Shown has run, so the SelectedIndexChanged raised when Load sets
    ''' SelectedIndex to 0 leaves tsStart as Load set it.
    ''' </summary>
    Dim LoadSw As Boolean = False
    ''' <summary>
    ''' Screen position for the form, set only through the write-only properties below and applied
    ''' in Load; if a caller never sets them, both stay 0.
    ''' </summary>
    Dim LocationX As Integer
    Dim LocationY As Integer
    ' The root folder of each listed drive ("E:\", or a mount point such as /media/usb), by list index.
    Dim DriveRoots As New List(Of String)


    Public WriteOnly Property LocationXLink() As Integer
        Set(ByVal value As Integer)
            LocationX = value
        End Set
    End Property

    Public WriteOnly Property LocationYLink() As Integer
        Set(ByVal value As Integer)
            LocationY = value
        End Set
    End Property

    ''' <summary>
    ''' Items go into ComboBox2 and DriveRoots in the same order, so a combo index also indexes
    ''' DriveRoots. Only Removable drives are listed: with a fixed C: and a removable E: labelled
    ''' DATA, the combo holds just "E:  DATA" and DriveRoots holds "E:\".
    ''' </summary>
    Private Sub frmCopyFromUSB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox2.Items.Clear()

        Dim driveInfos As DriveInfo() = _
                        DriveInfo.GetDrives()

        For Each driveInfo As DriveInfo In driveInfos
            'コンボボックスのリストに追加
            If driveInfo.DriveType = DriveType.Removable Then

                DriveRoots.Add(driveInfo.RootDirectory.FullName)
                Try
                    ' Reading VolumeLabel can throw, for example on a drive with no medium, so the
                    ' item then falls back to the bare drive name.
                    ComboBox2.Items.Add(driveInfo.Name.TrimEnd("\"c) & "  " & driveInfo.VolumeLabel)
                Catch ex As Exception
                    ComboBox2.Items.Add(driveInfo.Name.TrimEnd("\"c))
                End Try
            End If
        Next driveInfo

        '何も存在してない場合はコンボボックスに表示しない
        If ComboBox2.Items.Count > 0 Then
            ComboBox2.SelectedIndex = 0
        End If

        CheckBox7.Checked = False
        ' With no removable drive, both the eject option and the start button stay disabled, and
        ' Shown then reports this and closes the form.
        CheckBox7.Enabled = IIf(ComboBox2.Items.Count = 0, False, True)

        tsStart.Enabled = IIf(ComboBox2.Items.Count = 0, False, True)
        tsClose.Enabled = True

        Me.Location = New System.Drawing.Point(LocationX, LocationY)
        '機能説明用のツールチップを準備する
        OnePointAdviceSetSub()
    End Sub

    ''' <summary>
    ''' Repaints the background as a gradient on every Paint event; the helper object is created for
    ''' each call and dropped afterwards.
    ''' </summary>
    Public Sub frmCopyFromUSB_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim FormColor As New Gradation

        FormColor.ControlGradation(Me, e.Graphics, BaseMiddleColor, BaseLightColor, System.Drawing.SystemColors.Control)
        FormColor = Nothing
    End Sub

    Private Sub frmCopyFromUSB_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' tsStart is disabled here only when Load found no removable drive; the message says the
        ' source drive is not usable, and the form closes before the user can act.
        If (tsStart.Enabled = False) Then
            MsgBox("コピー元ドライブが利用できる状態ではありません", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground)
            Me.Close()
        End If
        LoadSw = True
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        If LoadSw = False Then Return
        ' After loading, the start button follows the selection: an empty Text disables it.
        tsStart.Enabled = IIf(ComboBox2.Text = "", False, True)
    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Select Case e.ClickedItem.Name
            Case "tsStart"
                ' The chosen item's drive root is passed on as the drive.
                If CopyFromUSBFunction(DriveRoots(ComboBox2.SelectedIndex), CheckBox7.Checked) Then
                    ' When eject was requested, the safe-removal dialog has already been opened,
                    ' so the completion message is shown only for a plain copy.
                    If CheckBox7.Checked = False Then
                        MsgBox("ル－トフォルダへのコピーが終了しました", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground)
                    End If
                End If
                ' The form closes whether the copy succeeded, was cancelled or was refused.
                Me.Close()
            Case "tsClose"
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Copies the data folder from the given drive's root folder into MyPlanPath. Returns True only when
    ''' the copy finished, and False when the overlap check fails, the user cancels the copy or a
    ''' retry prompt.
    ''' </summary>
    Public Function CopyFromUSBFunction(ByVal USBDriveChar As String, ByVal EjectFlag As Boolean) As Boolean
        'コピー先がルートフォルダと同じであれば何もしない
        Dim USBPath As String = Path.Combine(USBDriveChar, "MyPlan_Folder_CopyToUSB")

        ' USBPath joins the drive root with a fixed folder name, so "E:\" gives
        ' "E:\MyPlan_Folder_CopyToUSB". A True result from IsSameParentPathFunction is treated as
        ' an overlap with MyPlanPath and aborts with a warning, leaving both folders untouched.
        If IsSameParentPathFunction(USBPath, MyPlanPath) = False Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' The branches below put the default cursor back before each prompt or return. A drive
            ' that is not ready offers Retry, which calls this function again with the same
            ' arguments, nesting one more call per retry; Cancel returns False.
            If My.Computer.FileSystem.GetDriveInfo(USBDriveChar).IsReady = True Then
                If My.Computer.FileSystem.DirectoryExists(USBPath) Then
                    'ル－トフォルダの存在確認
                    If My.Computer.FileSystem.DirectoryExists(MyPlanPath) Then
                        '存在していれば一度削除
                        My.Computer.FileSystem.DeleteDirectory(MyPlanPath, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    End If
                    ' With ThrowException, a user cancel in the shell copy dialog raises an
                    ' exception, so a cancelled copy returns False instead of reporting success.
                    Try
                        ' MyPlanPath was deleted just before this copy, so the destination ends up
                        ' holding only the drive folder's contents; if the copy is cancelled, the
                        ' earlier contents are not restored. AllDialogs shows the shell's progress
                        ' and prompt dialogs during the copy.
                        My.Computer.FileSystem.CopyDirectory(USBPath, MyPlanPath, _
                                                             showUI:=FileIO.UIOption.AllDialogs, onUserCancel:=FileIO.UICancelOption.ThrowException)
                    Catch ex As OperationCanceledException
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        Return False
                    End Try

                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    If EjectFlag = True Then
                        '安全な取り外しを指示するダイアログの呼び出しオプション
                        Dim dummy As Integer
                        ' Starts the Windows hardware-removal control panel dialog minimized with
                        ' focus and does not wait for it, since Wait is False; the returned
                        ' process ID is not used.
                        dummy = Shell("rundll32.exe shell32.dll,Control_RunDLL hotplug.dll", AppWinStyle.MinimizedFocus, False)
                    End If

                    ' Reloads the active view so it shows the data just copied into MyPlanPath.
                    ReDisplaySub()
                    Return True
                Else
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    ' A ready drive without the data folder also offers Retry, which rechecks the
                    ' drive from the start, for instance after the user swaps media; Cancel
                    ' returns False.
                    If MsgBox("コピー元ドライブの中にMyPlan.NXのデータ(MyPlan_Folder_CopyToUSBフォルダ)が存在しません", _
                              MsgBoxStyle.RetryCancel + MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground) = vbRetry Then
                        Return CopyFromUSBFunction(USBDriveChar, EjectFlag)
                    Else
                        Return False
                    End If
                End If
            Else
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                If MsgBox("コピー元ドライブが利用できる状態ではありません", _
                          MsgBoxStyle.RetryCancel + MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground) = vbRetry Then
                    Return CopyFromUSBFunction(USBDriveChar, EjectFlag)
                Else
                    Return False
                End If
            End If
        Else
            MsgBox("コピー先がルートフォルダと重複しているためコピーはできません", _
                  MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground)
            Return False
        End If

    End Function

    Private Sub ReDisplaySub()
        '再表示
        Select Case CurrentView
            Case 0 '日表示
                frmCalendar.reFreshSub()
                Md日時未定Schedule.TodoDGViewInitSub(frmCalendar.SplitContainer1, frmCalendar.TodoDGView, _
                                                     frmCalendar.tsSort1, frmCalendar.tsSort2, frmCalendar.tsSort3)
            Case 1 '月表示
                frmNoteView.reDisp14Sub()
                Md日時未定Schedule.TodoDGViewInitSub(frmNoteView.SplitContainer1, frmNoteView.TodoDGView, _
                                                     frmCalendar.tsSort1, frmCalendar.tsSort2, frmCalendar.tsSort3)
            Case 2 'ﾀｲﾑ表示
                frmTimeView.disp7Sub(0)
                Md日時未定Schedule.TodoDGViewInitSub(frmTimeView.SplitContainer1, frmTimeView.TodoDGView, _
                                                     frmCalendar.tsSort1, frmCalendar.tsSort2, frmCalendar.tsSort3)
            Case 3 'ﾘｽﾄ表示
                frmListView.reDispListSub()
                Md日時未定Schedule.TodoDGViewInitSub(frmListView.SplitContainer1, frmListView.TodoDGView, _
                                                     frmCalendar.tsSort1, frmCalendar.tsSort2, frmCalendar.tsSort3)
            Case 4 'ﾋﾞｼﾞｭｱル2日
                frm2Days.reDisp2DaysSub()
                Md日時未定Schedule.TodoDGViewInitSub(frm2Days.SplitContainer1, frm2Days.TodoDGView, _
                                                     frmCalendar.tsSort1, frmCalendar.tsSort2, frmCalendar.tsSort3)
        End Select
    End Sub

    ''' <summary>
    ''' Hovering swaps OnePointButton's icon to the second image, and MouseLeave puts the first one
    ''' back.
    ''' </summary>
    Private Sub OnePointButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles OnePointButton.MouseEnter
        OnePointButton.Image = My.Resources.OnePointIcon2
    End Sub

    Private Sub OnePointButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles OnePointButton.MouseLeave
        OnePointButton.Image = My.Resources.OnePointIcon1
    End Sub

    ''' <summary>
    ''' Attaches a balloon help tip to OnePointButton that stays up to 30 seconds (AutoPopDelay is
    ''' in milliseconds). The text says the form returns data copied on another PC into this PC's
    ''' root folder, and explains why removing media without the safe-removal step is usually
    ''' harmless under the quick-removal policy, except while the media is being accessed.
    ''' </summary>
    Private Sub OnePointAdviceSetSub()
        With ToolTip2
            .IsBalloon = True
            .UseAnimation = True
            .UseFading = True
            .ToolTipIcon = ToolTipIcon.Info
            .AutoPopDelay = 30000
            .ToolTipTitle = "機能説明"
            Dim sTitle As String = "①他のPCでコピーしたデータをこのPCのルートフォルダに戻すことができます。" & vbCrLf & _
                                   "②戻したデータはそのままこのPCの徒然MyPlan.NXで利用することができます｡" & vbCrLf & _
                                   "③USBﾒﾓﾘ等の取り外し可能な外部媒体を取り外す際は「安全な取り外し」操作を" & vbCrLf & _
                                   "行う必要があり､その理由は「ｷｬｯｼｭによる遅延書き込み」にあるといわれています｡" & vbCrLf & _
                                   "　しかし実際のところ､WinXPやVistaでは､その操作なしで取り外しても基本的に問題は" & vbCrLf & _
                                   "ありません｡その理由は､WinXPやvistaでは取り外し可能な外部媒体のﾃﾞﾌｫﾙﾄﾎﾟﾘｼｰが" & vbCrLf & _
                                   "「ｸｲｯｸ削除のために最適化する」であり､これは｢書き込みｷｬｯｼｭを無効にし安全な取り" & vbCrLf & _
                                   "外しを行わなくてもよい｣という意味であるためです｡" & vbCrLf & _
                                   "　ｺﾝﾄﾛｰﾙﾊﾟﾈﾙのﾃﾞﾊﾞｲｽﾏﾈｰｼﾞｬ→ﾃﾞｨｽｸﾄﾞﾗｲﾌﾞ→USBなど外部媒体のﾌﾟﾛﾊﾟﾃｨ→ﾎﾘｼｰﾀﾌﾞを" & vbCrLf & _
                                   "開いてみて下さい｡｢ｸｲｯｸ削除のために最適化する｣という設定であれば､取り外しても" & vbCrLf & _
                                   "障害につながることはありません。" & vbCrLf & _
                                   "　但し､外部媒体にｱｸｾｽ中の場合は例外であり､この場合は取り外しできません｡" & vbCrLf & _
                                   "ｱｸｾｽ中か否かは外部媒体に搭載されているﾗﾝﾌﾟで確認するとよいでしょう｡"
            .SetToolTip(Me.OnePointButton, sTitle)
        End With
    End Sub
End Class
