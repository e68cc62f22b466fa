' Reads and writes the login password, mail notification timer, network upload, and desktop
' calendar settings of the configuration form, and sets its tooltips. Each section follows the
' same cycle. An init routine copies module-level values into the controls while a flag tells the
' change handlers to ignore the events this causes. After that, any user edit enables tekiBtn. A
' tekiyoSub routine then validates the input, writes it with SaveSetting or MdRegInfo.SaveRegInfo,
' and calls RegistryGetSub. InitFlag and nwInitFlag mean "loading" when True, but DTCFlag is
' inverted and means "loaded" when True.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports LorraRia
Imports ICSharpCode.SharpZipLib.Zip


Partial Friend Class frmConfiguration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared tooltip component that ToolTipTextSub fills with hover text for the controls on every
    ''' settings tab.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' Apply button. Every change handler in this file enables it once loading has finished, so it
    ''' becomes clickable only after a real user edit.
    ''' </summary>
    Public WithEvents tekiBtn As System.Windows.Forms.Button

#Region "フォームレベル宣言"
    ''' <summary>
    ''' True only while MailInitSub runs. The mail and timer handlers exit early when it is set, so
    ''' loading stored values does not enable tekiBtn.
    ''' </summary>
    Private InitFlag As Boolean     '読込み完了フラグ（メールタイマー）
    ''' <summary>
    ''' True only while NetworkInitSub runs. The network handlers check it for the same reason
    ''' InitFlag is checked in the mail section.
    ''' </summary>
    Private nwInitFlag As Boolean       'ネットワーク読込完了フラグ
    ''' <summary>
    ''' Inverted compared with the two flags above: False while DesktopCalendarSub loads and True
    ''' once it is done, so the calendar handlers act only when it is True.
    ''' </summary>
    Private DTCFlag As Boolean     '読込み完了フラグ（DTC）
    ''' <summary>
    ''' Working copy of the calendar position code, 0 to 4. The radio handler updates it and
    ''' tekiyoSub6 saves it, so DTCPos stays unchanged until the settings are applied.
    ''' </summary>
    Private DTCPosw As Integer       '画面表示位置
#End Region


#Region "ログイン名／パスワード処理"
    ''' <summary>
    ''' Saves the login settings. The two password boxes must match only when login is enabled;
    ''' otherwise the password is stored without any check.
    ''' </summary>
    Private Sub tekiyoSub3()
        If CheckBox8.Checked = True Then
            '入力チェック
            If TextBox4.Text <> TextBox5.Text Then
                ' On a mismatch both boxes are tinted and the routine exits before any registry
                ' write, so nothing from this section is saved.
                TextBox4.BackColor = System.Drawing.Color.Pink
                TextBox5.BackColor = System.Drawing.Color.Pink
                MsgBox("パスワードに誤りがあります", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground)
                Exit Sub
            Else
                ' Clears any tint left by an earlier failed attempt.
                TextBox4.BackColor = System.Drawing.Color.White
                TextBox5.BackColor = System.Drawing.Color.White
            End If
        End If

        'レジストリへの登録
        MdRegInfo.SaveRegInfo("Startup", "loginFlag", CStr(CheckBox8.Checked))
        ' The password is written even when login is disabled, so the stored value persists while
        ' login is off.
        MdRegInfo.SaveRegInfo("Startup", "Password", TextBox4.Text)
        ' Now.ToString uses the current culture's date format, so the stored text depends on the
        ' machine's locale.
        MdRegInfo.SaveRegInfo("Startup", "LastModifiedDateTime", Now.ToString)

        'レジストリからの取得処理
        RegistryGetSub()
    End Sub

    ''' <summary>
    ''' Shows the password fields only when login is enabled. Any state other than Unchecked counts
    ''' as enabled, including Indeterminate. Both boxes receive the same stored Password, so the
    ''' match check in tekiyoSub3 passes until the user edits one of them.
    ''' </summary>
    Private Sub LoginPasswordSub()
        If CheckBox8.CheckState <> System.Windows.Forms.CheckState.Unchecked Then   'マスタ管理する場合
            Label2.Visible = True
            Label5.Visible = True
            TextBox4.Visible = True
            TextBox5.Visible = True
            TextBox4.Text = Password
            TextBox5.Text = Password
        Else     'マスタ管理しない場合
            Label2.Visible = False
            Label5.Visible = False
            TextBox4.Visible = False
            TextBox5.Visible = False
        End If
    End Sub


