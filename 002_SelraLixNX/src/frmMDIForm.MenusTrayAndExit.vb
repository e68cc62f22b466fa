' Handles closing the main MDI window, restoring it from the notification-area icon, and the
' commands from its menus and toolbar. A close passes through MDIForm_FormClosing. That method
' stops the kick timer and may upload data to the network after Yes/No/Cancel prompts. It then
' calls TrailRunSub to prune old data, save it and delete the undo folder, may run a backup, and
' finally saves the window placement and the current view. Views are switched through ViewOpenSub,
' which saves the outgoing view's layout, closes it, records CurrentView, adjusts the menus
' through MenuEnabledSub and shows the chosen child form. CurrentView is shared state read by the
' Excel export, the holiday redraw and the save paths, so it must hold the right view number
' before those run.
Imports System.Xml
Imports System.Threading

Partial Friend Class frmMDIForm
    Inherits System.Windows.Forms.Form

#Region "画面が終了されるとき"
    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' 画面が終了されるときの処理を行ないます
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------
    Private Sub MDIForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' SystemShutdown is set outside this file. When it is set, the close is cancelled with a
        ' notice and the flag is cleared, so the user's next close request goes through the normal
        ' path below.
        If SystemShutdown Then
            SystemShutdown = False
            Dim msg As String = "起動中にシャットダウンまたはログオフが行なわれました。" & vbCrLf & vbCrLf
            msg += "【WindowsXPの場合】" & vbCrLf
            msg += "シャットダウンまたはログオフを取り消すのであれば、このまま「はい」ボタンを押して下さい。" & vbCrLf & vbCrLf
            msg += "【WindowsVista以降の場合】" & vbCrLf
            msg += "シャットダウンまたはログオフを取り消すのであれば、このまま数秒間待って下さい。" & vbCrLf
            msg += "Windowsからシャットダウンできないことを示す画面が表示された時点で、"
            msg += "その画面上の「キャンセル」ボタンを押し、続いてこの画面上の「はい」を押して下さい。"
            MsgBox(msg, vbExclamation, "徒然MyPlan.NX")
            ' Cancel keeps the form and its data open, and Exit Sub skips every save step, so
            ' nothing is written on this path.
            e.Cancel = True
            Exit Sub
        End If

        ' The kick timer is stopped before any prompt so Timer1_Tick cannot fire while the close
        ' is being decided. Every path below that cancels the close restarts it with
        ' kickTimeStartSub.
        kickTimeStopSub()

        If Module1.nwYesNo Then
            ' When DownloadDataSw is True this prompt is skipped and treated as Yes. The style
            ' flags OkCancel (1) Or AbortRetryIgnore (2) give 3, which is the Yes/No/Cancel button
            ' set, so the result is matched against vbYes, vbNo and vbCancel.
            Select Case If(Module1.DownloadDataSw, vbYes, _
                         MsgBox("現在のスケジュールの原データはネットワークからダウンロードしたものではありません。" & vbCrLf & vbCrLf _
                              & "このまま処理を継続するとネットワークに保存してあるスケジュールデータが上書きされます。" & vbCrLf _
                              & "それでもアップロードを行ないますか？" & vbCrLf & vbCrLf _
                              & "アップロード中は徒然MyPlan.NXを操作しないで下さい。", _
                              MsgBoxStyle.Question Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel Or _
                              MsgBoxStyle.MsgBoxSetForeground, "徒然MyPlan.NX"))
                ' Cancel aborts the close: the timer is restarted and no data is saved.
                Case vbCancel
                    kickTimeStartSub()
                    e.Cancel = True
                    Exit Sub

                Case vbYes
                    ' When nwUploadPauseSw is True this second confirmation is skipped and treated
                    ' as Yes. The same 1 Or 2 = 3 flag arithmetic gives Yes/No/Cancel buttons.
                    Select Case If(Module1.nwUploadPauseSw, vbYes, _
                                  MsgBox("終了時にデータを " & nwURI & " に保存するよう指定されています。実行しますか？" _
                                       & vbCrLf & vbCrLf _
                                       & "アップロード中は徒然MyPlan.NXを操作しないで下さい。", _
                                       MsgBoxStyle.Question Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel Or _
                                       MsgBoxStyle.MsgBoxSetForeground, "徒然MyPlan.NX"))
                        Case vbCancel
                            kickTimeStartSub()
                            e.Cancel = True
                            Exit Sub

                        Case vbYes
                            Me.Cursor = Cursors.WaitCursor
                            ' TrailRunSub runs before the upload dialog opens, and DoEvents lets
                            ' the wait cursor and pending repaints appear before the modal dialog
                            ' takes over.
                            Call TrailRunSub()
                            Application.DoEvents()

                            Dim frmUpload As New frmUpload()
                            frmUpload.ShowDialog()
                            ' When UploadResult is False the close is cancelled. TrailRunSub has
                            ' already run by then, so its deletions and saves stay in effect while
                            ' the form remains open.
                            If (Not (frmUpload.UploadResult)) Then

                                frmUpload.Dispose()
                                Application.DoEvents()
                                Me.Cursor = Cursors.Default
                                kickTimeStartSub()
                                e.Cancel = True
                                Exit Sub

                            End If

                            frmUpload.Dispose()
                            ' After a successful upload the status label is cleared and the cursor
                            ' reset before the rest of the close continues.
                            Me.ssLabel2.Text = ""
                            Application.DoEvents()
                            Me.Cursor = Cursors.Default

                        ' No skips the upload but still prunes and saves locally before closing.
                        Case vbNo
                            Call TrailRunSub()
                    End Select

                ' Declining the first prompt also saves locally, with no upload.
                Case vbNo
                    Call TrailRunSub()

            End Select

        Else
            ' When nwYesNo is False only the local save runs.
            Call TrailRunSub()

        End If

        '▽Ver2.0.4.0から追加。
        If Module1.BackupFlag Then
            ' The menus, the toolbar and every child form are disabled, and the control box is
            ' removed, so no command or second close can be issued while doBackup runs.
            MDIControlEnabledSub(False)

            Me.ControlBox = False
            Dim result = doBackup()
            ' A failed backup only shows a warning; the close still continues.
            If result = False Then
                MsgBox("バックアップを実行できませんでした", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "徒然MyPlan.NX")
            End If
        End If
        '△Ver2.0.4.0から追加。

        Me.ssLabel2.Text = "終了手続きを実行中です"
        ' DoEvents lets the status text repaint before the remaining synchronous save steps.
        Application.DoEvents()

        ' Runs while CurrentView still names the open view, because WindowSizeSaveSub reads the
        ' time view's splitter when CurrentView is 2.
        Call WindowSizeSaveSub()

        Call EmptyDataDeletSub()

        ' Records the view number (0 to 4) that was showing at close, in the same Startup section
        ' as the window bounds.
        SaveSetting("SelraLix.NX", "Startup", "CurrentView", CurrentView)

        ' Hiding the tray icon explicitly stops it from lingering in the notification area after
        ' the window closes.
        NotifyIcon1.Visible = False

    End Sub
    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' MDI子フォームの有効無効設定を行います
    ''' </summary>
    ''' <param name="TrueFalse">有効無効を示す値（True/False）</param>
    ''' <remarks></remarks>
    ''' 履歴
    ''' ***** Ver2.0.4.0からCloseボタンの無効処理はしない
    ''' --------------------------------------------------------------------------
    Private Sub MDIControlEnabledSub(ByVal TrueFalse As Boolean)

        ' Called with False during the closing backup; the caller handles the window control box
        ' separately.
        MenuStrip1.Enabled = TrueFalse
        ToolStrip1.Enabled = TrueFalse

        ' Children are typed as Object, so Enabled is set through late binding. Every open MDI
        ' child is covered, not only the active one.
        For Each child As Object In Me.MdiChildren
            child.enabled = TrueFalse
        Next

    End Sub
    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' 終了時の書庫保存などの処理を行ないます
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------
    Private Sub TrailRunSub()

        ' Month folders are pruned only when deleteFlag is set. Expired kick reservations are
        ' removed before the save calls that follow.
        If deleteFlag Then oldDataDeleteSub()
        'フォルダ，ファイルの削除を行う場合

        Call kickDataDeleteSub()
        'キック予約情報を保存します

        Call kickTimeXmlSaveSub()

        Call RegInfoXmlSaveSub()
        ' ''登録情報ファイルを保存します

        If IO.Directory.Exists(UndoFolder) Then
            ' The undo folder is deleted recursively with retries. Each failure waits 500 ms.
            ' After the tenth failure (ten attempts and five seconds of waiting in all) the loop
            ' ends with a message instead of throwing, so closing continues even if the folder
            ' remains.
            Dim loopSw As Boolean = False
            Dim errCount As Integer = 0

            Do
                Try
                    IO.Directory.Delete(UndoFolder, True)
                    loopSw = True
                Catch ex As Exception
                    Thread.Sleep(500)
                    errCount += 1
                    If errCount = 10 Then
                        loopSw = True
                        Dim msg As String = "アンドゥリドゥ処理用フォルダを削除できませんでした。" & vbCrLf
                        msg += UndoFolder & vbCrLf & vbCrLf
                        msg += "削除できなかったフォルダは次回の起動時に削除されます。" & vbCrLf & vbCrLf
                        msg += ex.Message
                        MsgBox(msg, vbQuestion Or vbCritical Or vbMsgBoxSetForeground, "徒然MyPlan.NX")
                    End If
                End Try
            Loop Until loopSw = True
        End If

    End Sub
