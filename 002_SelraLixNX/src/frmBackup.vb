' Lets the user pick a backup folder, remembers it in the per-user registry settings, and on Start
' copies the folder at MyPlanPath into a subfolder of that pick. BackupEngine runs the checks, the
' deletion and the copy, and returns a status code from 0 to 3. The toolbar handler turns that
' code into a message and then closes the form. TarFolder is the shared state: Load fills it, the
' folder dialog replaces it, and a backup briefly extends it with the source folder name. The
' caller sets the location properties before the form loads, because Load reads them.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports LorraRia

Public Class frmBackup
    ''' <summary>
    ''' The chosen backup folder; an empty value means none has been chosen, and Start refuses to
    ''' run.
    ''' </summary>
    Private TarFolder As String
    Private LocationX As Integer
    Private LocationY As Integer

    ''' <summary>
    ''' Write-only so the opening form can place this one; the value is applied only in Load, so it
    ''' must be set before the form is shown.
    ''' </summary>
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
    ''' Restores the last folder from the same registry key that selBtn_Click writes, so the choice
    ''' carries over between runs.
    ''' </summary>
    Private Sub frmBackup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'まずレジストリから前回のフォルダを読み込む
        TarFolder = GetSetting("SelraLix.NX", "Backup", "TarFolder", "")
        TextBox1.Text = TarFolder
        TextBox1.ReadOnly = True
        TextBox1.BackColor = Color.WhiteSmoke
        ' Uses the coordinates passed in through LocationXLink and LocationYLink; both stay 0 if
        ' the caller never set them.
        Me.Location = New Point(LocationX, LocationY)
        Call OnePointAdviceSetSub()
    End Sub
    ''' <summary>
    ''' Redraws the gradient background on every paint, using the shared base colours.
    ''' </summary>
    Public Sub frmBackup_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim pGraphics As New Gradation
        pGraphics.ControlGradation((Me), e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 3)
        pGraphics = Nothing
    End Sub
    ''' <summary>
    ''' Only an OK result changes TarFolder; cancelling the dialog leaves both the previous folder
    ''' and the registry value as they were.
    ''' </summary>
    Private Sub selBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles selBtn.Click
        Using p1 As New FolderBrowserDialog()
            p1.RootFolder = Environment.SpecialFolder.MyComputer
            p1.ShowNewFolderButton = True
            p1.Description = "バックアップ先のフォルダを指定して下さい"
            If p1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The text box gets a shortened form of the path fitted to its width, while the
                ' tooltip keeps the full path.
                TarFolder = p1.SelectedPath
                'フルパス表示用にテキストボックスに書く
                TextBox1.Text = New CompactPath(Me.TarFolder, Me.TextBox1, (Me)).CompactPathStringPro
                'ツールチップ表示用に格納
                Me.ToolTip1.SetToolTip(Me.TextBox1, Me.TarFolder)
                'レジストリに書き込む(次回起動の利便性を図る)
                SaveSetting("SelraLix.NX", "Backup", "TarFolder", Me.TarFolder)
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Dispatches on the clicked item's Name, so renaming a toolbar item in the designer silently
    ''' disables its case.
    ''' </summary>
    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Dim buttonType As String = e.ClickedItem.Name

        Select Case buttonType
            Case "tsStart"
                ' Stops here so BackupEngine never runs without a target.
                If Me.TarFolder = "" Then
                    MsgBox("バックアップ先のフォルダ名を指定して下さい", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "SelraLix.NX")
                    Exit Sub
                End If
                ' The wait cursor spans the whole synchronous run, including any confirmation
                ' prompts raised inside BackupEngine.
                Cursor.Current = Cursors.WaitCursor()
                'バックアップを開始
                Dim RetValue As Integer = BackupEngine()
                Cursor.Current = Cursors.Default

                ' These codes match the ones listed in BackupEngine; the form closes afterwards
                ' whatever the result.
                Select Case RetValue
                    Case 0
                        '正常に終了したことを表示
                        MsgBox("簡易バックアップが終了しました", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground)
                    Case 1
                        MsgBox("バックアップするデータが見つかりませんでした", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground)
                    Case 2
                        MsgBox("バックアップをキャンセルしました", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground)
                    Case 3
                        'バックアップ先とソースフォルダが同じ(または下層)である
                        MsgBox("バックアップ先がルートフォルダと重複しているためバックアップはできません", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "SelraLix.NX")
                End Select
                Call Me.Close()

            Case "tsClose"
                Call Me.Close() : Exit Sub
        End Select
    End Sub
    ''' <summary>
    ''' The checks run in a fixed order: first whether the target overlaps the source, then whether
    ''' the source exists, then a confirmation before an existing target is wiped. Only after all
    ''' three is the target path extended and the copy run.
    ''' </summary>
    Private Function BackupEngine() As Integer
        '戻り値　0:正常終了 1:データが見つからず終了 2:キャンセル終了 3:バックアップ先とルートフォルダが重複

        If IsSameParentPathFunction(Me.TarFolder, MyPlanPath) = True Then
            Return 3
        End If
        If My.Computer.FileSystem.DirectoryExists(MyPlanPath) = False Then
            Return 1
        End If
        '指定フォルダが既に存在する時は削除するかどうか確認
        If My.Computer.FileSystem.DirectoryExists(Me.TarFolder) = True Then
            ' Declining leaves the folder intact and returns 2; accepting deletes everything in
            ' it, including any content unrelated to this program.
            Dim Msg As String = Me.TarFolder & "に含まれるサブフォルダとファイルを削除してからバックアップを行ないます。よろしいですか？"
            Dim Ret As MsgBoxResult = MsgBox(Msg, (MsgBoxStyle.YesNo + MsgBoxStyle.Question), "徒然MyPlan.NX")
            If Ret = MsgBoxResult.Yes Then
                'ディレクトリを削除する
                My.Computer.FileSystem.DeleteDirectory(Me.TarFolder, DeleteDirectoryOption.DeleteAllContents)
            Else
                MsgBox("バックアップを中止します", (MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground), "徒然MyPlan.NX")
                Return 2
            End If
        End If
        ' Kept so a retry can start again from the folder the user picked rather than from the
        ' extended path.
        Dim OrgFolder As String = Me.TarFolder
        '指定フォルダにルートフォルダ名を付加する
        Me.TarFolder = Me.TarFolder & "\" & My.Computer.FileSystem.GetName(MyPlanPath)
        'バックアップ先ドライブが利用できるかどうか検証する
        Dim Drive As String = My.Computer.FileSystem.GetDriveInfo(Me.TarFolder).Name.Substring(0, 1)
        If My.Computer.FileSystem.GetDriveInfo(Drive).IsReady = True Then
            If My.Computer.FileSystem.DirectoryExists(MyPlanPath) = True Then
                'バックアップを行う
                Try
                    ' AllDialogs shows the shell's copy progress and prompts. With ThrowException,
                    ' a user cancel raises OperationCanceledException, which is mapped to 2; other
                    ' copy errors are not caught here and reach the caller.
                    My.Computer.FileSystem.CopyDirectory(MyPlanPath, Me.TarFolder, UIOption.AllDialogs, UICancelOption.ThrowException)
                Catch ex As OperationCanceledException
                    Return 2
                End Try
                'ハードウェアの安全な取り外しを行うかどうか
                If Me.CheckBox1.Checked = True Then
                    '取り外し可能なドライブの時は「ハードウェアの安全な取り外し」ダイアログを開く
                    If My.Computer.FileSystem.GetDriveInfo(Drive).DriveType = DriveType.Removable Then
                        ' Runs only when the check box is ticked and the drive is removable, and
                        ' opens the Windows Safely Remove Hardware dialog.
                        Dim RetShell As Integer = Shell("rundll32.exe shell32.dll,Control_RunDLL hotplug.dll", AppWinStyle.MinimizedFocus)
                    End If

                End If
                ' A cancelled copy returns 2 above, so only a finished copy reaches this point.
                Return 0
            Else
                ' The data folder was present before a confirmed target folder was deleted.
                Return 1
            End If
        Else
            'バックアップ先ドライブが利用できない時
            Dim messageBoxStyle As Integer = MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel + _
                                             MsgBoxStyle.MsgBoxSetForeground
            Dim DialogResult As MsgBoxResult = MsgBox("バックアップ先ドライブが利用できる状態ではありません", (messageBoxStyle), Nothing)
            If DialogResult = MsgBoxResult.Retry Then
                ' ユーザーが「再試行」をクリックしたとき、上記のコードは再実行されます。 
                Me.TarFolder = OrgFolder
                Dim RetInt As Integer = BackupEngine()
                Return RetInt
            Else
                ' ユーザーが「キャンセル」をクリックしたとき。
                Return 2
            End If
        End If

    End Function
    ''' <summary>
    ''' Swaps the icon on hover; MouseLeave puts the first image back.
    ''' </summary>
    Private Sub OnePointButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles OnePointButton.MouseEnter
        OnePointButton.Image = My.Resources.OnePointIcon2
    End Sub

    Private Sub OnePointButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles OnePointButton.MouseLeave
        OnePointButton.Image = My.Resources.OnePointIcon1
    End Sub
    ''' <summary>
    ''' Called once from Load to attach the help balloon to OnePointButton.
    ''' </summary>
    Private Sub OnePointAdviceSetSub()
        'ツールチップの外観を設定する条件です
        Me.ToolTip2.IsBalloon = True     '背景はフキダシスタイル

        Me.ToolTip2.UseAnimation = True	                    'フェードイン効果をつける
        Me.ToolTip2.UseFading = True
        Me.ToolTip2.ToolTipIcon = ToolTipIcon.Info        '吹き出しのアイコンは「情報」のとき、「警告」にしたい場合は「ToolTipIcon.Warning」にする
        ' 30000 ms keeps the long help text on screen for 30 seconds.
        Me.ToolTip2.AutoPopDelay = 30000
        Me.ToolTip2.ToolTipTitle = "簡易バックアップ機能の説明"
        Dim tip As String = "①データ保全のため､徒然MyPlan.NXのデータを指定したフォルダにバックアップします。" & vbNewLine & _
                            "②世代管理など、徒然Diary.NXのような強力な機能は備えていません｡" & vbNewLine & _
                            "③データの性格上､標準のリストア機能は備えていません｡" & vbNewLine & _
                            "   リストアが必要な場合はエクスプローラなどを利用してルートフォルダに戻して下さい。" & vbNewLine & _
                            "④USBﾒﾓﾘ等の取り外し可能な外部媒体を取り外す際は「安全な取り外し」操作を" & vbNewLine & _
                            "行う必要があり､その理由は「ｷｬｯｼｭによる遅延書き込み」にあるといわれています｡" & vbNewLine & _
                            "　しかし実際のところ､WinXPやVistaでは､その操作なしで取り外しても基本的に問題は" & vbNewLine & _
                            "ありません｡その理由は､WinXPやvistaでは取り外し可能な外部媒体のﾃﾞﾌｫﾙﾄﾎﾟﾘｼｰが" & vbNewLine & _
                            "「ｸｲｯｸ削除のために最適化する」であり､これは｢書き込みｷｬｯｼｭを無効にし安全な取り" & vbNewLine & _
                            "外しを行わなくてもよい｣という意味であるためです｡" & vbNewLine & _
                            "　ｺﾝﾄﾛｰﾙﾊﾟﾈﾙのﾃﾞﾊﾞｲｽﾏﾈｰｼﾞｬ→ﾃﾞｨｽｸﾄﾞﾗｲﾌﾞ→USBなど外部媒体のﾌﾟﾛﾊﾟﾃｨ→ﾎﾘｼｰﾀﾌﾞを" & vbNewLine & _
                            "開いてみて下さい｡｢ｸｲｯｸ削除のために最適化する｣という設定であれば､取り外しても" & vbNewLine & _
                            "障害につながることはありません。" & vbNewLine & _
                            "　但し､外部媒体にｱｸｾｽ中の場合は例外であり､この場合は取り外しできません｡" & vbNewLine & _
                            "ｱｸｾｽ中か否かは外部媒体に搭載されているﾗﾝﾌﾟで確認するとよいでしょう｡"

        Me.ToolTip2.SetToolTip(OnePointButton, tip)
    End Sub

End Class
