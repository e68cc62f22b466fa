Imports System.Xml
Imports System.Net.Mail

Module Md時刻監視

    ''' <summary>
    ''' kickRunSw1 is True while TimerTickSub walks the notification list, and kickTimeMailSending
    ''' checks it to refuse registrations during that time. kickRunSw2, when True, makes
    ''' TimerTickSub postpone its work by two seconds. kickTimeStartSub clears both flags.
    ''' </summary>
    Public kickRunSw1, kickRunSw2 As Boolean
    ''' <summary>
    ''' A value of 1 turns time monitoring on in kickTimeStartSub; any other value stops it.
    ''' </summary>
    Public kickTimeSW As Integer
    ''' <summary>
    ''' Chooses how a due notification is delivered in TimerTickSub: 0 opens a popup form, 1 sends
    ''' mail to both kickMailAddr1 and kickMailAddr2.
    ''' </summary>
    Public kickTimeType As Integer
    Public kickMailAddr1 As String
    Public kickMailAddr2 As String
    Public kickPopupSW As Integer
    ''' <summary>
    ''' Set whenever the notification list is changed, and checked by kickTimeXmlSaveSub so the file
    ''' is written only after a change.
    ''' </summary>
    Public kickUpdateSw As Boolean

    ''' <summary>
    ''' Declared WithEvents so event handlers can attach to them with Handles; kickContextMenuSub
    ''' creates them, and their texts match the cases in kickTimeCompEngine.
    ''' </summary>
    Public WithEvents csKick00 As ToolStripMenuItem
    Public WithEvents csKick01 As ToolStripMenuItem
    Public WithEvents csKick02 As ToolStripMenuItem
    Public WithEvents csKick03 As ToolStripMenuItem
    Public WithEvents csKick04 As ToolStripMenuItem
    Public WithEvents csKick05 As ToolStripMenuItem
    Public WithEvents csKick06 As ToolStripMenuItem
    Public WithEvents csKick07 As ToolStripMenuItem
    Public WithEvents csKick08 As ToolStripMenuItem
    Public WithEvents csKick09 As ToolStripMenuItem

    ''' <summary>
    ''' Returns True, after showing a warning, while TimerTickSub is processing (kickRunSw1), so the
    ''' caller can abandon the registration and let the user try again.
    ''' </summary>
    Public Function kickTimeMailSending() As Boolean

        kickTimeMailSending = False
        If kickRunSw1 = True Then
            MsgBox("通知を送信中のため登録できませんでした。もう一度操作して下さい。", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "徒然MyPlan.NX")
            Return True
        End If
    End Function


    '*************************  徒然MyPlan２（Ver2.03)  ****************************
    '   機能 ：   予定（手帳）通知時刻の設定変更時に処理する
    Public Sub kickTimeStartSub()

        ' Ticks every 30 seconds until the first TimerTickSub sets a minute-aligned interval. The
        ' status line is refreshed at once so the next notification shows without waiting for a
        ' tick.
        If kickTimeSW = 1 Then
            frmMDIForm.Timer1.Interval = 30000
            frmMDIForm.Timer1.Enabled = True
            Call KickTimeMsgSub()

            frmMDIForm.mnKickTimeViewer.Enabled = True
            frmMDIForm.tsKickTimeViewer.Enabled = True
        Else
            Call kickTimeStopSub()
        End If
        ' Both run flags are cleared after any change of settings, so a stale busy state cannot
        ' block registration or delay ticks.
        kickRunSw1 = False
        kickRunSw2 = False

    End Sub

    '*************************  徒然MyPlan２（Ver2.03)  ****************************
    '   機能 ：   予定（手帳）通知時刻の設定変更時に処理する
    Public Sub kickTimeStopSub()

        ' Stops the timer, clears the status text and disables the viewer menu and toolbar
        ' entries.
        frmMDIForm.Timer1.Enabled = False
        frmMDIForm.ssLabel2.Text = ""

        frmMDIForm.mnKickTimeViewer.Enabled = False
        frmMDIForm.tsKickTimeViewer.Enabled = False

    End Sub

    ''' <summary>
    ''' Shows the earliest future notification in the status bar. It scans every node and keeps the
    ''' smallest 通知予定日時 later than Now, along with its title; on a tie the first node wins.
    ''' </summary>
    Private Sub KickTimeMsgSub()

        Dim kickDate, kickTimew As String
        Try
            ' The sentinel stands for "nothing found yet". Any future notification earlier than it
            ' replaces it, so if it is still there after the loop, no notification is pending.
            kickDate = "2099/01/01"
            Dim xNode As XmlElement
            Dim toroku, Timew, titlew As String
            kickTimew = ""
            For Each xNode In xmlKtRoot.ChildNodes
                toroku = xNode.Item("通知予定日時").InnerText       '//通知予定日時 取得
                Timew = xNode.Item("予定時刻").InnerText           '//予定時刻　取得
                titlew = xNode.Item("予定内容").InnerText          '//予定内容 取得

                ' Entries whose time has already passed are ignored, so only upcoming
                ' notifications are candidates.
                If CDate(toroku) > Now Then
                    If CDate(kickDate) > CDate(toroku) Then
                        kickDate = toroku
                        kickTimew = titlew
                    End If
                End If
            Next

            ' If any step throws, for example on date text that CDate cannot parse, the catch
            ' below leaves the label as it was.
            If kickDate <> "2099/01/01" Then
                frmMDIForm.ssLabel2.Text = "通知時刻監視中です。" & CDate(kickDate).ToString("yyyy/MM/dd HH:mm") & "  " & kickTimew
            Else
                frmMDIForm.ssLabel2.Text = ""
            End If
        Catch ex As Exception
        End Try
    End Sub

    '*************************  徒然MyPlan２（Ver2.03)  ****************************
    '   機能 ：   予定通知予定日時の登録
    Public Sub kickTimeXmlDataWriteSub(ymdw As Date)

        Try

            ' Replaces all notifications for one day. It removes the existing 日付 nodes for that
            ' date, then adds one node per row of the parallel tables sTitleTbl, sTimeTbl and
            ' sKickDataTbl that has a timing set.
            Dim xNodeListA As XmlNodeList
            Dim ii As Integer
            ' The attribute is matched in the same "yyyy/M/d" format that
            ' kickTimeXmlWriteEngineSub writes, so both must be changed together.
            xNodeListA = xmlKtDoc.SelectNodes("//日付[@date='" & ymdw.ToString("yyyy/M/d") & "']")

            ' The matches are copied to a list first so that removing nodes cannot disturb the
            ' enumeration. Each matched node must be a direct child of xmlKtRoot, which is where
            ' the write engine appends them.
            For Each xmlKtNode In xNodeListA.Cast(Of XmlNode)().ToList()
                xmlKtRoot.RemoveChild(xmlKtNode)       '//通知データの削除
                kickUpdateSw = True
            Next

            ' An empty first title means the day has no entries, so only the deletion takes
            ' effect.
            If sTitleTbl(0) <> "" Then
                For ii = 0 To sTitleTbl.GetUpperBound(0)
                    If sKickDataTbl(ii) <> "" Then
                        Dim ymdw2 As Date = ymdw
                        ' Example: with the time "10:00" and the timing "15分前", the computed
                        ' notification time is 09:45 on the same day.
                        Dim kickTime As String = kickTimeCompEngine(ymdw, sTimeTbl(ii), sKickDataTbl(ii))
                        kickTimeXmlWriteEngineSub(ymdw2, kickTime, sTimeTbl(ii), sTitleTbl(ii), sKickDataTbl(ii))
                        kickUpdateSw = True
                    End If
                Next ii
            End If

            ' The status bar is refreshed because the earliest pending notification may have
            ' changed.
            Call KickTimeMsgSub()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Appends one 日付 element, with a date attribute and five child elements, to xmlKtRoot through
    ''' the shared xmlKtNode variable. TimerTickSub reads these children by name, so the element
    ''' names must stay in step with it.
    ''' </summary>
    Public Sub kickTimeXmlWriteEngineSub(hizuke As Date, kickTime As String, time As String, title As String, kickData As String)

        'ノードの作成
        xmlKtNode = xmlKtDoc.CreateElement("日付")
        '属性の作成
        Dim attr As XmlAttribute = xmlKtDoc.CreateAttribute("date")
        attr.Value = hizuke.ToString("yyyy/M/d")

        '属性の付加
        xmlKtNode.Attributes.Append(attr)
        '要素の作成
        Dim elem As XmlNode = xmlKtDoc.CreateElement("通知予定日時")
        'テキストの作成
        Dim txt As XmlNode = xmlKtDoc.CreateTextNode(kickTime)
        '要素にテキストを追加
        elem.AppendChild(txt)
        '要素に付加
        xmlKtNode.AppendChild(elem)

        '要素の作成
        elem = xmlKtDoc.CreateElement("予定時刻")
        txt = xmlKtDoc.CreateTextNode(time)
        '要素にテキストを追加
        elem.AppendChild(txt)
        '要素に付加
        xmlKtNode.AppendChild(elem)

        '要素の作成
        elem = xmlKtDoc.CreateElement("予定内容")
        txt = xmlKtDoc.CreateTextNode(title)
        '要素にテキストを追加
        elem.AppendChild(txt)
        '要素に付加
        xmlKtNode.AppendChild(elem)

        '要素の作成
        elem = xmlKtDoc.CreateElement("通知タイミング")
        txt = xmlKtDoc.CreateTextNode(kickData)
        '要素にテキストを追加
        elem.AppendChild(txt)
        '要素に付加
        xmlKtNode.AppendChild(elem)

        '要素の作成
        elem = xmlKtDoc.CreateElement("通知処理日時")
        ' Left empty here; TimerTickSub fills it with the time the notification was handled.
        txt = xmlKtDoc.CreateTextNode("")
        '要素にテキストを追加
        elem.AppendChild(txt)
        '要素に付加
        xmlKtNode.AppendChild(elem)

        '要素に付加
        xmlKtRoot.AppendChild(xmlKtNode)

    End Sub

    '*************************  徒然MyPlan２（Ver2.03)  ****************************
    '   機能 ：   予定通知データの書き込み
    Public Sub kickTimeXmlSaveSub()

        ' Saves only when kickUpdateSw is set and the root folder exists. Only XmlException is
        ' caught here; any other exception propagates to the caller.
        If kickUpdateSw = True Then
            If System.IO.Directory.Exists(MyPlanPath) Then
                Try

                    xmlKtDoc.Save(kickTimeXmlFile)
                    '21.05.07 書込時にLIdを記録
                    SaveRegInfo("Startup", "LastModifiedDateTime", Now.ToString)

                Catch ex As XmlException
                    ' Shows the full exception text so the user can see why the save failed.
                    MsgBox("予定通知XMLファイルの更新の際エラーが発生しました。" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation Or MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Critical)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Converts a timing label into a notification time string by looking up its offset in minutes.
    ''' For example, "1時間前" is 60 and "1日前" is 1440, which gives the same clock time on the previous
    ''' day.
    ''' </summary>
    Public Function kickTimeCompEngine(ByRef yymmddw As String, ByRef startTime As String, ByRef kickData As String) As String

        Dim returnTime As String
        Select Case kickData

            Case "1分前"
                returnTime = kickTimeComp(yymmddw, startTime, 1)
            Case "5分前"
                returnTime = kickTimeComp(yymmddw, startTime, 5)
            Case "10分前"
                returnTime = kickTimeComp(yymmddw, startTime, 10)
            Case "15分前"
                returnTime = kickTimeComp(yymmddw, startTime, 15)
            Case "30分前"
                returnTime = kickTimeComp(yymmddw, startTime, 30)
            Case "1時間前"
                returnTime = kickTimeComp(yymmddw, startTime, 60)
            Case "3時間前"
                returnTime = kickTimeComp(yymmddw, startTime, 180)
            Case "1日前"
                returnTime = kickTimeComp(yymmddw, startTime, 1440)
            Case "当日"
                returnTime = kickTimeComp(yymmddw, startTime, 0)
            ' Any unrecognized label, including the menu's "(消去)", returns an empty string.
            Case Else
                returnTime = ""
        End Select

        Return returnTime

    End Function

    ''' <summary>
    ''' Combines the date and start time, then subtracts backw minutes. With no start time, 08:00 is
    ''' used, so "当日" on an entry without a time fires at 08:00 that day.
    ''' </summary>
    Private Function kickTimeComp(yymmddw As String, startTime As String, backw As Integer) As String

        If startTime <> "" Then
            kickTimeComp = (CDate(yymmddw & " " & startTime).AddMinutes(-1 * backw)).ToString()
        Else
            kickTimeComp = (CDate(yymmddw & " " & "08:00").AddMinutes(-1 * backw)).ToString()
        End If

        Return kickTimeComp

    End Function

    ''' <summary>
    ''' Runs on each timer tick. It fires every notification whose date is today and whose hour and
    ''' minute equal the current ones, marks it as handled, then refreshes the status line.
    ''' </summary>
    Public Sub TimerTickSub(ByRef Timer1 As Timer)

        ' With an empty list, the timer just polls again after 50 seconds.
        If xmlKtRoot.ChildNodes.Count = 0 Then
            Timer1.Interval = 50000
            Exit Sub
        End If

        If kickRunSw2 Then
            Timer1.Interval = 2000
            Exit Sub
        End If
        ' Blocks registration through kickTimeMailSending until this pass is finished.
        kickRunSw1 = True

        Dim ymdW As Date = CDate(Today.ToString("yyyy/MM/dd"))
        Dim timeW As Date = CDate(Now.ToString("H:m:s"))
        ' Aligns the next tick to just past the next minute boundary. For example, at second 45
        ' the interval is (15+1)*1000 = 16000 ms, so the next tick comes at second 1 of the
        ' following minute, about once per minute.
        Timer1.Interval = ((60 - timeW.Second) + 1) * 1000
        Dim ss As String
        Dim strArray() As String

        For Each kickNode As XmlElement In xmlKtRoot.ChildNodes

            ss = kickNode.GetAttribute("date")
            Dim sToroku, sKick, sTime, sTitle, sKickSts As String
            sToroku = kickNode.Item("通知予定日時").InnerText       '//通知予定日時 取得
            sTime = kickNode.Item("予定時刻").InnerText           '//予定時刻　取得
            sTitle = kickNode.Item("予定内容").InnerText          '//予定内容 取得
            sKick = kickNode.Item("通知タイミング").InnerText        '//通知タイミング 取得
            sKickSts = kickNode.Item("通知処理日時").InnerText        '//通知処理日時 取得

            ' The stored text is split at the space into a date part and a time part. This depends
            ' on the stored value being written as the date and time separated by one space.
            strArray = Split(sToroku, " ")

            If IsDate(strArray(0)) Then
                If CDate(strArray(0)) = ymdW Then
                    Dim kickHm As Date = CDate(strArray(1))
                    ' Only the hour and minute are compared, which is why the minute-aligned
                    ' interval above matters.
                    If kickHm.ToString("HHmm") = timeW.ToString("HHmm") Then

                        Select Case kickTimeType

                            Case 0  '//ポップアップ
                                Dim w As New frmPopup
                                w.PopupNewSub(sKick, sTime, sTitle)
                                w.Focus()
                            Case 1  'メール送信
                                ' kickSendMailSub skips an empty address, so a single configured
                                ' address is enough.
                                Call kickSendMailSub(ss, sTime, sTitle, sKick, kickMailAddr1)
                                Call kickSendMailSub(ss, sTime, sTitle, sKick, kickMailAddr2)
                        End Select
                        ' Marks the node as handled by writing the current time into its 通知処理日時
                        ' element.
                        kickNode.Item("通知処理日時").InnerText = Now.ToString   '//通知処理時刻を書き込み

                        Select Case kickTimeType
                            Case 0
                                frmMDIForm.ssLabel2.Text = ""
                            Case 1
                                frmMDIForm.ssLabel2.Text = "通知を送信中"
                        End Select
                        ' Waits about two seconds while pumping window messages, so the popup or
                        ' the status text can be drawn and responded to before the loop continues.
                        Dim timerW As Double = DateAndTime.Timer + 2.0
                        While timerW > DateAndTime.Timer
                            Application.DoEvents()
                        End While

                    End If
                End If
            End If
        Next
        ' Updates the status line so it points to the next upcoming notification.
        Call KickTimeMsgSub()

        kickRunSw1 = False
    End Sub

    ''' <summary>
    ''' Builds and sends one notification mail through SmtpClient, using the shared sender, server
    ''' and port settings. ymdW is the node's date attribute, reformatted to yyyy/MM/dd in the body.
    ''' </summary>
    Private Sub kickSendMailSub(ByRef ymdW As String, ByRef Timew As String, ByRef titleW As String, ByRef kickDataW As String, MailAddr As String)

        Dim MailFrom As String
        Dim MailSubject As String
        Dim MailBody As String

        If MailAddr <> "" Then
            MailFrom = sendName & "<" & sendAddr & ">"
            ' The title is cut to its first 20 characters to keep the subject short.
            MailSubject = "徒然MyPlan.NXからの通知です（" & Left(titleW, 20) & "）"
            MailBody = "┏◆" & kickDataW & "になりました。徒然MyPlan.NXからの通知です。" & vbCrLf & "┃予定日時：" & CDate(ymdW).ToString("yyyy/MM/dd") & "　" & Timew & vbCrLf & "┃予定内容：" & titleW & vbCrLf & "┗━━━━━━━━━━━━━━━━━━━━━━━"
            Try
                ' Using disposes the client after each send. A failure is shown and then
                ' swallowed, so the call for the second address still runs.
                Using mailclient As New SmtpClient
                    mailclient.Host = smtpSv
                    mailclient.Port = portNo
                    mailclient.Send(MailFrom, MailAddr, MailSubject, MailBody)
                End Using
            Catch ex As Exception
                MsgBox("メール送信が失敗しました｡" & vbCrLf & vbCrLf & MailAddr & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation Or MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Critical)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Creates ten new timing items and appends them to the given menu. Each call replaces the
    ''' module's references, and items added by an earlier call remain in their old menu.
    ''' </summary>
    Public Sub kickContextMenuSub(ByRef cMenu As ToolStripMenuItem)

        csKick00 = New ToolStripMenuItem
        csKick01 = New ToolStripMenuItem
        csKick02 = New ToolStripMenuItem
        csKick03 = New ToolStripMenuItem
        csKick04 = New ToolStripMenuItem
        csKick05 = New ToolStripMenuItem
        csKick06 = New ToolStripMenuItem
        csKick07 = New ToolStripMenuItem
        csKick08 = New ToolStripMenuItem
        csKick09 = New ToolStripMenuItem

        csKick00.Name = "csKick00"
        csKick00.Size = New System.Drawing.Size(196, 22)
        csKick00.Text = "(消去)"

        csKick01.Name = "csKick01"
        csKick01.Size = New System.Drawing.Size(196, 22)
        csKick01.Text = "1分前"

        csKick02.Name = "csKick02"
        csKick02.Size = New System.Drawing.Size(196, 22)
        csKick02.Text = "5分前"

        csKick03.Name = "csKick03"
        csKick03.Size = New System.Drawing.Size(196, 22)
        csKick03.Text = "10分前"

        csKick04.Name = "csKick04"
        csKick04.Size = New System.Drawing.Size(196, 22)
        csKick04.Text = "15分前"

        csKick05.Name = "csKick05"
        csKick05.Size = New System.Drawing.Size(196, 22)
        csKick05.Text = "30分前"

        csKick06.Name = "csKick06"
        csKick06.Size = New System.Drawing.Size(196, 22)
        csKick06.Text = "1時間前"

        csKick07.Name = "csKick07"
        csKick07.Size = New System.Drawing.Size(196, 22)
        csKick07.Text = "3時間前"

        csKick08.Name = "csKick08"
        csKick08.Size = New System.Drawing.Size(196, 22)
        csKick08.Text = "1日前"

        csKick09.Name = "csKick09"
        csKick09.Size = New System.Drawing.Size(196, 22)
        csKick09.Text = "当日"

        ' The order here is the order in which the items appear in the dropdown.
        cMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {csKick00, csKick01, csKick02, csKick03, csKick04, csKick05, csKick06, csKick07, csKick08, csKick09})

    End Sub

End Module