#End Region

#Region "キック時刻到達後、時刻監視タイマーのイベント処理"
    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' キック時刻に達したかどうか判定します
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Passes the timer itself, so TimerTickSub receives the instance that raised the tick.
        Call TimerTickSub(Timer1)
    End Sub
#End Region

#Region "通知領域関連処理"
    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' 通知領域関連処理を初期化します
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------
    Private Sub NotifyIconInitializeSub()

        ' The tray icon copies the form's caption and icon, uses ContextMenuStrip4 as its
        ' right-click menu, and starts hidden.
        NotifyIcon1.Text = Me.Text
        NotifyIcon1.Icon = Me.Icon
        NotifyIcon1.ContextMenuStrip = ContextMenuStrip4
        NotifyIcon1.Visible = False

    End Sub
    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' 通知領域をシングル左クリックされて場合、通常画面に戻します
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------
    Private Sub NotifyIcon1_MouseUp(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseUp

        ' Only a left-button release restores the window; the right button is left to the icon's
        ' context menu.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Call NotifyReturnSub(0)
        End If

    End Sub
    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' 通知領域をクリックされて場合、通常画面に戻します
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------
    Private Sub cmNotifyReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmNotifyReturn.Click

        ' Argument 0 restores the state held in WindowStateSave.
        Call NotifyReturnSub(0)

    End Sub
    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' 最大画面表示をクリックされた場合、通知領域のアイコンを消し、画面を最大化します
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------
    Private Sub cmNotifyMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmNotifyMax.Click

        ' Argument 1 maximizes regardless of the saved state.
        Call NotifyReturnSub(1)

    End Sub
    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' 終了をクリックされた場合、終了を行ないます
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------
    Private Sub cmNotifyClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmNotifyClose.Click

        ' Closing from the tray menu goes through MDIForm_FormClosing like any other close.
        Me.Close()

    End Sub
    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' 画面を復元する処理を行います
    ''' </summary>
    ''' <param name="wSize">ウインドウのサイズ（0:通常, 1:最大）</param>
    ''' <remarks></remarks>
    ''' 履歴
    ''' ***** Ver2.0.4.0から変数frmMDIFormを削除
    ''' --------------------------------------------------------------------------
    Public Sub NotifyReturnSub(ByVal wSize As Integer)

        ' The form is made visible and the tray icon hidden together, so only one of the two is
        ' ever on screen.
        Me.Visible = True
        NotifyIcon1.Visible = False
        ' Any wSize other than 0 maximizes. For example, 0 restores WindowStateSave, while 1 or 2
        ' gives Maximized. IIf returns Object, which is converted back to FormWindowState on
        ' assignment.
        Me.WindowState = IIf(wSize = 0, Me.WindowStateSave, FormWindowState.Maximized)
        ' Mono raises no Resize on a restore, so the desktop calendar is closed here as well.
        frmDesktopCalendar.Close()

    End Sub
#End Region

#Region "ファイルメニュー項目選択"
    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' ファイルメニューのメニュー項目選択時の処理を行ないます
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------
    Private Sub mnFile_DropDownItemClicked(ByVal sender As Object, _
               ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnFile.DropDownItemClicked

        'e.ClickedItemは、クリックしたメニュー項目本体
        Select Case e.ClickedItem.Name

            ' The print dialog is created for each use and disposed once ShowDialog returns, so
            ' every print starts from a fresh form.
            Case "mnPrint"
                '●印刷
                ' Mono leaves the menu drawn over the dialog that its item opens, so it is hidden first.
                mnFile.HideDropDown()
                Dim frmPrint As New frmPrint
                frmPrint.ShowDialog()
                frmPrint.Dispose()

            ' The item hides the drop-down and then closes the window, sending control through
            ' MDIForm_FormClosing.
            Case "mnExit"
                '●終了
                mnFile.HideDropDown()
                Me.Close()

        End Select

    End Sub
#End Region

#Region "選択メニュー項目選択"
    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' 選択メニューのメニュー項目選択時の処理を行ないます
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------
    Private Sub mnSelect_DropDownItemClicked(ByVal sender As Object, _
               ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnSelect.DropDownItemClicked

        ' View items map to the numbers 0 to 4 passed to ViewOpenSub. The same numbering is used
        ' by CurrentView, MenuEnabledSub and the Excel export.
        Select Case e.ClickedItem.Name

            Case "mnCalendarView"
                '●カレンダービュー
                Call ViewOpenSub(0)

            Case "mnNoteView"
                '●ノートビュー
                Call ViewOpenSub(1)

            Case "mnTimeView"
                '●タイムビュー
                Call ViewOpenSub(2)

            Case "mnListView"
                '●リストビュー
                Call ViewOpenSub(3)

            Case "mn2DaysView"
                '●2Daysビュー
                Call ViewOpenSub(4)

            ' Undo and redo are dispatched here and also from the toolbar's tsUndo and tsRedo, so
            ' both entry points share the same routines.
            Case "mnUndo"
                '●元に戻す
                doUndoSub()

            Case "mnRedo"
                '●やり直し
                doRedoSub()

        End Select

    End Sub
#End Region

#Region "拡張メニュー項目選択"
    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' 拡張メニューのメニュー項目選択時の処理を行ないます
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------
    Private Sub mnHojyo_DropDownItemClicked(ByVal sender As Object, _
               ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnHojyo.DropDownItemClicked

        ' The drop-down's owner is the top-level menu item, and its top-left corner is converted
        ' to screen coordinates for placing dialogs. For example, with that item at client point
        ' (40, 0) and the client origin at screen point (100, 200), point is (140, 200) and the
        ' dialog is asked to open at (140, 260).
        Dim point = Me.PointToScreen(New Point(e.ClickedItem.OwnerItem.Bounds.X, e.ClickedItem.OwnerItem.Bounds.Y))
        ' Mono leaves the menu drawn over the dialog that its item opens, so it is hidden first.
        mnHojyo.HideDropDown()

        Select Case e.ClickedItem.Name

            ' Each dialog below is created new, placed 60 pixels below point through LocationXLink
            ' and LocationYLink, shown modally, then disposed.
            Case "mnCopyToUSB"
                Dim frmCopyToUSB As New frmCopyToUSB

                frmCopyToUSB.LocationXLink = point.X
                frmCopyToUSB.LocationYLink = point.Y + 60
                frmCopyToUSB.ShowDialog()
                frmCopyToUSB.Dispose()
                'USBにコピーダイアログ

            Case "mnCopyFromUSB"
                Dim frmCopyFromUSB As New frmCopyFromUSB()

                frmCopyFromUSB.LocationXLink = point.X
                frmCopyFromUSB.LocationYLink = point.Y + 60
                frmCopyFromUSB.ShowDialog()
                frmCopyFromUSB.Dispose()
                'USBからコピーダイアログ

            Case "mnKickTimeViewer"
                Dim frmKickTime As New frmKickTime

                frmKickTime.LocationXLink = point.X
                frmKickTime.LocationYLink = point.Y + 60
                frmKickTime.ShowDialog()
                frmKickTime.Dispose()

            Case "mnBackup"
                Dim frmBackup As New frmBackup()

                frmBackup.LocationXLink = point.X
                frmBackup.LocationYLink = point.Y + 60
                frmBackup.ShowDialog()
                frmBackup.Dispose()
                'portable

            Case "mnExport"
                Dim frmExport As New frmExport()

                frmExport.LocationXLink = point.X
                frmExport.LocationYLink = point.Y + 60
                frmExport.ShowDialog()
                frmExport.Dispose()

            ' Export depends on the current view, and the calendar (0) and time (2) views share
            ' doExcelSub1. MenuEnabledSub disables the Excel items while view 2 is active, so that
            ' branch is normally not reached from the menu. A value outside 0 to 4 exports
            ' nothing.
            Case "mnExcel"
                Select CurrentView
                    Case 0
                        'カレンダービュー
                        doExcelSub1()

                    Case 1
                        'ノートビュー
                        doExcelSub2()

                    Case 2
                        '▼タイムビュー
                        doExcelSub1()
                    '▲タイムビュー

                    Case 3
                        'リストビュー
                        doExcelSub4()

                    Case 4
                        '2Daysビュー
                        doExcelSub5()

                End Select

            Case "mnKinenbiToroku"
                '記念日登録ダイアログを起動します

                '▽Ver2.1.16.1から追加
                ' ダイアログを表示する前にメニューを閉じます
                CType(sender, ToolStripMenuItem).HideDropDown()
                ' DoEvents lets the closed drop-down repaint away before the modal dialog opens.
                Application.DoEvents()

                ' The anniversary dialog receives the XML file path and the base colour before it
                ' is shown. Afterwards it is disposed and the variable cleared.
                Dim form = New DalmeVo.NX.frmMain()
                form.KinenbiXMLPath = kinenbiXmlFile
                form.BgColor = BaseColor
                form.ShowDialog()
                form.Dispose()
                form = Nothing

            Case "mnHoliday"
                '休日登録ダイアログを起動します
                Dim frmHolidayMain As New frmHolidayMain

                ' Once the holiday dialog closes, only the view matching CurrentView is redrawn,
                ' so new holidays appear without switching views.
                frmHolidayMain.ShowDialog()
                frmHolidayMain.Dispose()

                Select Case CurrentView
                    Case 0
                        'カレンダーを作成します
                        frmCalendar.TogetuCalendarDispSub()
                        ' The calendar view also redraws its small calendars from Yokugetu1 and
                        ' Yokugetu2.
                        Call SmallCalendarDispSub(Yokugetu1, Yokugetu2)

                    Case 1
                        'ノートビューの場合
                        'ノートカレンダーを再描画します
                        Call frmNoteView.reDisp14Sub()

                    Case 2
                        'タイムビューの場合
                        'タイムカレンダーを再描画します
                        Call frmTimeView.disp7Sub2(1)

                    Case 3
                        'リストビューの場合
                        'リストを再描画します
                        Call frmListView.reDispListSub()

                    Case 4
                        '2Daysビューの場合
                        '2Daysビューを再描画します
                        Call frm2Days.reDisp2DaysSub()
                End Select

            ' Item names without a case of their own are ignored.
            Case Else
                '何もしない

        End Select

    End Sub
#End Region

#Region "ツールメニュー項目選択"
    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' ツールメニューのメニュー項目選択時の処理を行ないます
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------
    Private Sub mnTool_DropDownItemClicked(ByVal sender As Object, _
               ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnTool.DropDownItemClicked

        ' Uses the same placement rule as the extension menu: 60 pixels below the owner item's
        ' screen position.
        Dim point = Me.PointToScreen(New Point(e.ClickedItem.OwnerItem.Bounds.X, e.ClickedItem.OwnerItem.Bounds.Y))
        ' Mono leaves the menu drawn over the dialog that its item opens, so it is hidden first.
        mnTool.HideDropDown()

        Select Case e.ClickedItem.Name

            ' mnTool1 is the only item handled here; any other name does nothing.
            Case "mnTool1"
                '環境設定ダイアログを起動します
                Dim frmConfiguration As New frmConfiguration

                frmConfiguration.LocationXLink = point.X
                frmConfiguration.LocationYLink = point.Y + 60
                frmConfiguration.ShowDialog()
                frmConfiguration.Dispose()

        End Select

    End Sub
#End Region

#Region "ヘルプメニュー項目選択"
    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' ヘルプメニューのメニュー項目選択時の処理を行ないます
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------
    Private Sub mnHelp_DropDownItemClicked(ByVal sender As Object, _
               ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnHelp.DropDownItemClicked

        ' point is used only by the two About dialogs.
        Dim point = Me.PointToScreen(New Point(e.ClickedItem.OwnerItem.Bounds.X, e.ClickedItem.OwnerItem.Bounds.Y))
        ' Mono leaves the menu drawn over the dialog that its item opens, so it is hidden first.
        mnHelp.HideDropDown()

        Select Case e.ClickedItem.Name

            ' HelpSub opens the help page; a failure shows a message instead of throwing.
            Case "mnOperation"
                '●操作説明
                Call HelpSub()

            Case "mnShiharai"
                '著作権／支払い
                frmAbout1.LocationXLink = point.X
                frmAbout1.LocationYLink = point.Y + 60
                frmAbout1.ShowDialog()

            Case "mnVersion"
                '徒然MyPlan.NXについて
                frmAbout2.LocationXLink = point.X
                frmAbout2.LocationYLink = point.Y + 60
                frmAbout2.ShowDialog()

        End Select

    End Sub
#End Region

#Region "ツールストリップメニュー項目選択"
    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' ツールストリップメニューのメニュー選択時の処理を行ないます
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------
    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, _
               ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

        ' Toolbar buttons have no owner menu item, so the clicked button's own bounds are used.
        ' Dialogs still open 60 pixels below that point.
        Dim point = Me.PointToScreen(New Point(e.ClickedItem.Bounds.X, e.ClickedItem.Bounds.Y))

        Select Case e.ClickedItem.Name

            ' Like mnExit, this closes through MDIForm_FormClosing.
            Case "tsExit"
                '●終了（メニュー：ファイル）
                Me.Close()

            ' Toolbar view buttons use the same 0 to 4 numbering as the select menu.
            Case "tsCalendarView"
                Call ViewOpenSub(0)

            Case "tsNoteView"
                Call ViewOpenSub(1)

            Case "tsTimeView"
                Call ViewOpenSub(2)

            Case "tsListView"
                Call ViewOpenSub(3)

            Case "ts2DaysView"
                Call ViewOpenSub(4)

            Case "tsKickTimeViewer"
                'キック予約時刻ダイアログ
                Dim frmKickTime As New frmKickTime()

                frmKickTime.LocationXLink = point.X
                frmKickTime.LocationYLink = point.Y + 60
                frmKickTime.ShowDialog()
                frmKickTime.Dispose()

            Case "tsCopyToUSB"
                Dim frmCopyToUSB As New frmCopyToUSB()

                frmCopyToUSB.LocationXLink = point.X
                frmCopyToUSB.LocationYLink = point.Y + 60
                frmCopyToUSB.ShowDialog()
                frmCopyToUSB.Dispose()
                'USBにコピーダイアログ

            Case "tsCopyFromUSB"
                Dim frmCopyFromUSB As New frmCopyFromUSB()

                frmCopyFromUSB.LocationXLink = point.X
                frmCopyFromUSB.LocationYLink = point.Y + 60
                frmCopyFromUSB.ShowDialog()
                frmCopyFromUSB.Dispose()
                'USBからコピーダイアログ


            Case "tsPrint"
                Dim frmPrint As New frmPrint()

                frmPrint.ShowDialog()
                frmPrint.Dispose()

            ' Uses the same per-view export as mnExcel. MenuEnabledSub also disables tsExcel in
            ' view 2.
            Case "tsExcel"
                Select CurrentView
                    Case 0
                        'カレンダービュー
                        doExcelSub1()

                    Case 1
                        'ノートビュー
                        doExcelSub2()

                    Case 2
                        '▼タイムビュー
                        doExcelSub1()
                    '▲タイムビュー

                    Case 3
                        'リストビュー
                        doExcelSub4()

                    Case 4
                        '2Daysビュー
                        doExcelSub5()

                End Select

            Case "tsBackup"
                'portable
                Dim frmBackup As New frmBackup()

                frmBackup.LocationXLink = point.X
                frmBackup.LocationYLink = point.Y + 60
                frmBackup.ShowDialog()
                frmBackup.Dispose()

            Case "tsUndo"
                doUndoSub()

            Case "tsRedo"
                doRedoSub()

            Case "tsTool1"
                '環境設定ダイアログを起動します
                Dim frmConfiguration As New frmConfiguration()

                frmConfiguration.LocationXLink = point.X
                frmConfiguration.LocationYLink = point.Y + 60
                frmConfiguration.ShowDialog()
                frmConfiguration.Dispose()

            Case "tsOperation"
                '●操作説明
                Call HelpSub()

        End Select

    End Sub
#End Region

#Region "ビューを開いた場合"
    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' ビューを開き、表示操作を行います
    ''' </summary>
    ''' <param name="view">ビュー番号（ 0:カレンダービュー, 1:ノートビュー, 2:タイムビュー, 3:リストビュー, 4:2Daysビュー）</param>
    ''' <remarks></remarks>
    ''' 履歴
    ''' ***** Ver2.0.4.0からCurrentViewの設定追加
    ''' --------------------------------------------------------------------------
    Public Sub ViewOpenSub(ByVal view As Integer)

        ' The outgoing child's window size, splitter and empty entries are handled while
        ' CurrentView still names it. WindowSizeSaveSub reads frmTimeView's splitter when that
        ' value is 2, so changing CurrentView first would save the wrong state.
        If Me.ActiveMdiChild IsNot Nothing Then
            '子フォームが有る場合
            Call WindowSizeSaveSub()

            Call EmptyDataDeletSub()

            Me.ActiveMdiChild.Close()
            '子フォームを閉じる
            ' Mono ignores Close while a modal dialog is open (環境設定's 適用), so the view is disposed.
            If Me.ActiveMdiChild IsNot Nothing Then Me.ActiveMdiChild.Dispose()
        End If

        ' Set only after the old child is gone, because MenuEnabledSub and the Select below both
        ' read it.
        CurrentView = view
        'カレントビュー(0:カレンダービュー, 1:ノートビュー, 2:タイムビュー, 3:リストビュー,4:2Daysビュー) 

        'メニューとボタンの有効を設定します
        Call MenuEnabledSub(CurrentView)

        ' Bounds come from the settings written by WindowSizeSaveSub. When none were ever saved
        ' they default to 0, 0 and the current size. The stored strings are converted to Integer
        ' on assignment.
        Me.Top = GetSetting("SelraLix.NX", "Startup", "MDITop", 0)
        Me.Left = GetSetting("SelraLix.NX", "Startup", "MDILeft", 0)
        Me.Width = GetSetting("SelraLix.NX", "Startup", "MDIWidth", Me.Width)
        Me.Height = GetSetting("SelraLix.NX", "Startup", "MDIHeight", Me.Height)

        '選択されたビューを開きます
        Select Case CurrentView
            ' Each case shows the shared default instance of its view as an MDI child. A number
            ' outside 0 to 4 opens nothing and leaves the title unchanged.
            Case 0
                '●カレンダービュー
                Me.Text = "徒然MyPlan.NX／カレンダービュー"
                frmCalendar.MdiParent = Me
                frmCalendar.Show()

            Case 1
                '●ノートビュー
                Me.Text = "徒然MyPlan.NX／ノートビュー"
                frmNoteView.MdiParent = Me
                frmNoteView.Show()

            Case 2
                '●タイムビュー
                Me.Text = "徒然MyPlan.NX／タイムビュー"
                frmTimeView.MdiParent = Me
                frmTimeView.Show()

            Case 3
                '●リストビュー
                Me.Text = "徒然MyPlan.NX／リストビュー"
                frmListView.MdiParent = Me
                frmListView.Show()

            Case 4
                '●2Daysビュー
                Me.Text = "徒然MyPlan.NX／2Daysビュー"
                frm2Days.MdiParent = Me
                frm2Days.Show()

        End Select

        Me.StatusStrip1.BackColor = BaseMiddleColor2
        'ステータスバー背景色

    End Sub
#End Region

#Region "ウインドウサイズの保存"
    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' ウインドウサイズを保存する処理を行ないます
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------
    Private Sub WindowSizeSaveSub()

        ' Bounds are saved only in the Normal state, so closing while maximized or minimized keeps
        ' the last normal-size bounds instead of overwriting them.
        If Me.WindowState = FormWindowState.Normal Then
            SaveSetting("SelraLix.NX", "Startup", "MDITop", Me.Top)
            SaveSetting("SelraLix.NX", "Startup", "MDILeft", Me.Left)
            SaveSetting("SelraLix.NX", "Startup", "MDIWidth", Me.Width)
            SaveSetting("SelraLix.NX", "Startup", "MDIHeight", Me.Height)
        End If


        ' Only the time view (2) has a splitter position to keep.
        Select Case CurrentView
            Case 2
                'タイムビュー分割位置設定
                SaveSetting("SelraLix.NX", "Startup", "TimeSplitter2", frmTimeView.SplitContainer2.SplitterDistance)

        End Select

    End Sub
#End Region

#Region "操作説明参照"
    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' 操作説明ファイルを起動します
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------
    Private Sub HelpSub()

        ' Exit Try on the Unix branch skips the backslash-separated path below, which only fits
        ' Windows. An exception from either launch ends in the same message.
        Try
            ' The help page opens with its default handler. A missing file and a missing handler
            ' both end in the same message (on Unix xdg-open tells of a missing file itself).
            ' Mono's Process.Start does not hand a document to the desktop: on Unix xdg-open opens it.
            If Environment.OSVersion.Platform = PlatformID.Unix Then System.Diagnostics.Process.Start("xdg-open", """" & IO.Path.Combine(Application.StartupPath, "Html", "Help.htm") & """") : Exit Try
            System.Diagnostics.Process.Start(Application.StartupPath & "\Html\Help.htm")
        Catch ex As Exception
            MsgBox("操作説明のファイルが存在しません", vbCritical Or vbMsgBoxSetForeground)
        End Try

    End Sub
#End Region

#Region "Menu・Toolbar・メニュー選択解除"
    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' メニューとボタンの有効を設定します
    ''' </summary>
    ''' <param name="view">ビュー番号（ 0:カレンダービュー, 1:ノートビュー, 2:タイムビュー, 3:リストビュー, 4:2Daysビュー）</param>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------
    Private Sub MenuEnabledSub(ByVal view As Integer)

        ' Every view item in both the menu and the toolbar is enabled first. Then the current
        ' view's item is disabled so the open view cannot be reopened. A number outside 0 to 4
        ' leaves all view items enabled and the Excel items unchanged.
        Me.mnCalendarView.Enabled = True
        Me.mnNoteView.Enabled = True
        Me.mnTimeView.Enabled = True
        Me.mnListView.Enabled = True
        Me.mn2DaysView.Enabled = True

        Me.tsCalendarView.Enabled = True
        Me.tsNoteView.Enabled = True
        Me.tsTimeView.Enabled = True
        Me.tsListView.Enabled = True
        Me.ts2DaysView.Enabled = True

        Select Case view
            Case 0
                '●カレンダービュー
                Me.mnCalendarView.Enabled = False
                Me.tsCalendarView.Enabled = False
                'Excel出力選択可
                Me.mnExcel.Enabled = True
                Me.tsExcel.Enabled = True

            Case 1
                '●ノートビュー
                Me.mnNoteView.Enabled = False
                Me.tsNoteView.Enabled = False
                Me.mnExcel.Enabled = True
                Me.tsExcel.Enabled = True

            Case 2
                '●タイムビュー
                Me.mnTimeView.Enabled = False
                Me.tsTimeView.Enabled = False
                'Excel出力選択不可
                Me.mnExcel.Enabled = False
                Me.tsExcel.Enabled = False

            Case 3
                '●リストビュー
                Me.mnListView.Enabled = False
                Me.tsListView.Enabled = False
                'Excel出力選択可
                Me.mnExcel.Enabled = True
                Me.tsExcel.Enabled = True

            Case 4
                '●2Daysビュー
                Me.mn2DaysView.Enabled = False
                Me.ts2DaysView.Enabled = False
                Me.mnExcel.Enabled = True
                Me.tsExcel.Enabled = True
        End Select

    End Sub
#End Region

#Region "休日登録が完了しているかどうか調べます"
    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' XMLファイル：「バックアップディレクトリ\休日.myp.xml」に休日が
    ''' 登録されているかどうか調べ、登録されていない場合、操作者に
    ''' 際登録を促す等の処理を行ないます
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------
    Private Sub YasumiTorokuCheckSub()

        'まだ休日が登録されているかどうか調べます
        If Not HolidayFlag Then

            '休日XMLドキュメントから「当年の休日」を調べます
            Dim xmlYear As XmlElement = xmlHoDoc.SelectSingleNode("//休日[starts-with(@date,'" & Today.ToString("yyyy") & "')]")

            'date（日付）属性の先頭に「現在の年」の文字列が存在すれば、１年以上休日が
            '登録されていることになります
            If xmlYear Is Nothing Then

                ' The XPath matches any 休日 element whose date attribute begins with the current
                ' four-digit year. When none matches, the user is asked to register that year's
                ' holidays. When HolidayFlag is True the whole check is skipped.
                Dim msg As String = ""
                msg += Today.Year & "年の休日が未登録のようです。" & vbCrLf
                msg += "メインメニューの「休日登録」から休日を登録して下さい。" & vbCrLf & vbCrLf
                msg += "※休日の登録が不要な場合は、環境設定ダイアログの基本設定ページの「休日は登録しないで運用する」にチェックして下さい。"
                MsgBox(msg, MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground)

            End If
        End If

    End Sub
#End Region

#Region "保存期間を越詰めた過去のデータを削除する"
    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' 保存期間を越詰めた過去のデータを削除します
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------
    Private Sub oldDataDeleteSub()

        ' deleteTukiSu months are subtracted from today, and the result is formatted as a
        ' six-digit year and month. A value of zero makes the current month the cutoff.
        Dim deleteDate As String = Today.AddMonths(-deleteTukiSu).ToString("yyyyMM")
        'データ削除基準年月設定

        '存在する月のフォルダがある場合
        If IO.Directory.Exists(MyPlanPath) Then

            ' Each subfolder of MyPlanPath whose name is numeric and compares below the cutoff is
            ' deleted recursively. The comparison is between strings, so six-digit names order the
            ' same as their numeric values. IsNumeric keeps folders with non-numeric names out.
            For Each dirSourcePath As String In IO.Directory.GetDirectories(MyPlanPath)
                'DirectoryInfoにおいて、存在するファイルを特定

                If IsNumeric(IO.Path.GetFileName(dirSourcePath)) AndAlso IO.Path.GetFileName(dirSourcePath) < deleteDate Then
                    'データ検札確認を満たす数値ならば削除処理
                    IO.Directory.Delete(dirSourcePath, True)
                End If

            Next
        End If

    End Sub
#End Region

#Region "キック時刻を過ぎた予約を削除する"
    ''' --------------------------------------------------------------------------
    ''' <summary>
    ''' キック時刻を過ぎた予約を削除します
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------
    Private Sub kickDataDeleteSub()

        ' Matching nodes are collected first and removed in a second loop, because removing
        ' children from xmlKtRoot while its ChildNodes are being enumerated would disturb the
        ' enumeration.
        Dim DeleteIndex As Integer = 0
        'ノード番号

        Dim xkDelete(0) As System.Xml.XmlElement
        Dim xn As System.Xml.XmlElement
        Dim i As Integer

        ' A reservation is removed when its processed time is non-empty or its scheduled time is
        ' earlier than Now. Because of OrElse, CDate runs only for unprocessed entries. Text that
        ' CDate cannot parse raises an exception out to the caller.
        For Each xn In xmlKtRoot.ChildNodes
            '要素を連続して列挙します
            If xn("通知処理日時").InnerText <> "" OrElse _
                CDate(xn("通知予定日時").InnerText) < Now Then
                '削除対象のノードを配列に追加する

                ReDim Preserve xkDelete(DeleteIndex)

                ' The array starts with one slot, and on each match ReDim Preserve grows it to
                ' DeleteIndex + 1 while keeping the earlier entries.
                xkDelete(DeleteIndex) = xn
                DeleteIndex += 1
            End If
        Next

        ' With no match, DeleteIndex stays 0 and the loop runs from 0 to -1, so nothing is removed
        ' and kickUpdateSw keeps its value. Any removal sets it to True.
        For i = 0 To DeleteIndex - 1
            xmlKtRoot.RemoveChild(xkDelete(i))
            kickUpdateSw = True
        Next

    End Sub
#End Region

End Class
