''' <summary>
''' Lays out month calendars and their labels, sharing the weekFlag setting and the yyyymmdd, Yobi
''' and colour globals with the rest of the program. CalenDateInitSub fills row Tuki-1 of yyyymmdd
''' with the days before the month, the month itself and the days after it. It fills up to index 41
''' for Tuki 1 and 34 otherwise, clips the month's last cell to that limit, and returns the first
''' and last cells as a Point. For a 31-day month starting on a Wednesday, df is 3 and ed is 33 with
''' Sunday first, or 2 and 32 with Monday first. YobiSetSub follows the same weekFlag, so its header
''' labels and red and blue colours line up with those columns. CalendarTooltipSetSub joins the
''' "/"-separated kinen entries and the first s schedule table rows, where s comes from
''' ScheduleExtendFunction, into one cell's tooltip, and blanks it when toolTipFlag is set.
''' </summary>
Module MdCalendar
    Public Function CalenDateInitSub(ByVal yymm As String, ByVal Tuki As Integer) As Point
        Dim df, ed, max As Integer
        max = CInt(IIf(Tuki = 1, 41, 34))
        Dim D1 As Date = CDate(yymm & "/01")
        Dim D2 As Date = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, D1))
        If weekFlag = False Then
            df = CInt(D1.DayOfWeek)
            ed = df + D2.Day - 1
        Else
            df = CInt(IIf(D1.DayOfWeek = DayOfWeek.Sunday, 6, D1.DayOfWeek - 1))
            ed = df + D2.Day - 1
        End If
        If ed > max Then ed = max

        For jj As Integer = 0 To df - 1
            yyyymmdd(Tuki - 1, jj) = DateAdd(DateInterval.Day, 0 - (df - jj), D1)
        Next
        yyyymmdd(Tuki - 1, df) = D1
        For jj As Integer = df + 1 To ed
            yyyymmdd(Tuki - 1, jj) = DateAdd(DateInterval.Day, 1, yyyymmdd(Tuki - 1, jj - 1))
        Next
        For jj As Integer = ed + 1 To max
            yyyymmdd(Tuki - 1, jj) = DateAdd(DateInterval.Day, jj - ed, D2)
        Next
        CalenDateInitSub = New Point(df, ed)
    End Function
    Public Sub YobiSetSub()
        If weekFlag = False Then
            Yobi = New String(6) {"日", "月", "火", "水", "木", "金", "土"}
            YobiColor0 = Color.Red
            YobiColor5 = Color.Black
            YobiColor6 = Color.Blue
        Else
            Yobi = New String(6) {"月", "火", "水", "木", "金", "土", "日"}
            YobiColor0 = Color.Black
            YobiColor5 = Color.Blue
            YobiColor6 = Color.Red
        End If
    End Sub
    Public Sub CalendarTooltipSetSub(ByRef ToolTip1 As ToolTip, _
                                      ByRef DGView1() As DataGridView, _
                                      ByRef ii As Integer)

        Dim scount As Integer = 0
        Dim s As Integer = ScheduleExtendFunction(scheduleData(0, ii))
        Dim Txt As String = ""

        '記念日がある場合は記念日を追加（先頭）
        If kinen(0, ii) <> "" Then
            Txt = "[記念日]"
            Dim kk() As String = Split(kinen(0, ii), "/")
            If UBound(kk) >= 0 Then
                For ll As Integer = 0 To UBound(kk)
                    AppendTextSub(Txt, vbCrLf, CStr(ll + 1) & "." & kk(ll))
                Next
            End If

        End If
        For k As Integer = 0 To s - 1
            If scount = 0 Then
                AppendTextSub(Txt, CStr(IIf(Txt = "", "", vbCrLf)), "[スケジュール]")
            End If
            AppendTextSub(Txt, vbCrLf, CStr(scount + 1) & "." & sTitleTbl(k))
            AppendTextSub(Txt, "/", sTimeTbl(k))
            AppendTextSub(Txt, "-", sTimeTbl2(k))
            AppendTextSub(Txt, "/", sKickDataTbl(k))
            scount = scount + 1

        Next

        ToolTip1.SetToolTip(DGView1(ii), CStr(IIf(Not toolTipFlag, Txt, "")))

    End Sub
End Module
