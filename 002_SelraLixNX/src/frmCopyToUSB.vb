''' <summary>
''' Lets the user pick a removable drive and hands the copy of the application's data folder to
''' frmMDIForm.CopyToUSBSub. Load lists each removable drive in ComboBox2 and stores that drive's
''' root folder in DriveRoots at the same index, so the selected index identifies the target root.
''' The caller must set LocationXLink and LocationYLink before the form loads, because Load places
''' the form at those values. When no drive is found, the start button stays disabled and Shown
''' reports this and closes the form. LoadSw stays False until Shown, so selection changes made
''' during Load are ignored.
''' </summary>
Friend Class frmCopyToUSB
    Private LoadSw As Boolean = False
    ' The root folder of each listed drive ("E:\", or a mount point such as /media/usb), by list index.
    Private DriveRoots As New List(Of String)
    Private LocationX, LocationY As Integer
    Public WriteOnly Property LocationXLink() As Integer
        Set(ByVal Value As Integer)
            LocationX = Value
        End Set
    End Property
    Public WriteOnly Property LocationYLink() As Integer
        Set(ByVal Value As Integer)
            LocationY = Value
        End Set
    End Property

    Private Sub frmCopyToUSB_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim RemovableDrive As System.IO.DriveInfo

        ComboBox2.Items.Clear()
        'リムーバル媒体をコンボボックスに取得
        For Each RemovableDrive In System.IO.DriveInfo.GetDrives
            If RemovableDrive.DriveType = System.IO.DriveType.Removable Then
                ' The root is added before the Try, and each branch adds exactly one combo item,
                ' so both lists stay index-aligned even when the label cannot be read. For
                ' example, removable drives E: and F: give DriveRoots "E:\", "F:\" and items "E:
                ' label" and "F:".
                DriveRoots.Add(RemovableDrive.RootDirectory.FullName)
                Try
                    ' VolumeLabel can throw when a drive is not ready, and then only the drive's
                    ' name is listed.
                    ComboBox2.Items.Add(RemovableDrive.Name.TrimEnd("\"c) + "  " + RemovableDrive.VolumeLabel)
                Catch ex As Exception
                    ComboBox2.Items.Add(RemovableDrive.Name.TrimEnd("\"c))
                End Try
            End If
        Next
        ' Setting index 0 raises SelectedIndexChanged, which does nothing yet because LoadSw is
        ' still False.
        If ComboBox2.Items.Count > 0 Then ComboBox2.SelectedIndex = 0

        CheckBox7.Checked = False

        ' The check box and the start button are enabled only when at least one removable drive
        ' was listed. Shown later reads tsStart.Enabled to decide whether to close.
        CheckBox7.Enabled = IIf(ComboBox2.Items.Count = 0, False, True)
        tsStart.Enabled = IIf(ComboBox2.Items.Count = 0, False, True)
        tsClose.Enabled = True

        ' Both coordinates stay 0 if the link properties were never set.
        Me.Location = New Point(LocationX, LocationY)
        OnePointAdviceSetSub()
    End Sub

    '-------------------------------------------------------------
    'ｸﾞﾗﾃﾞｰｼｮﾝ処理
    '<引数> 
    '   Graphics e.Graphics 描画先のGraphicsオブジェクト
    '<戻値>   なし 
    '-------------------------------------------------------------
    Public Sub frmCopyToUSB_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        'フォーム全体のグラデーション処理
        Dim GradationSub As New LorraRia.Gradation
        ' This runs on every repaint and builds a new Gradation object each time.
        GradationSub.ControlGradation(Me, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 3) 'ｸﾞﾗﾃﾞｰｼｮﾝカラーを設定
        GradationSub = Nothing
    End Sub

    Private Sub frmCopyToUSB_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' During Load only the drive count sets tsStart, so a disabled button here means no
        ' removable drive was found.
        If tsStart.Enabled = False Then
            MsgBox("コピー先ドライブが利用できる状態ではありません" _
             , MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Critical, "徒然MyPlan.NX")
            Me.Close()
        End If
        ' From this point, changing the combo selection re-evaluates tsStart.
        LoadSw = True
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        If LoadSw = False Then Exit Sub
        ' The button is enabled only when the combo shows some text. Listed entries always start
        ' with the drive name.
        tsStart.Enabled = IIf(ComboBox2.Text = "", False, True)
    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Dim ItemName As String
        ItemName = e.ClickedItem.Name
        Select Case ItemName
            Case "tsStart"      'コピーを開始する場合
                ' The chosen entry's drive root is the target drive.
                Dim CopyResult As Boolean = frmMDIForm.CopyToUSBSub(DriveRoots(ComboBox2.SelectedIndex), CheckBox7.Checked, "MyPlan_Folder_CopyToUSB")
                ' The completion message appears only when the copy returns True and CheckBox7 is
                ' unchecked. The form closes in every case.
                If CopyResult = True And CheckBox7.Checked = False Then
                    MsgBox("リムーバル媒体へのコピーが終了しました" _
                           , MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Information, "徒然MyPlan.NX")
                End If
                Me.Close()
                Exit Sub
            Case "tsClose"      '閉じる場合
                Me.Close()
                Exit Sub
        End Select
    End Sub

    Private Sub OnePointButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles OnePointButton.MouseEnter
        ' Hovering swaps the help icon, and MouseLeave restores the original.
        OnePointButton.Image = My.Resources.OnePointIcon2
    End Sub
    Private Sub OnePointButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles OnePointButton.MouseLeave
        OnePointButton.Image = My.Resources.OnePointIcon1
    End Sub
    Private Sub OnePointAdviceSetSub()
        ToolTip2.IsBalloon = True
        ToolTip2.UseAnimation = True
        ToolTip2.UseFading = True
        ToolTip2.ToolTipIcon = ToolTipIcon.Info
        ' At 30000 ms, the balloon stays visible for up to 30 seconds, which leaves time to read
        ' the long message.
        ToolTip2.AutoPopDelay = 30000
        ToolTip2.ToolTipTitle = "機能説明"
        Dim OnePointMessage As String = "" & _
"①徒然MyPlan.NXのデータをフォルダごと取り外し可能な外部媒体にコピーします。" & vbNewLine & _
"②コピーされたデータはそのまま他のPCの徒然MyPlan.NXで利用することができます｡" & vbNewLine & _
"③USBﾒﾓﾘ等の取り外し可能な外部媒体を取り外す際は「安全な取り外し」操作を" & vbNewLine & _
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
        ' The explanation is attached only to OnePointButton and shows as an Info balloon titled
        ' with the function description.
        ToolTip2.SetToolTip(OnePointButton, OnePointMessage)
    End Sub
End Class
