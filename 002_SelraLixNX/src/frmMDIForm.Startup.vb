' Handles the main MDI form's startup, session-end detection and minimize behaviour. Load resets
' undo state, measures the DPI scale, prepares the tray icon and cell input, and reopens the saved
' view. Shown then closes the splash, checks holiday registration and starts the clock. Resize
' either hides the form into the tray or records the window state, and shows or closes the desktop
' calendar.
Imports System.Threading
Imports System.Drawing.Printing

Partial Friend Class frmMDIForm
    Inherits System.Windows.Forms.Form

#Region " System Shutdown  "
    ''' <summary>
    ''' &amp;H11 is the Windows message sent when the session is asked whether it may end.
    ''' </summary>
    Private Shared WM_QUERYENDSESSION As Integer = &H11
    Private Shared SystemShutdown As Boolean = False
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The flag is only recorded here; MyBase.WndProc still runs, so the default reply is kept.
        If m.Msg = WM_QUERYENDSESSION Then
            SystemShutdown = True
        End If
        MyBase.WndProc(m)
    End Sub
#End Region


    Private Sub MDIForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono lays out the MdiClient of an AutoSize MDI container at a small size of its own
        ' (100x70 or less), so that the views sit hidden in a corner: AutoSize is off there.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then Me.AutoSize = False
        'ステータスバーの背景色を設定
        Me.StatusStrip1.BackColor = Color.Transparent

        '変数の初期設定
        ssLabel1.Text = MyPlanPath
        ssLabel2.Text = ""                      '進捗メッセージのクリア
        kickUpdateSw = False                    '時刻監視はエラーになったら停止する
        fmPopupIdx = 0

        mnUndo.Enabled = False
        mnRedo.Enabled = False
        tsUndo.Enabled = False
        tsRedo.Enabled = False
        UndoCtr = 0
        UndoMaxCtr = 0

        Dim Grx As System.Drawing.Graphics
        Grx = Me.CreateGraphics()
        ' The scale is relative to 96 DPI: a 120 DPI screen gives 1.25.
        perDPIX = Grx.DpiX / 96
        perDPIY = Grx.DpiY / 96
        Grx.Dispose()

        '■ タスクトレイへの格納
        NotifyIconInitializeSub()

        '■ セルへの直接入力準備
        Call Mdセルへの直接入力.InputAreaReadySub(Md日時未定Schedule.TextBox2)

        If KinenbiFlag = True Then mnKinenbiToroku.Enabled = False

        '■ 起動時のビューを復元する
        CurrentView = GetSetting("SelraLix.NX", "Startup", "CurrentView", "0")
        ' The view saved under SelraLix.NX/Startup is reopened, or "0" when nothing is stored.
        ViewOpenSub(CurrentView)
    End Sub

    Private Sub MDIForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' This is set in Shown rather than Load, so it turns True only once the form is visible.
        LoadSw = True

        ' The Nothing check makes a repeat call harmless once the splash is released.
        If Not frmSplash Is Nothing Then
            frmSplash.Close()
            frmSplash.Dispose()
            frmSplash = Nothing
        End If

        '休業日の未登録があれば、登録を促す (指定年度の翌年3月まで)
        Call YasumiTorokuCheckSub()

        '■ 時計機能の起動
        kickTimeStartSub()

    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Select Case WindowState

            'ウィンドウが最小化されたとき
            Case FormWindowState.Minimized

                If taskTrayFlag = True Then
                    ' Mono raises Resize again while a minimized form is shown from the tray: it is
                    ' already there.
                    If NotifyIcon1.Visible Then Exit Sub
                    ' The form is hidden and the tray icon shown; the five-second balloon appears
                    ' only when taskTrayBaloon is False.
                    Me.Visible = False
                    NotifyIcon1.Visible = True
                    If taskTrayBaloon = False Then
                        '通知内容を設定する
                        NotifyIcon1.BalloonTipTitle = "徒然MyPlan.NXからのお知らせ"
                        NotifyIcon1.BalloonTipText = "ウィンドウサイズが最小化されました。" + vbCrLf &
                                                     "このアイコンをクリックすると元のサイズに戻ります。"
                        NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
                        '通知する
                        NotifyIcon1.ShowBalloonTip(5000)
                    End If

                Else
                    ' Without the tray, the minimized state is recorded instead.
                    WindowStateSave = WindowState
                End If

                Try
                    If DTCYesNo = True Then
                        frmDesktopCalendar.Show()
                    End If
                Catch ex As Exception
                End Try

            Case Else
                ' Each following step has its own Try, so a failing calendar close does not stop
                ' the foreground call.
                WindowStateSave = WindowState

                Try
                    frmDesktopCalendar.Close()
                Catch ex As Exception
                End Try

                Try
                    SetForegroundWindow(System.Diagnostics.Process.GetCurrentProcess.MainWindowHandle)
                Catch ex As Exception

                End Try

        End Select

    End Sub


End Class
