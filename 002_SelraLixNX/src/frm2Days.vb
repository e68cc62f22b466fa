''' <summary>
''' A two-day schedule view. Two grids are built in code, and each lists the entries of one day,
''' starting at dFirstDate. Two small month calendars and an undated-task table sit beside them.
''' Load builds the controls and keeps them hidden, and Shown fills the dates, draws the data and
''' reveals the controls. Shown then sets LoadSw, which the resize, splitter, font and edit-box
''' handlers wait for. Clicking a day row opens one shared text box over that row, and
''' do2DaysViewEnterSub either writes the text back or discards it. Context menu and drag actions
''' change one day's data between PreUndoDataSaveSub and UndoDataSaveSub, then redraw through
''' reDisp2DaysSub.
''' </summary>
Friend Class frm2Days

    ''' <summary>
    ''' Stays False until Shown has filled yyyymmdd and drawn the grids. The Resize raised by
    ''' maximizing in Load, and the splitter restore in Shown, therefore neither redraw nor save
    ''' anything.
    ''' </summary>
    Private LoadSw As Boolean = False
    ''' <summary>
    ''' Holds the "yyyy/MM" month of the first shown day. reDisp2DaysSub passes it, and the month
    ''' after it, to the small calendars.
    ''' </summary>
    Public Togetu2Days As String
    ''' <summary>
    ''' The upper bound 1 gives two day grids, indices 0 and 1. Each grid's name ends in its
    ''' two-digit index, and the handlers parse that index back with Right(name, 2).
    ''' </summary>
    Public DGView1(1) As DataGridView       '日付カレンダーを配列で生成する
    ''' <summary>
    ''' One editor shared by both grids and moved over the row being edited. Its Visible property
    ''' serves everywhere in this class as the flag for an edit in progress.
    ''' </summary>
    Public WithEvents TextBox1 As TextBox   '入力用テキストボックスを生成する
    Private Sub frm2Days_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' No grid is the edit target yet; DGView1_MouseUp sets one before do2DaysViewEnterSub
        ' reads it.
        InputDGView = Nothing
        Call InputAreaReadySub(TextBox1)    '入力用ボックスの初期処理
        ' The controls stay hidden until Shown has loaded the data and placed the buttons.
        ' Mono does not re-anchor a hidden control when the view is maximized after Load, so that the
        ' lower part of the view would lie under the step buttons: there nothing is hidden.
        If Type.GetType("Mono.Runtime") Is Nothing Then
            SplitContainer1.Visible = False
            Panel2.Visible = False
            Panel3.Visible = False
            Panel4.Visible = False
            ToolStrip2.Visible = False
            OnePointButton.Visible = False
        End If
        Me.ControlBox = False                           '枠無し表示にする
        ' Maximizing here raises Resize, which returns at once because LoadSw is still False.
        Me.WindowState = FormWindowState.Maximized      'スクリーンサイズに変更
        Me.BackColor = BaseMiddleColor2

        TodoDGView.ImeMode = Windows.Forms.ImeMode.On

        'Big日時未定テーブルのデフォルト設定をする
        Call YobiSetSub()

        ToolTip1.Active = True
        ToolTip1.ShowAlways = True   ' Mono pops a tooltip in an MDI child up only with ShowAlways
        ToolTip1.IsBalloon = True                       'バルーン型ヒントとする
        ToolTip1.AutoPopDelay = 10000                   '自動消去の時間を10秒にする
        ToolTip1.ToolTipIcon = ToolTipIcon.Info         '標準アイコンをi（情報）とする
        ToolTip1.ToolTipTitle = ""                      '標準タイトルを設定する

        ' Must run before Shown, because Date2InitSub and Schdule2DaysReadAndDispSub index DGView1
        ' and its first column.
        Call BigCalendarInitSub()                       '日付カレンダーのコントロールの生成と初期処理
        Call SmallCalendarInitSub(1, DataGridView4, Label4)      '1番目の小カレンダーの初期処理
        Call SmallCalendarInitSub(2, DataGridView5, Label5)      '2番目の小カレンダーの初期処理
        Call SmallContextMenuCreateSub(DataGridView4)            '初期処理でcsDGViewとする
        Call SmallContextMenuCreateSub(DataGridView5)
        Call TodoContextMenuCreateSub()                 '日時未定コントロールのコンテキストメニュー項目を設定する

        Call OnePointAdviceSetSub()     'ワンポイントアドバイスを設定する

        Call kickContextMenuSub(csKick2)
        ' Any SelectedIndexChanged this raises is ignored because LoadSw is False, so the stored
        ' font size is not written back during load.
        ComboBox1.Text = fontSize2Days

    End Sub

    Private Sub frm2Days_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        SplitContainer1.SplitterDistance = GetSetting("SelraLix.NX", "Startup", "MDISplitter", SplitContainer1.SplitterDistance)
        ' Order matters: the dates come from dFirstDate first, then the month is taken from day 0,
        ' and only then does reDisp2DaysSub read both.
        Call Date2InitSub()                                 '日付２日分初期化
        Togetu2Days = yyyymmdd(0, 0).ToString("yyyy/MM")    '当日の年月
        Call reDisp2DaysSub()
        Call TodoDGViewInitSub(SplitContainer1, TodoDGView, tsSort1, tsSort2, tsSort3)     '日時未定テーブルを２段組にするために再設定
        SplitContainer1.Visible = True
        Panel2.Visible = True
        Panel3.Visible = True
        Panel4.Visible = True
        ToolStrip2.Visible = True
        OnePointButton.Visible = True
        ' Runs after Panel4 is visible so the centring uses its final width.
        Call BtnPosSetSub()                         'ボタンの位置を調整
        Call TodoVisibleChangeEngineSub1()          '日時未定表示を固定していたら表示する
        ' Set last, so the handlers gated by LoadSw only act once the view is complete.
        LoadSw = True

    End Sub

    Private Sub frm2Days_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize

        If Not LoadSw Then Exit Sub

        ' Writes back an open edit whose text changed, because the rows are rebuilt next and the
        ' box would no longer sit over its row.
        If TextBox1.Visible Then Call do2DaysViewEnterSub("enter")         '他の表示に移る時入力モードを解除する

        Call Schdule2DaysReadAndDispSub()
        Call BtnPosSetSub()         'ボタンの位置を調整

        '日付カレンダーの再描画（枠が消えるため）
        DGView1(0).Invalidate()
        DGView1(1).Invalidate()

    End Sub

    Private Sub frm2Days_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        ' Any open edit is written back first. When taskTrayFlag is set, the text box and the
        ' class menus are kept rather than disposed.
        If TextBox1.Visible Then Call do2DaysViewEnterSub("enter")         '他の表示に移る時入力モードを解除する
        If Not taskTrayFlag Then
            TextBox1.Dispose()
            Call TodoClassContextMenuDisposeSub()   '日時未定テーブルと小カレンダーの色のコンテキストメニューのdispose処理
            Call SmallClassContextMenuDisposeSub()
        End If

    End Sub

    Private Sub SplitContainer1_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles SplitContainer1.SplitterMoved

        If Not LoadSw Then Exit Sub
        ' The undated table is laid out again for the new split.
        Call TodoDGViewInitSub(SplitContainer1, TodoDGView, tsSort1, tsSort2, tsSort3)     '日時未定テーブルを２段組にするために再設定
        If Not TodoVisibleFlag Then SaveSetting("SelraLix.NX", "Startup", "MDISplitter", SplitContainer1.SplitterDistance)

    End Sub
    ''' <summary>
    ''' Centres the three adjacent buttons in Panel4 using their current span. For example, if
    ''' Panel4 is 600 wide and BackBtn.Left to NextBtn.Right spans 240, BackBtn goes to 180 and the
    ''' other two follow edge to edge.
    ''' </summary>
    Private Sub BtnPosSetSub()

        'ボタンの位置を中央に揃える
        BackBtn.Left = (Panel4.Width - (NextBtn.Right - BackBtn.Left)) / 2
        HomeBtn.Left = BackBtn.Right
        NextBtn.Left = HomeBtn.Right

    End Sub
    ''' <summary>
    ''' Draws a 2-pixel frame inside the grid whose day is today. It is attached to each day grid in
    ''' BigCalendarInitSub.
    ''' </summary>
    Private Sub DGView1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs)

        Dim myPen As Pen
        Dim sIdx As Integer

        myPen = New Pen(TojituBorderColor, 2)
        myPen.DashStyle = Drawing2D.DashStyle.Solid
        ' The name "DGView1_01" gives "01", which late binding turns into index 1.
        sIdx = Microsoft.VisualBasic.Right(sender.name, 2)    'name乱数の下2桁を取り出す。
        '当日枠の描画
        If yyyymmdd(0, sIdx) = Today Then
            e.Graphics.DrawRectangle(myPen, New Rectangle(1, 1, CType(sender, DataGridView).DisplayRectangle.Width - 3, CType(sender, DataGridView).Height - 3))
        End If
        ' A new pen is made on each paint and released here.
        myPen.Dispose()

    End Sub

    ''' <summary>
    ''' Three buttons share this handler; all of them step back one day.
    ''' </summary>
    Private Sub BackBtn_Click(sender As Object, e As EventArgs) Handles BackBtn.Click, Button2.Click, BackBtn2.Click

        Call goNextBackSub(1)

    End Sub

    Private Sub NextBtn_Click(sender As Object, e As EventArgs) Handles NextBtn.Click, NextBtn2.Click

        Call goNextBackSub(2)

    End Sub

    Private Sub HomeBtn_Click(sender As Object, e As EventArgs) Handles HomeBtn.Click, HomeBtn2.Click

        Call goNextBackSub(0)

    End Sub
    ''' <summary>
    ''' 0 returns to today, 1 moves back one day and 2 moves forward one day, so the second day
    ''' shown becomes the first or the reverse. Any other value keeps dFirstDate and only redraws.
    ''' </summary>
    Private Sub goNextBackSub(para As Integer)

        Select Case para
            Case 0
                dFirstDate = Today.ToString("yyyy/MM/dd")
            Case 1
                dFirstDate = dFirstDate.AddDays(-1)
            Case 2
                dFirstDate = dFirstDate.AddDays(1)
        End Select
        Call Date2InitSub()                                 '日付２日分初期化
        ' Recomputed on each step, so moving past a month's last day also moves both small
        ' calendars on a month.
        Togetu2Days = yyyymmdd(0, 0).ToString("yyyy/MM")    '当日の年月
        Call reDisp2DaysSub()

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        If Not LoadSw Then Exit Sub
        ' The choice is stored under "StartUp" and applied on the next grid redraw, which sets the
        ' font on every row and cell.
        fontSize2Days = ComboBox1.Text
        SaveSetting("SelraLix.NX", "StartUp", "fontSize2Days", fontSize2Days.ToString())
        Call Schdule2DaysReadAndDispSub()

    End Sub
    Private Sub tsTodoVisibleBtn_Click(sender As Object, e As EventArgs) Handles tsTodoVisibleBtn.Click

        Call TodoVisibleChangeSub()

    End Sub

    Private Sub ToolStrip2_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip2.ItemClicked

        'ソート処理へ
        Call TodoSortSub(e, tsSort1, tsSort2, tsSort3)

    End Sub
    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup

        Dim sIdx As String
        ' The day grids end in "00" and "01" and get their own date as the balloon title. Other
        ' controls keep the title that was last set.
        sIdx = Microsoft.VisualBasic.Right(e.AssociatedControl.Name, 2)
        '日付部分だけのtooltipタイトルとする
        If sIdx = "00" Or sIdx = "01" Then
            ToolTip1.ToolTipTitle = yyyymmdd(0, CType(sIdx, Integer)).ToString("yyyy/M/d")
        End If

    End Sub

    Private Sub DGView1_MouseDown(sender As Object, e As MouseEventArgs)

        If Not TextBox1.Visible Then
            ' The position is stored in a shared field before ContextMenuOpenSub receives the grid
            ' index, the grid and the event.
            csCursorPosition.X = e.X   '５つのグリッドに共通とする
            csCursorPosition.Y = e.Y
            ' Nothing happens while the edit box is shown.
            Call ContextMenuOpenSub(CType(Microsoft.VisualBasic.Right(sender.Name, 2), Integer), sender, e)

        End If

    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

        Dim Menu As ToolStripMenuItem
        '選択中セルの色を退避して選択色とする
        If csColIdx > -1 Then
            csBackColorSave = csDGView(csColIdx, csRowIdx).Style.BackColor
            csDGView(csColIdx, csRowIdx).Style.BackColor = Color.LightSteelBlue
        End If

        If csKick2.Enabled Then
            ' メニュー項目のリストを順番に取得する
            For Each Menu In csKick2.DropDownItems
                '現在の値をラジオボタンに反映する
                Menu.Checked = IIf(Menu.Text = sKickDataTbl(csRowIdx), True, False)
            Next

        End If

        Call ClassContextMenuCreateSub(csClass2)                    '色クラス指定
        ' Marks the menu as open. DGView1_MouseUp uses this to ignore the left click that
        ' dismisses it, and Closing uses it to restore the highlight.
        csOpenFlag = True

    End Sub

    Private Sub ContextMenuStrip1_Closing(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.ToolStripDropDownClosingEventArgs) Handles ContextMenuStrip1.Closing

        ' The class submenu built in Opening is released on every close.
        Call ClassContextMenuDisposeSub()
        ' Handlers that rebuild the rows clear this flag first, so the saved colour is not painted
        ' onto a redrawn row. The RowCount test covers a row index past the end.
        If csOpenFlag Then
            '選択中セルの色を元に戻す
            If csRowIdx < csDGView.RowCount AndAlso csRowIdx <> -1 Then csDGView(csColIdx, csRowIdx).Style.BackColor = csBackColorSave
            csOpenFlag = False

        End If

    End Sub
    ''' <summary>
    ''' Each action that changes data is bracketed by PreUndoDataSaveSub and UndoDataSaveSub for the
    ''' day it changes, then clears csOpenFlag and redraws.
    ''' </summary>
    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked

        Dim csMenuItem As String

        csMenuItem = e.ClickedItem.Name
        Select Case csMenuItem
            Case "csAllCopy2"               '当日の全スケジュールを翌日ヘコピーする
                ' Both copy-all items always write into the second shown day, index 1, whichever
                ' grid was clicked.
                PreUndoDataSaveSub(1, yyyymmdd(0, 1))
                Call ScheduleAllCopySub(0)
                Call UndoDataSaveSub(1, yyyymmdd(0, 1))
                csOpenFlag = False
                Call reDisp2DaysSub()    '当日の色クラスを反映させる
            Case "csMiCopy2"                '未完了のスケジュールを翌日ヘコピーする
                PreUndoDataSaveSub(1, yyyymmdd(0, 1))
                Call ScheduleAllCopySub(1)
                Call UndoDataSaveSub(1, yyyymmdd(0, 1))
                csOpenFlag = False
                Call reDisp2DaysSub()    '当日の色クラスを反映させる
            Case "csDelete2"                'スケジュールの削除
                PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx))
                Call ScheduleDeleteSub(yyyymmdd(0, csDateIdx), csRowIdx)
                Call UndoDataSaveSub(1, yyyymmdd(0, csDateIdx))
                csOpenFlag = False
                Call reDisp2DaysSub()
            Case "csCopy2"              'スケジュールのコピー　当日の場合
                ' Copy changes no data, so there is no undo save and no redraw, and Closing
                ' restores the highlight.
                Call csCopySub(yyyymmdd(0, csDateIdx), csRowIdx, 0)
            Case "csCut2"               'スケジュールの移動
                PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx))
                Call csCutSub(yyyymmdd(0, csDateIdx), csRowIdx, 0)
                Call UndoDataSaveSub(1, yyyymmdd(0, csDateIdx))
                ' With kickRunSw1 set, the redraw is skipped and csOpenFlag stays set for Closing.
                If Not kickRunSw1 Then      '時刻監視でない場合のみ実行
                    csOpenFlag = False
                    Call reDisp2DaysSub()    '当日の色クラスを消す
                End If
            Case "csPaste2"             'スケジュールの貼り付け
                PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx))
                Call csPasteSub(yyyymmdd(0, csDateIdx))
                Call UndoDataSaveSub(1, yyyymmdd(0, csDateIdx))
                csOpenFlag = False
                Call reDisp2DaysSub()    '当日の色クラスを反映させる
            Case "csKanryo2"            'スケジュールの完了マーク
                PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx))
                Call csKanryoSub(yyyymmdd(0, csDateIdx), csRowIdx)
                Call UndoDataSaveSub(1, yyyymmdd(0, csDateIdx))
                csOpenFlag = False
                Call reDisp2DaysSub()    '当日の色クラスを消す
            Case "csInput2"
                ' Mono leaves the menu drawn over the dialog that its item opens, so it is closed first.
                ContextMenuStrip1.Close()
                ' The input dialog is placed at the screen origin of the left panel, for the
                ' clicked day index.
                Call InputDialogOpenSub(SplitContainer1.Panel1.PointToScreen(New Point(0, 0)), 1, csDateIdx)
                csOpenFlag = False
                Call reDisp2DaysSub()
        End Select

    End Sub
    '２日分のスケジュールを翌日丸ごとコピーする　0:全て　1:未完了
    Private Sub ScheduleAllCopySub(Kubun As Integer)

        Dim kCount As Integer
        Dim i As Integer
        Dim kCount1 As Integer

        ' Returns without copying when kickTimeMailSending reports true; kickRunSw2 stays set only
        ' while entries are being added.
        If kickTimeMailSending() Then Exit Sub                'メール送信要求があれば待機
        kickRunSw2 = True
        ' The loop bound is fixed from this first read of the first shown day.
        kCount = ScheduleExtendFunction(yoteiReadFunction(yyyymmdd(0, 0)))

        For i = 0 To kCount - 1
            ' The shared tables are refilled from the first day on each pass, so index i reads
            ' that day's entry even after ScheduleAddSub has used them.
            kCount1 = ScheduleExtendFunction(yoteiReadFunction(yyyymmdd(0, 0)))      '追加するたびに予定表が拡張されるため
            ' With Kubun 1, only entries whose sKanryoFlagTbl value is 0 are copied.
            If Kubun = 0 Or (Kubun = 1 And sKanryoFlagTbl(i) = 0) Then
                Call ScheduleAddSub(yyyymmdd(0, 1), sTimeTbl(i), sTimeTbl2(i), sTitleTbl(i), sColorTbl(i), sKickDataTbl(i), sKanryoFlagTbl(i))
            End If
        Next
        kickRunSw2 = False

    End Sub
    Private Sub csKick2_DropDownItemClicked(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles csKick2.DropDownItemClicked

        Dim csItemX As String
        '通知時刻の指定
        csItemX = IIf(e.ClickedItem.Text = "(消去)", "", e.ClickedItem.Text)
        PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx))
        ' Field 5 of the row receives the notice time.
        Call ScheduleUpdateSub4(yyyymmdd(0, csDateIdx), csRowIdx, 5, csItemX)
        Call UndoDataSaveSub(1, yyyymmdd(0, csDateIdx))
        csOpenFlag = False
        Call reDisp2DaysSub()

    End Sub
    'クラスメニューの項目がマウスオーバーしたときの処理
    Private Sub csClass2_DropDownOpening(sender As Object, e As EventArgs) Handles csClass2.DropDownOpening

        Dim cIdx As Integer

        ' Maps the row's saved colour to a menu position: classIdColor(n) gives n+1, and any other
        ' colour, such as the plain background, gives 0.
        cIdx = 0
        Select Case csBackColorSave
            Case classIdColor(0)        '色クラスによって現在の選択色が異なる場合の判定処理
                cIdx = 1
            Case classIdColor(1)
                cIdx = 2
            Case classIdColor(2)
                cIdx = 3
            Case classIdColor(3)
                cIdx = 4
            Case classIdColor(4)
                cIdx = 5
            Case classIdColor(5)
                cIdx = 6
        End Select
        Call ClassDropDownOpeningSub(cIdx)

    End Sub
    'クラスメニューからマウスオフのときの処理
    Private Sub csClass2_DropDownClosed(sender As Object, e As EventArgs) Handles csClass2.DropDownClosed

        Call ClassDropDownClosedSub()

    End Sub
    'クラスメニュー項目がクリックされたときの処理
    Private Sub csClass2_DropDownItemClicked(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles csClass2.DropDownItemClicked

        Dim sMenuIdx As Integer     'クラスの番号
        Dim sColorX As Integer      'クラスの番号から直接色IDへの変換処理

        ' Only items named csClass00 to csClass06 match this case-insensitive string range; other
        ' items are ignored.
        If e.ClickedItem.Name.ToString.ToLower >= "csclass00" And _
        e.ClickedItem.Name.ToString.ToLower <= "csclass06" Then
            sMenuIdx = Int(Microsoft.VisualBasic.Right(e.ClickedItem.Name.ToString(), 2))
            ' Menu 6 stores colour 0, which is drawn in the grid background; menus 0 to 5 store 1
            ' to 6. For example, csClass02 stores 3 in field 4.
            sColorX = IIf(sMenuIdx = 6, 0, sMenuIdx + 1)
            PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx))
            Call ScheduleUpdateSub4(yyyymmdd(0, csDateIdx), csRowIdx, 4, sColorX)
            Call UndoDataSaveSub(1, yyyymmdd(0, csDateIdx))
            csOpenFlag = False
            Call reDisp2DaysSub()

        End If

    End Sub

    Private Sub DGView1_MouseDown_Drag(sender As Object, e As MouseEventArgs)
        ' Dragging cannot start while the edit box is shown.
        If TextBox1.Visible Then Exit Sub               '入力ボックス表示中は抜ける

        '２クリック抑止フラグのセットと消去は各セルへの直接入力ソースへ移動
        doDragStartSub(CType(sender, DataGridView), e)

    End Sub
    Private Sub DGView1_MouseMove_Drag(sender As Object, e As MouseEventArgs)

        If TextBox1.Visible Then Exit Sub               '入力ボックス表示中は抜ける

        doDragMoveSub(CType(sender, DataGridView), e)

    End Sub
    Private Sub DGView1_DragOver(sender As Object, e As DragEventArgs)

        Call doDragOverSub(e, sender)

    End Sub
    Private Sub DGView1_DragDrop(sender As Object, e As DragEventArgs)

        Dim sender1 As DataGridView
        Dim cIdx2 As Integer
        Dim DragDropSw As Boolean

        sender1 = CType(sender, DataGridView)
        cIdx2 = Microsoft.VisualBasic.Right(sender1.Name, 2)
        ' The grid index comes from its name. When doDrop1 reports a drop, DragDataDeleteSub gets
        ' this grid and index before the days are redrawn.
        DragDropSw = doDrop1(0, cIdx2)          '0:２日間ビュー 1:共通
        If DragDropSw Then                      'ドロップ先にコピーを行う
            Call DragDataDeleteSub(sender1, cIdx2)
            Call reDisp2DaysSub()

        End If

    End Sub

    Private Sub frm2Days_MouseLeave(sender As Object, e As EventArgs) Handles MyBase.MouseLeave

        '変数を初期化する
        dragBox = Rectangle.Empty
        dragText = ""
        dragDate = Nothing

    End Sub
    Private Sub DGView1_QueryContinueDrag(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.QueryContinueDragEventArgs)

        ' Bit 2 of KeyState is the right mouse button, so a right click or Escape cancels the
        ' drag.
        If ((e.KeyState And 2) = 2) OrElse e.EscapePressed Then

            'ドラッグ操作を中止させる
            e.Action = DragAction.Cancel
            'ドラッグを中止したことを記録する
            QueryContinueDragFlag = True

            '変数を初期化する
            dragBox = Rectangle.Empty
            dragText = ""
            dragDate = Nothing

        End If

    End Sub
    Private Sub BigCalendarInitSub()

        Dim kCount As Integer
        '全ての表を初期化する
        For kCount = 0 To DGView1.GetUpperBound(0)
            ' Both MouseDown handlers are added in order, context menu first and drag second.
            Me.DGView1(kCount) = New System.Windows.Forms.DataGridView

            AddHandler Me.DGView1(kCount).MouseDown, AddressOf Me.DGView1_MouseDown         'マウスダウンでコンテキストメニュー
            AddHandler Me.DGView1(kCount).MouseDown, AddressOf Me.DGView1_MouseDown_Drag    'マウスダウンでドラッグアンドドロップ用座標取得
            AddHandler Me.DGView1(kCount).MouseMove, AddressOf Me.DGView1_MouseMove_Drag    'マウスムーブでドラッグ用ルーティン呼び出し
            AddHandler Me.DGView1(kCount).DragOver, AddressOf Me.DGView1_DragOver           'Dragホバーイベントハンドラ
            AddHandler Me.DGView1(kCount).DragDrop, AddressOf Me.DGView1_DragDrop           'ドラッグアンドドロップ時のイベントハンドラ
            AddHandler Me.DGView1(kCount).MouseUp, AddressOf Me.DGView1_MouseUp             'マウスアップで入力ボックス表示
            AddHandler Me.DGView1(kCount).Scroll, AddressOf Me.DGView1_Scroll               'スクロール時入力ボックスを消去
            AddHandler Me.DGView1(kCount).Paint, AddressOf Me.DGView1_Paint                 '描画時に枠をつける
            AddHandler Me.DGView1(kCount).QueryContinueDrag, AddressOf Me.DGView1_QueryContinueDrag
            With Me.DGView1(kCount)
                ' The "_00"/"_01" suffix carries the index that the handlers read back.
                .Name = "DGView1_" & kCount.ToString("00")
                .BackgroundColor = Color.White
                ' Day kCount goes into column kCount of the layout's first row.
                Me.TableLayoutPanel1.Controls.Add(Me.DGView1(kCount), kCount, 0)
                Call DataGridViewInitSub1(DGView1(kCount))
                ' Kept read-only except while the edit box is visible; TextBox1_VisibleChanged
                ' switches this.
                .ReadOnly = True        '2014/08/14追記
                .Dock = DockStyle.Fill
                .ClearSelection()
            End With
        Next
        ' Mono shares the width among all seven column styles of the designer, not the two columns,
        ' so the first day got a seventh of it; the styles beyond the columns are dropped.
        Do While Me.TableLayoutPanel1.ColumnStyles.Count > Me.TableLayoutPanel1.ColumnCount
            ' Removes the style just past the last column until the counts match.
            Me.TableLayoutPanel1.ColumnStyles.RemoveAt(Me.TableLayoutPanel1.ColumnCount)
        Loop

    End Sub
    Private Sub DataGridViewInitSub1(ByRef DGView As DataGridView)

        ' Sets up a single filling column with wrapped text and header height scaled by perDPIY.
        ' The header font is fixed; the row font follows fontSize2Days.
        Call DataGridViewCommonSub(DGView)
        DGView.RowHeadersVisible = False
        DGView.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
        DGView.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DGView.ColumnHeadersHeight = 30 * perDPIY
        DGView.ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
        DGView.ColumnHeadersDefaultCellStyle.Font = New Font("メイリオ", 10, FontStyle.Regular)
        DGView.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DGView.ColumnHeadersDefaultCellStyle.BackColor = BaseMiddleColor
        DGView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        DGView.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        DGView.Rows.Clear()
        DGView.ColumnCount = 1
        DGView.Columns(0).DefaultCellStyle.BackColor = Color.White
        DGView.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGView.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DGView.CellBorderStyle = DataGridViewCellBorderStyle.Single
        DGView.ScrollBars = ScrollBars.Vertical
        DGView.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        DGView.ImeMode = ImeMode.On         '日本語入力可能とする
        DGView.ShowCellToolTips = False     '標準のツールチップは消す
        DGView.BorderStyle = BorderStyle.Fixed3D
        DGView.Margin = New Padding(1, 0, 0, 1)
        DGView.Columns(0).DefaultCellStyle.WrapMode = DataGridViewTriState.True
        DGView.RowsDefaultCellStyle.Font = New Font(fontName, fontSize2Days)
        DGView.Columns(0).DefaultCellStyle.Padding = New Padding(2, 1, 0, 1)
        ' Mono does not grow the rows to their text (nor the padding) and draws no text lower than a line.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then DGView.RowTemplate.MinimumHeight = DGView.RowsDefaultCellStyle.Font.Height + 6

    End Sub
    Public Sub Date2InitSub()
        'スケジュールの日数を生成する
        Dim fCount As Integer

        For fCount = 0 To DGView1.GetUpperBound(0)
            ' Day n is dFirstDate plus n days, for as many days as there are grids.
            yyyymmdd(0, fCount) = dFirstDate.AddDays(fCount)
        Next
    End Sub
    Public Sub reDisp2DaysSub()

        Call Schdule2DaysReadAndDispSub()
        ' Appending "/01" makes a parseable first of month, so AddMonths(1) also rolls a "/12"
        ' month into "/01" of the next year.
        Call SmallCalendarDispSub(Togetu2Days, CDate(Togetu2Days & "/01").AddMonths(1).ToString("yyyy/MM"))          'カレンダーの再表示

    End Sub

    Public Sub Schdule2DaysReadAndDispSub()

        Dim kCount As Integer
        Dim bKugetu As Object
        Dim bDayX As Integer
        Dim dCount As Integer
        Dim lCount As Integer

        ' First pass: each header shows "M/d (weekday)", in red for Sunday (0), blue for Saturday
        ' (6) and black otherwise.
        For kCount = 0 To DGView1.GetUpperBound(0)

            '曜日 Week 設定
            bKugetu = New String() {"日", "月", "火", "水", "木", "金", "土"}
            bDayX = yyyymmdd(0, kCount).DayOfWeek()
            '表題日付を代入
            DGView1(kCount).Columns.Item(0).HeaderText = yyyymmdd(0, kCount).ToString("M/d") & " (" & bKugetu(bDayX Mod 7) & ")"
            '表示フォントを設定
            Select Case bDayX Mod 7
                Case 0
                    DGView1(kCount).ColumnHeadersDefaultCellStyle.ForeColor = Color.Red
                Case 6
                    DGView1(kCount).ColumnHeadersDefaultCellStyle.ForeColor = Color.Blue
                Case Else
                    DGView1(kCount).ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
            End Select
        Next

        ' Files are read for day indices 0 through the last grid.
        Call yoteiFileReadSub(0, DGView1.GetUpperBound(0))      '予定表データの読み込みを行う
        Call kinenFileReadSub(0, DGView1.GetUpperBound(0))
        For kCount = 0 To DGView1.GetUpperBound(0)
            ' Expands the day's data into the shared tables sTitleTbl, sTimeTbl and the others,
            ' and returns the row count. RowCount then grows or shrinks the grid to match.
            dCount = ScheduleExtendFunction(scheduleData(0, kCount))
            DGView1(kCount).RowCount = dCount
            DGView1(kCount).ClearSelection()    '2014/07/26
            DGView1(kCount).RowsDefaultCellStyle.Font = New Font(fontName, fontSize2Days)
            For lCount = 0 To dCount - 1
                '内容と色を書き込む
                DGView1(kCount)(0, lCount).Value = sTitleTbl(lCount) & IIf(sTimeTbl(lCount) = "", "", vbTab & "（" & sTimeTbl(lCount) & "～）")
                DGView1(kCount)(0, lCount).Style.Font = New Font(fontName, fontSize2Days)
                ' Colour 0 uses the grid background; other values look up classIDColorSet.
                DGView1(kCount)(0, lCount).Style.BackColor = IIf(sColorTbl(lCount) = 0, DGView1(kCount).BackgroundColor, classIDColorSet(sColorTbl(lCount)))
                Call KanryoStrikeoutSetSub(DGView1(kCount), 0, lCount, sKanryoFlagTbl(lCount))   '将来日の完了マーク
                ' Rows with a notice time are drawn in red.
                DGView1(kCount)(0, lCount).Style.ForeColor = IIf(sKickDataTbl(lCount) = "", Color.Black, Color.Red)

            Next
            ' Mono repaints neither the changed header text nor the changed rows by itself.
            DGView1(kCount).Invalidate()
        Next

        For kCount = 0 To DGView1.GetUpperBound(0)
            ' Tooltips are set after both grids hold their rows.
            Call CalendarTooltipSetSub(ToolTip1, DGView1, kCount)
        Next

    End Sub

    Private Sub OnePointButton_MouseEnter(sender As Object, e As EventArgs) Handles OnePointButton.MouseEnter

        OnePointButton.Image = My.Resources.OnePointIcon2

    End Sub

    Private Sub OnePointButton_MouseLeave(sender As Object, e As EventArgs) Handles OnePointButton.MouseLeave

        OnePointButton.Image = My.Resources.OnePointIcon1

    End Sub
    Private Sub OnePointAdviceSetSub()
        '説明文の設定
        Dim onePointText As String

        ' Sets up the balloon that explains the view while the pointer is on OnePointButton.
        ToolTip2.IsBalloon = True                       'バルーン型ヒントとする
        ToolTip2.UseAnimation = True                    '表示にアニメーション効果を付ける
        ToolTip2.UseFading = True                       '表示時及び消去時にフェード効果を付ける
        ToolTip2.ToolTipIcon = ToolTipIcon.Info         '標準アイコンをi（情報）とする
        ToolTip2.AutoPopDelay = 30000                   '自動消去の時間を30秒にする
        ToolTip2.ToolTipTitle = "機能説明"                    '標準タイトルを設定する

        onePointText = "中央の大きなカレンダーで当日と翌日分、左側の小さなカレンダーで翌月と翌々月分のスケジュール、" & vbCrLf &
        "更に右側のリストでは日時未定のスケジュールを管理することができます｡" & vbCrLf &
        "◇スケジュール表示粋をクリックすると小さな入力用ボックスが開きます｡" & vbCrLf &
        "◇右クリックするとコンテキストメニューが開きます｡" & vbCrLf &
        "◇ドラッグ＆ドロップでスケジュールを操作することができます。" & vbCrLf &
        "◇マウスでポイントした日のスケジュールがポップアップ表示されます｡" & vbCrLf &
        "◇日曜日の位置や六曜の扱い等を環境設定ﾀﾞｲｱﾛｸﾞから指定できます｡" & vbCrLf &
        "◇環境設定で指定した月数を経過したｽｹｼﾞｭｰﾙは自動的に消滅します｡" & vbCrLf &
        "◇スケジュールデータは他のビューと共通です。"

        ToolTip2.SetToolTip(Me.OnePointButton, onePointText)

    End Sub

    Private Sub DGView1_MouseUp(sender As Object, e As MouseEventArgs)
        '選択中処理を削除し編集用テキストボックスを選択された行の下に出す
        Dim kCount As Integer
        Dim tIdx As DataGridView.HitTestInfo        '選択されたセルの位置を示す
        Dim cutText As String       '挿入する値
        Dim IdxX As Integer         '\tの位置

        'ドラッグを中止した直後のマウスアップでは入力ボックスを出さない
        If QueryContinueDragFlag Then
            QueryContinueDragFlag = False
            Exit Sub
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then

            For kCount = 0 To DGView1.GetUpperBound(0)
                ' Only the clicked grid keeps a selection.
                If DGView1(kCount) IsNot CType(sender, DataGridView) Then _
                    DGView1(kCount).ClearSelection()
            Next kCount

            '右クリックの直後ならメニュー表示中なので実行せず右クリックメニューを消す
            If csOpenFlag Then
                CType(sender, DataGridView).ClearSelection()
                Exit Sub
            End If

            '編集モードであれば編集を取消す
            If TextBox1.Visible Then
                ' A click while editing writes the edit back and ends it.
                Call do2DaysViewEnterSub("enter")
                CType(sender, DataGridView).ClearSelection()
            Else
                '操作対象のオブジェクト名を退避
                InputDGView = CType(sender, DataGridView)
                ' Index parsed from the name, for example "DGView1_01" gives 1.
                InputDGViewIdx = Microsoft.VisualBasic.Right(InputDGView.Name, 2)

                tIdx = InputDGView.HitTest(e.X, e.Y)         '選択された位置を示す

                '全ての表示セルは既に占有されている
                ' (Type None is Nowhere; Mono's HitTest gives the point's coordinates there, so Equals fails.)
                If tIdx.Type = DataGridViewHitTestType.None Or Not tIdx.RowIndex = -1 Then

                    If tIdx.RowIndex = -1 Then          'スケジュールの無いセル選択(セルを新規追加)
                        ' A blank row is appended for a new entry. do2DaysViewEnterSub removes it
                        ' again if nothing is entered.
                        InputDGView.RowCount = InputDGView.RowCount + 1 '一行だけ選択行を増やす
                        InputRowIdx = InputDGView.RowCount - 1             '入力行インデックスに値をセット(最下項が対象)
                        cutText = ""

                    Else                'スケジュールのあるセル選択(セル番地を代入)
                        InputRowIdx = InputDGView.CurrentCell.OwningRow.Index
                        cutText = InputDGView.CurrentCell.Value.ToString
                        IdxX = cutText.IndexOf(vbTab)
                        ' Drops the time suffix, for example "Meeting" + tab + "（10:00～）" gives
                        ' "Meeting". A tab at position 0 leaves the text whole.
                        If cutText <> "" AndAlso IdxX > 0 Then cutText = cutText.Substring(0, IdxX)

                    End If
                    Call TextBoxSetSub(InputDGView, 0, InputRowIdx, TextBox1)
                    ' Kept to tell later whether the text changed and whether the row is new.
                    oldCellText = cutText                    '再描画のため値を退避
                    TextBox1.Text = cutText                  '退避した値をセット
                    ' The day tooltips are off while typing and return when the edit ends.
                    ToolTip1.Active = False                 '入力中はToolTipを消す
                    TextBox1.Visible = True
                    TextBox1.BringToFront()
                    TextBox1.Focus()

                End If
            End If

        End If

    End Sub

    Private Sub DGView1_Scroll(sender As Object, e As ScrollEventArgs)
        ' Scrolling discards the typed text, because the box would no longer sit over its row.
        If TextBox1.Visible Then Call do2DaysViewEnterSub("cancel")      '入力モード解除
        Call CType(sender, DataGridView).Invalidate()    '日付カレンダーの再描画（枠が消えるため）

    End Sub
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            Call do2DaysViewEnterSub("enter")
        ElseIf e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Escape) Then
            Call do2DaysViewEnterSub("cancel")
        ElseIf e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Tab) Then
            ' Tab is swallowed so it never reaches the text.
            e.Handled = True
        End If

    End Sub
    Private Sub TextBox1_VisibleChanged(sender As Object, e As EventArgs) Handles TextBox1.VisibleChanged

        Dim kCount As Integer

        If Not LoadSw Then Exit Sub
        ' ControlEnabledSub gets the edit box whenever it is shown or hidden.
        Call ControlEnabledSub(TextBox1)

        For kCount = 0 To DGView1.GetUpperBound(0)
            ' The grids accept editing only while the box is shown.
            DGView1(kCount).ReadOnly = Not TextBox1.Visible    '2014/08/14変更
        Next

    End Sub
    ''' <summary>
    ''' Must only run while an edit is active, which every caller checks through TextBox1.Visible,
    ''' because InputDGView is used here and then cleared.
    ''' </summary>
    Private Sub do2DaysViewEnterSub(para As String)

        If para.ToLower = "enter" Then
            '入力モードを解除し変更可能ならセルを更新する
            If TextBox1.Text <> oldCellText Then
                ' CellEndEditSub gets the grid index, the row and the text after TabCrlfDeleteSub,
                ' then everything is redrawn.
                Call CellEndEditSub(InputDGViewIdx, InputRowIdx, TabCrlfDeleteSub(TextBox1))       '$tabと$crlfを削除し値を更新
                Call reDisp2DaysSub()
            Else
                '新設時入力が空白だった場合、選択された行は存在しない
                If oldCellText = "" Then InputDGView.RowCount = InputDGView.RowCount - 1

            End If
        ElseIf para.ToLower = "cancel" Then
            '新設時入力がキャンセルだった場合、選択された行は存在しない
            If oldCellText = "" Then InputDGView.RowCount = InputDGView.RowCount - 1

        End If
        ' The shared edit state is reset for every para value, including values that match neither
        ' branch.
        oldCellText = ""
        TextBox1.Text = ""
        TextBox1.Visible = False            '入力ボックスを消す
        ToolTip1.Active = True              '入力終了後はToolTipを出す
        InputDGView.ClearSelection()
        InputDGViewIdx = -1
        InputDGView = Nothing

    End Sub
End Class
