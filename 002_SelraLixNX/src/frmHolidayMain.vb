Imports System.Xml

''' <summary>
''' Shows one year as twelve month grids and lets each date be toggled as a holiday in the shared
''' xmlHoDoc. Edits stay in memory, and updateSw makes FormClosing write the file once when the form
''' closes.
''' </summary>
Public Class frmHolidayMain

    '月ごとのラベルとカレンダー
    Private yyLabel(11) As Label
    ''' <summary>
    ''' Each grid is seven by seven. Row 0 holds weekday names and rows 1 to 6 hold the dates. That
    ''' is enough for any month, because a 31-day month starting in the last column still ends in
    ''' row 6.
    ''' </summary>
    Private DGView1(11) As DataGridView

    '表示中の年
    Private Tonen As Integer
    '休日の変更があった
    Private updateSw As Boolean = False

    Private Sub frmHolidayMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Tonen = Today.Year
        ' The twelve months are laid out four across and three down.
        For i As Integer = 0 To 11
            yyLabel(i) = New Label
            yyLabel(i).BackColor = Color.Transparent
            yyLabel(i).Font = New Font("Times New Roman", 10, FontStyle.Bold Or FontStyle.Italic)
            yyLabel(i).Text = (i + 1).ToString & "月"
            ' The column is i Mod 4 and the row is i \ 4, so for June (i = 5) the label sits at
            ' 188, 197 before DPI scaling.
            yyLabel(i).Location = New Point(CInt((12 + (i Mod 4) * 176) * perDPIX), CInt((48 + (i \ 4) * 149) * perDPIY))
            yyLabel(i).Size = New Size(CInt(168 * perDPIX), CInt(22 * perDPIY))
            Me.Controls.Add(yyLabel(i))

            DGView1(i) = New DataGridView
            DGView1(i).ColumnCount = 7
            DataGridViewCommonSub(DGView1(i))           '共通項目設定
            ' RowCount is set after AllowUserToAddRows is turned off, so no new-row line is counted.
            DGView1(i).RowCount = 7
            DGView1(i).RowsDefaultCellStyle.Font = New Font("Arial", 8)
            DGView1(i).RowHeadersVisible = False
            DGView1(i).ColumnHeadersVisible = False
            DGView1(i).AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            DGView1(i).AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            DGView1(i).CellBorderStyle = DataGridViewCellBorderStyle.None
            DGView1(i).ShowCellToolTips = True
            DGView1(i).Cursor = Cursors.Hand
            DGView1(i).Location = New Point(yyLabel(i).Left, yyLabel(i).Bottom)
            ' The height is seven rows of 17, matching the row height set in the loop below.
            DGView1(i).Size = New Size(CInt(168 * perDPIX), CInt(7 * 17 * perDPIY))
            For ii As Integer = 0 To 6
                DGView1(i).Rows(ii).Height = CInt(17 * perDPIY)
                DGView1(i).Columns(ii).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next
            '＜曜日行の設定＞
            DGView1(i).Rows(0).DefaultCellStyle.BackColor = BaseMiddleColor2
            DGView1(i).Rows(0).DefaultCellStyle.Font = New Font("メイリオ", 8)
            ' Mono draws no text in a cell lower than one line of its font: 8 pt is taller than the row.
            If Type.GetType("Mono.Runtime") IsNot Nothing Then DGView1(i).Rows(0).DefaultCellStyle.Font = New Font("メイリオ", 7)
            Me.Controls.Add(DGView1(i))
            ' All twelve grids share these handlers, which use sender to find the grid that raised
            ' the event.
            AddHandler DGView1(i).CellClick, AddressOf DGView1_CellClick
            AddHandler DGView1(i).SelectionChanged, AddressOf DGView1_SelectionChanged
        Next
        Call CalendarDispSub()
    End Sub

    Private Sub frmHolidayMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Each grid selects its first cell when it is first shown.
        For i As Integer = 0 To 11
            DGView1(i).ClearSelection()
        Next
    End Sub

    Public Sub frmHolidayMain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim Grdt As New LorraRia.Gradation
        Grdt.ControlGradation(Me, e.Graphics, BaseMiddleColor, BaseLightColor, System.Drawing.SystemColors.Control, 3)
        Grdt = Nothing
    End Sub

    Private Sub frmHolidayMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '休日XMLの保存
        If updateSw = True Then
            Try
                ' If Save throws, the message is shown but e.Cancel is not set, so the form still
                ' closes.
                xmlHoDoc.Save(holidayXmlFile)
                SaveRegInfo("Startup", "LastModifiedDateTime", Now.ToString)
            Catch ex As Exception
                MsgBox("休日XMLファイルの更新の際エラーが発生しました。" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation Or MsgBoxStyle.MsgBoxSetForeground)
            End Try
        End If
    End Sub

    '---------------------------------------------------------------------------------
    '   機能：表示中の年の12か月分のカレンダーを表示
    '---------------------------------------------------------------------------------
    Private Sub CalendarDispSub()
        Label2.Text = Tonen & "年"
        For m As Integer = 0 To 11
            For ii As Integer = 0 To 6
                DGView1(m).Item(ii, 0).Value = Yobi(ii)
            Next
            DGView1(m).Item(0, 0).Style.ForeColor = YobiColor0
            DGView1(m).Item(5, 0).Style.ForeColor = YobiColor5
            DGView1(m).Item(6, 0).Style.ForeColor = YobiColor6
            For row As Integer = 1 To 6
                For col As Integer = 0 To 6
                    ' Every date cell is blanked first so days of the previously shown year do not
                    ' remain. A Nothing Tag marks the cells that DGView1_CellClick ignores.
                    DGView1(m).Item(col, row).Value = ""
                    DGView1(m).Item(col, row).Tag = Nothing
                    DGView1(m).Item(col, row).ToolTipText = ""
                    DGView1(m).Item(col, row).Style.BackColor = Color.White
                Next
            Next
            ' The column follows the week start of weekFlag, as Yobi does.
            Dim D1 As New Date(Tonen, m + 1, 1)
            ' Weekday counts from 1 at the chosen first day of the week, so df is the zero-based
            ' column of day 1.
            Dim df As Integer = Weekday(D1, IIf(weekFlag, FirstDayOfWeek.Monday, FirstDayOfWeek.Sunday)) - 1
            For dd As Integer = 0 To Date.DaysInMonth(Tonen, m + 1) - 1
                ' Day dd lands at column (df + dd) Mod 7 and row (df + dd) \ 7 + 1. With df = 3,
                ' day 5 (dd = 4) goes to column 0 of row 2.
                Dim cell As DataGridViewCell = DGView1(m).Item((df + dd) Mod 7, (df + dd) \ 7 + 1)
                cell.Value = dd + 1
                cell.Tag = D1.AddDays(dd)
                CellColorSetSub(cell)
            Next
        Next
    End Sub

    '---------------------------------------------------------------------------------
    '   機能：日付セルの色の設定(休日は背景色、国民の祝日と日曜は赤字、土曜は青字)
    '---------------------------------------------------------------------------------
    Private Sub CellColorSetSub(ByVal cell As DataGridViewCell)
        Dim dtDate As Date = cell.Tag
        ' A non-empty name marks a national holiday. It also becomes the tooltip, so ordinary days
        ' get an empty tooltip.
        Dim Syukujitsu As String = New LorraRia.KokuminSyukujitsu(dtDate.ToString("yyyy/MM/dd")).SyukujitsuPro
        cell.ToolTipText = Syukujitsu
        If Syukujitsu <> "" Or dtDate.DayOfWeek = DayOfWeek.Sunday Then
            cell.Style.ForeColor = Color.Red
        ElseIf dtDate.DayOfWeek = DayOfWeek.Saturday Then
            cell.Style.ForeColor = Color.Blue
        Else
            cell.Style.ForeColor = Color.Black
        End If
        ' The background depends only on YasumiFunc returning 1 and is set apart from the text
        ' colour, so a red Sunday can still have a white background.
        cell.Style.BackColor = IIf(YasumiFunc(dtDate) = 1, ColorTranslator.FromHtml("#FFCCCC"), Color.White)
    End Sub

    '---------------------------------------------------------------------------------
    '   機能：日付のクリックで休日の指定と解除を切り替える
    '---------------------------------------------------------------------------------
    Private Sub DGView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' Row 0 is the weekday header, and a negative index comes from a header area, so neither
        ' toggles anything.
        If e.RowIndex < 1 Or e.ColumnIndex < 0 Then Exit Sub
        Dim cell As DataGridViewCell = CType(sender, DataGridView).Item(e.ColumnIndex, e.RowIndex)
        ' Blank cells outside the month carry no Tag.
        If cell.Tag Is Nothing Then Exit Sub

        Dim dtDate As Date = cell.Tag
        ' The date is matched in the same unpadded yyyy/M/d form that HolidayElementWriteSub
        ' writes, so 5 March 2024 is looked up as 2024/3/5. A zero-padded form would never match.
        Dim HoNode As XmlElement = xmlHoDoc.SelectSingleNode("//休日[@date='" & dtDate.ToString("yyyy/M/d") & "']")
        If HoNode Is Nothing Then
            HolidayElementWriteSub(dtDate)
        Else
            ' A date that already has an element is removed, so each click toggles it.
            xmlHoRoot.RemoveChild(HoNode)
        End If
        updateSw = True
        ' Only the clicked cell is recoloured. The other cells keep their colours until the next
        ' CalendarDispSub.
        CellColorSetSub(cell)
    End Sub

    Private Sub DGView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' This stops a clicked cell from staying highlighted over the holiday colour.
        CType(sender, DataGridView).ClearSelection()
    End Sub

    '---------------------------------------------------------------------------------
    '   機能：休日要素の追加(frmHolidayWeekからも既定のインスタンスで呼ばれる)
    '   引数：dtDate=休日にする日付
    '   備考：date属性はゼロ詰めしない「yyyy/M/d」
    '---------------------------------------------------------------------------------
    Public Sub HolidayElementWriteSub(ByVal dtDate As Date)
        'ノードの作成
        Dim HoNode As XmlElement = xmlHoDoc.CreateElement("休日")
        '属性の付加
        HoNode.SetAttribute("date", dtDate.ToString("yyyy/M/d"))
        '要素に付加
        xmlHoRoot.AppendChild(HoNode)
    End Sub

    Private Sub prevBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles prevBtn.Click
        ' Changing the year redraws all twelve grids. Edits made in other years stay in xmlHoDoc
        ' and are saved together on close.
        Tonen = Tonen - 1
        Call CalendarDispSub()
    End Sub

    Private Sub nextBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nextBtn.Click
        Tonen = Tonen + 1
        Call CalendarDispSub()
    End Sub

    Private Sub weekBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles weekBtn.Click
        '曜日単位の休日の指定と解除
        Dim frmHolidayWeek As New frmHolidayWeek
        frmHolidayWeek.TonenLink = Tonen.ToString
        ' ShowDialog blocks until the weekly dialog closes, so the redraw below sees its changes.
        frmHolidayWeek.ShowDialog()
        frmHolidayWeek.Dispose()
        ' frmHolidayWeek changes xmlHoDoc directly, so the file is saved on close.
        updateSw = True
        Call CalendarDispSub()
    End Sub

    Private Sub closeBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeBtn.Click
        ' Closing raises FormClosing, which saves the file if any change was made.
        Me.Close()
    End Sub
End Class