#End Region


#Region "Mailタイマ関連"
    ''' <summary>
    ''' Loads the sender, SMTP, and notification settings into the controls. Every assignment here
    ''' raises a change event, and InitFlag makes those handlers exit instead of enabling tekiBtn.
    ''' </summary>
    Private Sub MailInitSub()
        InitFlag = True

        TextBox6.Text = sendName
        TextBox7.Text = sendAddr
        TextBox8.Text = smtpSv
        ' CStr turns the numeric port into text for the box; tekiyoSub4 stores the box text back
        ' as a string.
        TextBox9.Text = CStr(portNo)


        '**************************
        '監視時刻の通知設定
        '**************************
        '時刻稼働設定スイッチの読込み

        '通知バルーン・メール初期化
        CheckBox10.CheckState = kickTimeSW  '時刻稼働スイッチ

        'ポップアップ通知ON/OFFを読込む
        CheckBox22.CheckState = kickPopupSW     'ポップアップスイッチ

        '通知方式の指定の読込みと設定
        If kickTimeType = 0 Then
            ' A stored type of 0 selects popup and any other value selects email, matching the
            ' "0"/"1" that tekiyoSub4 writes.
            RadioButton1.Checked = True     'ポップアップを指定
        Else
            RadioButton2.Checked = True     '電子メールを指定
        End If

        '電子メールアドレスの読込み(2件)
        TextBox2.Text = kickMailAddr1
        TextBox3.Text = kickMailAddr2

        '通知設定項目描画制御
        kickTimeSetSub()

        ' Cleared last so that the kickTimeSetSub call above also runs while events are still
        ' suppressed.
        InitFlag = False
    End Sub

    ''' <summary>
    ''' Toggling the timer switch changes which notification controls may be used, so the enable
    ''' state is recalculated before the apply button is enabled.
    ''' </summary>
    Private Sub CheckBox10_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox10.CheckStateChanged
        If InitFlag Then
            Exit Sub
        End If

        kickTimeSetSub()
        tekiBtn.Enabled = True
    End Sub

    ''' <summary>
    ''' The popup switch affects no other control, so this handler only marks the settings as
    ''' changed.
    ''' </summary>
    Private Sub CheckBox22_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox22.CheckStateChanged
        If InitFlag Then
            Exit Sub
        End If

        tekiBtn.Enabled = True
    End Sub

    ''' <summary>
    ''' Only RadioButton2 is handled because the two radios form a pair: switching either one raises
    ''' this event once, which is enough to recalculate the enable state.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton2.CheckedChanged
        If InitFlag Then
            Exit Sub
        End If

        kickTimeSetSub()
        tekiBtn.Enabled = True
    End Sub

    Private Sub TextBox2_3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged, TextBox2.TextChanged
        If InitFlag Then
            Exit Sub
        End If

        tekiBtn.Enabled = True
    End Sub


    Private Sub TextBox6_7_8_9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged, TextBox9.TextChanged, TextBox8.TextChanged, TextBox7.TextChanged
        If InitFlag Then
            Exit Sub
        End If

        tekiBtn.Enabled = True
    End Sub

    ''' <summary>
    ''' Validates and saves the timer and mail settings. The address and sender checks run only when
    ''' the timer is on and email is chosen, so popup users can leave the mail fields empty. Each
    ''' failed check exits before the first SaveSetting, so a rejected attempt stores nothing.
    ''' </summary>
    Private Sub tekiyoSub4()
        '入力チェック
        If CheckBox10.Checked = True And RadioButton2.Checked = True Then
            '通知先アドレスチェック
            If TextBox3.Text = "" And TextBox2.Text = "" Then
                ' Only one of the two recipient addresses is required; the message appears only
                ' when both are empty.
                MsgBox("通知先アドレスが指定されていません", _
                       (MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground), "徒然MyPlan.NX")
                Exit Sub
            End If

            '送信者名
            TextBox6.Text = Trim(TextBox6.Text)
            ' The trimmed text is written back into the box, so a value of only spaces counts as
            ' empty. This write raises TextChanged, which re-enables tekiBtn because InitFlag is
            ' False here.
            If TextBox6.Text = "" Then
                MsgBox("送信者名が未入力です", _
                       (MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground), "徒然MyPlan.NX")
                Exit Sub
            End If

            '送信者アドレス
            TextBox7.Text = Trim(TextBox7.Text)
            If TextBox7.Text = "" Then
                MsgBox("送信者アドレスが未入力です", _
                       (MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground), "徒然MyPlan.NX")
                Exit Sub
            End If

            'SMTPｻｰﾊﾞ
            TextBox8.Text = Trim(TextBox8.Text)
            If TextBox8.Text = "" Then
                MsgBox("SMTPｻｰﾊﾞが未入力です", _
                       (MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground), "徒然MyPlan.NX")
                Exit Sub
            End If

            'ポート番号
            TextBox9.Text = Trim(TextBox9.Text)
            If TextBox9.Text = "" Then
                MsgBox("ポート番号が未入力です", _
                       (MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground), "徒然MyPlan.NX")
                Exit Sub
            End If
        End If

        'レジストリへの登録
        SaveSetting("SelraLix.NX", "kickTime", "kickTimeSw", CStr(CheckBox10.CheckState))
        ' IIf yields "0" for popup and "1" for email, which is the kickTimeType rule MailInitSub
        ' reads back.
        SaveSetting("SelraLix.NX", "kickTime", "kickTimeType", CStr(IIf(RadioButton1.Checked, "0", "1")))
        SaveSetting("SelraLix.NX", "kickTime", "kickPopupSw", CStr(CheckBox22.CheckState))
        SaveSetting("SelraLix.NX", "kickTime", "kickMailAddr1", TextBox2.Text)
        SaveSetting("SelraLix.NX", "kickTime", "kickMailAddr2", TextBox3.Text)

        ' The mail settings are saved whether or not email notification is selected, in the same
        ' state they were validated or left.
        SaveSetting("SelraLix.NX", "eMail", "sendName", TextBox6.Text)
        SaveSetting("SelraLix.NX", "eMail", "sendAddr", TextBox7.Text)
        SaveSetting("SelraLix.NX", "eMail", "smtpSv", TextBox8.Text)
        SaveSetting("SelraLix.NX", "eMail", "portNo", TextBox9.Text)

        'レジストリからの取得処理
        RegistryGetSub()

        'タイマー設定
        kickTimeStartSub()

    End Sub

    '通知設定項目描画制御
    Private Sub kickTimeSetSub()
        '監視時刻
        RadioButton1.Enabled = CheckBox10.Checked
        ' Both radios follow the timer switch. The checks below read RadioButton2.Enabled, so this
        ' assignment must come first.
        RadioButton2.Enabled = CheckBox10.Checked
        ' The popup switch is usable only when the timer is on and popup is chosen. With Option
        ' Strict Off, the Object returned by IIf is converted to Boolean.
        CheckBox22.Enabled = IIf(CheckBox10.Checked = True And RadioButton1.Checked = True, True, False)
        ' For example, timer on with email chosen enables the address boxes and disables
        ' CheckBox22. Timer off disables RadioButton2, so the addresses are disabled whichever
        ' radio is selected.
        TextBox2.Enabled = IIf(RadioButton2.Enabled = True And RadioButton2.Checked = True, True, False)
        ' The second address box, its labels, and Frame2 all copy TextBox2's state, so they are
        ' always enabled or disabled together.
        TextBox3.Enabled = TextBox2.Enabled
        Label182.Enabled = TextBox2.Enabled
        Label183.Enabled = TextBox2.Enabled
        Label51.Enabled = TextBox2.Enabled
        Frame2.Enabled = TextBox2.Enabled
    End Sub
