''' <summary>
''' Decides whether a date string is a Japanese national holiday, giving the holiday's name, or an
''' empty string when the date is not a holiday or cannot be parsed. Reading SyukujitsuPro clears
''' the shared result field and, for a valid date, calls d. d runs a fixed series of checks and
''' writes the first matching name into that field. The checks cover, in order: Monday-based and
''' Olympic-shifted holidays, fixed dates, the Emperor's birthday, and the equinoxes by year table.
''' Then come substitute holidays for holidays that fell on a Sunday. Last is the Tuesday between
''' the September holidays, which re-evaluates its neighbouring days through new instances.
''' </summary>
Public Class KokuminSyukujitsu

    ''' <summary>
    ''' Raw input as given to the constructor. It is only parsed when the property is read, so any
    ''' string is accepted here, and one that is not a date simply yields an empty result.
    ''' </summary>
    Private yyyymmdd As String
    ''' <summary>
    ''' Result buffer shared by the property and d. d treats any non-empty value as a holiday
    ''' already found and stops, so the buffer must be empty whenever d starts.
    ''' </summary>
    Private Syukujitsu As String

    Public Sub New(ByVal yyyymmdd As String)
        Me.yyyymmdd = yyyymmdd
    End Sub

    ''' <summary>
    ''' Evaluates afresh on every read. The buffer is reset first so that an earlier result cannot
    ''' trip the early-exit checks inside d.
    ''' </summary>
    Public ReadOnly Property SyukujitsuPro() As String
            Get
                ' 初期化
                Syukujitsu = ""
                ' 入力日が日付の場合
                If IsDate(yyyymmdd) = True Then
                    Call d(CDate(yyyymmdd))
                End If
                ' Empty for strings IsDate rejects and for dates that match no rule.
                Return Syukujitsu

        End Get


    End Property

    ''' <summary>
    ''' Tests the date against each rule in turn and stops at the first match, so a date carries at
    ''' most one name and the order of the blocks decides which one wins. It returns nothing itself;
    ''' the outcome is read back through SyukujitsuPro.
    ''' </summary>
    Public Sub d(ByRef yyyymmdd As Date)

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim yyyy As String
        Dim mmdd As String

        ' The year is kept as text in yyyy. The later comparisons such as yyyy >= 2000, and yyyy
        ' Mod 4, depend on Visual Basic converting it back to a number implicitly, while the date
        ' strings built for CDate use it as text. l holds the month and k the day of the month.
        yyyy = Year(yyyymmdd)
        l = yyyymmdd.Month
        k = yyyymmdd.Day
        ' Zero-padded month/day key used by every fixed-date test. July 24 gives Right("07", 2)
        ' and Right("024", 2), so "07/24"; every literal compared with mmdd must therefore use two
        ' digits for each part.
        mmdd = Right("0" & Month(yyyymmdd), 2) & "/" & Right("0" & DateAndTime.Day(yyyymmdd), 2)

        ' 【成人の日】毎年1月の第2月曜日
        '　　※1999年以前は、1月15日
        If l = 1 Then
            ' From 2000 the holiday is the second Monday; n counts seven-day blocks from the 1st
            ' of the month, not calendar weeks.
            If yyyy >= 2000 Then
                'その月の第何週かを求める公式
                '第X週＝INT((日付-1)/7)+1
                Dim n As Integer
                ' Days 1–7 give n = 1 and days 8–14 give n = 2; for January 8, (8 - 1) \ 7 + 1 =
                ' 2. Exactly one Monday falls in each seven-day block, so a Monday with n = 2 is
                ' the second Monday.
                n = (k - 1) \ 7 + 1
                '第2週かつ月曜日
                If n = 2 AndAlso Weekday(yyyymmdd, FirstDayOfWeek.Sunday) = 2 Then
                    Syukujitsu = "成人の日"
                    Exit Sub
                End If
            Else
                ' Before 2000 the day is fixed at January 15, whatever the weekday.
                If k = 15 Then
                    Syukujitsu = "成人の日"
                    Exit Sub
                End If
            End If
        End If

        ' 【体育の日】毎年10月の第2月曜日
        '   ※1999年以前は、10月10日
        '   ※2020年開催のオリンピック開催に伴い、2020年は7月24日へ移動
        '   ※2021年開催のオリンピック開催に伴い、2021年は7月23日へ移動
        '　　2022年から、 【スポーツの日】と名称変更
        If yyyy = 2020 Then
            ' In 2020 and 2021 only the listed July date is named, and these years never reach the
            ' October branch below.
            If mmdd = "07/24" Then
                Syukujitsu = "スポーツの日"
                Exit Sub
            End If
        ElseIf yyyy = 2021 Then
            If mmdd = "07/23" Then
                Syukujitsu = "スポーツの日"
                Exit Sub
            End If
        Else
            ' Reached only for years other than 2020 and 2021. So the yyyy > 2020 branch covers
            ' 2022 onward under the name スポーツの日, 2000–2019 use the second Monday as 体育の日, and
            ' earlier years use October 10.
            If l = 10 Then
                If yyyy > 2020 Then
                    Dim n As Integer
                    n = (k - 1) \ 7 + 1
                    '第2週かつ月曜日
                    If n = 2 AndAlso Weekday(yyyymmdd, FirstDayOfWeek.Sunday) = 2 Then
                        Syukujitsu = "スポーツの日"
                        Exit Sub
                    End If
                ElseIf yyyy >= 2000 Then
                    Dim n As Integer
                    n = (k - 1) \ 7 + 1
                    '第2週かつ月曜日
                    If n = 2 AndAlso Weekday(yyyymmdd, FirstDayOfWeek.Sunday) = 2 Then
                        Syukujitsu = "体育の日"
                        Exit Sub
                    End If
                Else
                    If k = 10 Then
                        Syukujitsu = "体育の日"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' 【海の日】毎年7月の第3月曜日
        '　　※2003年～2019年は、7月の第3月曜日
        '　　※2002年以前は、7月20日
        '   ※2020年開催のオリンピック開催に伴い、2020年は7月23日へ移動
        '   ※2021年開催のオリンピック開催に伴い、2021年は7月22日へ移動
        If yyyy = 2020 Then
            If mmdd = "07/23" Then
                Syukujitsu = "海の日"
                Exit Sub
            End If
        ElseIf yyyy = 2021 Then
            If mmdd = "07/22" Then
                Syukujitsu = "海の日"
                Exit Sub
            End If
        Else
            ' As with October, 2020 and 2021 never reach this July test. From 2003 the third
            ' Monday falls on days 15–21; for example day 20 gives (20 - 1) \ 7 + 1 = 3. Before
            ' 2003 July 20 is used whatever the weekday.
            If l = 7 Then
                If yyyy >= 2003 Then
                    Dim n As Integer
                    n = (k - 1) \ 7 + 1
                    '第3週かつ月曜日
                    If n = 3 AndAlso Weekday(yyyymmdd, FirstDayOfWeek.Sunday) = 2 Then
                        Syukujitsu = "海の日"
                        Exit Sub
                    End If
                Else
                    If k = 20 Then
                        Syukujitsu = "海の日"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' 【敬老の日】毎年9月の第3月曜日
        '　　※2003年～は、9月の第3月曜日
        '　　※2002年以前は、9月15日
        If l = 9 Then
            ' Same third-Monday rule as July, with September 15 before 2003. The name set here is
            ' also what the 国民の休日 check at the end looks for on the previous day.
            If yyyy >= 2003 Then
                Dim n As Integer
                n = (k - 1) \ 7 + 1
                '第3週かつ月曜日
                If n = 3 AndAlso Weekday(yyyymmdd, FirstDayOfWeek.Sunday) = 2 Then
                    Syukujitsu = "敬老の日"
                    Exit Sub
                End If
            Else
                If k = 15 Then
                    Syukujitsu = "敬老の日"
                    Exit Sub
                End If
            End If
        End If

        ' 【山の日】毎年8月11日
        '　　※後から決まった祝日
        '   ※2020年開催のオリンピック開催に伴い、2020年は8月10日へ移動
        '   ※2021年開催のオリンピック開催に伴い、2021年は8月8日へ移動、翌日は振替休日
        If yyyy = 2020 Then
            If mmdd = "08/10" Then
                Syukujitsu = "山の日"
            End If
        ElseIf yyyy = 2021 Then
            If mmdd = "08/08" Then
                Syukujitsu = "山の日"
            End If
            ' In 2021 the day after the moved holiday is named a substitute holiday directly here,
            ' not through the Sunday checks further down.
            If mmdd = "08/09" Then
                Syukujitsu = "振替休日"
            End If
        ElseIf yyyy >= 2016 AndAlso mmdd = "08/11" Then
            Syukujitsu = "山の日"
        End If

        ' The Mountain Day branches set the name without exiting, so this single test stops
        ' processing if any of them matched.
        If Syukujitsu <> "" Then
            Exit Sub
        End If


        ' Dates that are holidays every year. mmdd matches at most one case, so at most one name
        ' is set here.
        Select Case mmdd
            Case "01/01"
                ' 【元日】毎年1月1日
                Syukujitsu = "元日"
            Case "02/11"
                ' 【建国記念の日】毎年2月11日
                Syukujitsu = "建国記念の日"
            Case "04/29"
                ' 【昭和の日】毎年4月29日
                Syukujitsu = "昭和の日"
            Case "05/03"
                '【憲法記念日】毎年5月3日
                Syukujitsu = "憲法記念日"
            Case "05/04"
                ' 【みどりの日】毎年5月4日
                Syukujitsu = "みどりの日"
            Case "05/05"
                ' 【こどもの日】毎年5月5日
                Syukujitsu = "こどもの日"
            Case "11/03"
                ' 【文化の日】毎年11月3日
                Syukujitsu = "文化の日"
            Case "11/23"
                '【勤労感謝の日】毎年11月23日
                Syukujitsu = "勤労感謝の日"
        End Select

        If Syukujitsu <> "" Then
            Exit Sub
        End If


        ' 【天皇誕生日】毎年12月23日 
        '　　※2020年以降は2月23日
        '　　※後から決まった祝日
        If yyyy >= 2020 AndAlso mmdd = "02/23" Then
                ' 2019 matches neither the February rule nor the December rule, so no Emperor's
                ' birthday is named in that year.
                Syukujitsu = "天皇誕生日"
        End If
        If yyyy <= 2018 AndAlso mmdd = "12/23" Then
            Syukujitsu = "天皇誕生日"
        End If
        If Syukujitsu <> "" Then
            Exit Sub
        End If

        ' 【春分の日】毎年3月または 
        '３月と９月に「春分の日」と「秋分の日」には規則性がある。その理由は、暦学的に立春と言う考え方がある。
        '   
        '   春分
        '   春分の日は、立春から始まって、年度の真ん中となる日となる。
        '   その為、各年度の平均より小さい年度は前倒しとなり、20日となり、平均より大きいと21日となる。

        '   秋分
        '   秋分の日は、年度平均に近かった年度から順に1日→0日→-1日→-2日とずれていき、
        '   前年と比較してそのずれ数の分、日付が遅くなっていく。

        '   春分	閏年数	    閏年順列→  0	1	  2	  3
        '       1700 --- 1956   12/24   3/21	12/19	3/19	12/14	3/16	12/11	3/13	12/8	3/11
        '       1960 --- 1988   12/25   3/21	12/20	3/19	12/15	3/16	12/12	3/13	12/9	3/11	12/6	3/9
        '       1992 --- 2096   12/25   3/20	12/20	3/19	12/15	3/16	12/12	3/13	12/9	3/11	12/6	3/9
        ' 　　　　　　　　　　12/25　12/20が平年　後ろはうるう年
        '　　　最大　　　2097＝1/1	3/21
        '   秋分	閏年数	    閏年数順列0	1	2	3
        '       1700---1900   12/30	9/23	12/25	9/24	12/20	9/24	12/15	9/25	12/11	9/25	12/6	9/26
        '       1904---1916   1/1		9/24	12/26	9/24	12/21	9/24	12/17	9/25	12/12	9/25	12/7	9/26
        '       1920---1944   1/1		9/24	12/26	9/23	12/21	9/24	12/17	9/25	12/12	9/25	12/7	9/26
        '       1948---1972   1/1		9/24	12/26	9/23	12/21	9/24	12/17	9/25	12/12	9/25	12/7	9/26
        '       1976---1976   1/1		9/24	12/26	9/23	12/22	9/24	12/17	9/25	12/12	9/25	12/7	9/26
        '       1980---2096   1/1		9/23	12/26	9/23	12/22	9/23	12/17	9/24	12/13	9/24	12/8	9/25

        ' １／４の余りが０の場合、閏年
        i = yyyy Mod 4
        ' i is the year modulo 4; for example 2024 gives 0 and 2023 gives 3. Within each remainder
        ' the year ranges step by 4 and join end to end, so every year from 1900 through 2099
        ' falls in exactly one range and so gets one March date. Years outside that span get no
        ' vernal equinox. For 2024: remainder 0, range 1960–2088, so March 20.
        Select Case i
            Case 0
                If yyyy >= 1900 AndAlso yyyy <= 1956 AndAlso mmdd = "03/21" Then
                    Syukujitsu = "春分の日"
                End If
                If yyyy >= 1960 AndAlso yyyy <= 2088 AndAlso mmdd = "03/20" Then
                    Syukujitsu = "春分の日"
                End If
                If yyyy >= 2092 AndAlso yyyy <= 2096 AndAlso mmdd = "03/19" Then
                    Syukujitsu = "春分の日"
                End If
            Case 1
                If yyyy >= 1901 AndAlso yyyy <= 1989 AndAlso mmdd = "03/21" Then
                    Syukujitsu = "春分の日"
                End If            
                If yyyy >= 1993 AndAlso yyyy <= 2097 AndAlso mmdd = "03/20" Then
                    Syukujitsu = "春分の日"
                End If
            Case 2
                If yyyy >= 1902 AndAlso yyyy <= 2022 AndAlso mmdd = "03/21" Then
                    Syukujitsu = "春分の日"
                End If   
                If yyyy >= 2026 AndAlso yyyy <= 2098 AndAlso mmdd = "03/20" Then
                    Syukujitsu = "春分の日"
                End If
            Case 3
                If yyyy >= 1903 AndAlso yyyy <= 1923 AndAlso mmdd = "03/22" Then
                    Syukujitsu = "春分の日"
                End If
                If yyyy >= 1927 AndAlso yyyy <= 2055 AndAlso mmdd = "03/21" Then
                    Syukujitsu = "春分の日"
                End If
                If yyyy >= 2059 AndAlso yyyy <= 2099 AndAlso mmdd = "03/20" Then
                    Syukujitsu = "春分の日"
                End If
        End Select
        If Syukujitsu <> "" Then
            Exit Sub
        End If

        ' j repeats the same remainder as i, and the autumn table works the same way. For 2024,
        ' remainder 0 falls in 2012–2096, giving September 22; for 2023, remainder 3 falls in
        ' 1983–2099, giving September 23.
        j = yyyy Mod 4
        ' 【秋分の日】毎年9月 
        Select Case j
            Case 0
                If yyyy >= 1900 AndAlso yyyy <= 2008 AndAlso mmdd = "09/23" Then
                    Syukujitsu = "秋分の日"
                End If
                If yyyy >= 2012 AndAlso yyyy <= 2096 AndAlso mmdd = "09/22" Then
                    Syukujitsu = "秋分の日"
                End If
            Case 1
                If yyyy >= 1901 AndAlso yyyy <= 1917 AndAlso mmdd = "09/24" Then
                    Syukujitsu = "秋分の日"
                End If
                If yyyy >= 1921 AndAlso yyyy <= 2041 AndAlso mmdd = "09/23" Then
                    Syukujitsu = "秋分の日"
                End If
                If yyyy >= 2045 AndAlso yyyy <= 2097 AndAlso mmdd = "09/22" Then
                    Syukujitsu = "秋分の日"
                End If
            Case 2
                If yyyy >= 1902 AndAlso yyyy <= 1946 AndAlso mmdd = "09/24" Then
                    Syukujitsu = "秋分の日"
                End If
                If yyyy >= 1950 AndAlso yyyy <= 2074 AndAlso mmdd = "09/23" Then
                    Syukujitsu = "秋分の日"
                End If
                If yyyy >= 2078 AndAlso yyyy <= 2098 AndAlso mmdd = "09/22" Then
                    Syukujitsu = "秋分の日"
                End If
            Case 3
                If yyyy >= 1903 AndAlso yyyy <= 1979 AndAlso mmdd = "09/24" Then
                    Syukujitsu = "秋分の日"
                End If
                If yyyy >= 1983 AndAlso yyyy <= 2099 AndAlso mmdd = "09/23" Then
                    Syukujitsu = "秋分の日"
                End If
        End Select

        If Syukujitsu <> "" Then
            Exit Sub
        End If

        ' A date is named 振替休日 when it is the day after a fixed holiday that fell on a Sunday.
        ' That holiday's date is rebuilt as text, such as "2024/01/01", and parsed by CDate before
        ' its DayOfWeek is compared with Sunday.
        Select Case mmdd
            Case "01/02"
                If CDate(yyyy & "/01/01").DayOfWeek = System.DayOfWeek.Sunday Then
                    Syukujitsu = "振替休日"
                End If
            Case "02/12"
                If CDate(yyyy & "/02/11").DayOfWeek = System.DayOfWeek.Sunday Then
                    Syukujitsu = "振替休日"
                End If
            ' The year limits here and for 08/12 and 12/24 match the ones that create the base
            ' holiday above, so no substitute appears in years where the base date is not a
            ' holiday.
            Case "02/24"
                If yyyy >= 2020 AndAlso CDate(yyyy & "/02/23").DayOfWeek = System.DayOfWeek.Sunday Then
                    Syukujitsu = "振替休日"
                End If
            Case "08/12"
                If yyyy >= 2016 AndAlso yyyy <> 2020 AndAlso yyyy <> 2021 AndAlso CDate(yyyy & "/08/11").DayOfWeek = System.DayOfWeek.Sunday Then
                    Syukujitsu = "振替休日"
                End If
            Case "04/30"
                If CDate(yyyy & "/04/29").DayOfWeek = System.DayOfWeek.Sunday Then
                    Syukujitsu = "振替休日"
                End If
            ' Any of May 3, 4 or 5 falling on a Sunday moves the substitute to May 6. When May 5
            ' is a Sunday, May 6 is the next day. When May 3 or May 4 is a Sunday, the days up to
            ' May 5 are already holidays, so May 6 is again the first free day.
            Case "05/06"
                If CDate(yyyy & "/05/03").DayOfWeek = System.DayOfWeek.Sunday Then
                    Syukujitsu = "振替休日"
                End If
                If CDate(yyyy & "/05/04").DayOfWeek = System.DayOfWeek.Sunday Then
                    Syukujitsu = "振替休日"
                End If
                If CDate(yyyy & "/05/05").DayOfWeek = System.DayOfWeek.Sunday Then
                    Syukujitsu = "振替休日"
                End If
            Case "11/04"
                If CDate(yyyy & "/11/03").DayOfWeek = System.DayOfWeek.Sunday Then
                    Syukujitsu = "振替休日"
                End If
            Case "11/24"
                If CDate(yyyy & "/11/23").DayOfWeek = System.DayOfWeek.Sunday Then
                    Syukujitsu = "振替休日"
                End If
            Case "12/24"
                If yyyy <= 2018 AndAlso CDate(yyyy & "/12/23").DayOfWeek = System.DayOfWeek.Sunday Then
                    Syukujitsu = "振替休日"
                End If
        End Select

        If Syukujitsu <> "" Then
            Exit Sub
        End If

        ' Vernal equinox substitutes reuse i and the same year ranges as the March table. Each
        ' range compares mmdd with the day after its own equinox date and tests whether that
        ' equinox was a Sunday.
        Select Case i
            Case 0
                If yyyy >= 1900 AndAlso yyyy <= 1956 AndAlso mmdd = "03/22" Then
                    If CDate(yyyy & "/03/21").DayOfWeek = System.DayOfWeek.Sunday Then
                        Syukujitsu = "振替休日"
                    End If
                End If
                If yyyy >= 1960 AndAlso yyyy <= 2088 AndAlso mmdd = "03/21" Then
                    If CDate(yyyy & "/03/20").DayOfWeek = System.DayOfWeek.Sunday Then
                        Syukujitsu = "振替休日"
                    End If
                End If
                If yyyy >= 2092 AndAlso yyyy <= 2096 AndAlso mmdd = "03/20" Then
                    If CDate(yyyy & "/03/19").DayOfWeek = System.DayOfWeek.Sunday Then
                        Syukujitsu = "振替休日"
                    End If
                End If
            Case 1
                If yyyy >= 1901 AndAlso yyyy <= 1989 AndAlso mmdd = "03/22" Then
                    If CDate(yyyy & "/03/21").DayOfWeek = System.DayOfWeek.Sunday Then
                        Syukujitsu = "振替休日"
                    End If
                End If
                If yyyy >= 1993 AndAlso yyyy <= 2097 AndAlso mmdd = "03/21" Then
                    If CDate(yyyy & "/03/20").DayOfWeek = System.DayOfWeek.Sunday Then
                        Syukujitsu = "振替休日"
                    End If
                End If
            Case 2
                If yyyy >= 1902 AndAlso yyyy <= 2022 AndAlso mmdd = "03/22" Then
                    If CDate(yyyy & "/03/21").DayOfWeek = System.DayOfWeek.Sunday Then
                        Syukujitsu = "振替休日"
                    End If
                End If
                If yyyy >= 2026 AndAlso yyyy <= 2098 AndAlso mmdd = "03/21" Then
                    If CDate(yyyy & "/03/20").DayOfWeek = System.DayOfWeek.Sunday Then
                        Syukujitsu = "振替休日"
                    End If
                End If
            Case 3
                If yyyy >= 1903 AndAlso yyyy <= 1923 AndAlso mmdd = "03/23" Then
                    If CDate(yyyy & "/03/22").DayOfWeek = System.DayOfWeek.Sunday Then
                        Syukujitsu = "振替休日"
                    End If
                End If
                If yyyy >= 1927 AndAlso yyyy <= 2055 AndAlso mmdd = "03/22" Then
                    If CDate(yyyy & "/03/21").DayOfWeek = System.DayOfWeek.Sunday Then
                        Syukujitsu = "振替休日"
                    End If
                End If
                If yyyy >= 2059 AndAlso yyyy <= 2099 AndAlso mmdd = "03/21" Then
                    If CDate(yyyy & "/03/20").DayOfWeek = System.DayOfWeek.Sunday Then
                        Syukujitsu = "振替休日"
                    End If
                End If
        End Select

        If Syukujitsu <> "" Then
            Exit Sub
        End If

        ' The autumn substitutes mirror the autumn table. For 2024 the equinox is September 22, a
        ' Sunday, so September 23 matches the 2012–2096 range for remainder 0 and becomes 振替休日.
        Select Case j
            Case 0
                If yyyy >= 1900 AndAlso yyyy <= 2008 AndAlso mmdd = "09/24" Then
                    If CDate(yyyy & "/09/23").DayOfWeek = System.DayOfWeek.Sunday Then
                        Syukujitsu = "振替休日"
                    End If
                End If
                If yyyy >= 2012 AndAlso yyyy <= 2096 AndAlso mmdd = "09/23" Then
                    If CDate(yyyy & "/09/22").DayOfWeek = System.DayOfWeek.Sunday Then
                        Syukujitsu = "振替休日"
                    End If
                End If
            Case 1
                If yyyy >= 1901 AndAlso yyyy <= 1917 AndAlso mmdd = "09/25" Then
                    If CDate(yyyy & "/09/24").DayOfWeek = System.DayOfWeek.Sunday Then
                        Syukujitsu = "振替休日"
                    End If
                End If
                If yyyy >= 1921 AndAlso yyyy <= 2041 AndAlso mmdd = "09/24" Then
                    If CDate(yyyy & "/09/23").DayOfWeek = System.DayOfWeek.Sunday Then
                        Syukujitsu = "振替休日"
                    End If
                End If
                If yyyy >= 2045 AndAlso yyyy <= 2097 AndAlso mmdd = "09/23" Then
                    If CDate(yyyy & "/09/22").DayOfWeek = System.DayOfWeek.Sunday Then
                        Syukujitsu = "振替休日"
                    End If
                End If
            Case 2
                If yyyy >= 1902 AndAlso yyyy <= 1946 AndAlso mmdd = "09/25" Then
                    If CDate(yyyy & "/09/24").DayOfWeek = System.DayOfWeek.Sunday Then
                        Syukujitsu = "振替休日"
                    End If
                End If
                If yyyy >= 1950 AndAlso yyyy <= 2074 AndAlso mmdd = "09/24" Then
                    If CDate(yyyy & "/09/23").DayOfWeek = System.DayOfWeek.Sunday Then
                        Syukujitsu = "振替休日"
                    End If
                End If
                If yyyy >= 2078 AndAlso yyyy <= 2098 AndAlso mmdd = "09/23" Then
                    If CDate(yyyy & "/09/22").DayOfWeek = System.DayOfWeek.Sunday Then
                        Syukujitsu = "振替休日"
                    End If
                End If
            Case 3
                If yyyy >= 1903 AndAlso yyyy <= 1979 AndAlso mmdd = "09/25" Then
                    If CDate(yyyy & "/09/24").DayOfWeek = System.DayOfWeek.Sunday Then
                        Syukujitsu = "振替休日"
                    End If
                End If
                If yyyy >= 1983 AndAlso yyyy <= 2099 AndAlso mmdd = "09/24" Then
                    If CDate(yyyy & "/09/23").DayOfWeek = System.DayOfWeek.Sunday Then
                        Syukujitsu = "振替休日"
                    End If
                End If
        End Select

        ' 【国民の休日】敬老の日（月曜日）と秋分の日に挟まれた火曜日
        If Syukujitsu = "" AndAlso l = 9 AndAlso yyyymmdd.DayOfWeek = System.DayOfWeek.Tuesday _
            AndAlso New KokuminSyukujitsu(CStr(yyyymmdd.AddDays(-1))).SyukujitsuPro = "敬老の日" _
            AndAlso New KokuminSyukujitsu(CStr(yyyymmdd.AddDays(1))).SyukujitsuPro = "秋分の日" Then
            ' A September Tuesday that no earlier rule named becomes 国民の休日 when the day before
            ' evaluates to 敬老の日 and the day after to 秋分の日. The neighbours are checked through new
            ' instances built from CStr of the shifted dates, so this relies on CStr output being
            ' read back by IsDate and CDate. AndAlso limits these nested reads to September
            ' Tuesdays, and they go no deeper because neither neighbour is a Tuesday. For 2015,
            ' September 21 is the third Monday and September 23 the equinox, so September 22
            ' matches.
            Syukujitsu = "国民の休日"
        End If

    End Sub
End Class
