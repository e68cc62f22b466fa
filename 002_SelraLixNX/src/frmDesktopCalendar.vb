''' <summary>
''' Shows the current month as a borderless desktop calendar made of 7 weekday header labels and a
''' 6×7 grid of 42 day labels. The Load handler builds the labels, fills DTCyyyymmdd with the 42
''' dates from the first grid cell to the last, and writes their text. It then sizes the form to the
''' grid and places it on screen. Shown then colours the cells and attaches tooltips before making
''' the form visible. DTCyyyymmdd(i) and Lbl2(i) always refer to the same cell, with index = row * 7
''' + column.
''' </summary>
Public Class frmDesktopCalendar

    Dim yyyymmddIdx As Integer
    Dim DTCyyyymmdd(41) As Date
    Dim Lbl1(6) As Label
    Dim Lbl2(41) As Label


    Dim DTCFont1 As String
    Dim DTCFont2 As String

    Private Sub frmDesktopCalendar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The form stays hidden while the labels are built, coloured and given tooltips, so the
        ' user never sees a half-drawn calendar; Shown makes it visible again.
        Visible = False

        yyyymmddIdx = IIf(CurrentView = 0, 0, 1)

        ' When DTCBgColorKbn is True, BackColor equals TransparencyKey, so the form background
        ' becomes see-through and only the label text stays visible.
        Select Case DTCBgColorKbn
            Case False
                BackColor = DTCBgColor
            Case True
                BackColor = Color.FromName("Control")
        End Select
        TransparencyKey = Color.FromName("Control")


        Select Case DTCBgColorKbn
            Case False
                DTCFont1 = "メイリオ"
                DTCFont2 = "Arial"

            Case True
                DTCFont1 = "MS Gothic"
                DTCFont2 = "MS Gothic"

        End Select

        ' The order matters: the labels must exist before text is set, and the form must be sized
        ' before FormPosSetSub reads Width and Height.
        ControlCreateSub()
        YYYYMMDDInitSub()
        CalendarTextSetSub()

        ' At perDPIX = 1 the header cells are 24 pixels wide with 2-pixel gaps, so Lbl1(6).Right =
        ' 6 * 26 + 24 = 180.
        Width = Lbl1(6).Right
        Height = Lbl2(Lbl2.GetLength(0) - 1).Bottom + 4

        FormPosSetSub()

    End Sub

    Private Sub frmDesktopCalendar_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        CalendarColorSub()
        CalendarToolTipSetSub()

        Visible = True

    End Sub

    Private Sub frmDesktopCalendar_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' The form creates these labels itself, so it disposes them here on close.
        For i As Integer = 0 To Lbl1.GetUpperBound(0)
            Lbl1(i).Dispose()
        Next

        For i As Integer = 0 To Lbl2.GetUpperBound(0)
            Lbl2(i).Dispose()
        Next

    End Sub

    Private Sub ControlCreateSub()

        Dim row As Integer
        Dim col As Integer

        For i As Integer = 0 To Lbl1.GetUpperBound(0)
            Lbl1(i) = New Label
            Controls.Add(Lbl1(i))
            Lbl1(i).TextAlign = ContentAlignment.MiddleCenter
            Lbl1(i).Font = New Font(DTCFont1, 10)
            Lbl1(i).AutoSize = False
            Lbl1(i).Margin = New Padding(0, 0, 0, 0)
            ' The 24×20 cell size is scaled by the DPI factors, and every day cell copies this
            ' size.
            Lbl1(i).Size = New Size(24 * perDPIX, 20 * perDPIY)

            If i = 0 Then
                Lbl1(0).Location = New Point(0, YYMMLabel.Bottom + 2 * perDPIY)
            Else
                Lbl1(i).Location = New Point(Lbl1(i - 1).Right + 2 * perDPIX, Lbl1(i - 1).Top)
            End If
        Next

        For i As Integer = 0 To Lbl2.GetUpperBound(0)
            Lbl2(i) = New Label
            Controls.Add(Lbl2(i))
            Lbl2(i).TextAlign = ContentAlignment.MiddleCenter
            Lbl2(i).Font = New Font(DTCFont2, 10)
            Lbl2(i).AutoSize = False
            Lbl2(i).Margin = New Padding(0, 0, 0, 0)
            Lbl2(i).Size = Lbl1(0).Size

            If i = 0 Then
                Lbl2(0).Location = New Point(0, Lbl1(0).Bottom + 2)

            Else
                ' Cells after the first are placed from the index. For example, i = 9 gives row 1
                ' and col 2, so the cell sits under Lbl1(2), one row height plus 2 pixels below
                ' Lbl2(0).
                row = Int(i / 7)
                col = i - row * 7
                Lbl2(i).Location = New Point(Lbl1(col).Left, Lbl2(0).Top + (Lbl2(0).Height + 2) * row)
            End If
        Next

        YYMMLabel.Font = New Font(DTCFont2, 10)

    End Sub

    Private Sub YYYYMMDDInitSub()

        Dim firstDayIdx As Integer
        Dim day1 As Date
        Dim dayLast As Date
        Dim dayEnd As Integer

        ' day1 is the first of the current month, and dayLast is one day before the first of the
        ' next month, which is the month's last day.
        day1 = CDate(Today.ToString("yyyy/MM") & "/01")
        dayLast = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, day1))

        ' If weekFlag is False, column 0 is Sunday. If it is True, the week starts on Monday and
        ' Sunday moves to column 6. For example, a 31-day month starting on Wednesday gives
        ' firstDayIdx 3 and dayEnd 33 in the first case, and 2 and 32 in the second.
        If weekFlag = False Then
            firstDayIdx = day1.DayOfWeek
            dayEnd = firstDayIdx + dayLast.Day - 1
        Else
            firstDayIdx = IIf(day1.DayOfWeek = DayOfWeek.Sunday, 6, (day1.DayOfWeek - 1))
            dayEnd = firstDayIdx + dayLast.Day - 1
        End If

        If dayEnd > DTCyyyymmdd.GetUpperBound(0) Then dayEnd = DTCyyyymmdd.GetUpperBound(0)

        ' The leading cells count backwards from day1, so cell 0 holds day1 minus firstDayIdx
        ' days.
        For i As Integer = 0 To firstDayIdx - 1
            DTCyyyymmdd(i) = DateAdd(DateInterval.Day, 0 - (firstDayIdx - i), day1)
        Next

        DTCyyyymmdd(firstDayIdx) = day1

        For i As Integer = firstDayIdx + 1 To dayEnd
            DTCyyyymmdd(i) = DateAdd(DateInterval.Day, 1, DTCyyyymmdd(i - 1))
        Next

        ' The trailing cells continue after the month's end, so cell dayEnd + 1 holds dayLast plus
        ' one day.
        For i As Integer = dayEnd + 1 To DTCyyyymmdd.GetUpperBound(0)
            DTCyyyymmdd(i) = DateAdd(DateInterval.Day, i - dayEnd, dayLast)
        Next

    End Sub

    Public Sub CalendarTextSetSub()

        YYMMLabel.Text = "【" & Today.Year & "/" & Today.Month & "】"

        For i As Integer = 0 To Lbl1.GetUpperBound(0)
            Lbl1(i).Text = Yobi(i)
        Next

        For i As Integer = 0 To Lbl2.GetUpperBound(0)
            ' Each cell shows only the day number, including the neighbouring-month dates in the
            ' leading and trailing cells.
            Lbl2(i).Text = DTCyyyymmdd(i).Day
        Next

    End Sub

    Public Sub CalendarColorSub()

        YYMMLabel.BackColor = Color.Transparent
        YYMMLabel.ForeColor = Color.White

        For i As Integer = 0 To Lbl1.GetUpperBound(0)
            Lbl1(i).ForeColor = Color.White
            Lbl1(i).BackColor = Color.Transparent
        Next

        Dim ymStr As String

        For i As Integer = 0 To Lbl2.GetUpperBound(0)
            ymStr = Today.ToString("yyyy/MM")
            ' Days outside the current month turn gray; the test compares the date formatted
            ' as yyyy/MM with yyyy/MM.
            Lbl2(i).ForeColor = IIf(DTCyyyymmdd(i).ToString("yyyy/MM") = ymStr, Color.White, Color.Gray)
        Next

        For i As Integer = 0 To Lbl2.GetUpperBound(0)
            Lbl2(i).BackColor = Color.Transparent
        Next

        ' These loops run after the gray pass and override it. Holidays, where YasumiFunc returns
        ' 1, turn red even outside the month. Today is coloured last so it always ends up green,
        ' and the loop stops because at most one cell can match.
        For i As Integer = 0 To Lbl2.GetUpperBound(0)
            If YasumiFunc(DTCyyyymmdd(i)) = 1 Then
                Lbl2(i).ForeColor = ColorTranslator.FromHtml("#FF6666")
            End If
        Next

        For i As Integer = 0 To Lbl2.GetUpperBound(0)
            If DTCyyyymmdd(i) = Today Then
                Lbl2(i).ForeColor = ColorTranslator.FromHtml("#66FF66")
                Exit For
            End If
        Next

    End Sub

    Public Sub CalendarToolTipSetSub()

        For i As Integer = 0 To Lbl2.GetUpperBound(0)

            ' The tooltip is cleared first. If toolTipFlag is True, nothing is set again, so no
            ' tooltip is shown.
            ToolTip1.SetToolTip(Lbl2(i), Nothing)

            Dim toolStr As String = ""
            Dim kinenStr As String = kinenFileReadEnginefunction(DTCyyyymmdd(i))

            If kinenStr <> "" Then
                toolStr = "[記念日]"
                ' Memorial-day entries come back as one string joined by "/" and are listed one
                ' per line with a number.
                Dim kinenSplits() As String = Split(kinenStr, "/")
                If UBound(kinenSplits) >= 0 Then
                    For ii As Integer = 0 To UBound(kinenSplits)
                        AppendTextSub(toolStr, vbCrLf, " " & (ii + 1).ToString & "." & kinenSplits(ii))
                    Next
                End If
            End If

            ' The schedule tables sTitleTbl, sTimeTbl, sTimeTbl2 and sKickDataTbl are read for
            ' indices 0 to yoteiCount - 1 right after this call.
            Dim yoteiCount As Integer = ScheduleExtendFunction(yoteiReadFunction(DTCyyyymmdd(i)))
            If yoteiCount > 0 Then
                AppendTextSub(toolStr, IIf(toolStr = "", "", vbCrLf), "[スケジュール]")
                For ii As Integer = 0 To yoteiCount - 1
                    AppendTextSub(toolStr, vbCrLf, " " & (ii + 1).ToString & "." & sTitleTbl(ii))
                    AppendTextSub(toolStr, "/", sTimeTbl(ii))
                    AppendTextSub(toolStr, "-", sTimeTbl2(ii))
                    AppendTextSub(toolStr, "/", sKickDataTbl(ii))
                Next

            End If

            If toolTipFlag = False Then
                If toolStr <> "" Then toolStr = "【" & DTCyyyymmdd(i) & "】" & vbCrLf & toolStr
                ToolTip1.SetToolTip(Lbl2(i), toolStr)
            End If

            ' The label gets a new Font and the previous one is disposed so font handles do not
            ' pile up on repeated calls. An underline and a hand cursor mark days that have any
            ' entry.
            Dim oldFont As Font = Lbl2(i).Font
            If kinenStr <> "" Or yoteiCount > 0 Then
                Lbl2(i).Font = New Font(Lbl2(i).Font, FontStyle.Underline)
                Lbl2(i).Cursor = Cursors.Hand
            Else
                Lbl2(i).Font = New Font(Lbl2(i).Font, FontStyle.Regular)
                Lbl2(i).Cursor = Cursors.Default
            End If
            oldFont.Dispose()

        Next

    End Sub

    Private Sub FormPosSetSub()

        ' DTCPos 0 centres the form, 1 puts it top-left, 2 bottom-left, 3 top-right and 4
        ' bottom-right, with a 4-pixel gap above the working area's bottom. Any other value leaves
        ' the position unchanged. For example, a 1920-pixel-wide area and a 180-pixel-wide form
        ' give Left = 870 when centred.
        Select Case DTCPos
            Case 0
                Left = (Screen.GetWorkingArea(Me).Width - Width) / 2
                Top = (Screen.GetWorkingArea(Me).Height - Height) / 2

            Case 1
                Left = 0
                Top = 0

            Case 2
                Left = 0
                Top = Screen.GetWorkingArea(Me).Height - Height - 4

            Case 3
                Left = Screen.GetWorkingArea(Me).Width - Width
                Top = 0

            Case 4
                Left = Screen.GetWorkingArea(Me).Width - Width
                Top = Screen.GetWorkingArea(Me).Height - Height - 4

        End Select

    End Sub

End Class