#End Region


#Region "ネットワーク関連"

    ''' <summary>
    ''' Loads the network settings. Setting CheckBox14 and filling the fields raises their change
    ''' events, which nwInitFlag suppresses.
    ''' </summary>
    Private Sub NetworkInitSub()
        nwInitFlag = True

        CheckBox14.Checked = nwYesNo            'ON/OFF切替え

        ' Called here explicitly because the CheckStateChanged handler exits during loading.
        ' Without this call the fields' visibility and contents would never be set.
        nwSetteiSub()           'ネットワーク設定初期処理

        nwInitFlag = False
    End Sub

    Private Sub CheckBox14_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox14.CheckStateChanged
        If nwInitFlag Then
            Exit Sub
        End If

        ' Switching network use on refills the fields from the stored values, which replaces any
        ' text typed since the last apply.
        nwSetteiSub()      'ネットワーク入力要否切替
        tekiBtn.Enabled = True
    End Sub

    Private Sub TextBox10_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextBox10.TextChanged
        If nwInitFlag Then
            Exit Sub
        End If

        tekiBtn.Enabled = True
    End Sub

    Private Sub TextBox11_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextBox11.TextChanged
        If nwInitFlag Then
            Exit Sub
        End If

        tekiBtn.Enabled = True
    End Sub

    Private Sub TextBox12_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextBox12.TextChanged
        If nwInitFlag Then
            Exit Sub
        End If

        tekiBtn.Enabled = True
    End Sub

    Private Sub CheckBox16_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox16.CheckStateChanged
        If nwInitFlag Then
            Exit Sub
        End If

        tekiBtn.Enabled = True
    End Sub

    Private Sub CheckBox19_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox19.CheckStateChanged
        If nwInitFlag Then
            Exit Sub
        End If

        tekiBtn.Enabled = True
    End Sub

    Private Sub CheckBox20_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox20.CheckStateChanged
        If nwInitFlag Then
            Exit Sub
        End If

        tekiBtn.Enabled = True
    End Sub

    ''' <summary>
    ''' Saves the network settings. While network use is on, the URI, user ID, and password must all
    ''' be non-empty. Each empty box is tinted, and one message covers them all.
    ''' </summary>
    Private Sub tekiyoSub5()
        '入力内容チェック
        TextBox10.BackColor = System.Drawing.Color.White
        ' All three boxes are reset to white first, so only the fields that fail on this attempt
        ' stay tinted.
        TextBox11.BackColor = System.Drawing.Color.White
        TextBox12.BackColor = System.Drawing.Color.White

        'チェックボックスがTrueの場合のみチェック
        If CheckBox14.Checked = True Then
            If TextBox10.Text = "" Then
                TextBox10.BackColor = System.Drawing.Color.Pink
            End If

            If TextBox11.Text = "" Then
                TextBox11.BackColor = System.Drawing.Color.Pink
            End If

            If TextBox12.Text = "" Then
                TextBox12.BackColor = System.Drawing.Color.Pink
            End If

            ' The tint itself records the failures, so the routine can decide whether to stop
            ' without keeping a separate error variable.
            If TextBox10.BackColor = System.Drawing.Color.Pink Or TextBox11.BackColor = System.Drawing.Color.Pink Or TextBox12.BackColor = System.Drawing.Color.Pink Then
                MsgBox("入力データに誤りがあります", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground)
                Exit Sub
            End If
        End If

        'レジストリへの登録
        SaveSetting("SelraLix.NX", "NetWork", "nwYesNo", CStr(CheckBox14.Checked))
        SaveSetting("SelraLix.NX", "NetWork", "nwURI", TextBox10.Text)
        SaveSetting("SelraLix.NX", "NetWork", "nwUserID", TextBox11.Text)
        SaveSetting("SelraLix.NX", "NetWork", "nwPassword", TextBox12.Text)
        SaveSetting("SelraLix.NX", "NetWork", "nwPasv", CStr(CheckBox16.Checked))
        SaveSetting("SelraLix.NX", "NetWork", "nwCompressSw", CStr(CheckBox19.Checked))          'ネットワーク：圧縮スイッチ
        SaveSetting("SelraLix.NX", "NetWork", "nwUploadPauseSw", CStr(CheckBox20.Checked))          'ネットワーク：アップロード一時停止フラグ

        'レジストリからの取得処理
        RegistryGetSub()
    End Sub

    ''' <summary>
    ''' Shows or hides the network fields. Any state other than Unchecked counts as on. In the on
    ''' branch the fields are also refilled from nwURI, nwUserID, nwPassword, and the option flags.
    ''' </summary>
    Private Sub nwSetteiSub()
        If CheckBox14.CheckState <> System.Windows.Forms.CheckState.Unchecked Then  'ネットワークを使う場合
            Label12.Visible = True
            Label13.Visible = True
            Label14.Visible = True
            TextBox10.Visible = True
            TextBox11.Visible = True
            TextBox12.Visible = True
            CheckBox16.Visible = True           'パッシブモード
            'レジストリから取得したデータを表示/チェック
            TextBox10.Text = nwURI
            TextBox11.Text = nwUserID
            TextBox12.Text = nwPassword
            ' Setting these check boxes raises their CheckStateChanged events, so after loading
            ' this also enables tekiBtn.
            CheckBox16.Checked = nwPasv         'パッシブモード
            CheckBox19.Visible = True           '圧縮
            CheckBox19.Checked = nwCompressSw
            CheckBox20.Visible = True           'アップロード一時停止
            CheckBox20.Checked = nwUploadPauseSw

        Else     'ネットワークを使わない場合
            ' The off branch only hides the fields and leaves their contents alone, so tekiyoSub5
            ' still saves whatever they hold.
            Label12.Visible = False
            Label13.Visible = False
            Label14.Visible = False
            TextBox10.Visible = False
            TextBox11.Visible = False
            TextBox12.Visible = False
            CheckBox16.Visible = False          'ﾊﾟｯｼﾌﾞﾓｰﾄﾞ
            CheckBox19.Visible = False
            CheckBox20.Visible = False
        End If
    End Sub
