' Provides the in-place text box used to type directly into schedule grid cells, and commits the
' typed text back to the schedule. InputAreaReadySub creates the hidden box, TextBoxSetSub places
' it over a cell, and ControlEnabledSub locks or unlocks the rest of the window depending on
' whether the box is visible. When editing ends, TabCrlfDeleteSub cleans the text and one of the
' CellEndEditSub overloads adds, updates or deletes the entry. The shared oldCellText, holding the
' cell's text from before the edit, decides which of those three happens.
Imports System.Windows.Forms
Imports System.Text.RegularExpressions
Imports System.Drawing
Module Mdセルへの直接入力

    Public oldCellText As String
    Public InputDGView As DataGridView
    Public InputDGViewIdx As Integer
    Public InputRowIdx As Integer
    Public InputPosIdx As Integer
    Public QueryContinueDragFlag As Boolean = False

    ''' <summary>
    ''' ByRef so the caller's variable receives the new box. Parenting to frmMDIForm is why
    ''' TextBoxSetSub converts cell positions into the MDI form's client coordinates.
    ''' </summary>
    Public Sub InputAreaReadySub(ByRef TBox As TextBox)
        TBox = New System.Windows.Forms.TextBox()

        'Controlsに追加
        TBox.Parent = frmMDIForm

        'プロパティを変更
        TBox.Multiline = True    '複数行
        ' With Multiline on but AcceptsReturn off, Enter does not add a line break. Tabs can still
        ' be typed, and TabCrlfDeleteSub strips them.
        TBox.AcceptsReturn = False
        TBox.AcceptsTab = True   '2018/07/18　TAB許可
        TBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TBox.ImeMode = ImeMode.Hiragana
        TBox.BackColor = Color.LightYellow
        TBox.Height = perDPIY * 70       'DataGridViewControlのデフォルト高に足して決定するまえの仮の高さ、デフォルトは24

        'サイズをセル幅にするにはカレントセルサイズを得る。これは下で実施

        '必要なフォントを指定する
        TBox.Font = New Font(fontName, IIf(CurrentView = 4, fontSize2Days, fontSize), FontStyle.Regular)

        'テキストボックスを見えないようにする
        TBox.Visible = False

    End Sub

    ''' <summary>
    ''' Trims first and removes tabs and line breaks afterwards, so edge spaces that sit behind a
    ''' line break survive. For example "ab \r\n" is not trimmed, because it ends in \n, and becomes
    ''' "ab ". Inner spaces are always kept.
    ''' </summary>
    Public Function TabCrlfDeleteSub(ByVal TBox As TextBox) As String
        Dim sLine As String

        '前後の空白を取り除く
        sLine = Trim(TBox.Text)
        'タブ、改行を取り除く
        Dim myReg As New Regex("\t|\r\n|\r|\n")
        sLine = myReg.Replace(sLine, "")
        myReg = Nothing

        Return sLine
    End Function


    '個別セル内容が確定したため、スケジュールを書き換えたり、転記処理を行う
    Public Sub CellEndEditSub(ByVal DayIdx As Integer, ByVal KensuIdx As Integer, ByVal val As String)
        If val <> "" Then
            PreUndoDataSaveSub(1, yyyymmdd(0, DayIdx), Nothing)
            If oldCellText <> "" Then '１件目以外の２件目には転記した内容が出ているため値があり、値に変更は無いが、さらにコピーの上書き処理をさせることになるので、内容が同じでも処理する
                Call ScheduleUpdateSub4(yyyymmdd(0, DayIdx), KensuIdx, 3, val)
            Else '１件目は0件から追加する
                ScheduleAddSub(yyyymmdd(0, DayIdx), "", "", val, 0, "", 0)
            End If
            UndoDataSaveSub(1, yyyymmdd(0, DayIdx), Nothing)
        Else
            If oldCellText <> "" Then
                PreUndoDataSaveSub(1, yyyymmdd(0, DayIdx), Nothing)
                Call ScheduleDeleteSub(yyyymmdd(0, DayIdx), KensuIdx)
                UndoDataSaveSub(1, yyyymmdd(0, DayIdx), Nothing)
            End If
        End If

    End Sub

    '個別セル内容が確定したため、スケジュールを書き換えたり、転記処理を行う
    Public Sub CellEndEditSub(ByVal DayIdx As Integer, ByVal KensuIdx As Integer, ByVal StartRowIdx As Integer, ByVal EndRowIdx As Integer, ByVal val As String)
        If val <> "" Then
            PreUndoDataSaveSub(1, yyyymmdd(0, DayIdx), Nothing)
            If oldCellText <> "" Then '１件目以外の２件目には転記した内容が出ているため、値があり、値に変更は無いが、さらにコピーの上書き処理をさせることになるので、内容が同じでも処理する
                Call ScheduleUpdateSub4(yyyymmdd(0, DayIdx), KensuIdx, 3, val)
            Else '１件目は0件から追加する
                Dim st As String
                Dim et As String
                st = frmTimeView.TimeHensyuFunction(StartRowIdx)
                et = frmTimeView.TimeHensyuFunction(EndRowIdx)
                ScheduleAddSub(yyyymmdd(0, DayIdx), st, et, val, 0, "", 0)
            End If
            UndoDataSaveSub(1, yyyymmdd(0, DayIdx), Nothing)
        Else
            If oldCellText <> "" Then
                PreUndoDataSaveSub(1, yyyymmdd(0, DayIdx), Nothing)
                Call ScheduleDeleteSub(yyyymmdd(0, DayIdx), KensuIdx)
                UndoDataSaveSub(1, yyyymmdd(0, DayIdx), Nothing)
            End If
        End If
    End Sub


    '個別セル内容が確定したため、スケジュールを書き換えたり、転記処理を行う
    Public Sub CellEndEditSub(ByVal yyyymmddw As DateTime, ByVal KensuIdx As Integer, ByVal val As String)
        If val <> "" Then
            PreUndoDataSaveSub(1, yyyymmddw, Nothing)
            If oldCellText <> "" Then '１件目以外の２件目には転記した内容が出ているため値があり、値に変更は無いが、さらにコピーの上書き処理をさせることになるので、内容が同じでも処理する
                Call ScheduleUpdateSub4(yyyymmddw, KensuIdx, 3, val)
            Else '１件目は0件から追加する
                ScheduleAddSub(yyyymmddw, "", "", val, 0, "", 0)
            End If
            UndoDataSaveSub(1, yyyymmddw, Nothing)
        Else
            If oldCellText <> "" Then
                PreUndoDataSaveSub(1, yyyymmddw, Nothing)
                Call ScheduleDeleteSub(yyyymmddw, KensuIdx)
                UndoDataSaveSub(1, yyyymmddw, Nothing)
            End If
        End If
    End Sub


    ''' <summary>
    ''' GetCellDisplayRectangle gives the cell's position relative to the grid. That is converted to
    ''' screen coordinates and then to frmMDIForm client coordinates, because the box belongs to the
    ''' MDI form. The small ±1 offsets line the box's border up with the cell.
    ''' </summary>
    Public Sub TextBoxSetSub(ByRef DGView As DataGridView, ByVal Col As Integer, ByVal Row As Integer, ByRef tBox As TextBox)
        Dim cellRect As Rectangle = DGView.GetCellDisplayRectangle(Col, Row, True)

        Dim glb_point As Point = DGView.PointToScreen(New Point(cellRect.X, cellRect.Y))

        'グローバル座標をクライアント座標へ変換
        ' CurrentView first: touching frmListView from another view makes its default instance,
        ' and under Mono its InitializeComponent then raises Scroll before Load made TextBox1.
        If CurrentView = 3 AndAlso DGView Is frmListView.DataGridView1 Then
            tBox.Location = New Point(frmMDIForm.PointToClient(glb_point).X + 1, frmMDIForm.PointToClient(glb_point).Y - 1)
            tBox.Width = DGView.Item(Col, Row).Size.Width - 4 * perDPIX
        Else
            tBox.Location = New Point(frmMDIForm.PointToClient(glb_point).X - 1, frmMDIForm.PointToClient(glb_point).Y - 1)
            ' Outside the list view, the width comes from DGView.CurrentCell, not from the Col/Row
            ' cell. A cell wider than 250*perDPIX gets 95% of its width; otherwise the box is
            ' 250*perDPIX wide, cut back so its right edge stays 32*perDPIX inside the form.
            If DGView Is Md日時未定Schedule.TodoDGView Then
                tBox.Width = DGView.CurrentCell.Size.Width - 4 * perDPIX
            ElseIf DGView.CurrentCell.Size.Width > 250 * perDPIX Then
                tBox.Width = DGView.CurrentCell.Size.Width * 0.95
            ElseIf tBox.Left + 250 * perDPIX < frmMDIForm.Width - 32 * perDPIX Then
                tBox.Width = 250 * perDPIX
            Else
                ' For example, with perDPIX 1, a form width of 800 and Left at 600: 600+250 is not
                ' below 768, so the width becomes 800-32-600 = 168.
                tBox.Width = frmMDIForm.Width - 32 * perDPIX - tBox.Left
            End If
        End If
    End Sub

    ''' <summary>
    ''' Call this after changing TBox.Visible. tf is the opposite of visibility, so showing the box
    ''' disables the surrounding controls and hiding it enables them again.
    ''' </summary>
    Public Sub ControlEnabledSub(ByRef TBox As TextBox)
        Dim tf As Boolean
        'テキスト入力中は他のコントロールを無効にする
        tf = IIf(TBox.Visible = True, False, True)
        Select Case CurrentView
            Case 0
                frmCalendar.Panel4.Enabled = tf
                frmCalendar.Panel2.Enabled = tf
                frmCalendar.Panel3.Enabled = tf
                frmCalendar.tsSort1.Enabled = tf
                frmCalendar.tsSort2.Enabled = tf
                frmCalendar.tsSort3.Enabled = tf
                ' When the box is Md日時未定Schedule.TextBox2, the view's day grids are locked;
                ' otherwise the undated to-do grid is locked instead.
                If TBox Is Md日時未定Schedule.TextBox2 Then
                    For i As Integer = 0 To frmCalendar.DGView1.GetUpperBound(0)
                        frmCalendar.DGView1(i).Enabled = tf
                    Next
                Else
                    Md日時未定Schedule.TodoDGView.Enabled = tf
                End If
            Case 1
                frmNoteView.Panel4.Enabled = tf
                frmNoteView.Panel2.Enabled = tf
                frmNoteView.Panel3.Enabled = tf
                frmNoteView.tsSort1.Enabled = tf
                frmNoteView.tsSort2.Enabled = tf
                frmNoteView.tsSort3.Enabled = tf
                If TBox Is Md日時未定Schedule.TextBox2 Then
                    For i As Integer = 0 To frmNoteView.DGView1.GetUpperBound(0)
                        frmNoteView.DGView1(i).Enabled = tf
                    Next
                Else
                    Md日時未定Schedule.TodoDGView.Enabled = tf
                End If
            Case 2
                frmTimeView.Panel4.Enabled = tf
                frmTimeView.ToolStrip3.Enabled = tf
                frmTimeView.Panel2.Enabled = tf
                frmTimeView.Panel3.Enabled = tf
                frmTimeView.tsSort1.Enabled = tf
                frmTimeView.tsSort2.Enabled = tf
                frmTimeView.tsSort3.Enabled = tf
                If TBox Is Md日時未定Schedule.TextBox2 Then
                    frmTimeView.DataGridView1.Enabled = tf
                    For i As Integer = 0 To timeviewCols - 1
                        frmTimeView.DGView1(i).Enabled = tf
                    Next
                ElseIf TBox Is frmTimeView.TextBox3 Then
                    frmTimeView.DataGridView1.Enabled = tf
                    Md日時未定Schedule.TodoDGView.Enabled = tf
                Else
                    For i As Integer = 0 To timeviewCols - 1
                        frmTimeView.DGView1(i).Enabled = tf
                    Next
                    Md日時未定Schedule.TodoDGView.Enabled = tf
                End If

            ' The list view toggles only its panels and sort buttons, and no grids.
            Case 3
                frmListView.Panel4.Enabled = tf
                frmListView.Panel2.Enabled = tf
                frmListView.Panel3.Enabled = tf
                frmListView.tsSort1.Enabled = tf
                frmListView.tsSort2.Enabled = tf
                frmListView.tsSort3.Enabled = tf
            Case 4
                frm2Days.Panel4.Enabled = tf
                frm2Days.Panel2.Enabled = tf
                frm2Days.Panel3.Enabled = tf
                frm2Days.tsSort1.Enabled = tf
                frm2Days.tsSort2.Enabled = tf
                frm2Days.tsSort3.Enabled = tf
                If TBox Is Md日時未定Schedule.TextBox2 Then
                    For i As Integer = 0 To frm2Days.DGView1.GetUpperBound(0)
                        frm2Days.DGView1(i).Enabled = tf
                    Next
                Else
                    Md日時未定Schedule.TodoDGView.Enabled = tf
                End If
        End Select
        ' The menu and the main toolbar are toggled for every CurrentView value, including values
        ' with no Case above.
        frmMDIForm.MenuStrip1.Enabled = tf
        frmMDIForm.ToolStrip1.Enabled = tf

    End Sub

End Module
