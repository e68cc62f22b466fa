' Runs a tabbed settings form. It restores the last-used tab and initializes each tab's controls
' when that tab is selected. A tab's edits are written only when the apply button (tekiBtn) is
' clicked. The button's Enabled state acts as the pending-edits flag shared by the close,
' tab-change and apply handlers: while it is on, the user cannot switch tabs and is asked before
' closing. LoadSw stays False until the form is first shown, so tab changes made during loading
' bypass both the guard and the per-tab initialization.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports LorraRia

Partial Friend Class frmConfiguration
	Inherits System.Windows.Forms.Form
	Public WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Public WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
	Friend WithEvents ColorBtn2 As System.Windows.Forms.Button
	Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
	Friend WithEvents ColorBtn3 As System.Windows.Forms.Button
    Public WithEvents CheckBox17 As System.Windows.Forms.CheckBox
    Public WithEvents CheckBox18 As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
	Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Public WithEvents CheckBox19 As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Public WithEvents TextBox14 As System.Windows.Forms.TextBox
    Public WithEvents TextBox13 As System.Windows.Forms.TextBox
    Public WithEvents fontBtn As System.Windows.Forms.Button
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Public WithEvents CheckBox20 As System.Windows.Forms.CheckBox
    Public WithEvents SelBtn As System.Windows.Forms.Button
    Public WithEvents TextBox15 As System.Windows.Forms.TextBox
    Public WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Public WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Public WithEvents GroupBox14 As System.Windows.Forms.GroupBox
	Friend WithEvents ColorBtn4 As System.Windows.Forms.Button
	Friend WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Public WithEvents GroupBox15 As System.Windows.Forms.GroupBox
	Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Public WithEvents CheckBox21 As System.Windows.Forms.CheckBox
	Friend WithEvents Label23 As System.Windows.Forms.Label
	Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
	Friend WithEvents Label25 As System.Windows.Forms.Label
	Friend WithEvents Label24 As System.Windows.Forms.Label
	Friend WithEvents Label26 As System.Windows.Forms.Label
	Friend WithEvents Label27 As System.Windows.Forms.Label
	Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Public WithEvents CheckBox22 As System.Windows.Forms.CheckBox
	Friend WithEvents Label28 As System.Windows.Forms.Label
	Friend WithEvents ClassTextBox_5 As System.Windows.Forms.TextBox
	Friend WithEvents ClassTextBox_4 As System.Windows.Forms.TextBox
	Friend WithEvents ClassTextBox_3 As System.Windows.Forms.TextBox
	Friend WithEvents ClassTextBox_2 As System.Windows.Forms.TextBox
	Friend WithEvents ClassTextBox_1 As System.Windows.Forms.TextBox
	Friend WithEvents ClassTextBox_0 As System.Windows.Forms.TextBox
    Public WithEvents CheckBox23 As System.Windows.Forms.CheckBox
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents Panel3 As System.Windows.Forms.Panel
#Region "フローティングメニュー用プロパティ"
    ''' <summary>
    ''' Stores the X coordinate that the Load handler copies into Me.Location, so it must be set
    ''' before the form loads.
    ''' </summary>
    WriteOnly Property LocationXLink() As Integer
        Set(ByVal value As Integer)
            Me.LocationX = value
        End Set
    End Property
    ''' <summary>
    ''' Stores the Y coordinate, which is applied with LocationX when the form loads.
    ''' </summary>
    WriteOnly Property LocationYLink() As Integer
        Set(ByVal value As Integer)
            Me.LocationY = value
        End Set
    End Property
#End Region


    ''' <summary>
    ''' Prepares the form before it is displayed: it fills the control arrays, restores the saved
    ''' tab, runs the base initialization and positions the window.
    ''' </summary>
    Private Sub frmConfiguration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '初期化…(1)
        ToolTip1.IsBalloon = True
        ToolTip1.ToolTipIcon = ToolTipIcon.Info
        ToolTip1.ToolTipTitle = "説明"
        Label19.BorderStyle = BorderStyle.None
        Label19.Text = ""
        folderPath = MyPlanPath

        ' The six class buttons and text boxes are placed in index arrays so they can be reached
        ' by number 0 to 5. This happens before BaseInitSub runs.
        classIdButton(0) = ClassColorButton_0
        classIdButton(1) = ClassColorButton_1
        classIdButton(2) = ClassColorButton_2
        classIdButton(3) = ClassColorButton_3
        classIdButton(4) = ClassColorButton_4
        classIdButton(5) = ClassColorButton_5

        classIdTextBox(0) = ClassTextBox_0
        classIdTextBox(1) = ClassTextBox_1
        classIdTextBox(2) = ClassTextBox_2
        classIdTextBox(3) = ClassTextBox_3
        classIdTextBox(4) = ClassTextBox_4
        classIdTextBox(5) = ClassTextBox_5

        ' LoadSw is still False here, so the tab-change handler returns at once and that tab's own
        ' init routine does not run. For example, if currentTab is 3, only BaseInitSub below runs
        ' and MailInitSub is skipped.
        TabControl1.SelectedIndex = currentTab

        BaseInitSub()
        ToolTipTextSub()



        ' Disabled after the init routines so the form opens with no pending edits, whatever state
        ' those routines left the button in.
        tekiBtn.Enabled = False
        Me.Location = New Point(Me.LocationX, Me.LocationY)
    End Sub

    ''' <summary>
    ''' From here on, tab changes are treated as user actions by the SelectedIndexChanged handler.
    ''' </summary>
    Private Sub frmConfiguration_Shown(ByVal sender As Object, ByVal e As System.EventArgs)
        LoadSw = True
    End Sub

    Private Sub frmConfiguration_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' An enabled apply button means unapplied edits. Answering No cancels the close and keeps
        ' the form open.
        If tekiBtn.Enabled = True Then
            If MsgBox("適用されていない設定変更があります。このまま終了してもいいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If LoadSw = False Then Exit Sub

        '更新されている項目があれば先に処理する
        If tekiBtn.Enabled = True Then
            ' Setting SelectedIndex back re-raises this event. The nested call exits on this line
            ' because the index now equals currentTab. For example, with currentTab 1 and a click
            ' on tab 2, the index returns to 1, the nested call exits, and the outer call shows
            ' the message.
            If TabControl1.SelectedIndex = currentTab Then Exit Sub
            TabControl1.SelectedIndex = currentTab
            MsgBox("更新されている項目があります。先に適用ボタンをクリックして下さい", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground)
            Exit Sub
        End If


        ' Reached only when there are no pending edits, so it is safe to adopt the new tab as the
        ' one whose controls are live.
        currentTab = TabControl1.SelectedIndex

        ' Tab 4 shows this notice every time it is selected, before its init routine runs.
        If currentTab = 4 Then
            Dim Str As String = "【ネットワーク保存機能を利用する前にご覧下さい】" & vbCrLf & vbCrLf
            Str = Str & "「ネットワーク保存機能」はスケジュールを共有化するために有効な機能であり、機能を搭載した当時はその役割を十分に果たしていました。" & vbCrLf
            Str = Str & "しかし、現在では情報共有化のための更に有効な機能が世の中のITベンダーから公開されていますので、"
            Str = Str & "作者としては、ネットワーク保存機能に代えて、それらの機能を利用されることをお勧めします。" & vbCrLf & vbCrLf
            Str = Str & "それらの機能は、通常、独立したソフトとしてネットで公開されており、徒然MyPlan.NXはそれらのソフトと連携して動作することになります。" & vbCrLf & vbCrLf
            Str = Str & "例えば「DropBox」というソフトは、複数のPC間で特定のフォルダの内容を自動的に同期する機能を持ちますので、"
            Str = Str & "アップロード・ダウンロードといった人為的な操作を全く意識する必要がありません。" & vbCrLf
            Str = Str & "基本的には有償ですが、ある一定の容量までは無償で利用できます。その容量は徒然MyPlan.NXにとって十分なサイズです。" & vbCrLf & vbCrLf
            Str = Str & "ちなみに、作者も現在ではネットワーク保存機能の利用をやめ「DropBox」を利用しています。"
            Str = Str & "DropBoxが管理するフォルダを徒然MyPlan.NXのスケジュール用ルートフォルダに割り当てることにより、パワーアップした徒然MyPlan.NXを大変便利に利用しています。"
            MsgBox(Str, MsgBoxStyle.Information, "徒然MyPlan.NX")
        End If

        ' Each tab reloads its controls from the current settings on every visit, which discards
        ' nothing because pending edits block leaving a tab.
        Select Case TabControl1.SelectedIndex
            Case 0
                'システム設定
                '初期化…(1)
                BaseInitSub()
            Case 1
                'スケジュール設定
                '初期化…(1)
                ScheduleInitSub()
            Case 2
                'ログイン設定
                '初期化…(1)
                LoginInitSub()
            Case 3
                'メール設定
                '初期化…(1)
                MailInitSub()
            Case 4
                'ネットワーク設定
                '初期化…(1)
                NetworkInitSub()

            Case 5
                'その他の設定
                '初期化…(1)
                DesktopCalendarSub()
        End Select


    End Sub

    ''' <summary>
    ''' Applies the edits of the visible tab only. Index 0 maps to tekiyoSub0 and index 1 to
    ''' tekiyoSub1. Indexes 2 to 5 map to tekiyoSub3 through tekiyoSub6.
    ''' </summary>
    Private Sub tekiBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Select Case TabControl1.SelectedIndex
            Case 0
                Call tekiyoSub0()
            Case 1
                Call tekiyoSub1()
            Case 2
                Call tekiyoSub3()
            Case 3
                Call tekiyoSub4()
            Case 4
                Call tekiyoSub5()
            Case 5
                Call tekiyoSub6()
        End Select
        ' Clearing the flag releases the tab-change guard and the close prompt.
        tekiBtn.Enabled = False
    End Sub

End Class