#End Region


#Region "デスクトップカレンダー関連"

    '初期処理
    Private Sub DesktopCalendarSub()
        ' Unlike the other sections, False here means "loading", and the handlers below return
        ' while it is False.
        DTCFlag = False


        '初期データの登録
        CheckBox21.Checked = DTCYesNo        'ON/OFF切替え

        '背景設定
        CheckBox7.Checked = DTCBgColorKbn       '透明設定ON/OFF
        ' With a transparent background the color label and button are hidden, and Label20 keeps
        ' the color it already had instead of receiving DTCBgColor.
        If DTCBgColorKbn = True Then            '設定がTrueの場合
            Label20.Visible = False             'ラベル非表示
            ColorBtn4.Visible = False           'カラーボタン非表示
        Else                                    '設定がTrueでない場合
            Label20.BackColor = DTCBgColor
        End If

        ' The working copy starts at the stored value. A code outside 0 to 4 checks no radio but
        ' is still saved back unchanged unless the user picks a position.
        DTCPosw = DTCPos
        Select Case DTCPos
            Case 0
                RadioButton3.Checked = True       '0：中央
            Case 1
                RadioButton4.Checked = True       '1：左上
            Case 2
                RadioButton5.Checked = True       '2：左下
            Case 3
                RadioButton6.Checked = True       '3：右上
            Case 4
                RadioButton7.Checked = True       '4：右下
        End Select

        'カレンダー非表示
        If DTCYesNo = False Then
            GroupBox14.Visible = False      '表示位置
            GroupBox15.Visible = False      'カレンダー色
        End If

        DTCFlag = True
    End Sub

    ''' <summary>
    ''' Shows the position and color groups only when the box is fully Checked, so Indeterminate
    ''' hides them.
    ''' </summary>
    Private Sub CheckBox21_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox21.CheckStateChanged
        '起動時の処理抑止
        If DTCFlag = False Then Exit Sub

        If CheckBox21.CheckState = System.Windows.Forms.CheckState.Checked Then
            GroupBox14.Visible = True
            GroupBox15.Visible = True
        Else
            GroupBox14.Visible = False
            GroupBox15.Visible = False
        End If

        tekiBtn.Enabled = True
    End Sub

    Private Sub CheckBox7_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox7.CheckStateChanged
        '起動時の処理抑止
        If DTCFlag = False Then Exit Sub


        ' Clearing the transparency check shows the color label again and resets it to the stored
        ' DTCBgColor, which discards any color picked before the box was checked.
        If CheckBox7.CheckState = System.Windows.Forms.CheckState.Checked Then
            Label20.Visible = False     'ラベル非表示
            ColorBtn4.Visible = False   'カラーボタン非表示
        Else                            'チェックがTrueでない場合
            Label20.Visible = True      'ラベル表示
            ColorBtn4.Visible = True    'カラーボタン表示

            Label20.BackColor = DTCBgColor
        End If

        tekiBtn.Enabled = True
    End Sub

    Private Sub ColorBtn4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ColorBtn4.Click
        ' The current label color is passed in as the starting color. The label and the apply
        ' button change only when ResultPro is 1.
        Dim cldColorDialogClass As ColorDialogClass = New ColorDialogClass(Label20.BackColor)
        If cldColorDialogClass.ResultPro = 1 Then
            Label20.BackColor = cldColorDialogClass.newColorPro
            tekiBtn.Enabled = True
        End If
        cldColorDialogClass = Nothing
    End Sub

    ''' <summary>
    ''' One handler serves all five radios. Changing the selection raises events for both the old
    ''' and the new button, and the code rereads every radio each time, so the final value does not
    ''' depend on event order. For example, moving from RadioButton3 to RadioButton6 leaves DTCPosw
    ''' at 3.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RadioButton3.CheckedChanged, RadioButton7.CheckedChanged, RadioButton6.CheckedChanged, RadioButton5.CheckedChanged, RadioButton4.CheckedChanged
        '起動時の処理抑止
        If DTCFlag = False Then Exit Sub

        'ラジオボタンの設定変更時の処理
        If RadioButton3.Checked Then
            DTCPosw = 0
        End If
        If RadioButton4.Checked Then
            DTCPosw = 1
        End If
        If RadioButton5.Checked Then
            DTCPosw = 2
        End If
        If RadioButton6.Checked Then
            DTCPosw = 3
        End If
        If RadioButton7.Checked Then
            DTCPosw = 4
        End If
        tekiBtn.Enabled = True
    End Sub

    ''' <summary>
    ''' Saves the calendar settings without any validation. The color is saved even when
    ''' transparency is on.
    ''' </summary>
    Private Sub tekiyoSub6()
        SaveSetting("SelraLix.NX", "DTC", "DTCYesNo", CStr(CheckBox21.Checked))                  'ON/OFF切替え
        SaveSetting("SelraLix.NX", "DTC", "DTCBgColorKbn", CStr(CheckBox7.Checked))              'ビューの色：透明設定ON/OFF
        ' ColorTranslator.ToWin32 packs the color as an integer of the form 0x00BBGGRR, so pure
        ' red is stored as "255".
        SaveSetting("SelraLix.NX", "DTC", "DTCBgColor", CStr(ColorTranslator.ToWin32(Label20.BackColor)))       '背景色
        SaveSetting("SelraLix.NX", "DTC", "DTCPos", CStr(DTCPosw))                               '表示位置

        'レジストリからの取得処理
        RegistryGetSub()
    End Sub

#End Region


#Region "キャンセルボタン"
    ''' <summary>
    ''' Closes the form without saving, so edits not yet applied through a tekiyoSub routine are
    ''' lost.
    ''' </summary>
    Private Sub cancelBtn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.Close()
    End Sub
#End Region


#Region "ツールチップ表示"
    ''' <summary>
    ''' Attaches fixed hover text to each settings control. The mail and network entries describe
    ''' the same fields that tekiyoSub4 and tekiyoSub5 validate.
    ''' </summary>
    Private Sub ToolTipTextSub()
        '全般
        ToolTip1.SetToolTip(rootBtn, "徒然MyPlan.NXのデータを保存するルートフォルダを選択します")
        ToolTip1.SetToolTip(ColorBtn1, "基本カラーを設定します")
        ToolTip1.SetToolTip(ColorBtn2, "カレンダービューの当日を囲む枠のカラーを設定します")
        ToolTip1.SetToolTip(ColorBtn3, "日時未定スケジュールの強調枠のカラーを設定します")

        ToolTip1.SetToolTip(ComboBox1, "時刻指定コンボボックスの先頭時刻を指定します")
        ToolTip1.SetToolTip(CheckBox1, "スプラッシュ画面の表示・非表示を切り替えます")
        ToolTip1.SetToolTip(CheckBox2, "タスクトレイに常駐した状態で利用するか否かを指定します" & vbCrLf & "①チェックすると起動時、また閉じる（×）ボタンでウィンドウを閉じてもタスクトレイに常駐します" & vbCrLf & "②終了する場合は「閉じる」メニュー、あるいはタスクトレイのコンテキストメニューから終了を指示します")
        ToolTip1.SetToolTip(CheckBox11, "チェックすると徒然Diary.NXで登録した記念日情報を利用します" & vbCrLf & "チェックしない場合は独自で記念日情報を登録し、利用します")
        ToolTip1.SetToolTip(CheckBox23, "チェックするとその年度の休日を登録せずとも起動時に警告メッセージは表示されません")
        ToolTip1.SetToolTip(CheckBox6, "終了時に徒然MyPlan.NXのデータを指定したフォルダにバックアップします")
        ToolTip1.SetToolTip(ComboBox6, "バックアップ世代数を指定します")

        ToolTip1.SetToolTip(CheckBox3, "スケジュールのツールチップの表示・非表示を切り替えます")
        ToolTip1.SetToolTip(CheckBox4, "六曜の表示・非表示を切り替えます")
        ToolTip1.SetToolTip(CheckBox5, "週の初めの曜日を日曜日､または月曜日に設定します")
        ToolTip1.SetToolTip(CheckBox9, "ノートビューのページめくりをアニメーション化します")

        ToolTip1.SetToolTip(CheckBox15, "チェックすると終了時に過去のスケジュールデータを削除します")
        ToolTip1.SetToolTip(NumericUpDown4, "終了時に削除する月数を指定します（直近の月数）")

        ToolTip1.SetToolTip(CheckBox12, "チェックすると当日の列幅を広くした状態で開きます（カレンダービュー＆ノートビュー）")
        ToolTip1.SetToolTip(CheckBox13, "セルに直接入力しようとするとその列幅が自動的に拡がります（カレンダービュー＆ノートビュー）")
        ToolTip1.SetToolTip(CheckBox17, "最初に開く際、当日を中心に配置します（タイムチャート）")


        'パスワード
        ToolTip1.SetToolTip(CheckBox8, "ログイン手続きの要否を指定します")
        ToolTip1.SetToolTip(TextBox4, "ログイン時のパスワードを入力します")
        ToolTip1.SetToolTip(TextBox5, "ログイン時のパスワードを確認のために再入力します")


        'タイマ設定
        '連絡情報
        ToolTip1.SetToolTip(TextBox6, "電子メールの送信者名を指定します")
        ToolTip1.SetToolTip(TextBox7, "電子メールの送信者のアドレスを指定します")
        ToolTip1.SetToolTip(TextBox8, "契約しているプロバイダのSMTPサーバを指定します" & vbCrLf & "（通常はメーラに登録しているSMTPサーバ）")
        ToolTip1.SetToolTip(TextBox9, "電子メール通信用のポート番号を指定します（通常は「25」）")


        '通知時刻設定
        ToolTip1.SetToolTip(CheckBox10, "チェックすると指定した時刻にスケジュールを通知します")
        ToolTip1.SetToolTip(RadioButton1, "スケジュールをポップアップで通知します")
        ToolTip1.SetToolTip(RadioButton2, "スケジュールを電子メールで通知します")
        ToolTip1.SetToolTip(TextBox2, "通知メールの送信先アドレスを指定します")
        ToolTip1.SetToolTip(TextBox3, "通知メールの送信先アドレスを指定します")

        'ネットワーク
        ToolTip1.SetToolTip(CheckBox14, "チェックすると終了時にネットワークにデータを保存し、起動時にはネットワークからデータを読み込みます")
        ToolTip1.SetToolTip(TextBox10, "保存先のFTPアドレスを指定します（例：ftp://hp.vector.co.jp）")
        ToolTip1.SetToolTip(TextBox11, "FTPサイトのユーザ名を指定します")
        ToolTip1.SetToolTip(TextBox12, "FTPサイトのパスワードを指定します")
        ToolTip1.SetToolTip(CheckBox16, "チェックするとパッシブモードで転送します。理解できない場合はチェックをしておいて下さい")
        ToolTip1.SetToolTip(CheckBox19, "チェックすると圧縮してネットワークに保存します")
        ' The text says a checked box skips the pause before downloads and uploads. The box is
        ' stored as nwUploadPauseSw.
        ToolTip1.SetToolTip(CheckBox20, "チェックするとダウンロード、アップロードの前で一時停止しません")


        '開始時表示
        ToolTip1.SetToolTip(CheckBox21, "チェックすると、最小化した時、デスクトップに当月分のカレンダーが表示されます")
        ToolTip1.SetToolTip(CheckBox7, "チェックすると透明の背景で表示します。チェックしない場合は背景色を選択します")
        ToolTip1.SetToolTip(ColorBtn4, "背景色を選択します")
        ToolTip1.SetToolTip(RadioButton3, "ウィンドウの中央に表示します")
        ToolTip1.SetToolTip(RadioButton4, "ウィンドウの左上に表示します")
        ToolTip1.SetToolTip(RadioButton5, "ウィンドウの左下に表示します")
        ToolTip1.SetToolTip(RadioButton6, "ウィンドウの右上に表示します")
        ToolTip1.SetToolTip(RadioButton7, "ウィンドウの右下に表示します")

    End Sub
#End Region

End Class
