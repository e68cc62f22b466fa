' Shows two weeks of schedules as a two-page notebook of fourteen one-column day grids, beside two
' small month calendars and a list of schedules with no date. Load builds the grids and menus with
' most controls hidden; Shown fills the dates, draws the schedules and reveals them, and sets
' LoadSw so resize and splitter handlers start working. Every refresh goes from nFirstDate through
' Date14InitSub into yyyymmdd, then reDisp14Sub reads and paints each day, and TojitsuRowExpandSub
' sets which day is enlarged. Clicking a cell puts the floating TextBox1 over it, and
' doNoteViewEnterSub later commits or cancels that edit. Context menu and drop edits save undo
' data before and after each change, then redisplay.
Option Strict Off
Option Explicit On

Imports SelraLix.NX.Module1
Imports LorraRia
Imports System.Windows.Forms.Form
Imports System.Runtime.InteropServices

Friend Class frmNoteView

    ''' <summary>
    ''' Stays False until the end of Shown, so Resize, SplitterMoved, cell painting and
    ''' TextBox1.VisibleChanged do nothing while the grids and dates are still being set up.
    ''' </summary>
    Dim LoadSw As Boolean = False
    ''' <summary>
    ''' Fourteen day grids, indices 0 to 13. Each is named "DGView1_00" to "DGView1_13", and the
    ''' handlers read the last two characters of the name to get the matching index into yyyymmdd,
    ''' so the name format must not change.
    ''' </summary>
    Public DGView1(13) As DataGridView
    ''' <summary>
    ''' Overlay used for the page-turn animation; created in Shown and disposed on closing unless
    ''' taskTrayFlag is set.
    ''' </summary>
    Private fmPageTurn As frmPageTurn
    ''' <summary>
    ''' Direction of the running page-turn animation, taken as para Mod 2 in goNextBackSub: even
    ''' codes (back, and also 6 for the current week) give 0, odd codes give 1.
    ''' </summary>
    Private nextBackSw As Integer
    ''' <summary>
    ''' Index of the day grid that is currently enlarged, or -1 when all rows have the same size;
    ''' RowPowerExpandEngineSub toggles against this value.
    ''' </summary>
    Private ExpandRowIdx As Integer = -1
    Private Sub frmNoteView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        InputDGView = Nothing           '入力または編集中のセルのあるDGView = Nothing
        InputAreaReadySub(TextBox1)     '入力セル作成

        ' These controls stay hidden until Shown has loaded dates and schedules, then are revealed
        ' together.
        ' Mono does not re-anchor a hidden control when the view is maximized after Load, so that the
        ' lower part of the view would lie under the step buttons: there nothing is hidden.
        If Type.GetType("Mono.Runtime") Is Nothing Then
            SplitContainer1.Visible = False
            DataGridView4.Visible = False
            DataGridView5.Visible = False
            Panel2.Visible = False
            Panel3.Visible = False
            Panel4.Visible = False
            OnePointButton.Visible = False
        End If

        ' With no control box and a maximized window, the view takes the whole client area, and
        ' Resize relayouts the grids and step buttons.
        Me.ControlBox = False
        Me.WindowState = FormWindowState.Maximized

        Me.BackColor = Module1.BaseMiddleColor2
        Panel1.BackColor = Color.White
        TodoDGView.ImeMode = Windows.Forms.ImeMode.On

        ToolTip1.Active = True
        ToolTip1.ShowAlways = True   ' Mono pops a tooltip in an MDI child up only with ShowAlways
        ToolTip1.IsBalloon = True
        ToolTip1.AutoPopDelay = 10000             '1000=1秒*10=10秒間
        ToolTip1.ToolTipIcon = ToolTipIcon.Info
        ' The title is left blank here; ToolTip1_Popup replaces it with the date of the grid being
        ' hovered.
        ToolTip1.ToolTipTitle = ""

        '14枚データグリッドビューの初期化
        ScheduleArea14InitSub()

        '小さなカレンダー初期化
        MdSmallCalendar.SmallCalendarInitSub(1, DataGridView4, Label4)
        MdSmallCalendar.SmallCalendarInitSub(2, DataGridView5, Label5)

        '以下ｺﾝﾃｷｽﾄﾒﾆｭｰ初期化
        MdSmallCalendar.SmallContextMenuCreateSub(DataGridView4)
        MdSmallCalendar.SmallContextMenuCreateSub(DataGridView5)
        Md日時未定ContextMenuStrip.TodoContextMenuCreateSub()

        Call OnePointAdviceSetSub()

        kickContextMenuSub(csKick14)                       '通知時期コンテキストメニュー
    End Sub
    Private Sub frmNoteView_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        '見開きスクロール用の透明フォームを表示、あとで非表示にする
        fmPageTurn = New frmPageTurn
        ' The overlay is shown once far off screen and then hidden, so its window exists before
        ' the first page turn, and goNextBackSub only has to move, size and show it.
        fmPageTurn.BackColor = Module1.BaseMiddleColor2
        fmPageTurn.Top = -32000
        fmPageTurn.Show()
        fmPageTurn.Visible = False

        '日時未定スケジュールとスプリットの境を呼び出し
        SplitContainer1.SplitterDistance = GetSetting("SelraLix.NX", "Startup", "MDISplitter", SplitContainer1.SplitterDistance)

        '日付配列初期化
        Date14InitSub()

        'スケジュール表示
        reDisp14Sub()

        ' Cleared before TojitsuRowExpandSub so the toggle in RowPowerExpandEngineSub enlarges
        ' today's grid instead of collapsing it.
        ExpandRowIdx = -1
        Call TojitsuRowExpandSub()

        Md日時未定Schedule.TodoDGViewInitSub(SplitContainer1, TodoDGView, tsSort1, tsSort2, tsSort3)

        'ボタンの位置調整
        Call BtnPosSetSub()

        ' Revealed only after dates, schedules, row sizes and button positions are set, so the
        ' first paint shows the finished layout.
        SplitContainer1.Visible = True
        DataGridView4.Visible = True
        DataGridView5.Visible = True
        Panel2.Visible = True
        Panel3.Visible = True
        Panel4.Visible = True
        OnePointButton.Visible = True

        TodoVisibleChangeEngineSub1()

        ' Set last, so the resize and splitter events raised during the steps above are ignored.
        LoadSw = True
    End Sub
    Private Sub frmNoteView_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If LoadSw = False Then Exit Sub

        ' A pending edit is committed first, because disp14Sub rebuilds the rows and the text box
        ' would no longer sit over its cell.
        If TextBox1.Visible Then
            doNoteViewEnterSub("enter")
        End If

        ' Only disp14Sub runs here, not reDisp14Sub, so cell colours are not reset and the small
        ' calendars are not redrawn on resize.
        disp14Sub()

        'ボタンの位置調整
        Call BtnPosSetSub()
    End Sub

    Private Sub Panel1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        ' Hidden while the many labels are moved, so the panel paints once at the end instead of
        ' after each change.
        Panel1.Visible = False

        ' Each sheet is half of what is left after 72 scaled pixels for the gap and binding. With
        ' Panel1 1000 wide and perDPIX 1, each sheet is 464 wide and sheet 2 starts at 1000 - 16 -
        ' 464 = 520.
        SheetLabel1.Width = (Panel1.Width - (72 * perDPIX)) / 2          'Panel1の中の見開きシート
        SheetLabel2.Width = SheetLabel1.Width
        SheetLabel2.Left = Panel1.Width - (16 * perDPIX) - SheetLabel2.Width

        Line2.Width = SheetLabel2.Width
        Line4.Width = SheetLabel2.Width

        Line2.Left = SheetLabel2.Left - 2
        Line4.Left = SheetLabel2.Left - 4

        Line8.Width = SheetLabel1.Width
        Line9.Width = SheetLabel1.Width

        Line3.Left = Line2.Left
        Line5.Left = Line4.Left

        TableLayoutPanel1.Width = SheetLabel1.Width - (48 * perDPIX)
        TableLayoutPanel2.Width = TableLayoutPanel1.Width

        TableLayoutPanel2.Left = SheetLabel2.Left + (36 * perDPIX)
        YYMMLabel2.Left = TableLayoutPanel2.Left + (16 * perDPIX)
        CornerPic1.Left = SheetLabel1.Left - 4 * perDPIX
        CornerPic2.Left = SheetLabel2.Right - CornerPic2.Width + 4 * perDPIX

        Shape2.Left = SheetLabel1.Right + 8
        ' The binding strip is split into quarters: three rings sit at 1, 2 and 3 quarters, and
        ' HoleLabel1 to HoleLabel4 sit half a quarter lower. With Shape2 400 high, bpy is 100, so
        ' rings are at +100, +200, +300 and holes at +50, +150, +250, +350.
        Dim bpy As Integer = CInt(Shape2.Height / 4)
        HoleLabel11.Top = Shape2.Top + bpy
        HoleLabel12.Top = Shape2.Top + bpy * 2
        HoleLabel13.Top = Shape2.Top + bpy * 3
        HoleLabel14.Top = HoleLabel11.Top
        HoleLabel15.Top = HoleLabel12.Top
        HoleLabel16.Top = HoleLabel13.Top
        BarLabel1.Top = HoleLabel11.Top + 4
        BarLabel2.Top = HoleLabel12.Top + 4
        BarLabel3.Top = HoleLabel13.Top + 4
        HoleLabel11.Left = SheetLabel1.Right - 8 - HoleLabel11.Width
        HoleLabel12.Left = SheetLabel1.Right - 8 - HoleLabel12.Width
        HoleLabel13.Left = SheetLabel1.Right - 8 - HoleLabel13.Width
        BarLabel1.Left = HoleLabel11.Left + 8
        BarLabel2.Left = HoleLabel12.Left + 8
        BarLabel3.Left = HoleLabel13.Left + 8
        HoleLabel14.Left = BarLabel1.Right - 8
        HoleLabel15.Left = BarLabel2.Right - 8
        HoleLabel16.Left = BarLabel3.Right - 8

        HoleLabel1.Top = Shape2.Top + bpy / 2
        Holelabel2.Top = HoleLabel11.Top + bpy / 2
        HoleLabel3.Top = HoleLabel12.Top + bpy / 2
        HoleLabel4.Top = HoleLabel13.Top + bpy / 2

        ' HoleLabel1 to HoleLabel4 are centred horizontally on the binding strip.
        HoleLabel1.Left = Shape2.Left + (Shape2.Width - HoleLabel1.Width) / 2
        Holelabel2.Left = Shape2.Left + (Shape2.Width - Holelabel2.Width) / 2
        HoleLabel3.Left = Shape2.Left + (Shape2.Width - HoleLabel3.Width) / 2
        HoleLabel4.Left = Shape2.Left + (Shape2.Width - HoleLabel4.Width) / 2

        Panel1.Visible = True

    End Sub
    'フォームクロージング時
    Private Sub frmNoteView_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' An open edit is committed before closing, so typed text is stored rather than lost.
        If TextBox1.Visible Then
            doNoteViewEnterSub("enter")
        End If

        ' The overlay, text box and class colour menus are released only when taskTrayFlag is off.
        If Not taskTrayFlag Then
            If fmPageTurn IsNot Nothing Then
                fmPageTurn.Dispose()
                fmPageTurn = Nothing
            End If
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
        ' Centres the row of seven step buttons, measuring the current span from BackMBtn.Left to
        ' NextMBtn.Right. With client width 800 and a 300 span, d1 = 800 - 300 - 12 = 488, so
        ' BackMBtn goes to 244. A negative d1 pins it to 0, and each next button follows 2 pixels
        ' after the previous one.
        Dim d1 As Integer
        d1 = (Me.ClientSize.Width) - (NextMBtn.Right - BackMBtn.Left) - 12
        BackMBtn.Left = IIf(d1 >= 0, d1 / 2, 0)
        BackW2Btn.Left = BackMBtn.Right + 2
        BackW1Btn.Left = BackW2Btn.Right + 2
        HomeBtn.Left = BackW1Btn.Right + 2
        NextW1Btn.Left = HomeBtn.Right + 2
        NextW2Btn.Left = NextW1Btn.Right + 2
        NextMBtn.Left = NextW2Btn.Right + 2

    End Sub

    ''' <summary>
    ''' Custom painting for the header (row -1) and the first schedule row of each day grid. Setting
    ''' e.Handled stops the grid from painting those cells again over this drawing.
    ''' </summary>
    Private Sub DGView1_CelltPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)
        Dim iii As Integer
        If LoadSw = False Then Exit Sub

        If e.RowIndex = -1 Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim startRect1 As New rectangle
            startRect1 = e.CellBounds
            ' The grid name suffix gives the day index, for example "DGView1_09" gives 9.
            iii = Microsoft.VisualBasic.Right(sender.name, 2)

            Dim rokuyoString As String
            ' The rokuyo text is computed only when rokuyoFlag is False; otherwise only the
            ' anniversary text from kinen is drawn.
            If rokuyoFlag = False Then
                Dim rokuyo As New RokuyoClass(yyyymmdd(0, iii).ToString("yyyy/MM/dd"))
                rokuyoString = rokuyo.rokuyoStringPro
                rokuyo = Nothing
            Else
                rokuyoString = ""
            End If

            Using headerFont As New Font("メイリオ", 8)
                ' Text starts 52 pixels from the left, leaving space for the day number and
                ' weekday that the default painting puts in the header.
                TextRenderer.DrawText(e.Graphics, rokuyoString & " " & kinen(0, iii), headerFont, New Rectangle(52, 2, e.CellBounds.Width - (25) - (26), e.CellBounds.Height - (7)), Color.Black, TextFormatFlags.Default)
            End Using
            ' A pink circle marks the header when YasumiFunc returns 1 for the date. The content
            ' is painted again afterwards so the day number sits on top of the circle.
            If YasumiFunc(yyyymmdd(0, iii)) = 1 Then
                e.Graphics.FillEllipse(Brushes.LightPink, 1, 1, 20, 18)
            End If
            e.Paint(e.ClipBounds, DataGridViewPaintParts.ContentForeground)

            e.Handled = True
        End If

        If e.RowIndex = 0 Then
            ' The first row is painted without its border, and a dotted grey line is drawn just
            ' above it to separate the header from the schedules.
            e.Paint(e.ClipBounds, Not DataGridViewPaintParts.Border)

            Dim pen1 As New Pen(Color.Gray, 1)
            pen1.DashStyle = Drawing2D.DashStyle.Dot
            e.Graphics.DrawLine(pen1, e.CellBounds.X + 4, e.CellBounds.Top - 1, e.CellBounds.Right - 4, e.CellBounds.Top - 1)
            pen1.Dispose()

            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Each step button and its "2" twin map to one code of goNextBackSub: 0/1 one week, 2/3 two
    ''' weeks, 4/5 one month, 6 the week of today.
    ''' </summary>
    Private Sub BackMBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackMBtn.Click, BackMBtn2.Click
        goNextBackSub(4)
    End Sub
    Private Sub NextMBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextMBtn.Click, NextMBtn2.Click
        goNextBackSub(5)
    End Sub
    Private Sub BackW2Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackW2Btn.Click
        goNextBackSub(2)
    End Sub
    Private Sub NextW2Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextW2Btn.Click
        goNextBackSub(3)
    End Sub
    Private Sub BackW1Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackW1Btn.Click, BackW1Btn2.Click
        goNextBackSub(0)
    End Sub
    Private Sub NextW1Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextW1Btn.Click, NextW1Btn2.Click
        goNextBackSub(1)
    End Sub
    Private Sub HomeBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HomeBtn.Click, HomeBtn2.Click
        goNextBackSub(6)
    End Sub

    ''' <summary>
    ''' Moves nFirstDate, the first day shown, then either starts the page-turn animation, which
    ''' rebuilds the view when it ends, or rebuilds the view at once.
    ''' </summary>
    Private Sub goNextBackSub(ByVal para As Integer)
        '   para 0=1週間戻る   1=1週間進む
        '        2=2週間戻る   3=2週間進む
        '        4=前月へ戻る  5=翌月へ進む
        '        6=現在の月へ

        Dim ParaFirstDate1 As Integer
        Dim TmpDate As Date

        Select Case para
            Case 0          '戻る
                nFirstDate = nFirstDate.AddDays(-7)

            Case 1          '進む
                nFirstDate = nFirstDate.AddDays(7)

            Case 2          '戻る2
                nFirstDate = nFirstDate.AddDays(-14)

            Case 3          '進む2
                nFirstDate = nFirstDate.AddDays(14)

            Case 4   '前月に戻る
                ' Goes to the 1st of the month before the month of the last shown day (index 13),
                ' then back to the start of that week.
                TmpDate = yyyymmdd(0, 13).AddMonths(-1)
                TmpDate = CDate(TmpDate.ToString("yyyy/MM/") & "01")
                ' With weekFlag False weeks start on Sunday, so the offset is Weekday - 1. With
                ' weekFlag True they start on Monday, so Sunday gives 6 and other days give
                ' Weekday - 2. A 1st on a Wednesday (Weekday 4) gives 3 or 2.
                ParaFirstDate1 = IIf(weekFlag = False, Weekday(TmpDate, FirstDayOfWeek.Sunday) - 1, IIf(Weekday(TmpDate, FirstDayOfWeek.Sunday) = 1, 6, Weekday(TmpDate, FirstDayOfWeek.Sunday) - 2))
                nFirstDate = TmpDate.AddDays(-ParaFirstDate1)

            Case 5          '翌月に進む
                ' Counts from the last shown day (index 13), as 前月に戻る does. The target is the
                ' 1st of the month after the month that day falls in.
                TmpDate = DateAdd(DateInterval.Month, 1, yyyymmdd(0, 13))
                ' Same week-start offset as case 4, applied to the 1st of the following month.
                ParaFirstDate1 = IIf(weekFlag = False, Weekday(CDate(TmpDate.ToString("yyyy/MM/") & "01"), FirstDayOfWeek.Sunday) - 1, IIf(Weekday(CDate(TmpDate.ToString("yyyy/MM/") & "01"), FirstDayOfWeek.Sunday) = 1, 6, Weekday(CDate(TmpDate.ToString("yyyy/MM/") & "01"), FirstDayOfWeek.Sunday) - 2))
                nFirstDate = CDate(TmpDate.ToString("yyyy/MM/") & "01").AddDays(-ParaFirstDate1)

            Case 6          '当月の１日へ
                ' Uses DayOfWeek, where Sunday is 0, so with Sunday starts the offset is the value
                ' itself; with Monday starts a Sunday goes back 6 days. The view then begins on
                ' the week that contains today.
                ParaFirstDate1 = IIf(weekFlag = False, Today.DayOfWeek, IIf(Today.DayOfWeek = DayOfWeek.Sunday, 6, Today.DayOfWeek - 1))
                nFirstDate = Today.AddDays(-ParaFirstDate1)
        End Select

        ' With animation on, the dates are rebuilt in Timer1_Tick after the overlay has shrunk,
        ' not here.
        If pageAnimeFlag Then
            nextBackSw = para Mod 2               '0=前に戻る方向  1=次に進む方向
            '見開きスクロール用の透明フォームを表示
            fmPageTurn.Location = Me.PointToScreen(SplitContainer1.Location)
            fmPageTurn.Height = Panel1.Height
            fmPageTurn.Width = Panel1.Width
            fmPageTurn.BringToFront()
            fmPageTurn.Visible = True
            Timer1.Interval = 20
            Timer1.Enabled = True
        Else
            '日付配列初期化
            Date14InitSub()

            'スケジュール表示
            reDisp14Sub()

            Call TojitsuRowExpandSub()

        End If
    End Sub

    Private Sub tsTodoVisibleBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsTodoVisibleBtn.Click
        TodoVisibleChangeSub()
    End Sub

    Private Sub ToolStrip2_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip2.ItemClicked
        Call TodoSortSub(e, tsSort1, tsSort2, tsSort3)
    End Sub

    ''' <summary>
    ''' Each 20 ms tick removes 120 pixels from the overlay. Going back, the left edge also moves
    ''' right, so it shrinks toward the right; going forward, it shrinks toward the left. A
    ''' 1000-wide overlay shrinks on eight ticks to 40 and ends on the ninth tick.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim dx As Integer
        dx = 120
        Select Case nextBackSw
            Case 0
                If fmPageTurn.Width > dx Then
                    fmPageTurn.Width = fmPageTurn.Width - dx
                    fmPageTurn.Left = fmPageTurn.Left + dx
                Else
                    ' At the end the timer is stopped before the rebuild, so no further tick runs
                    ' while the grids are refilled.
                    fmPageTurn.Visible = False
                    Timer1.Enabled = False

                    'スケジュール再初期化
                    Call Date14InitSub()
                    Call reDisp14Sub()     'スケジュール表示
                    Call TojitsuRowExpandSub()
                End If

            Case 1
                If fmPageTurn.Width > dx Then
                    fmPageTurn.Width = fmPageTurn.Width - dx
                Else
                    fmPageTurn.Visible = False
                    Timer1.Enabled = False

                    'スケジュール再初期化
                    Call Date14InitSub()
                    Call reDisp14Sub()     'スケジュール表示
                    Call TojitsuRowExpandSub()
                End If
        End Select
    End Sub

#Region "マウスダウン"
    '見開きノートのいずれかのセルをマウスダウンした時にセルにスケジュールが書かれてあると
    'そのスケジュールに対するコンテキストメニューをcsコンテキスト管理の下に開く
    Private Sub DGView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' No menu opens while the text box is editing a cell.
        If TextBox1.Visible Then Exit Sub
        'コンテキストメニューの出す為のセルインデックスを取得
        csCursorPosition.X = e.X
        csCursorPosition.Y = e.Y
        ' The point and the grid suffix are handed over; ContextMenuOpenSub sets the cs* state
        ' that the menu handlers below use.
        Call ContextMenuOpenSub(ContextMenuStrip1, csDelete14, csCopy14, csCut14, csPaste14, csClass14, csKanryo14, csKick14, Microsoft.VisualBasic.Right(sender.Name, 2), sender, e)
    End Sub
#End Region

#Region "コンテキストメニュー"
    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' The cell under the menu is tinted, and its real colour is kept in csBackColorSave.
        ' Closing restores it, and csClass14_DropDownOpening reads it to find the current class.
        If csColIdx > -1 Then
            csBackColorSave = csDGView.Item(csColIdx, csRowIdx).Style.BackColor
            csDGView.Item(csColIdx, csRowIdx).Style.BackColor = Color.LightSteelBlue
        End If

        'アラームをセットするＤＢへの書き込みのためのコンテキストメニューのセットアップ
        If csKick14.Enabled Then
            Dim Kick As ToolStripMenuItem
            For Each Kick In csKick14.DropDownItems
                ' Checks only the notify entry whose text equals the kick value stored for
                ' csRowIdx.
                Kick.Checked = IIf(Kick.Text = sKickDataTbl(csRowIdx), True, False)
            Next
        End If

        'クラスデータ設定
        Call ClassContextMenuCreateSub(csClass14)
        ' Marks that a tint needs restoring. Item handlers clear this before redisplaying, so
        ' Closing does not paint the saved colour onto a rebuilt grid.
        csOpenFlag = True
    End Sub
    Private Sub ContextMenuStrip1_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosingEventArgs) Handles ContextMenuStrip1.Closing
        ClassContextMenuDisposeSub()                                'クラスカラー用の３色の付いたコンテキストメニュー削除
        If csOpenFlag Then
            ' The row is checked against the current row count, because a delete or cut may have
            ' removed it.
            If csRowIdx < csDGView.RowCount AndAlso csRowIdx <> -1 Then
                csDGView.Item(csColIdx, csRowIdx).Style.BackColor = csBackColorSave
            End If
            csOpenFlag = False
        End If
    End Sub
    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        '選択された項目によって該当すべきことを実行する

        Select Case e.ClickedItem.Name
            Case "csDelete14"
                ' Each data change is wrapped in PreUndoDataSaveSub and UndoDataSaveSub for the
                ' same date, so it can be undone.
                PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Nothing)
                ScheduleDeleteSub(yyyymmdd(0, csDateIdx), csRowIdx)
                UndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Nothing)
                csOpenFlag = False
                Call reDisp14Sub()     'スケジュール表示
            Case "csCopy14"
                Call csCopySub(yyyymmdd(0, csDateIdx), csRowIdx, 0)
            Case "csCut14"
                PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Nothing)
                Call csCutSub(yyyymmdd(0, csDateIdx), csRowIdx, 0)
                UndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Nothing)
                ' After a cut, csOpenFlag is cleared and the view redrawn only when kickRunSw1 is
                ' False.
                If kickRunSw1 = False Then      '通知時期が指定されていなかったら
                    csOpenFlag = False
                    Call reDisp14Sub()     'スケジュール表示
                End If
            Case "csPaste14"
                PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Nothing)
                Call csPasteSub(yyyymmdd(0, csDateIdx))
                UndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Nothing)
                csOpenFlag = False
                Call reDisp14Sub()     'スケジュール表示
            Case "csKanryo14"
                PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Nothing)
                Call csKanryoSub(yyyymmdd(0, csDateIdx), csRowIdx)
                UndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Nothing)
                csOpenFlag = False
                Call reDisp14Sub()     'スケジュール表示

            Case "csInput14"
                ' Mono leaves the menu drawn over the dialog that its item opens, so it is closed first.
                ContextMenuStrip1.Close()
                ' The day grid gets a border while the input dialog is open, and loses it when the
                ' dialog returns.
                csDGView.BorderStyle = BorderStyle.FixedSingle
                InputDialogOpenSub(Panel1.PointToScreen(New Point(0, 0)), 1, csDateIdx)
                csDGView.BorderStyle = BorderStyle.None
                csOpenFlag = False
                reDisp14Sub()     'スケジュール表示

        End Select

    End Sub

    Private Sub csKick14_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles csKick14.DropDownItemClicked
        ' The "(消去)" entry stores an empty string, which dispSchedule14Sub shows in black; any
        ' other entry stores its text, which makes the item red.
        Dim s1 As String = IIf(e.ClickedItem.Text = "(消去)", "", e.ClickedItem.Text)

        PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Nothing)
        ScheduleUpdateSub4(yyyymmdd(0, csDateIdx), csRowIdx, 5, s1)
        UndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Nothing)
        csOpenFlag = False
        Call reDisp14Sub()     'スケジュール表示
    End Sub
    Private Sub csClass14_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles csClass14.DropDownOpening
        Dim idnum As Integer = 0
        ' Finds the current class from the cell's saved colour: a colour equal to classIdColor(n)
        ' gives n + 1, and any other colour gives 0.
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
    Private Sub csClass14_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles csClass14.DropDownClosed
        'クラスカラー
        ClassDropDownClosedSub()
    End Sub
    Private Sub csClass14_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles csClass14.DropDownItemClicked
        ' Only items named csclass00 to csclass06 are handled; the lower-case names are compared
        ' as strings, which works because the suffix always has two digits.
        If e.ClickedItem.Name.ToString.ToLower >= "csclass00" And e.ClickedItem.Name.ToString.ToLower <= "csclass06" Then
            Dim slct As Integer = Int(Microsoft.VisualBasic.Right(e.ClickedItem.Name.ToString, 2))
            ' The two-digit suffix is shifted up by one, and 06 wraps to 0. For example, csclass02
            ' stores class 3 and csclass06 stores class 0.
            slct = IIf(slct = 6, 0, slct + 1)

            PreUndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Nothing)
            ScheduleUpdateSub4(yyyymmdd(0, csDateIdx), csRowIdx, 4, slct)
            UndoDataSaveSub(1, yyyymmdd(0, csDateIdx), Nothing)
            csOpenFlag = False
            '再表示
            Call reDisp14Sub()
        End If
    End Sub
#End Region

#Region "ドラッグ＆ドロップ"
    Private Sub DGView1_MouseDown_Drag(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Drags cannot start while a cell is being edited. ScheduleArea14InitSub attaches this
        ' handler after the menu handler, so on each mouse-down the menu handler runs first.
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
        ' The source entry is deleted and the view redrawn only when doDrop1 reports a completed
        ' drop on this day.
        If doDrop1(0, idx) Then
            Call DragDataDeleteSub(CType(sender, DataGridView), idx)

            reDisp14Sub()
        End If
    End Sub
    Private Sub frmNoteView_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        ' Leaving the form clears the drag start state, so a later mouse move does not start a
        ' drag from an old point.
        MdDragAndDrop操作.dragBox = Rectangle.Empty
        MdDragAndDrop操作.dragText = ""
        MdDragAndDrop操作.dragDate = Nothing
    End Sub
    Private Sub DGView1_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs)
        'See http://msdn.microsoft.com/en-us/library/ms171728.aspx
        'キーが押されているか
        If (e.KeyState And 2) = 2 OrElse e.EscapePressed = True Then
            ' escキーが押された,またはマウスの右ボタンが押された
            e.Action = DragAction.Cancel

            ' The flag makes the next DGView1_MouseUp return at once, so a cancelled drag does not
            ' open the editor.
            QueryContinueDragFlag = True    'Lboxの書き込み実行を抑制するためのフラグ

            MdDragAndDrop操作.dragBox = Rectangle.Empty
            MdDragAndDrop操作.dragText = ""
            MdDragAndDrop操作.dragDate = Nothing
        End If
    End Sub
#End Region
    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup
        Dim idx_c As String = Microsoft.VisualBasic.Right(e.AssociatedControl.Name, 2)
        ' Works as a string range test because the suffix is always two digits; it sets the title
        ' to that grid's date.
        If idx_c >= "00" And idx_c <= "13" Then
            ToolTip1.ToolTipTitle = yyyymmdd(0, CInt(idx_c)).ToString("yyyy/M/d")
        End If
    End Sub
    '２週間分のデータグリッドビューをセットする
    Private Sub ScheduleArea14InitSub()
        Dim Xx1 As Integer
        Dim Yy1 As Integer
        For Xx1 = 0 To DGView1.GetUpperBound(0)
            DGView1(Xx1) = New DataGridView

            ' Handlers are attached once per grid here; Load is the only caller, so none are added
            ' twice.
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
            ' This name format is what every handler parses with Right(name, 2).
            DGView1(Xx1).Name = "DGView1_" & Xx1.ToString("00")
            Call DataGridViewInitSub1(DGView1(Xx1))
            DGView1(Xx1).ReadOnly = True
            DGView1(Xx1).BackgroundColor = System.Drawing.Color.White
            DGView1(Xx1).BorderStyle = System.Windows.Forms.BorderStyle.None
            DGView1(Xx1).ClearSelection()

            ' Xx1 mod 7 gives the row: days 0 to 6 go into the left page and days 7 to 13 into the
            ' right page, so day 9 is row 2 of TableLayoutPanel2.
            Yy1 = Xx1 - (Int(Xx1 / 7) * 7)

            If Xx1 < 7 Then
                TableLayoutPanel1.Controls.Add(DGView1(Xx1), 0, Yy1)
            Else
                TableLayoutPanel2.Controls.Add(DGView1(Xx1), 0, Yy1)
            End If
        Next
    End Sub

    '１枚分のデータグリッドビュー初期化
    Private Sub DataGridViewInitSub1(ByRef DGView As DataGridView)

        ' Sets one full-width column whose rows grow to fit wrapped text. Cell borders are turned
        ' off because the Paint and CellPainting handlers draw the frame and separator.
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

    '14枚の情報を更新する
    Public Sub reDisp14Sub()
        ' A full refresh: weekday names, colours reset, then data, then the two small calendars.
        ' disp14Sub must run before the calendar step, because it sets Togetu from the first shown
        ' day.
        Call YobiSetSub()               '項目：曜日のセット
        Call disp14ColorFontSub()       '14枚の色やフォントを初期化する
        Call disp14Sub()                '14枚の日付や初期化したフォントの色を表示

        Dim YN1 As Date = CDate(Togetu & "/01")
        ' The small calendars show the month of the first shown day and the month after it.
        Yokugetu1 = YN1.ToString("yyyy/MM")
        YN1 = CDate(Togetu & "/01")
        Yokugetu2 = YN1.AddMonths(1).ToString("yyyy/MM")

        Call SmallCalendarDispSub(Yokugetu1, Yokugetu2)

    End Sub
    '変数にビュー開始日から14日分のデータを設定する
    Public Sub Date14InitSub()
        ' Fills yyyymmdd(0, 0..13) with consecutive days from nFirstDate. It must run before any
        ' redisplay after nFirstDate changes.
        Dim Xx1 As Integer

        For Xx1 = 0 To DGView1.GetUpperBound(0)
            yyyymmdd(0, Xx1) = nFirstDate.AddDays(Xx1)
        Next
    End Sub

    '14枚分の１日分のデータグリッドビュー初期化
    Public Sub disp14ColorFontSub()
        ' Resets existing rows to black on white, so colours from the previous dates do not carry
        ' over to rows that dispSchedule14Sub does not recolour.
        Dim Xx1, Yy1 As Integer

        For Xx1 = 0 To DGView1.GetUpperBound(0)
            For Yy1 = 0 To DGView1(Xx1).RowCount - 1
                DGView1(Xx1).Item(0, Yy1).Style.ForeColor = Color.Black
                DGView1(Xx1).Item(0, Yy1).Style.BackColor = System.Drawing.Color.White
            Next
        Next
    End Sub

    '２週間分の画面表示を更新（日付より）
    Private Sub disp14Sub()
        Dim Xx1 As Integer

        ' The left page is labelled with the month of day 0 and the right page with the month of
        ' day 7, so the two labels differ when the fortnight crosses a month boundary.
        YYMMLabel1.Text = yyyymmdd(0, 0).ToString("yyyy/MM")
        YYMMLabel2.Text = yyyymmdd(0, 7).ToString("yyyy/MM")

        Togetu = yyyymmdd(0, 0).ToString("yyyy/MM")

        MonthLabel1.Text = monthNameEngSub(yyyymmdd(0, 0).Month) & "/" & monthNameJapSub(yyyymmdd(0, 0).Month)
        MonthLabel2.Text = monthNameEngSub(yyyymmdd(0, 7).Month) & "/" & monthNameJapSub(yyyymmdd(0, 7).Month)

        ' Month labels are right-aligned inside their page, 8 scaled pixels from its edge.
        MonthLabel1.Left = TableLayoutPanel1.Right - MonthLabel1.Width - 8 * perDPIX
        MonthLabel2.Left = TableLayoutPanel2.Right - MonthLabel2.Width - 8 * perDPIX

        '日付で該当するｽｹｼﾞｭｰﾙＤＢから該当日分の予定データを作成する
        Call yoteiFileReadSub(0, DGView1.GetUpperBound(0))

        '日付で該当する記念日ＤＢから該当日分の記念日データを作成する
        Call kinenFileReadSub(0, DGView1.GetUpperBound(0))

        ' Data for all fourteen indices is read first, then drawn into the grids; the grids are
        ' then invalidated so the custom headers repaint.
        Call dispSchedule14Sub(0, DGView1.GetUpperBound(0))

        For Xx1 = 0 To DGView1.GetUpperBound(0)
            Call CalendarTooltipSetSub(ToolTip1, DGView1, Xx1)
        Next

        For Xx1 = 0 To DGView1.GetUpperBound(0)
            DGView1(Xx1).Invalidate()
        Next

    End Sub

    ''' <summary>
    ''' For each day, ScheduleExtendFunction returns the number of rows, and the loop then reads
    ''' each row's title, time, class colour, done flag and kick value from the sTitleTbl family of
    ''' tables by row index.
    ''' </summary>
    Private Sub dispSchedule14Sub(ByRef startPos As Integer, ByRef endPos As Integer)
        Dim Xx1 As Integer
        Dim iii As Integer
        Dim Date_Index1 As Integer

        Dim ddd As Integer
        Dim wwwStr1 As String
        Dim bbb As String

        '◆再表示時に予定データがあれば、書く

        '日付に該当する予定を取得し、書く
        For iii = startPos To endPos
            '日付インデックス取得
            Date_Index1 = iii

            '１日のデータが何行あるか取得する(keyDateの行数を取得)
            ddd = ScheduleExtendFunction(scheduleData(0, Date_Index1))

            Dim d1 As Integer = yyyymmdd(0, iii).Day
            wwwStr1 = IIf(d1 < 10, " " & d1, d1) & "　 "
            DGView1(iii).Columns(0).HeaderCell.Value = wwwStr1 + Yobi(iii Mod 7)

            bbb = Yobi(iii Mod 7)
            ' Sunday headers ("日") are red, Saturday headers ("土") blue and the others black.
            Select Case bbb
                Case "日" : DGView1(iii).ColumnHeadersDefaultCellStyle.ForeColor = Color.Red
                Case "土" : DGView1(iii).ColumnHeadersDefaultCellStyle.ForeColor = Color.Blue
                Case Else
                    DGView1(iii).ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
            End Select

            ' Setting RowCount to the day's count removes rows left over from the previous dates.
            DGView1(iii).RowCount = ddd
            DGView1(iii).ClearSelection()

            For Xx1 = 0 To ddd - 1
                ' The text is "○", the title, a tab, then the start time in brackets when one
                ' exists. DGView1_MouseUp splits on this tab to get the title back for editing.
                DGView1(iii).Item(0, Xx1).Value = "○" & sTitleTbl(Xx1) & vbTab & IIf(sTimeTbl(Xx1) = "", "", "（" & sTimeTbl(Xx1) & "～）")
                DGView1(iii).Item(0, Xx1).Style.BackColor = classIDColorSet(sColorTbl(Xx1))

                KanryoStrikeoutSetSub(DGView1(iii), 0, Xx1, sKanryoFlagTbl(Xx1))

                ' Items with a notify setting are shown in red.
                DGView1(iii).Item(0, Xx1).Style.ForeColor = IIf(sKickDataTbl(Xx1) = "", Color.Black, Color.Red)
            Next
        Next

    End Sub

    Private Sub OnePointButton_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnePointButton.MouseEnter

        OnePointButton.Image = My.Resources.OnePointIcon2

    End Sub

    Private Sub OnePointButton_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnePointButton.MouseLeave

        OnePointButton.Image = My.Resources.OnePointIcon1

    End Sub
    'ワンポイントアドバイス
    Private Sub OnePointAdviceSetSub()
        ' Help balloon for OnePointButton, kept up for 30 seconds.
        ToolTip2.IsBalloon = True
        ToolTip2.UseAnimation = True
        ToolTip2.UseFading = True
        ToolTip2.ToolTipIcon = ToolTipIcon.Info
        ToolTip2.AutoPopDelay = 30000
        ToolTip2.ToolTipTitle = "機能説明"
        Dim tips As String = "中央の見開きノートで2週間分､左側の小さなカレンダーで当月と翌月分のスケジュール、" & vbCrLf _
                             & "更に右側のリストでは日時未定のスケジュールを管理することができます｡" & vbCrLf _
                             & "◇基本的なスケジュール管理機能はカレンダービューに準じます｡" & vbCrLf _
                             & "◇基本的な操作方法もカレンダービューに準じます｡" & vbCrLf _
                             & "◇左側の小さなカレンダーをクリックすると､見開きノートの内容がその週に変わりますが入力ダイアログは開きません。" & vbCrLf _
                             & "◇スケジュールデータはカレンダービュー､タイムビューと共通です。"
        ToolTip2.SetToolTip(OnePointButton, tips)
    End Sub

    'マウスアップ
    Private Sub DGView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' A cancelled drag sets this flag; the flag is cleared and this click is otherwise
        ' ignored.
        If QueryContinueDragFlag Then QueryContinueDragFlag = False : Exit Sub

        Dim Xx As Integer
        Dim Yy As Integer = 0
        Dim TmpStr As String

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Only the clicked grid keeps a selection.
            For Yy = 0 To DGView1.GetUpperBound(0)
                If Not DGView1(Yy) Is DirectCast(sender, DataGridView) Then
                    DGView1(Yy).ClearSelection()
                End If
            Next
            If csOpenFlag Then DirectCast(sender, DataGridView).ClearSelection() : Exit Sub        'コンテキストメニュー作動中ならこの指令は無効とする
            ' A click while editing only commits the current edit; it never opens a second editor
            ' in the same click.
            If TextBox1.Visible Then
                doNoteViewEnterSub("enter")
                DirectCast(sender, DataGridView).ClearSelection() : Exit Sub
            End If

            InputDGView = DirectCast(sender, DataGridView)
            ' The grid suffix identifies the date that CellEndEditSub will write to.
            InputDGViewIdx = Microsoft.VisualBasic.Right(InputDGView.Name, 2)

            Dim Info As DataGridView.HitTestInfo = InputDGView.HitTest(e.X, e.Y)
            ' A click on the header toggles expansion of that day instead of starting an edit.
            ' (Type None is Nowhere; Mono's HitTest gives the point's coordinates there, so Equals fails.)
            If Not Info.Type = DataGridViewHitTestType.None And Info.RowIndex = -1 Then
                ' A hit on the header toggles that day's enlarged row. A hit below the last row
                ' also gives RowIndex -1 but type None, and goes to the new-entry branch.
                Call RowPowerExpandEngineSub(InputDGViewIdx)
            Else

                If Info.RowIndex = -1 Then
                    ' A click below the rows adds a blank row for a new entry. doNoteViewEnterSub
                    ' removes it again if nothing is typed.
                    InputDGView.RowCount = InputDGView.RowCount + 1
                    InputRowIdx = InputDGView.RowCount - 1
                    TmpStr = ""
                Else
                    InputRowIdx = InputDGView.CurrentCell.OwningRow.Index
                    ' The leading "○" and everything from the tab on are removed. For example,
                    ' "○Meeting" + tab + "（10:00～）" becomes "Meeting".
                    TmpStr = IIf(Microsoft.VisualBasic.Left(InputDGView.CurrentCell.Value, 1) = "○", Microsoft.VisualBasic.Mid(InputDGView.CurrentCell.Value, 2), InputDGView.CurrentCell.Value)
                    Xx = TmpStr.IndexOf(vbTab)
                    If TmpStr <> "" AndAlso Xx > 0 Then
                        TmpStr = TmpStr.Substring(0, Xx)
                    End If
                End If

                Call TextBoxSetSub(InputDGView, 0, InputRowIdx, TextBox1)

                ' Kept so doNoteViewEnterSub can tell whether the text changed and whether the row
                ' was a new blank one.
                oldCellText = TmpStr

                TextBox1.Text = TmpStr
                ' The date tooltip is switched off while editing so it does not cover the text
                ' box.
                ToolTip1.Active = False                      '日付ツールチップを消す
                TextBox1.Visible = True : TextBox1.BringToFront() : TextBox1.Focus()

            End If

        End If

    End Sub
    Private Sub DGView1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        ' Scrolling cancels the edit, because the text box does not move with the cell.
        If TextBox1.Visible Then
            doNoteViewEnterSub("cancel")
        End If
        DirectCast(sender, DataGridView).Invalidate()
    End Sub
    '入力セルでリターン・カーソルキー等が押されたとき
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = ChrW(13) Then
            '確定
            Call doNoteViewEnterSub("enter")
        ElseIf e.KeyChar = ChrW(27) Then
            'キャンセル
            Call doNoteViewEnterSub("cancel")
        ElseIf e.KeyChar = ChrW(9) Then
            ' Tab is swallowed so it never reaches the text, since a tab separates the title from
            ' the time in the cell text.
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below bind to whatever text box is assigned here.
    ''' </summary>
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Private Sub TextBox1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.VisibleChanged
        Dim Xx1 As Integer

        If LoadSw = False Then Exit Sub

        ControlEnabledSub(TextBox1)

        For Xx1 = 0 To DGView1.GetUpperBound(0)
            ' The grids are editable only while the text box is shown.
            DGView1(Xx1).ReadOnly = Not TextBox1.Visible
        Next

    End Sub

    ''' <summary>
    ''' Ends the edit begun in DGView1_MouseUp and resets its state. Callers call it only while
    ''' TextBox1 is visible, when InputDGView is set.
    ''' </summary>
    Private Sub doNoteViewEnterSub(ByVal para As String)

        If para.ToLower = "enter" Then
            ' Changed text is stored through CellEndEditSub with tabs and line breaks removed, and
            ' the full redisplay then rebuilds the rows from the data.
            If TextBox1.Text <> oldCellText Then
                CellEndEditSub(InputDGViewIdx, InputRowIdx, TabCrlfDeleteSub(TextBox1))
                Call reDisp14Sub()     'スケジュール表示
            Else
                ' Unchanged text on a blank new row means nothing was entered, so the temporary
                ' row is removed.
                If oldCellText = "" Then
                    InputDGView.RowCount = InputDGView.RowCount - 1
                End If
            End If

        ElseIf para.ToLower = "cancel" Then
            ' Cancel removes only the temporary row; an existing entry keeps its data, because
            ' nothing was written.
            If oldCellText = "" Then
                InputDGView.RowCount = InputDGView.RowCount - 1
            End If

        End If

        oldCellText = ""
        TextBox1.Text = ""
        TextBox1.Visible = False
        ToolTip1.Active = True
        InputDGView.ClearSelection()
        ' Resetting the index and grid marks that no edit is in progress.
        InputDGViewIdx = -1
        InputDGView = Nothing
    End Sub

    Private Sub DGView1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim Idx As Integer = Microsoft.VisualBasic.Right(sender.name, 2)

        ' Today's grid gets a thicker frame in TojituBorderColor; every other day gets a thin grey
        ' one.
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

        ' Hovering a header tints it and shows a hand cursor, because a header click toggles
        ' enlargement.
        If e.RowIndex = -1 Then
            DirectCast(sender, DataGridView).Columns(0).HeaderCell.Style.BackColor = Module1.BaseMiddleColor2
            Me.Cursor = Cursors.Hand
        End If

    End Sub

    Private Sub DGView1_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs)

        If e.RowIndex = -1 Then
            DirectCast(sender, DataGridView).Columns(0).HeaderCell.Style.BackColor = Color.White
            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' When TodayExpandFlag is set, today's grid is enlarged if it is shown and not already
    ''' enlarged. If today is not among the fourteen days, calling the engine with ExpandRowIdx
    ''' matches the current value, which restores equal row sizes and sets -1.
    ''' </summary>
    Private Sub TojitsuRowExpandSub()
        If TodayExpandFlag = True Then
            Dim cIdx As Integer
            For cIdx = 0 To DGView1.GetUpperBound(0)
                If yyyymmdd(0, cIdx) = Today Then

                    ' Returns here so that the toggle does not collapse today's row when it is
                    ' already enlarged.
                    If cIdx = ExpandRowIdx Then Exit Sub

                    Call RowPowerExpandEngineSub(cIdx)

                    Exit Sub
                End If
            Next
            'ここへきた時は当日の見開きが表示されていないとき
            Call RowPowerExpandEngineSub(ExpandRowIdx)
        End If

    End Sub
    ''' <summary>
    ''' Toggles enlargement: calling it with the current ExpandRowIdx gives all rows 14 percent; any
    ''' other index gets 40 percent and the other six rows on its page 10 percent, while the other
    ''' page keeps 14 percent per row. For index 9 this is row 2 of TableLayoutPanel2.
    ''' </summary>
    Private Sub RowPowerExpandEngineSub(ByVal rowIdx As Integer)
        ' Layout is suspended so that the fourteen row style changes are applied in one pass.
        TableLayoutPanel1.SuspendLayout()
        TableLayoutPanel2.SuspendLayout()

        If rowIdx = ExpandRowIdx Then             '通常大きさに戻す

            ExpandRowIdx = -1
            For i1 As Integer = 0 To 6
                TableLayoutPanel1.RowStyles(i1) = New RowStyle(SizeType.Percent, 14)          'Ｒｏｗ100%
                TableLayoutPanel2.RowStyles(i1) = New RowStyle(SizeType.Percent, 14)          'Ｒｏｗ100%
            Next
        Else
            ExpandRowIdx = rowIdx

            ' Indices 0 to 6 are on the left page and 7 to 13 on the right, so the row within the
            ' page is rowIdx or rowIdx - 7.
            If rowIdx <= 6 Then
                For i1 As Integer = 0 To 6
                    TableLayoutPanel1.RowStyles(i1) = New RowStyle(SizeType.Percent, IIf(i1 = rowIdx, 40, 10))          'Ｒｏｗ100%
                Next
                For i1 As Integer = 0 To 6
                    TableLayoutPanel2.RowStyles(i1) = New RowStyle(SizeType.Percent, 14)          'Ｒｏｗ100%
                Next
            Else
                For i1 As Integer = 0 To 6
                    TableLayoutPanel1.RowStyles(i1) = New RowStyle(SizeType.Percent, 14)          'Ｒｏｗ100%
                Next
                For i1 As Integer = 0 To 6
                    TableLayoutPanel2.RowStyles(i1) = New RowStyle(SizeType.Percent, IIf(i1 = rowIdx - 7, 40, 10))          'Ｒｏｗ100%
                Next
            End If
        End If
        TableLayoutPanel1.ResumeLayout(True)
        TableLayoutPanel2.ResumeLayout(True)
        TableLayoutPanel1.PerformLayout()
        TableLayoutPanel2.PerformLayout()

    End Sub

End Class
