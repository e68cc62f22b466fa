Imports LorraRia

''' <summary>
''' カレンダービュー（月表示）。Togetu の月を６週×７日の日付セルで表示する。
''' </summary>
Public Class frmCalendar

    Dim LoadSw As Boolean = False
    ''' <summary>
    ''' 42枚の日付セル。DGView1(i) は yyyymmdd(0, i) の日で、i Mod 7 が曜日の列、i \ 7 が週の行。
    ''' </summary>
    Public DGView1(41) As DataGridView
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' -1 は列幅を広げていない状態、0～6 は広げている曜日の列。
    ''' </summary>
    Private ExpandColIdx As Integer = -1

    Private Sub frmCalendar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        InputDGView = Nothing           '入力または編集中のセルのあるDGView = Nothing
        InputAreaReadySub(TextBox1)     '入力セル作成

        ' Mono does not re-anchor a hidden control when the view is maximized after Load, so that the
        ' lower part of the view would lie under the step buttons: there nothing is hidden.
        If Type.GetType("Mono.Runtime") Is Nothing Then
            SplitContainer1.Visible = False
            Panel2.Visible = False
            Panel3.Visible = False
            Panel4.Visible = False
            OnePointButton.Visible = False
        End If
        ' Mono keeps a button's text 4 px inside its edges and draws none lower than a line: the
        ' 24 px step buttons get 2 px of that back at top and bottom.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            For Each b As Button In {BackMBtn, HomeBtn, NextMBtn} : b.Padding = New Padding(0, -2, 0, -2) : Next
        End If

        Me.ControlBox = False
        Me.WindowState = FormWindowState.Maximized

        Me.BackColor = Module1.BaseMiddleColor2
        TodoDGView.ImeMode = Windows.Forms.ImeMode.On

        ToolTip1.Active = True
        ToolTip1.ShowAlways = True   ' Mono pops a tooltip in an MDI child up only with ShowAlways
        ToolTip1.IsBalloon = True
        ToolTip1.AutoPopDelay = 10000             '1000=1秒*10=10秒間
        ToolTip1.ToolTipIcon = ToolTipIcon.Info
        ToolTip1.ToolTipTitle = ""

        '42枚データグリッドビューの初期化
        ScheduleArea42InitSub()

        '小さなカレンダー初期化
        MdSmallCalendar.SmallCalendarInitSub(1, DataGridView4, Label4)
        MdSmallCalendar.SmallCalendarInitSub(2, DataGridView5, Label5)

        '以下ｺﾝﾃｷｽﾄﾒﾆｭｰ初期化
        MdSmallCalendar.SmallContextMenuCreateSub(DataGridView4)
        MdSmallCalendar.SmallContextMenuCreateSub(DataGridView5)
        Md日時未定ContextMenuStrip.TodoContextMenuCreateSub()

        Call OnePointAdviceSetSub()

        kickContextMenuSub(csKick31)                       '通知時期コンテキストメニュー
    End Sub
    Private Sub frmCalendar_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        '日時未定スケジュールとスプリットの境を呼び出し
        SplitContainer1.SplitterDistance = GetSetting("SelraLix.NX", "Startup", "MDISplitter", SplitContainer1.SplitterDistance)

        'スケジュール表示
        reFreshSub()

        Call TojitsuColExpandSub()

        Md日時未定Schedule.TodoDGViewInitSub(SplitContainer1, TodoDGView, tsSort1, tsSort2, tsSort3)

        'ボタンの位置調整
        Call BtnPosSetSub()

        SplitContainer1.Visible = True
        Panel2.Visible = True
        Panel3.Visible = True
        Panel4.Visible = True
        OnePointButton.Visible = True

        TodoVisibleChangeEngineSub1()

        LoadSw = True
    End Sub
    Private Sub frmCalendar_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If LoadSw = False Then Exit Sub

        If TextBox1.Visible Then
            doCalendarEnterSub("enter")
        End If

        TogetuCalendarDispSub()

        'ボタンの位置調整
        Call BtnPosSetSub()
    End Sub
    'フォームクロージング時
    Private Sub frmCalendar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If TextBox1.Visible Then
            doCalendarEnterSub("enter")
        End If

        If Not taskTrayFlag Then
            TextBox1.Dispose()
            Md日時未定ContextMenuStrip.TodoClassContextMenuDisposeSub()    '予定データにつけるクラスカラー用の３色の付いたコンテキストメニュー削除
            MdSmallCalendar.SmallClassContextMenuDisposeSub()       '小カレンダーの３色の付いたコンテキストメニュー削除
        End If
    End Sub
    'MDIスプリットが動いた時
    Private Sub SplitContainer1_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        If LoadSw = False Then Exit Sub

        Md日時未定Schedule.TodoDGViewInitSub(SplitContainer1, TodoDGView, tsSort1, tsSort2, tsSort3)

        If TodoVisibleFlag = False Then
            SaveSetting("SelraLix.NX", "Startup", "MDISplitter", CStr(SplitContainer1.SplitterDistance))
        End If
    End Sub
    'ボタンの位置調整
    Private Sub BtnPosSetSub()
        Dim d1 As Integer
        d1 = (Me.ClientSize.Width) - (NextMBtn.Right - BackMBtn.Left) - 12
        BackMBtn.Left = IIf(d1 >= 0, d1 / 2, 0)
        HomeBtn.Left = BackMBtn.Right + 2
        NextMBtn.Left = HomeBtn.Right + 2
    End Sub

    Private Sub DGView1_CelltPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)
        Dim iii As Integer
        If LoadSw = False Then Exit Sub

        '日付欄に六曜と記念日、休日の印を描く
        If e.RowIndex = -1 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            iii = Microsoft.VisualBasic.Right(sender.name, 2)

            Dim rokuyoString As String
            If rokuyoFlag = False Then
                Dim rokuyo As New RokuyoClass(yyyymmdd(0, iii).ToString("yyyy/MM/dd"))
                rokuyoString = rokuyo.rokuyoStringPro
                rokuyo = Nothing
            Else
                rokuyoString = ""
            End If

            TextRenderer.DrawText(e.Graphics, rokuyoString & " " & kinen(0, iii), New Font("メイリオ", 8), New Rectangle(52, 2, e.CellBounds.Width - (25) - (26), e.CellBounds.Height - (7)), Color.Black, TextFormatFlags.Default)
            If YasumiFunc(yyyymmdd(0, iii)) = 1 Then
                e.Graphics.FillEllipse(Brushes.LightPink, 1, 1, 20, 18)
            End If
            e.Paint(e.ClipBounds, DataGridViewPaintParts.ContentForeground)

            e.Handled = True
        End If

        If e.RowIndex = 0 Then
            e.Paint(e.ClipBounds, Not DataGridViewPaintParts.Border)

            Dim pen1 As New Pen(Color.Gray, 1)
            pen1.DashStyle = Drawing2D.DashStyle.Dot
            e.Graphics.DrawLine(pen1, e.CellBounds.X + 4, e.CellBounds.Top - 1, e.CellBounds.Right - 4, e.CellBounds.Top - 1)
            pen1.Dispose()

            e.Handled = True
        End If
    End Sub

    Private Sub BackMBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackMBtn.Click
        goNextBackSub(0)
    End Sub
    Private Sub NextMBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextMBtn.Click
        goNextBackSub(1)
    End Sub
    Private Sub HomeBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HomeBtn.Click
        goNextBackSub(2)
    End Sub

    Private Sub goNextBackSub(ByVal para As Integer)
        '   para 0=前月へ戻る  1=翌月へ進む  2=当日の月へ
        Select Case para
            Case 0
                Togetu = CDate(Togetu & "/01").AddMonths(-1).ToString("yyyy/MM")
            Case 1
                Togetu = CDate(Togetu & "/01").AddMonths(1).ToString("yyyy/MM")
            Case 2
                Togetu = Today.ToString("yyyy/MM")
        End Select

        'スケジュール表示
        reFreshSub()

        Call TojitsuColExpandSub()
    End Sub

    Private Sub tsTodoVisibleBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsTodoVisibleBtn.Click
        TodoVisibleChangeSub()
    End Sub

    Private Sub ToolStrip2_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip2.ItemClicked
        Call TodoSortSub(e, tsSort1, tsSort2, tsSort3)
    End Sub

#Region "マウスダウン"
    'いずれかの日付セルをマウスダウンした時にセルにスケジュールが書かれてあると
    'そのスケジュールに対するコンテキストメニューをcsコンテキスト管理の下に開く
    Private Sub DGView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If TextBox1.Visible Then Exit Sub
        'コンテキストメニューの出す為のセルインデックスを取得
        csCursorPosition.X = e.X
        csCursorPosition.Y = e.Y
        Call ContextMenuOpenSub(ContextMenuStrip1, csDelete31, csCopy31, csCut31, csPaste31, csClass31, csKanryo31, csKick31, Microsoft.VisualBasic.Right(sender.Name, 2), sender, e)
    End Sub
#End Region

#Region "コンテキストメニュー"
    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        If csColIdx > -1 Then
            csBackColorSave = csDGView.Item(csColIdx, csRowIdx).Style.BackColor
            csDGView.Item(csColIdx, csRowIdx).Style.BackColor = Color.LightSteelBlue
        End If

        'アラームをセットするＤＢへの書き込みのためのコンテキストメニューのセットアップ
        If csKick31.Enabled Then
            Dim Kick As ToolStripMenuItem
            For Each Kick In csKick31.DropDownItems
                Kick.Checked = IIf(Kick.Text = sKickDataTbl(csRowIdx), True, False)
            Next
        End If

        'クラスデータ設定
        Call ClassContextMenuCreateSub(csClass31)
        csOpenFlag = True
    End Sub
    Private Sub ContextMenuStrip1_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosingEventArgs) Handles ContextMenuStrip1.Closing
        ClassContextMenuDisposeSub()                                'クラスカラー用の３色の付いたコンテキストメニュー削除
        If csOpenFlag Then
            If csRowIdx < csDGView.RowCount AndAlso csRowIdx <> -1 Then
                csDGView.Item(csColIdx, csRowIdx).Style.BackColor = csBackColorSave
            End If
            csOpenFlag = False
        End If
    End Sub
    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        '選択された項目によって該当すべきことを実行する

        Select Case e.ClickedItem.Name
            Case "csDelete31"
                PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Nothing)
                ScheduleDeleteSub(yyyymmdd(0, csDateIdx), csRowIdx)
                UndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Nothing)
                csOpenFlag = False
                Call reFreshSub()     'スケジュール表示
            Case "csCopy31"
                Call csCopySub(yyyymmdd(0, csDateIdx), csRowIdx, 0)
            Case "csCut31"
                PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Nothing)
                Call csCutSub(yyyymmdd(0, csDateIdx), csRowIdx, 0)
                UndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Nothing)
                If kickRunSw1 = False Then      '通知時期が指定されていなかったら
                    csOpenFlag = False
                    Call reFreshSub()     'スケジュール表示
                End If
            Case "csPaste31"
                PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Nothing)
                Call csPasteSub(yyyymmdd(0, csDateIdx))
                UndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Nothing)
                csOpenFlag = False
                Call reFreshSub()     'スケジュール表示
            Case "csKanryo31"
                PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Nothing)
                Call csKanryoSub(yyyymmdd(0, csDateIdx), csRowIdx)
                UndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Nothing)
                csOpenFlag = False
                Call reFreshSub()     'スケジュール表示

            Case "csInput31"
                ' Mono leaves the menu drawn over the dialog that its item opens, so it is closed first.
                ContextMenuStrip1.Close()
                csDGView.BorderStyle = BorderStyle.FixedSingle
                InputDialogOpenSub(SplitContainer1.Panel1.PointToScreen(New Point(0, 0)), 1, csDateIdx)
                csDGView.BorderStyle = BorderStyle.None
                csOpenFlag = False
                reFreshSub()     'スケジュール表示

        End Select

    End Sub

    Private Sub csKick31_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles csKick31.DropDownItemClicked
        Dim s1 As String = IIf(e.ClickedItem.Text = "(消去)", "", e.ClickedItem.Text)

        PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Nothing)
        ScheduleUpdateSub4(yyyymmdd(0, csDateIdx), csRowIdx, 5, s1)
        UndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Nothing)
        csOpenFlag = False
        Call reFreshSub()     'スケジュール表示
    End Sub
    Private Sub csClass31_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles csClass31.DropDownOpening
        Dim idnum As Integer = 0
        Select Case csBackColorSave
            Case classIdColor(0) : idnum = 1
            Case classIdColor(1) : idnum = 2
            Case classIdColor(2) : idnum = 3
            Case classIdColor(3) : idnum = 4
            Case classIdColor(4) : idnum = 5
            Case classIdColor(5) : idnum = 6
        End Select

        'クラスカラー
        ClassDropDownOpeningSub(idnum)

    End Sub
    Private Sub csClass31_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles csClass31.DropDownClosed
        'クラスカラー
        ClassDropDownClosedSub()
    End Sub
    Private Sub csClass31_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles csClass31.DropDownItemClicked
        If e.ClickedItem.Name.ToString.ToLower >= "csclass00" And e.ClickedItem.Name.ToString.ToLower <= "csclass06" Then
            Dim slct As Integer = Int(Microsoft.VisualBasic.Right(e.ClickedItem.Name.ToString, 2))
            slct = IIf(slct = 6, 0, slct + 1)

            PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Nothing)
            ScheduleUpdateSub4(yyyymmdd(0, csDateIdx), csRowIdx, 4, slct)
            UndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Nothing)
            csOpenFlag = False
            '再表示
            Call reFreshSub()
        End If
    End Sub
#End Region

#Region "ドラッグ＆ドロップ"
    Private Sub DGView1_MouseDown_Drag(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If TextBox1.Visible Then Exit Sub

        'ドラッグのための情報をセットする
        doDragStartSub(sender, e)
    End Sub
    Private Sub DGView1_MouseMove_Drag(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If TextBox1.Visible Then Exit Sub

        'ドラッグされる情報の書き出し
        Call doDragMoveSub(sender, e)
    End Sub
    Private Sub DGView1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Call doDragOverSub(e, sender)
    End Sub
    Private Sub DGView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        'ドロップされた情報の書き込み
        Dim idx As Integer = Microsoft.VisualBasic.Right(CType(sender, DataGridView).Name, 2)
        If doDrop1(0, idx) Then
            Call DragDataDeleteSub(CType(sender, DataGridView), idx)

            reFreshSub()
        End If
    End Sub
    Private Sub frmCalendar_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        MdDragAndDrop操作.dragBox = Rectangle.Empty
        MdDragAndDrop操作.dragText = ""
        MdDragAndDrop操作.dragDate = Nothing
    End Sub
    Private Sub DGView1_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs)
        'キーが押されているか
        If (e.KeyState And 2) = 2 OrElse e.EscapePressed = True Then
            ' escキーが押された,またはマウスの右ボタンが押された
            e.Action = DragAction.Cancel

            QueryContinueDragFlag = True    'Lboxの書き込み実行を抑制するためのフラグ

            MdDragAndDrop操作.dragBox = Rectangle.Empty
            MdDragAndDrop操作.dragText = ""
            MdDragAndDrop操作.dragDate = Nothing
        End If
    End Sub
#End Region
    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup
        Dim idx_c As String = Microsoft.VisualBasic.Right(e.AssociatedControl.Name, 2)
        If idx_c >= "00" And idx_c <= "41" Then
            ToolTip1.ToolTipTitle = yyyymmdd(0, CInt(idx_c)).ToString("yyyy/M/d")
        End If
    End Sub
    '６週間分のデータグリッドビューをセットする
    Private Sub ScheduleArea42InitSub()
        Dim Xx1 As Integer
        For Xx1 = 0 To DGView1.GetUpperBound(0)
            DGView1(Xx1) = New DataGridView

            AddHandler DGView1(Xx1).MouseDown, AddressOf DGView1_MouseDown
            AddHandler DGView1(Xx1).MouseDown, AddressOf DGView1_MouseDown_Drag
            AddHandler DGView1(Xx1).MouseMove, AddressOf DGView1_MouseMove_Drag
            AddHandler DGView1(Xx1).DragOver, AddressOf DGView1_DragOver
            AddHandler DGView1(Xx1).DragDrop, AddressOf DGView1_DragDrop
            AddHandler DGView1(Xx1).MouseUp, AddressOf DGView1_MouseUp
            AddHandler DGView1(Xx1).Scroll, AddressOf DGView1_Scroll
            AddHandler DGView1(Xx1).CellPainting, AddressOf Me.DGView1_CelltPaint
            AddHandler DGView1(Xx1).Paint, AddressOf DGView1_Paint
            AddHandler DGView1(Xx1).CellMouseEnter, AddressOf Me.DGView1_CellMouseEnter
            AddHandler DGView1(Xx1).CellMouseLeave, AddressOf Me.DGView1_CellMouseLeave
            AddHandler DGView1(Xx1).QueryContinueDrag, AddressOf Me.DGView1_QueryContinueDrag
            ' 各ハンドラは名前の下2桁("00"～"41")から日付インデックスを得る
            DGView1(Xx1).Name = "DGView1_" & Xx1.ToString("00")
            Call DataGridViewInitSub1(DGView1(Xx1))
            DGView1(Xx1).ReadOnly = True
            DGView1(Xx1).BackgroundColor = System.Drawing.Color.White
            DGView1(Xx1).BorderStyle = System.Windows.Forms.BorderStyle.None
            DGView1(Xx1).ClearSelection()

            ' 列は曜日、行は週
            TableLayoutPanel1.Controls.Add(DGView1(Xx1), Xx1 Mod 7, Xx1 \ 7)
        Next
    End Sub

    '１枚分のデータグリッドビュー初期化
    Private Sub DataGridViewInitSub1(ByRef DGView As DataGridView)

        DataGridViewCommonSub(DGView)

        DGView.RowHeadersVisible = False
        DGView.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None

        DGView.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DGView.ColumnHeadersHeight = 20 * perDPIY
        DGView.ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
        DGView.ColumnHeadersDefaultCellStyle.BackColor = Color.White
        DGView.ColumnHeadersDefaultCellStyle.Font = New Font("メイリオ", 8, FontStyle.Regular)

        DGView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        DGView.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        DGView.Rows.Clear()
        DGView.ColumnCount = 1
        DGView.Columns(0).DefaultCellStyle.BackColor = Color.White

        DGView.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGView.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DGView.CellBorderStyle = DataGridViewCellBorderStyle.None
        DGView.ScrollBars = ScrollBars.Vertical

        DGView.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        DGView.ImeMode = ImeMode.On

        DGView.Dock = DockStyle.Fill
        DGView.BorderStyle = System.Windows.Forms.BorderStyle.None

        DGView.Margin = New Padding(1, 0, 1, 2)
        DGView.Columns(0).DefaultCellStyle.WrapMode = DataGridViewTriState.True
        DGView.RowsDefaultCellStyle.Font = New Font(fontName, fontSize)
        DGView.Columns(0).DefaultCellStyle.Padding = New Padding(2, 0, 0, 0)

    End Sub

    '月表示と小さなカレンダーを更新する
    Public Sub reFreshSub()
        Call YobiSetSub()               '項目：曜日のセット
        Call TogetuCalendarDispSub()    '42枚の日付やスケジュールを表示

        ' 小さなカレンダーは翌月と翌々月
        Yokugetu1 = CDate(Togetu & "/01").AddMonths(1).ToString("yyyy/MM")
        Yokugetu2 = CDate(Togetu & "/01").AddMonths(2).ToString("yyyy/MM")

        Call SmallCalendarDispSub(Yokugetu1, Yokugetu2)

    End Sub

    'Togetu の月の画面表示を更新
    Public Sub TogetuCalendarDispSub()
        Dim Xx1 As Integer

        ' yyyymmdd(0, 0～41) に表示する６週間の日付をセット。X が１日、Y が末日のセル
        Dim kekka As Point = CalenDateInitSub(Togetu, 1)

        MonthLabel1.Text = Togetu & "　" & monthNameEngSub(yyyymmdd(0, kekka.X).Month) & "/" & monthNameJapSub(yyyymmdd(0, kekka.X).Month)

        '日付で該当するｽｹｼﾞｭｰﾙＤＢから該当日分の予定データを作成する
        Call yoteiFileReadSub(0, DGView1.GetUpperBound(0))

        '日付で該当する記念日ＤＢから該当日分の記念日データを作成する
        Call kinenFileReadSub(0, DGView1.GetUpperBound(0))

        For Xx1 = 0 To DGView1.GetUpperBound(0)
            ' 当月以外の日は背景を ZengetuColor にする
            DGView1(Xx1).BackgroundColor = IIf(Xx1 >= kekka.X And Xx1 <= kekka.Y, TogetuColor, ZengetuColor)
            DGView1(Xx1).ColumnHeadersDefaultCellStyle.BackColor = DGView1(Xx1).BackgroundColor
        Next

        Call dispSchedule42Sub(0, DGView1.GetUpperBound(0))

        For Xx1 = 0 To DGView1.GetUpperBound(0)
            Call CalendarTooltipSetSub(ToolTip1, DGView1, Xx1)
        Next

        For Xx1 = 0 To DGView1.GetUpperBound(0)
            DGView1(Xx1).Invalidate()
        Next

    End Sub

    Private Sub dispSchedule42Sub(ByRef startPos As Integer, ByRef endPos As Integer)
        Dim Xx1 As Integer
        Dim iii As Integer

        Dim ddd As Integer
        Dim wwwStr1 As String

        '日付に該当する予定を取得し、書く
        For iii = startPos To endPos
            '１日のデータが何行あるか取得する(keyDateの行数を取得)
            ddd = ScheduleExtendFunction(scheduleData(0, iii))

            Dim d1 As Integer = yyyymmdd(0, iii).Day
            wwwStr1 = IIf(d1 < 10, " " & d1, d1) & "　 "
            DGView1(iii).Columns(0).HeaderCell.Value = wwwStr1 + Yobi(iii Mod 7)

            Select Case Yobi(iii Mod 7)
                Case "日" : DGView1(iii).ColumnHeadersDefaultCellStyle.ForeColor = Color.Red
                Case "土" : DGView1(iii).ColumnHeadersDefaultCellStyle.ForeColor = Color.Blue
                Case Else
                    DGView1(iii).ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
            End Select

            DGView1(iii).RowCount = ddd
            DGView1(iii).ClearSelection()

            For Xx1 = 0 To ddd - 1
                ' DGView1_MouseUp が "○" とタブ以降を取り除いてタイトルに戻す
                DGView1(iii).Item(0, Xx1).Value = "○" & sTitleTbl(Xx1) & vbTab & IIf(sTimeTbl(Xx1) = "", "", "（" & sTimeTbl(Xx1) & "～）")
                DGView1(iii).Item(0, Xx1).Style.BackColor = IIf(sColorTbl(Xx1) = 0, DGView1(iii).BackgroundColor, classIDColorSet(sColorTbl(Xx1)))

                KanryoStrikeoutSetSub(DGView1(iii), 0, Xx1, sKanryoFlagTbl(Xx1))

                DGView1(iii).Item(0, Xx1).Style.ForeColor = IIf(sKickDataTbl(Xx1) = "", Color.Black, Color.Red)
            Next
        Next

    End Sub

    'ワンポイントアドバイス
    Private Sub OnePointAdviceSetSub()
        ToolTip2.IsBalloon = True
        ToolTip2.UseAnimation = True
        ToolTip2.UseFading = True
        ToolTip2.ToolTipIcon = ToolTipIcon.Info
        ToolTip2.AutoPopDelay = 30000
        ToolTip2.ToolTipTitle = "機能説明"
        Dim tips As String = "中央の大きなカレンダーで当月分、左側の小さなカレンダーで翌月と翌々月分のスケジュール、" & vbCrLf _
                             & "更に右側のリストでは日時未定のスケジュールを管理することができます｡" & vbCrLf _
                             & "◇スケジュール表示枠をクリックすると小さな入力用ボックスが開きます｡" & vbCrLf _
                             & "◇日付の欄をクリックするとその曜日の列幅が広がり､もう一度クリックすると元に戻ります｡" & vbCrLf _
                             & "◇右クリックするとコンテキストメニューが開きます｡" & vbCrLf _
                             & "◇ドラッグ＆ドロップでスケジュールを操作することができます。" & vbCrLf _
                             & "◇マウスでポイントした日のスケジュールがポップアップ表示されます｡" & vbCrLf _
                             & "◇左側の小さなカレンダーをダブルクリックすると入力ダイアログが開きます｡" & vbCrLf _
                             & "◇日曜日の位置や六曜の扱い等を環境設定ﾀﾞｲｱﾛｸﾞから指定できます｡" & vbCrLf _
                             & "◇スケジュールデータは他のビューと共通です。"
        ToolTip2.SetToolTip(OnePointButton, tips)
    End Sub

    'マウスアップ
    Private Sub DGView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If QueryContinueDragFlag Then QueryContinueDragFlag = False : Exit Sub

        Dim Xx As Integer
        Dim Yy As Integer = 0
        Dim TmpStr As String

        If e.Button = Windows.Forms.MouseButtons.Left Then
            For Yy = 0 To DGView1.GetUpperBound(0)
                If Not DGView1(Yy) Is DirectCast(sender, DataGridView) Then
                    DGView1(Yy).ClearSelection()
                End If
            Next
            If csOpenFlag Then DirectCast(sender, DataGridView).ClearSelection() : Exit Sub        'コンテキストメニュー作動中ならこの指令は無効とする
            If TextBox1.Visible Then
                doCalendarEnterSub("enter")
                DirectCast(sender, DataGridView).ClearSelection() : Exit Sub
            End If

            InputDGView = DirectCast(sender, DataGridView)
            InputDGViewIdx = Microsoft.VisualBasic.Right(InputDGView.Name, 2)

            Dim Info As DataGridView.HitTestInfo = InputDGView.HitTest(e.X, e.Y)
            ' 日付欄のクリックはその曜日の列幅を広げる/戻す
            ' (Type で見る: Mono の HitTest は空き領域でも座標を持ち HitTestInfo.Nowhere と等しくならない)
            If Info.Type <> DataGridViewHitTestType.None And Info.RowIndex = -1 Then
                Call ColPowerExpandEngineSub(InputDGViewIdx Mod 7)
            Else

                If Info.RowIndex = -1 Then
                    InputDGView.RowCount = InputDGView.RowCount + 1
                    InputRowIdx = InputDGView.RowCount - 1
                    TmpStr = ""
                Else
                    InputRowIdx = InputDGView.CurrentCell.OwningRow.Index
                    TmpStr = IIf(Microsoft.VisualBasic.Left(InputDGView.CurrentCell.Value, 1) = "○", Microsoft.VisualBasic.Mid(InputDGView.CurrentCell.Value, 2), InputDGView.CurrentCell.Value)
                    Xx = TmpStr.IndexOf(vbTab)
                    If TmpStr <> "" AndAlso Xx > 0 Then
                        TmpStr = TmpStr.Substring(0, Xx)
                    End If
                End If

                '入力時は自動的に列幅を広げる
                If AutoExpandFlag AndAlso ExpandColIdx <> InputDGViewIdx Mod 7 Then
                    Call ColPowerExpandEngineSub(InputDGViewIdx Mod 7)
                End If

                Call TextBoxSetSub(InputDGView, 0, InputRowIdx, TextBox1)

                oldCellText = TmpStr

                TextBox1.Text = TmpStr
                ToolTip1.Active = False                      '日付ツールチップを消す
                TextBox1.Visible = True : TextBox1.BringToFront() : TextBox1.Focus()

            End If

        End If

    End Sub
    Private Sub DGView1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        If TextBox1.Visible Then
            doCalendarEnterSub("cancel")
        End If
        DirectCast(sender, DataGridView).Invalidate()
    End Sub
    '入力セルでリターン・カーソルキー等が押されたとき
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = ChrW(13) Then
            '確定
            Call doCalendarEnterSub("enter")
        ElseIf e.KeyChar = ChrW(27) Then
            'キャンセル
            Call doCalendarEnterSub("cancel")
        ElseIf e.KeyChar = ChrW(9) Then
            e.Handled = True
        End If

    End Sub

    Private Sub TextBox1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.VisibleChanged
        Dim Xx1 As Integer

        If LoadSw = False Then Exit Sub

        ControlEnabledSub(TextBox1)

        For Xx1 = 0 To DGView1.GetUpperBound(0)
            DGView1(Xx1).ReadOnly = Not TextBox1.Visible
        Next

    End Sub

    Private Sub doCalendarEnterSub(ByVal para As String)

        If para.ToLower = "enter" Then
            If TextBox1.Text <> oldCellText Then
                CellEndEditSub(InputDGViewIdx, InputRowIdx, TabCrlfDeleteSub(TextBox1))
                Call reFreshSub()     'スケジュール表示
            Else
                If oldCellText = "" Then
                    InputDGView.RowCount = InputDGView.RowCount - 1
                End If
            End If

        ElseIf para.ToLower = "cancel" Then
            If oldCellText = "" Then
                InputDGView.RowCount = InputDGView.RowCount - 1
            End If

        End If

        oldCellText = ""
        TextBox1.Text = ""
        TextBox1.Visible = False
        ToolTip1.Active = True
        InputDGView.ClearSelection()
        InputDGViewIdx = -1
        InputDGView = Nothing
    End Sub

    Private Sub DGView1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim Idx As Integer = Microsoft.VisualBasic.Right(sender.name, 2)

        '当日の枠は TojituBorderColor で太く描く
        If yyyymmdd(0, Idx) = Today Then
            Dim Tp1 As New Pen(TojituBorderColor, 2)
            e.Graphics.DrawRectangle(Tp1, New Rectangle(1, 1, CType(sender, DataGridView).DisplayRectangle.Width - 2, CType(sender, DataGridView).DisplayRectangle.Height - 2))
            Tp1.Dispose()
        Else
            Dim Tp1 As New Pen(Color.Gray, 1)
            e.Graphics.DrawRectangle(Tp1, New Rectangle(1, 1, CType(sender, DataGridView).DisplayRectangle.Width - 2, CType(sender, DataGridView).DisplayRectangle.Height - 2))
            Tp1.Dispose()
        End If

    End Sub
    Private Sub DGView1_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs)

        If e.RowIndex = -1 Then
            DirectCast(sender, DataGridView).Columns(0).HeaderCell.Style.BackColor = Module1.BaseMiddleColor2
            Me.Cursor = Cursors.Hand
        End If

    End Sub

    Private Sub DGView1_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs)

        If e.RowIndex = -1 Then
            DirectCast(sender, DataGridView).Columns(0).HeaderCell.Style.BackColor = Color.Empty
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub TojitsuColExpandSub()
        If TodayExpandFlag = True Then
            Dim cIdx As Integer
            For cIdx = 0 To DGView1.GetUpperBound(0)
                If yyyymmdd(0, cIdx) = Today Then

                    If cIdx Mod 7 = ExpandColIdx Then Exit Sub

                    Call ColPowerExpandEngineSub(cIdx Mod 7)

                    Exit Sub
                End If
            Next
            'ここへきた時は当日が表示されていないとき
            Call ColPowerExpandEngineSub(ExpandColIdx)
        End If

    End Sub
    Private Sub ColPowerExpandEngineSub(ByVal colIdx As Integer)
        TableLayoutPanel1.SuspendLayout()

        ' 広げている列を指定すると通常の幅に戻す
        If colIdx = ExpandColIdx Then
            ExpandColIdx = -1
        Else
            ExpandColIdx = colIdx
        End If
        For i1 As Integer = 0 To 6
            ' 広げる列は40、他の６列は10 (計100)。通常は７列とも同じ幅
            TableLayoutPanel1.ColumnStyles(i1) = New ColumnStyle(SizeType.Percent, IIf(ExpandColIdx = -1, 14, IIf(i1 = ExpandColIdx, 40, 10)))
        Next

        TableLayoutPanel1.ResumeLayout(True)
        TableLayoutPanel1.PerformLayout()

    End Sub

End Class
