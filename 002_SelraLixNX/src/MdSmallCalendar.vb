' Shows two small month calendars, each a 7-column grid with a weekday row and five week rows
' holding 35 dates, and turns clicks, right-clicks and drops on them into actions on the other
' calendar views. SmallCalendarInitSub must bind both grids and labels (kubun 1 and 2) before
' SmallCalendarDispSub fills them. Display takes each grid through a fixed order: dates from
' CalenDateInitSub, then day numbers and file reads, then tooltips, then colours. Grid numbers 2
' and 3 pick SmallDGView1 or SmallDGView2 and, minus one, the row of yyyymmdd. A right-click
' stores the target cell in the shared cs* variables, which the menu's Opening, Closing and
' ItemClicked handlers then read.
Imports System.ComponentModel

Module MdSmallCalendar
    '小カレンダー
    Public WithEvents SmallDGView1 As DataGridView        '月間表
    ''' <summary>
    ''' Both grids are declared WithEvents so that one handler per mouse or drag event can serve the
    ''' two calendars through its Handles list.
    ''' </summary>
    Public WithEvents SmallDGView2 As DataGridView        '月間表
    Public WithEvents SmallYYMMLabel1 As Label      '小カレンダー用ラベル
    Public WithEvents SmallYYMMLabel2 As Label      '小カレンダー用ラベル
    ''' <summary>
    ''' Menu and items are created by SmallContextMenuCreateSub and freed by
    ''' SmallClassContextMenuDisposeSub; the handlers below assume they exist.
    ''' </summary>
    Public WithEvents SmallContextMenuStrip As ContextMenuStrip
    Public WithEvents csSmallPaste As ToolStripMenuItem
    Public WithEvents csSmallInput As ToolStripMenuItem
    Public WithEvents csSmallCancel As ToolStripMenuItem
    Private ToolStripSeparator1 As ToolStripSeparator
    Private ToolStripSeparator2 As ToolStripSeparator
    '---------------------------------------------------------------------------------
    '   機能：小カレンダー データグリッド初期設定
    '   引数：
    '   戻値：
    '   備考：
    '---------------------------------------------------------------------------------
    Public Sub SmallCalendarInitSub(ByVal kubun As Integer, ByRef DGView As DataGridView, ByRef Lbl As Label)
        ' kubun 1 binds the first grid and label, and kubun 2 binds the second; any other value
        ' still styles the grid but binds nothing to the module fields.
        Select Case kubun
            Case 1
                SmallDGView1 = DGView
                SmallYYMMLabel1 = Lbl
            Case 2
                SmallDGView2 = DGView
                SmallYYMMLabel2 = Lbl
        End Select
        DataGridViewCommonSub(DGView)           '共通項目設定
        '＜行と列＞
        DGView.RowsDefaultCellStyle.Font = New Font("Arial", 7) '標準フォント設定
        DGView.RowHeadersVisible = False        '行ヘッダを非表示にする
        DGView.ColumnHeadersVisible = False     '列ヘッダを非表示にする
        ' Six rows: row 0 holds weekday names and rows 1 to 5 hold five weeks, which is the 35
        ' cells (indexes 0 to 34) used throughout this module.
        DGView.RowCount = 6
        ' Fill is set before the columns are added: Mono shares the width out as columns are
        ' added, but not when Fill is set on the columns already there.
        DGView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        DGView.ColumnCount = 7
        DGView.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None

        For ii As Integer = 0 To DGView.RowCount - 1
            ' Row height is 18 scaled by perDPIY, so a factor of 1.5 gives 27 pixels; with
            ' AutoSizeRowsMode None the rows keep this height.
            DGView.Rows(ii).Height = CInt(18 * perDPIY)
        Next
        For ii As Integer = 0 To DGView.ColumnCount - 1
            DGView.Columns(ii).DefaultCellStyle.BackColor = Color.White
            DGView.Columns(ii).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        '＜曜日行の設定＞
        DGView.Rows(0).DefaultCellStyle.BackColor = BaseMiddleColor2
        DGView.Rows(0).DefaultCellStyle.Font = New Font("メイリオ", 8)
        ' Mono draws no text in a cell lower than one line of its font: 8 pt is taller than the row.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then DGView.Rows(0).DefaultCellStyle.Font = New Font("メイリオ", 7)
        '＜グリッドの線＞
        DGView.CellBorderStyle = DataGridViewCellBorderStyle.None      '罫線の型(なし)
        DGView.GridColor = Color.FromArgb(170, 170, 170)            '罫線の色指定
        DGView.ShowCellToolTips = True              'セルのツールヒントの表示/非表示
    End Sub
    '---------------------------------------------------------------------------------
    '   機能：小カレンダー データグリッド表示
    '   引数：Yokugetu1=表示年月(YYYY/MM)
    '   戻値：
    '   備考：
    '---------------------------------------------------------------------------------
    Public Sub SmallCalendarDispSub(ByVal Yokugetu1 As String, ByVal Yokugetu2 As String)

        ' Yobi supplies the seven weekday captions for column 0 to 6 of both grids.
        For ii As Integer = 0 To 6
            SmallDGView1.Item(ii, 0).Value = Yobi(ii)
            SmallDGView2.Item(ii, 0).Value = Yobi(ii)
        Next
        ' Columns 0, 5 and 6 of the header row get their own colours; this step does not read
        ' weekFlag.
        SmallDGView1.Item(0, 0).Style.ForeColor = YobiColor0
        SmallDGView1.Item(5, 0).Style.ForeColor = YobiColor5
        SmallDGView1.Item(6, 0).Style.ForeColor = YobiColor6
        SmallDGView2.Item(0, 0).Style.ForeColor = YobiColor0
        SmallDGView2.Item(5, 0).Style.ForeColor = YobiColor5
        SmallDGView2.Item(6, 0).Style.ForeColor = YobiColor6

        ' Each month runs the same four steps in order, first for grid 2 and then for grid 3; the
        ' Point from CalenDateInitSub carries the first and last cell index of the shown month
        ' into the colouring step.
        Dim kekka1 As Point = CalenDateInitSub(Yokugetu1, 2)
        SmallCalendarSetSub(Yokugetu1, 2)
        SmallCalendarToolTipSetSub(2)
        SmallCalendarColorSub(2, kekka1.X, kekka1.Y)

        Dim kekka2 As Point = CalenDateInitSub(Yokugetu2, 3)
        SmallCalendarSetSub(Yokugetu2, 3)
        SmallCalendarToolTipSetSub(3)
        SmallCalendarColorSub(3, kekka2.X, kekka2.Y)
    End Sub
    '---------------------------------------------------------------------------------
    '   機能：小カレンダー 日付データのセット
    '   引数：YYMM=表示年月(Ex."2015/08"),Tuki=データグリッドView番号(2 or 3)
    '       ：
    '   戻値：
    '   備考：
    '---------------------------------------------------------------------------------
    Public Sub SmallCalendarSetSub(ByRef yymm As String, ByRef Tuki As Integer)
        ' IIf returns Object, so Tuki 2 selects SmallDGView1 and any other value selects
        ' SmallDGView2; the same rule picks the label.
        Dim DG As DataGridView = IIf(Tuki = 2, SmallDGView1, SmallDGView2)
        Dim Lbl As Label = IIf(Tuki = 2, SmallYYMMLabel1, SmallYYMMLabel2)
        '-----------------------------------
        '小カレンダー 日付設定
        Dim idx As Integer, row As Integer
        For ii As Integer = 0 To 34
            ' Int of a floating division floors the result; for ii = 13 the value 1.857 gives week
            ' row 1, and idx = 13 - 7 = 6 is the last column.
            row = Int(ii / 7)             '0～5
            idx = ii - (row * 7)          '0～6
            ' Only the day number is shown; the grid row is offset by one to skip the weekday row,
            ' and the date array row is Tuki - 1.
            DG.Item(idx, row + 1).Value = yyyymmdd(Tuki - 1, ii).Day
        Next
        ' yymm must parse as a date once "/01" is added; "2015/08" gives the label "2015/8", since
        ' Year and Month are joined without zero padding.
        Lbl.Text = CDate(yymm & "/01").Year & "/" & CDate(yymm & "/01").Month   '20XX/XX

        '-----------------------------------
        '予定・記念日読み込み
        yoteiFileReadSub(Tuki - 1, 34)
        kinenFileReadSub(Tuki - 1, 34)
        DG.ClearSelection()
    End Sub
    '---------------------------------------------------------------------------------
    '   機能：小カレンダー 背景色と文字色の設定
    '   引数：背景セル色指定あり
    '       ：Tuki=データグリッド番号(2=前月,3=後月)
    '       ：firstMsh=背景色設定対象セルの先頭位置、lastMsh=背景色設定対象セルの最終位置
    '   戻値：
    '   備考：
    '---------------------------------------------------------------------------------
    Public Sub SmallCalendarColorSub(ByRef Tuki As Integer, ByVal firstMsh As Integer, ByVal lastMsh As Integer)
        ' Colour is applied in layers, each later pass overwriting earlier ones: text colours,
        ' month background, holidays, the period shown in the open view, then today.
        Dim DG As DataGridView = IIf(Tuki = 2, SmallDGView1, SmallDGView2)
        '-----------------------------------
        '小カレンダー
        For row As Integer = 1 To 5
            For col As Integer = 0 To 6
                DG.Item(col, row).Style.ForeColor = Color.Black
            Next
            ' weekFlag False means a Sunday start, so Sunday is column 0 and Saturday column 6;
            ' otherwise Monday starts, so Sunday moves to column 6 and Saturday to column 5.
            If weekFlag = False Then    '日曜始まり
                DG.Item(0, row).Style.ForeColor = Color.Red
                DG.Item(6, row).Style.ForeColor = Color.Blue
            Else
                DG.Item(6, row).Style.ForeColor = Color.Red
                DG.Item(5, row).Style.ForeColor = Color.Blue
            End If
        Next
        '--------------------------------------------
        '前月
        For Msh As Integer = 0 To firstMsh - 1
            ' Cells before firstMsh are taken as columns of the first week row only, so firstMsh
            ' has to stay within 0 to 7 for the column index to exist.
            DG.Item(Msh, 1).Style.BackColor = Color.LightGray   '先頭行は全て背景色
        Next
        ' Cells from firstMsh to lastMsh are painted white and the rest grey; for firstMsh 3 and
        ' lastMsh 33, cells 3 to 33 are white and 0 to 2 and 34 grey.
        For Msh As Integer = firstMsh To lastMsh
            CellBackColorSetSub(DG, Msh, Color.White)   '表示月分
        Next
        For Msh As Integer = lastMsh + 1 To 34
            CellBackColorSetSub(DG, Msh, Color.LightGray)   '残り全て背景色
        Next

        '--------------------------------------------
        '休日の背景色
        For Msh As Integer = 0 To 34
            ' A YasumiFunc result of 1 marks the date pink, drawn over the white or grey set
            ' above.
            If YasumiFunc(yyyymmdd(Tuki - 1, Msh)) = 1 Then
                CellBackColorSetSub(DG, Msh, ColorTranslator.FromHtml("#FFCCCC"))
            End If
        Next

        '--------------------------------------------
        '表示中の期間の背景色
        If DG.FindForm() Is frmTimeView Then
            For Msh As Integer = 0 To 34
                ' Seven days from tFirstDate: a start on the 2nd marks the 2nd to the 8th, and the
                ' 9th is excluded by the strict less-than.
                If yyyymmdd(Tuki - 1, Msh) >= tFirstDate And yyyymmdd(Tuki - 1, Msh) < tFirstDate.AddDays(7) Then
                    CellBackColorSetSub(DG, Msh, Color.Khaki)
                End If
            Next
        ElseIf DG.FindForm() Is frmNoteView Then
            For Msh As Integer = 0 To 34
                ' The note view marks fourteen days starting at nFirstDate.
                If yyyymmdd(Tuki - 1, Msh) >= nFirstDate And yyyymmdd(Tuki - 1, Msh) < nFirstDate.AddDays(14) Then
                    CellBackColorSetSub(DG, Msh, Color.Khaki)
                End If
            Next
        ElseIf DG.FindForm() Is frmListView Then
            For Msh As Integer = 0 To 34
                ' The list view marks ListDays days from iFirstDate, so its marked length follows
                ' that setting.
                If yyyymmdd(Tuki - 1, Msh) >= iFirstDate And yyyymmdd(Tuki - 1, Msh) < iFirstDate.AddDays(ListDays) Then
                    CellBackColorSetSub(DG, Msh, Color.Khaki)
                End If
            Next
        End If

        '--------------------------------------------
        'ｶﾚﾝﾀﾞｸﾗｽ 今日の日付の背景色
        For Msh As Integer = 0 To 34
            ' Today is painted last so it wins over every earlier colour; Exit For stops at the
            ' first match because a date appears at most once among the 35 cells.
            If yyyymmdd(Tuki - 1, Msh) = Today Then
                CellBackColorSetSub(DG, Msh, Color.LightSeaGreen)
                Exit For
            End If
        Next

    End Sub
    '-------------------------------------------------------------------------------
    '   機能：小カレンダー セルの背景色設定
    '   引数：CellIdx=
    '       ：DataGridViewのセル色設定 
    '   戻り：
    '   備考：
    '-------------------------------------------------------------------------------
    Private Sub CellBackColorSetSub(ByRef DGView As DataGridView, ByVal ii As Integer, ByVal bgColor As Color)
        ' Same mapping as the day fill: index 34 gives week row 4 and column 6, which is grid row
        ' 5 after the weekday offset.
        Dim row As Integer = Int(ii / 7)
        Dim col As Integer = ii - row * 7
        DGView.Item(col, row + 1).Style.BackColor = bgColor
    End Sub
    '---------------------------------------------------------------------------------
    '   機能：小カレンダー 日付のツールチップ設定
    '   引数：Tuki=データグリッド番号(2 or 3)
    '   戻値：なし
    '   備考：
    '---------------------------------------------------------------------------------
    '2015.6 ツールチップに記念日データを表示する        'Shift-JISコードで保存すること
    Sub SmallCalendarToolTipSetSub(ByVal Tuki As Integer)
        ' Tuki arrives as grid number 2 or 3 and is reduced by one to index kinen, scheduleData
        ' and yyyymmdd.
        Dim DG As DataGridView = IIf(Tuki = 2, SmallDGView1, SmallDGView2)

        Tuki = Tuki - 1
        For row As Integer = 1 To 5
            For col As Integer = 0 To 6
                '-------------------
                DG(col, row).ToolTipText = Nothing          '初期化
                Dim tips As String = ""
                ' Reverses the cell mapping: grid row 2, column 3 gives (2-1)*7+3 = 10.
                Dim idx As Integer = (row - 1) * 7 + col
                '-------------------
                '記念日
                If kinen(Tuki, idx) <> "" Then
                    tips = "[記念日]"
                    '記念日個数算出
                    Dim temp() As String = Split(kinen(Tuki, idx), "/")           'XX記念日/YY記念日/ZZ記念日
                    If UBound(temp) >= 0 Then
                        For ii As Integer = 0 To UBound(temp)
                            AppendTextSub(tips, vbCrLf, " " & (ii + 1).ToString & "." & temp(ii))  '"/XX記念日"を繰り返し追加
                        Next
                    End If
                End If
                '-------------------
                'スケジュール
                Dim sd As Integer = ScheduleExtendFunction(scheduleData(Tuki, idx))     '当日のスケジュール数を得る
                If sd > 0 Then
                    ' The schedule heading starts a new line only when anniversary text already
                    ' precedes it.
                    AppendTextSub(tips, IIf(tips = "", "", vbCrLf), "[スケジュール]")
                    For ii As Integer = 0 To sd - 1
                        ' Each schedule gets a numbered line made of its title, start time, end
                        ' time and kick data, passed to AppendTextSub with "/", "-" and "/" as
                        ' separators.
                        AppendTextSub(tips, vbCrLf, " " & (ii + 1).ToString & "." & sTitleTbl(ii))             '"/時間/タイトル"
                        AppendTextSub(tips, "/", sTimeTbl(ii))                               '"/時間/タイトル"
                        AppendTextSub(tips, "-", sTimeTbl2(ii))                               '"/時間/タイトル"
                        AppendTextSub(tips, "/", sKickDataTbl(ii))                               '"/時間/タイトル"
                    Next
                End If
                '-------------------
                If toolTipFlag = False Then
                    ' The date heading is added only when the cell has content, so empty days keep
                    ' an empty tooltip.
                    If tips <> "" Then tips = "【" & yyyymmdd(Tuki, idx) & "】" & vbCrLf & tips
                    DG(col, row).ToolTipText = tips
                End If
                If sd > 0 Then
                    ' Schedule days are underlined; other cells are set back to Regular so
                    ' underlines from a previous month do not remain.
                    DG(col, row).Style.Font = New Font(DG.RowsDefaultCellStyle.Font, FontStyle.Underline)
                Else
                    DG(col, row).Style.Font = New Font(DG.RowsDefaultCellStyle.Font, FontStyle.Regular)
                End If
            Next
        Next
    End Sub
    '----------------------------------------------------------------------------------------
    '   機能：小カレンダー表示用のコンテキストメニュー作成
    '   引数：DGview＝グリッドビュー
    '   戻り：なし
    '   備考：
    '----------------------------------------------------------------------------------------
    Public Sub SmallContextMenuCreateSub(ByVal DGView As DataGridView)
        SmallContextMenuStrip = New ContextMenuStrip    'コンテキストメニューの作成
        csSmallPaste = New ToolStripMenuItem            '貼り付けを作成する
        csSmallInput = New ToolStripMenuItem            '入力を作成する
        csSmallCancel = New ToolStripMenuItem

        '罫線を作成する
        ToolStripSeparator1 = New ToolStripSeparator
        ToolStripSeparator2 = New ToolStripSeparator
        'コンテキストメニューにコマンドを追加する
        SmallContextMenuStrip.Items.AddRange(New ToolStripItem() {csSmallPaste, ToolStripSeparator1, csSmallInput, ToolStripSeparator2, csSmallCancel})

        SmallContextMenuStrip.Name = "SmallContextMenuStrip"

        csSmallPaste.Image = My.Resources.paste_16
        ' These Name strings are what SmallContextMenuStrip_ItemClicked matches, so changing one
        ' here means changing it there too.
        csSmallPaste.Name = "csSmallPaste"
        csSmallPaste.Text = "貼り付け"

        csSmallInput.Image = My.Resources.input_16
        csSmallInput.Name = "csSmallInput"
        csSmallInput.Text = "入力ダイアログを開く"

        csSmallCancel.Name = "csSmallCancel"
        ' Cancel has no branch in the click handler, so choosing it only closes the menu.
        csSmallCancel.Text = "キャンセル"
    End Sub
    Public Sub SmallClassContextMenuDisposeSub()
        ' Call this only after SmallContextMenuCreateSub; each field is used without a Nothing
        ' check.
        SmallContextMenuStrip.Dispose()
        csSmallPaste.Dispose()
        csSmallInput.Dispose()
        csSmallCancel.Dispose()
        ToolStripSeparator1.Dispose()
        ToolStripSeparator2.Dispose()
    End Sub
    Private Sub SmallDGView1_2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SmallDGView1.MouseDown, SmallDGView2.MouseDown
        ' sender is Object, so HitTest is a late-bound call on the grid that raised the event.
        Dim ht As System.Windows.Forms.DataGridView.HitTestInfo = _
            sender.HitTest(e.X, e.Y)

        'セルを右クリックしたか調べる
        If ht.RowIndex > 0 Then
            SmallCalendarContextMenuOpensub(sender, e)
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------
    '   機能：コンテキストメニュークリック時処理
    '   引数：sender=イベント発生コントロール
    '       ：e=イベントデータ     ToolStripItem をクリックされたコンテキストメニュー項目として受け取り(ClickedItem.Name)
    '   戻り：なし
    '   備考：なし
    '-------------------------------------------------------------------------------------------------
    Private Sub SmallContextMenuStrip_Opening(sender As Object, e As CancelEventArgs) Handles SmallContextMenuStrip.Opening
        ' Keeps the cell's current background in csBackColorSave and highlights the clicked cell
        ' while the menu is open; the indexes come from SmallCalendarContextMenuOpensub.
        csBackColorSave = csDGView.Item(csColIdx, csRowIdx).Style.BackColor
        csDGView.Item(csColIdx, csRowIdx).Style.BackColor = Color.LightSteelBlue
    End Sub
    Private Sub SmallContextMenuStrip_Closing(sender As Object, e As ToolStripDropDownClosingEventArgs) Handles SmallContextMenuStrip.Closing
        ' Puts back the saved background, so the highlight never outlasts the menu.
        csDGView.Item(csColIdx, csRowIdx).Style.BackColor = csBackColorSave
    End Sub
    Private Sub SmallContextMenuStrip_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles SmallContextMenuStrip.ItemClicked
        ' Mono leaves the menu drawn over the dialog that its item opens, so it is closed first.
        SmallContextMenuStrip.Close()
        ' CurrentView chooses which open view the action refreshes: 0 month, 1 note, 2 week, 3
        ' list, 4 day count.
        Select Case CurrentView
            Case 0      '月表示
                Select Case e.ClickedItem.Name
                    Case "csSmallPaste"
                        ' Pasting is bracketed by PreUndoDataSaveSub and UndoDataSaveSub for the
                        ' same date; csDGViewIdx is 2 or 3, so the date comes from row 1 or 2 of
                        ' yyyymmdd.
                        PreUndoDataSaveSub(1, yyyymmdd(csDGViewIdx - 1, csDateIdx), Date.MinValue)
                        csPasteSub(yyyymmdd(csDGViewIdx - 1, csDateIdx))    '貼り付け操作
                        UndoDataSaveSub(1, yyyymmdd(csDGViewIdx - 1, csDateIdx), Date.MinValue)
                        ' In the month view both the main calendar and these small calendars are
                        ' redrawn, so the new entry shows on each.
                        frmCalendar.TogetuCalendarDispSub()
                        SmallCalendarDispSub(Yokugetu1, Yokugetu2)

                    Case "csSmallInput"
                        With frmCalendar.SplitContainer1
                            ' The dialog position is the screen position of the top-left corner of
                            ' the month view's left panel.
                            InputDialogOpenSub(.Panel1.PointToScreen(New Point(0, 0)), csDGViewIdx, csDateIdx)
                        End With
                        frmCalendar.TogetuCalendarDispSub()
                        SmallCalendarDispSub(Yokugetu1, Yokugetu2)
                End Select
            Case 1      'メモ帳表示
                Select Case e.ClickedItem.Name
                    Case "csSmallPaste"
                        PreUndoDataSaveSub(1, yyyymmdd(csDGViewIdx - 1, csDateIdx), Date.MinValue)
                        csPasteSub(yyyymmdd(csDGViewIdx - 1, csDateIdx))    '貼り付け操作
                        UndoDataSaveSub(1, yyyymmdd(csDGViewIdx - 1, csDateIdx), Date.MinValue)
                        ' Other views redraw only themselves after the change.
                        frmNoteView.reDisp14Sub()
                    Case "csSmallInput"
                        With frmNoteView.Panel1
                            InputDialogOpenSub(.PointToScreen(New Point(0, 0)), csDGViewIdx, csDateIdx)
                        End With
                        frmNoteView.reDisp14Sub()
                End Select
            Case 2      '週表示
                Select Case e.ClickedItem.Name
                    Case "csSmallPaste"
                        PreUndoDataSaveSub(1, yyyymmdd(csDGViewIdx - 1, csDateIdx), Date.MinValue)
                        csPasteSub(yyyymmdd(csDGViewIdx - 1, csDateIdx))    '貼り付け操作
                        UndoDataSaveSub(1, yyyymmdd(csDGViewIdx - 1, csDateIdx), Date.MinValue)
                        frmTimeView.disp7Sub2(1)
                    Case "csSmallInput"
                        With frmTimeView.DataGridView1
                            InputDialogOpenSub(.PointToScreen(New Point(0, 0)), csDGViewIdx, csDateIdx)
                        End With
                        frmTimeView.disp7Sub2(1)
                End Select
            Case 3      'ﾘｽﾄ表示
                Select Case e.ClickedItem.Name
                    Case "csSmallPaste"
                        PreUndoDataSaveSub(1, yyyymmdd(csDGViewIdx - 1, csDateIdx), Date.MinValue)
                        csPasteSub(yyyymmdd(csDGViewIdx - 1, csDateIdx))    '貼り付け操作
                        UndoDataSaveSub(1, yyyymmdd(csDGViewIdx - 1, csDateIdx), Date.MinValue)
                        frmListView.reDispListSub()
                    Case "csSmallInput"
                        With frmListView.DataGridView1
                            InputDialogOpenSub(.PointToScreen(New Point(0, 0)), csDGViewIdx, csDateIdx)
                        End With
                        frmListView.reDispListSub()
                End Select
            Case 4      '日数表示
                Select Case e.ClickedItem.Name
                    Case "csSmallPaste"
                        PreUndoDataSaveSub(1, yyyymmdd(csDGViewIdx - 1, csDateIdx), Date.MinValue)
                        csPasteSub(yyyymmdd(csDGViewIdx - 1, csDateIdx))    '貼り付け操作
                        UndoDataSaveSub(1, yyyymmdd(csDGViewIdx - 1, csDateIdx), Date.MinValue)
                    Case "csSmallInput"
                        With frm2Days
                            InputDialogOpenSub(.PointToScreen(New Point(0, 0)), csDGViewIdx, csDateIdx)
                        End With
                End Select
                ' This redraw sits outside the inner Select, so it runs for each clicked item in
                ' the day-count view, Cancel included.
                frm2Days.reDisp2DaysSub()
        End Select
    End Sub
    '----------------------------------------------------------------------
    '   機能：小カレンダー用コンテキストメニュー表示処理
    '   引数：
    '   戻値：なし
    '   備考：なし
    '----------------------------------------------------------------------
    Public Sub SmallCalendarContextMenuOpensub(ByVal sender As DataGridView, ByVal e As MouseEventArgs)
        ' Only the right button opens the menu; other buttons do nothing here.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            'DataGridView上でのマウスの位置を取得
            Dim ht As System.Windows.Forms.DataGridView.HitTestInfo = _
            sender.HitTest(e.X, e.Y)

            If ht.Type = DataGridViewHitTestType.Cell Then
                csDGView = sender
                ' Grid number 2 or 3 follows the rule used by the display methods, and csDateIdx
                ' is the cell index; row 3, column 2 gives (3-1)*7+2 = 16.
                csDGViewIdx = IIf(sender Is SmallDGView1, 2, 3)
                csRowIdx = ht.RowIndex
                csColIdx = ht.ColumnIndex
                csDateIdx = (ht.RowIndex - 1) * 7 + ht.ColumnIndex

                ' Paste is offered only while ClipboardPresentCheck returns True; the input item
                ' is enabled every time.
                csSmallPaste.Enabled = ClipboardPresentCheck()        'クリップボードが使用可能であればTrue
                csSmallInput.Enabled = True
                ' The menu appears at the mouse position in the grid's client coordinates.
                Call SmallContextMenuStrip.Show(sender, e.X, e.Y)
            End If
        End If
    End Sub
    Private Sub SmallDGView1_2_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles SmallDGView1.MouseDoubleClick, SmallDGView2.MouseDoubleClick
        ' The cell comes from CurrentCell, not from the click position, and a weekday-row cell
        ' ends the handler.
        Dim currentRow As Integer = CType(sender, DataGridView).CurrentCell.RowIndex
        Dim currentColumn As Integer = CType(sender, DataGridView).CurrentCell.ColumnIndex
        If currentRow <= 0 Then Exit Sub

        ' The double-click opens the input dialog only in the month view and only with the left
        ' button, then redraws both calendars.
        If CurrentView = 0 AndAlso e.Button = Windows.Forms.MouseButtons.Left Then
            With frmCalendar.SplitContainer1
                InputDialogOpenSub(.Panel1.PointToScreen(New Point(0, 0)), IIf(sender Is SmallDGView1, 2, 3), (currentRow - 1) * 7 + currentColumn)
            End With
            frmCalendar.TogetuCalendarDispSub()
            SmallCalendarDispSub(Yokugetu1, Yokugetu2)
        End If
    End Sub
    Private Sub SmallDGView1_2_MouseClick(sender As Object, e As MouseEventArgs) Handles SmallDGView1.MouseClick, SmallDGView2.MouseClick
        Dim currentRow As Integer = CType(sender, DataGridView).CurrentCell.RowIndex
        Dim currentColumn As Integer = CType(sender, DataGridView).CurrentCell.ColumnIndex
        ' A click on the weekday row is ignored, so only date cells move a view's start date.
        If currentRow <= 0 Then Exit Sub

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Select Case CurrentView
                Case 1      'メモ帳表示
                    ' A grid matching the view's DataGridView4 reads date row 1; any other grid
                    ' reads row 2.
                    Dim ncurTix As Integer = IIf(CType(sender, DataGridView) Is frmNoteView.DataGridView4, 1, 2)
                    Dim tDate As Date = yyyymmdd(ncurTix, (currentRow - 1) * 7 + currentColumn)
                    ' week is the number of days back to the start of the week; for a Wednesday
                    ' (DayOfWeek 3) it is 3 with a Sunday start and 2 with a Monday start.
                    Dim week As Integer = IIf(weekFlag = False, tDate.DayOfWeek, IIf(tDate.DayOfWeek = 0, 6, tDate.DayOfWeek - 1))     '日曜始まり/その日の曜日(0=日)/0=月曜
                    nFirstDate = tDate.AddDays(-week)             '週の第一日目

                    ' The note view is rebuilt from the new nFirstDate: dates first, then colours
                    ' and fonts, then the data.
                    frmNoteView.Date14InitSub()
                    frmNoteView.disp14ColorFontSub()
                    frmNoteView.reDisp14Sub()
                Case 2      '週表示
                    Dim ncurTix As Integer = IIf(CType(sender, DataGridView) Is frmTimeView.DataGridView4, 1, 2)
                    Dim tDate As Date = yyyymmdd(ncurTix, (currentRow - 1) * 7 + currentColumn)
                    Dim week As Integer = IIf(weekFlag = False, tDate.DayOfWeek, IIf(tDate.DayOfWeek = 0, 6, tDate.DayOfWeek - 1))     '日曜始まり/その日の曜日(0=日)/0=月曜
                    ' The week view starts from the first day of the week holding the clicked
                    ' date.
                    tFirstDate = tDate.AddDays(-week)             '週の第一日目

                    frmTimeView.Date7InitSub()
                    frmTimeView.disp7Sub2(1)
                Case 3      'ﾘｽﾄ表示
                    Dim ncurTix As Integer = IIf(CType(sender, DataGridView) Is frmListView.DataGridView4, 1, 2)
                    ' The list and day-count views start at the clicked date itself, with no move
                    ' back to a week start.
                    iFirstDate = yyyymmdd(ncurTix, (currentRow - 1) * 7 + currentColumn)

                    frmListView.reDispListSub()
                Case 4      '日数表示
                    Dim ncurTix As Integer = IIf(CType(sender, DataGridView) Is frm2Days.DataGridView4, 1, 2)
                    dFirstDate = yyyymmdd(ncurTix, (currentRow - 1) * 7 + currentColumn)

                    frm2Days.Date2InitSub()
                    frm2Days.Schdule2DaysReadAndDispSub()
            End Select
        End If
    End Sub
    '---------------------------------------------------------------------------------
    '   機能：スモールカレンダータブの場所にドラッグされたときの処理
    '   引数：
    '   戻値：
    '   備考：
    '---------------------------------------------------------------------------------
    Private Sub SmallDGView1_2_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles SmallDGView1.DragOver, SmallDGView2.DragOver
        Dim Dgv As DataGridView = CType(sender, DataGridView)
        'マウスポインタの座標 (クライアント座標)をグリッド座標に変換する
        Dim pt As Point = Dgv.PointToClient(New Point(e.X, e.Y))
        'マウスポインタの下にあるセルの位置を調べる
        Dim overCellHti As DataGridView.HitTestInfo = _
            CType(sender, DataGridView).HitTest(pt.X, pt.Y)

        ' Only the weekday row is refused here; every other position, including one outside the
        ' cells, is passed to doDragOverSub to decide.
        If overCellHti.RowIndex = 0 Then
            'マウスポインタが行、および月ｶﾚﾝﾀﾞ行と月ヘッダ(0行目)の上の以外にあれば、ドロップ可とする
            e.Effect = DragDropEffects.None
            Exit Sub
        Else
            doDragOverSub(e, sender)
        End If
    End Sub
    '---------------------------------------------------------------------------------
    '   機能：ドラッグアンドドロップの処理（月カレンダーのセル間ドラッグドロップ）
    '   引数：ドラッグ開始コントロール
    '   戻値：なし
    '   備考：In:sender=ドラッグアンドドロップされてきたデータグリッドのコントロール
    '       ：In:e=ドラッグアンドドロップされてきたデータグリッドのマウスデータ
    '---------------------------------------------------------------------------------
    Private Sub SmallDGView1_2_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles SmallDGView1.DragDrop, SmallDGView2.DragDrop
        Dim Dgv As DataGridView = CType(sender, DataGridView)
        ' Drag events give screen coordinates, so the point is converted to client coordinates
        ' before HitTest.
        Dim pt As Point = Dgv.PointToClient(New Point(e.X, e.Y))
        Dim overCellHti As DataGridView.HitTestInfo = _
            CType(sender, DataGridView).HitTest(pt.X, pt.Y)
        ' The drop cell becomes an index from 0 to 34 with the same mapping as the display; dgvIdx
        ' is 1 or 2 and is used as the row of yyyymmdd.
        Dim wIdx As Integer = (overCellHti.RowIndex - 1) * 7 + overCellHti.ColumnIndex
        Dim dgvIdx As Integer = IIf(CType(sender, DataGridView) Is SmallDGView1, 1, 2)
        '日付が違う場合だけ処理
        If dragDate = yyyymmdd(dgvIdx, wIdx) Then Exit Sub
        Dim ret As Boolean = doDrop1(dgvIdx, wIdx)
        ' DragDataDeleteSub and the redraw run only when doDrop1 returns True.
        If ret = False Then Exit Sub

        Select Case CurrentView
            Case 0      '月表示
                ' In every view the drag data step runs before the view is redrawn, so the redraw
                ' shows its result.
                DragDataDeleteSub(sender, wIdx)
                frmCalendar.TogetuCalendarDispSub()
                SmallCalendarDispSub(Yokugetu1, Yokugetu2)
            Case 1      'メモ帳表示
                DragDataDeleteSub(sender, wIdx)
                frmNoteView.reDisp14Sub()
            Case 2   '週表示
                DragDataDeleteSub(sender, wIdx)
                frmTimeView.disp7Sub2(1)
            Case 3   'ﾘｽﾄ表示
                DragDataDeleteSub(sender, wIdx)
                frmListView.reDispListSub()
            Case 4      '日数表示
                DragDataDeleteSub(sender, wIdx)
                frm2Days.reDisp2DaysSub()
        End Select
    End Sub
End Module
