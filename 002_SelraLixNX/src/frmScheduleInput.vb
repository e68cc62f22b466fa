' Edits the schedule of one day in a grid and writes it back into the shared schedule tables. Load
' sizes the grid to the day's existing entries plus ten blank rows and sizes colorBuff to match.
' yoteiDispSub then fills the grid from the s*Tbl tables, and Shown fades the form in. LoadSw
' stays False until Shown, so the cell handlers ignore the programmatic fill, and tsSave.Enabled
' serves as the unsaved-changes flag. Saving checks the rows, keeps only rows with a title, sorts
' them, and then runs the undo and write routines in a fixed order.
Imports System.ComponentModel
Imports System.Threading
Imports LorraRia

Friend Class frmScheduleInput
    ''' <summary>
    ''' False during Load and True from Shown on, so CellEnter, CellValueChanged and
    ''' EditingControl_TextChanged skip the values that yoteiDispSub fills in.
    ''' </summary>
    Private LoadSw As Boolean
    ''' <summary>
    ''' Every date and table lookup uses tukiSave - 1 together with idxSave, so the value set
    ''' through Tuki is one higher than the first index of those lookups.
    ''' </summary>
    Private tukiSave As Integer
    Private idxSave As Integer
    Private LocSave As Point
    Private scheduleKensu As Integer
    Private strYYMMDD As Date
    Private strYYMM As String
    ''' <summary>
    ''' Counts Timer1 ticks for the fade-in, from 0 up to 10.
    ''' </summary>
    Private Timer As Integer

    ''' <summary>
    ''' Holds the class colour number of each grid row, with the index equal to the row index. It is
    ''' read for every row when saving, even rows whose colour cell was never clicked.
    ''' </summary>
    Private colorBuff() As Integer
#Region "フォーム固有のプロパティー値"
    ''' <summary>
    ''' Size in pixels of the rounded corners, used by both the window region and the border
    ''' painting.
    ''' </summary>
    Private XY As Integer = 35
    ''' <summary>
    ''' Tuki, idx and Loc can only be written, and Load reads tukiSave and idxSave, so Tuki and idx
    ''' must be set before the form is shown.
    ''' </summary>
    Public WriteOnly Property Tuki() As Integer
        Set(value As Integer)
            tukiSave = value
        End Set
    End Property
    Public WriteOnly Property idx() As Integer
        Set(value As Integer)
            idxSave = value
        End Set
    End Property
    Public WriteOnly Property Loc() As Point
        Set(value As Point)
            LocSave = value
        End Set
    End Property
#End Region
    Public Sub New()
        InitializeComponent()
        ' Only MouseDown is attached here; MouseMove and MouseUp are wired through Handles
        ' clauses.
        AddHandler MyBase.MouseDown, AddressOf frmScheduleInput2_MouseDown
    End Sub

    Private Sub frmScheduleInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadSw = False
        Me.BackColor = BaseMiddleColor2

        ' The form starts fully transparent and Timer1 raises the opacity once the form is shown.
        Me.Opacity = 0

        Call HelpInitSub()

        strYYMMDD = yyyymmdd(tukiSave - 1, idxSave)
        strYYMM = yyyymmdd(tukiSave - 1, idxSave).ToString("yyyy/MM")
        Me.Label1.Text = strYYMMDD

        ' The count returned here sets the grid's row count, and yoteiDispSub then reads that many
        ' entries from each s*Tbl table.
        scheduleKensu = ScheduleExtendFunction(scheduleData(tukiSave - 1, idxSave))

        ' ReDim n gives an upper bound of n, so there are scheduleKensu + 10 elements, one per
        ' grid row; for 3 entries that is 13 rows and colorBuff(0..12).
        ReDim colorBuff(scheduleKensu + 9)
        Array.Clear(colorBuff, 0, colorBuff.GetUpperBound(0))

        Call DataGridViewInitSub(DataGridView1)

        ' Columns 1 and 2 hold the start and end times and column 5 the notification time, and all
        ' three get their dropdown lists here.
        timeComboSetSub(DataGridView1.Columns(1))
        timeComboSetSub(DataGridView1.Columns(2))
        tuutiJikokuComboSetSub(DataGridView1.Columns(5))

        ' yoteiDispSub disables tsSave at its end, so the form opens with nothing to save.
        yoteiDispSub()

        OnePointAdviceSetSub()
    End Sub

    Private Sub frmScheduleInput_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Call HelpPaintSub(e)
    End Sub

    Private Sub frmScheduleInput_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Ten ticks at 20 ms each bring the opacity to 1.0 in about 200 ms; the counter is reset
        ' first so the fade always starts from 0.
        Me.Timer1.Interval = 20
        Me.Timer1.Enabled = True

        Timer = 0

        LoadSw = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer = Timer + 1
        Me.Opacity = Timer * 0.1
        ' Stopping at exactly 10 leaves the opacity at 1.0 (10 × 0.1).
        If Timer = 10 Then Me.Timer1.Enabled = False
    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Select Case e.ClickedItem.Name
            Case "tsSave"
                doSaveSub()
            Case "tsClose"
                doCloseSub()
        End Select
    End Sub

    Private Sub doCloseSub()
        ' Asks for confirmation only when an edit has enabled tsSave.
        If tsSave.Enabled = True Then
            If MsgBox("更新せずに閉じてもいいですか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.MsgBoxSetForeground) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        Me.Close()
    End Sub

    Private Sub doSaveSub()
        Dim i As Integer

        ' A click on 保存 does not leave the cell, and Mono commits no edit while the cell is typed
        ' in or picked (see EditingControl_TextChanged), so the pending edit is committed first.
        DataGridView1.EndEdit()

        For i = 0 To DataGridView1.RowCount - 1
            If DataGridView1.Item(3, i).Value = "" Then
                ' A row with a time or a notification but no title stops the whole save. A row
                ' with nothing in it is simply dropped later by SaveEngineSub.
                If DataGridView1.Item(1, i).Value <> "" Or DataGridView1.Item(2, i).Value <> "" Or DataGridView1.Item(5, i).Value <> "" Then
                    MsgBox("スケジュールが入力されていない行があります", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "徒然MyPlan.NX")
                    Exit Sub
                End If
            End If
        Next

        ' When kickTimeMailSending returns True, nothing is saved and the form stays open.
        If kickTimeMailSending() = True Then
            Exit Sub
        End If

        ' kickRunSw2 is True only while SaveEngineSub runs.
        kickRunSw2 = True
        Call SaveEngineSub()
        kickRunSw2 = False

        Me.Close()
    End Sub

    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If LoadSw = False Then Exit Sub

        If TypeOf DataGridView1.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
            ' F4 opens the combo cell's dropdown, so a single click on the cell shows the list.
            SendKeys.Send("{F4}")
            Select Case e.ColumnIndex
                Case 1
                    ' An empty start time gets defaultTime on entry, and an empty end time gets a
                    ' copy of the start time.
                    If DataGridView1.Item(1, e.RowIndex).Value = "" Then DataGridView1.Item(1, e.RowIndex).Value = defaultTime
                    Exit Select
                Case 2
                    If DataGridView1.Item(2, e.RowIndex).Value = "" Then
                        If DataGridView1.Item(1, e.RowIndex).Value <> "" Then
                            DataGridView1.Item(2, e.RowIndex).Value = DataGridView1.Item(1, e.RowIndex).Value
                        End If
                    End If
                    Exit Select
            End Select
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' A click on the header row reports -1 and is ignored.
        If e.RowIndex = -1 Then Exit Sub

        Select Case e.ColumnIndex
            ' Column 4 is the colour button. A negative colorNo from the dialog leaves both
            ' colorBuff and the cell unchanged.
            Case 4
                If DataGridView1.Item(3, e.RowIndex).Value <> "" Then
                    ' The colour dialog opens 4 pixels below the cursor.
                    frmColorSelect.meLoc = New Point(Cursor.Position.X, Cursor.Position.Y + 4)
                    frmColorSelect.ShowDialog()
                    If frmColorSelect.colorNo >= 0 Then
                        colorBuff(e.RowIndex) = frmColorSelect.colorNo
                        DataGridView1.Item(4, e.RowIndex).Style.BackColor = classIDColorSet(frmColorSelect.colorNo)
                        tsSave.Enabled = True
                    End If
                Else
                    MsgBox("スケジュールが未入力のためこのボタンは無効です", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground)
                End If
            ' Column 6 clears the row but leaves colorBuff as it is. The row then has no title, so
            ' SaveEngineSub skips it and its colour is not stored.
            Case 6
                If DataGridView1.Item(3, e.RowIndex).Value <> "" Then
                    DataGridView1.Item(1, e.RowIndex).Value = ""
                    DataGridView1.Item(2, e.RowIndex).Value = ""
                    DataGridView1.Item(3, e.RowIndex).Value = ""
                    DataGridView1.Item(4, e.RowIndex).Style.BackColor = Color.White
                    DataGridView1.Item(5, e.RowIndex).Value = ""

                    tsSave.Enabled = True
                Else
                    MsgBox("スケジュールが未入力のためこのボタンは無効です", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground)
                End If
        End Select
        DataGridView1.ClearSelection()
    End Sub

    Private Sub DataGridView1_CurrentCellDirtyStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellDirtyStateChanged
        If DataGridView1.IsCurrentCellDirty Then
            ' Combo and title edits are committed at once, so CellValueChanged runs on each pick
            ' rather than only when the cell is left.
            If (DataGridView1.CurrentCellAddress.X = 1) Or _
               (DataGridView1.CurrentCellAddress.X = 2) Or _
               (DataGridView1.CurrentCellAddress.X = 3) Or _
               (DataGridView1.CurrentCellAddress.X = 5) Then
                DataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mono raises no CurrentCellDirtyStateChanged while a cell is typed in or picked, so the
    ''' editing control's own TextChanged enables 保存 once its text differs from the cell's value.
    ''' </summary>
    Private Sub DataGridView1_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        ' The grid reuses its editing controls, so the handler is removed before it is added to
        ' keep just one attached.
        RemoveHandler e.Control.TextChanged, AddressOf EditingControl_TextChanged
        AddHandler e.Control.TextChanged, AddressOf EditingControl_TextChanged
        ' Mono gives a dropdown's items the height of the editing box's first font, lower than the
        ' cell's font (メイリオ), whose items it then does not draw: they get the cell font's height.
        If TypeOf e.Control Is ComboBox AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then DirectCast(e.Control, ComboBox).ItemHeight = DataGridView1.CurrentCell.InheritedStyle.Font.Height + 2
    End Sub

    Private Sub EditingControl_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' sender is late bound; any Text that differs from the stored value marks the form as
        ' changed.
        If LoadSw AndAlso sender.Text <> DataGridView1.CurrentCell.Value Then tsSave.Enabled = True
    End Sub

    Private Sub DataGridView1_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If LoadSw = False Then Exit Sub

        Select Case e.ColumnIndex
            Case 1
                ' Choosing "(消去)" for the start time clears the start, end and notification, since
                ' an end or a notification needs a start.
                If DataGridView1.Item(1, e.RowIndex).Value = "(消去)" Then
                    DataGridView1.Item(1, e.RowIndex).Value = ""
                    DataGridView1.Item(2, e.RowIndex).Value = ""
                    DataGridView1.Item(5, e.RowIndex).Value = ""
                Else
                    If DataGridView1.Item(2, e.RowIndex).Value <> "" Then
                        ' Times are compared as text, which orders correctly only when they have
                        ' the same width. For example, "10:00" > "09:30" is True, so a start of
                        ' 10:00 clears an end of 09:30.
                        If DataGridView1.Item(1, e.RowIndex).Value > DataGridView1.Item(2, e.RowIndex).Value Then
                            DataGridView1.Item(2, e.RowIndex).Value = ""
                        End If
                    End If
                End If
                tsSave.Enabled = True
            Case 2
                If DataGridView1.Item(2, e.RowIndex).Value = "(消去)" Then
                    DataGridView1.Item(2, e.RowIndex).Value = ""
                End If
                If DataGridView1.Item(2, e.RowIndex).Value <> "" Then
                    ' An end earlier than the start pulls the start back to the end, where a
                    ' changed start would instead clear the end.
                    If DataGridView1.Item(1, e.RowIndex).Value > DataGridView1.Item(2, e.RowIndex).Value Then
                        DataGridView1.Item(1, e.RowIndex).Value = DataGridView1.Item(2, e.RowIndex).Value
                    End If
                End If
                tsSave.Enabled = True
            Case 3
                ' Removes tabs and line breaks from the title so it stays on one line.
                If DataGridView1.Item(3, e.RowIndex).Value <> "" Then DataGridView1.Item(3, e.RowIndex).Value = DataGridView1.Item(3, e.RowIndex).Value.Replace(vbTab, "").Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "")
                tsSave.Enabled = True
            Case 5
                If DataGridView1.Item(5, e.RowIndex).Value = "(消去)" Then
                    DataGridView1.Item(5, e.RowIndex).Value = ""
                End If
                tsSave.Enabled = True
        End Select

        ' The end time and notification cells stay read-only while the start time is empty, the
        ' same rule yoteiDispSub applies when filling.
        DataGridView1.Item(2, e.RowIndex).ReadOnly = IIf(DataGridView1.Item(1, e.RowIndex).Value = "", True, False)
        DataGridView1.Item(5, e.RowIndex).ReadOnly = DataGridView1.Item(2, e.RowIndex).ReadOnly

        DataGridView1.ClearSelection()
    End Sub

    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        ' Every grid data error is shown in full as a message box.
        MsgBox(e.Exception.ToString, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "徒然MyPlan.NX")
    End Sub

    Private Sub DataGridViewInitSub(ByRef DGView As DataGridView)
        ' Columns: 0 row number, 1 start time, 2 end time, 3 title, 4 colour, 5 notification time,
        ' 6 clear. Sorting is switched off so that row indexes keep matching colorBuff.
        DGView.Rows.Clear()
        DGView.RowCount = scheduleKensu + 10
        DGView.ColumnCount = 7
        DGView.EditMode = DataGridViewEditMode.EditOnEnter

        Dim col As DataGridViewColumn
        For Each col In DGView.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
    End Sub
    Public Sub yoteiDispSub()
        Dim i As Integer
        ' The caption is five spaces, the date, and the first character of the weekday name.
        ' DayOfWeek counts Sunday as 0, so adding 1 gives WeekdayName's range 1 to 7 with Sunday
        ' first.
        Me.Text = Space(5) & yyyymmdd(tukiSave - 1, idxSave).ToString("yyyy年M月d日") & "（" & WeekdayName(CInt(yyyymmdd(tukiSave - 1, idxSave).DayOfWeek + 1), , FirstDayOfWeek.Sunday).Substring(0, 1) & "）"

        For i = 0 To DataGridView1.RowCount - 1
            ' Column 0 shows one-based row numbers, including on the blank rows.
            DataGridView1.Item(0, i).Value = i + 1
        Next i

        For i = 0 To scheduleKensu - 1
            DataGridView1.Item(1, i).Value = sTimeTbl(i)
            DataGridView1.Item(2, i).Value = sTimeTbl2(i)
            DataGridView1.Item(3, i).Value = sTitleTbl(i)
            colorBuff(i) = sColorTbl(i)
            DataGridView1.Item(4, i).Style.BackColor = classIDColorSet(colorBuff(i))
            DataGridView1.Item(5, i).Value = sKickDataTbl(i)

            ' The title cell's strike-out is set from the entry's completion flag.
            KanryoStrikeoutSetSub(DataGridView1, 3, i, sKanryoFlagTbl(i))

            If DataGridView1.Item(1, i).Value = "" Then
                DataGridView1.Item(2, i).ReadOnly = True
                DataGridView1.Item(5, i).ReadOnly = True
            End If
        Next

        DataGridView1.ClearSelection()

        tsSave.Enabled = False
    End Sub
    Public Sub SaveEngineSub()
        Dim i, j As Integer
        ' This local strYYMMDD is a yyyy/MM/dd string that hides the Date field, and it is the key
        ' passed to the write and undo routines below.
        Dim strYYMMDD As String = yyyymmdd(tukiSave - 1, idxSave).ToString("yyyy/MM/dd")

        j = 0
        For i = 0 To DataGridView1.RowCount - 1
            If DataGridView1.Item(3, i).Value <> "" Then
                ' Each kept row grows the tables by one, in grid order. If grid rows 0 and 2 are
                ' filled, j takes 0 and 1, and sColorTbl(1) gets colorBuff(2).
                ReDim Preserve sTitleTbl(j)
                ReDim Preserve sColorTbl(j)
                ReDim Preserve sTimeTbl(j)
                ReDim Preserve sTimeTbl2(j)
                ReDim Preserve sKickDataTbl(j)
                ReDim Preserve sKanryoFlagTbl(j)

                sTimeTbl(j) = DataGridView1.Item(1, i).Value
                sTimeTbl2(j) = DataGridView1.Item(2, i).Value
                sTitleTbl(j) = DataGridView1.Item(3, i).Value
                sColorTbl(j) = colorBuff(i)
                sKickDataTbl(j) = DataGridView1.Item(5, i).Value
                ' The completion flag is read back from the title cell rather than kept in a
                ' buffer.
                sKanryoFlagTbl(j) = kanryoFlagSetFunction(DataGridView1.Item(3, i))

                j = j + 1
            End If
        Next
        ' With no row kept the tables are emptied, so the day is written as having no entries.
        If j = 0 Then ScheduleExtendFunction("")
        scheduleKensu = j
        ' The kept rows are sorted using the new count, so the stored order can differ from the
        ' grid order.
        torokuSortSub(scheduleKensu)

        ' PreUndoDataSaveSub runs before ScheduleWriteEngineSub and UndoDataSaveSub after it, and
        ' the notification times are written last.
        PreUndoDataSaveSub(1, strYYMMDD, Date.MinValue)

        ScheduleWriteEngineSub(strYYMMDD)

        UndoDataSaveSub(1, strYYMMDD, Date.MinValue)

        kickTimeXmlDataWriteSub(strYYMMDD)
    End Sub
    Private mousePoint As Point
    Private Sub frmScheduleInput2_MouseDown(sender As Object, e As MouseEventArgs)
        If (e.Button And Windows.Forms.MouseButtons.Left) = _
                Windows.Forms.MouseButtons.Left Then
            ' The grabbed point is kept so MouseMove can move the form with it.
            mousePoint = New Point(e.X, e.Y)
            Me.Cursor = Cursors.SizeAll
        End If
    End Sub
    Private Sub frmScheduleInput2_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove
        If (e.Button And Windows.Forms.MouseButtons.Left) = _
                Windows.Forms.MouseButtons.Left Then
            ' The form moves by the cursor's distance from the grabbed point. With Left 100,
            ' mousePoint.X 20 and e.X 35, Left becomes 115.
            SetDesktopLocation(Left + e.X - mousePoint.X, Top + e.Y - mousePoint.Y)
        End If
    End Sub

    Private Sub frmScheduleInput2_MouseUp(sender As Object, e As MouseEventArgs) Handles MyBase.MouseUp
        ' The cursor is reset on any button release.
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub HelpInitSub()
        ''① GraphicsPathオブジェクトを作成する
        Dim gp As New System.Drawing.Drawing2D.GraphicsPath()
        '開始
        gp.StartFigure()
        '楕円の弧を描く線の追加
        gp.AddArc(New Rectangle(0, 0, XY, XY), 180, 90)
        ' The arcs trace the top-left, top-right, bottom-right and bottom-left corners. The bottom
        ' two sit one XY above the bottom edge, so the lowest XY pixels fall outside the region:
        ' with XY 35 and Height 400 the region ends at 365.
        gp.AddArc(New Rectangle(Me.Width - XY, 0, XY, XY), -90, 90)
        gp.AddArc(New Rectangle(Me.Width - XY, Me.Height - XY - XY, XY, XY), 0, 90)
        gp.AddArc(New Rectangle(0, Me.Height - XY * 2, XY, XY), 90, 90)
        '閉じる
        gp.CloseFigure()

        '② フォームのRegionプロパティに、GraphicsPathのRegionオブジェクトを設定する
        Dim rg As New System.Drawing.Region(gp)
        ' The form keeps using the region (Mono clips its painting with it), so it is not disposed.
        Me.Region = rg
        gp.Dispose()
    End Sub
    Private Sub HelpPaintSub(ByRef e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim p As New Pen(System.Drawing.Color.FromArgb(88, 88, 88), 3.0F)
        ' Draws a 3-pixel grey border along the region's bottom edge, its bottom-right arc and the
        ' right side. The line stops at Width - CInt(35 / 2), which is Width - 18, where the arc
        ' takes over.
        g.DrawLine(p, 0, Me.Height - XY - 2, Me.Width - CInt(XY / 2), Me.Height - XY - 2)
        '右下の角に円弧の描画
        g.DrawArc(p, Me.Width - XY - 1, Me.Height - (XY * 2) - 1, XY - 1, XY - 1, 0, 90)
        '右側のシールド線の描画
        g.DrawLine(p, Me.Width - 2, Me.Height - XY - 1, Me.Width - 2, 0)
        ' e.Graphics belongs to the paint event (Mono paints on with it), so it is not disposed.
        p.Dispose()
    End Sub
    Private Sub OnePointButton_MouseEnter(sender As Object, e As EventArgs) Handles OnePointButton.MouseEnter
        ' The hover image is swapped back in MouseLeave.
        OnePointButton.Image = My.Resources.OnePointIcon2
    End Sub
    Private Sub OnePointButton_MouseLeave(sender As Object, e As EventArgs) Handles OnePointButton.MouseLeave
        OnePointButton.Image = My.Resources.OnePointIcon1
    End Sub
    Private Sub OnePointAdviceSetSub()
        'ツールチップの設定
        Me.ToolTip2.IsBalloon = True '吹き出しにする
        Me.ToolTip2.UseAnimation = True '表示・消去のアニメーションを利用する
        Me.ToolTip2.UseFading = True '表示・消去のフェードを利用する
        Me.ToolTip2.ToolTipIcon = ToolTipIcon.Info
        ' 30000 ms keeps the balloon open for 30 seconds.
        Me.ToolTip2.AutoPopDelay = 30000 '表示時間
        Me.ToolTip2.ToolTipTitle = "機能説明"

        Dim tipTxt As String

        tipTxt = "①時刻はコンボボックスから指定します。" & vbCrLf & _
                "②スケジュールはテキストで入力します。" & vbCrLf & _
                "③クラスはスケジュールの色分け機能です。"
        Me.ToolTip2.SetToolTip(OnePointButton, tipTxt)
    End Sub
End Class
