''' <summary>
''' Keeps one day's schedule entries in shared parallel arrays and saves them as an encrypted
''' per-day file inside a year-month folder under MyPlanPath. Each edit first reads the day:
''' yoteiReadFunction turns the decrypted tagged lines into tab-separated records, and
''' ScheduleExtendFunction spreads those records over the six arrays and returns the count. The edit
''' then changes the arrays, and the add and update paths re-sort them by time and title.
''' ScheduleWriteEngineSub rebuilds the file within sTitleTbl's bounds, then kickTimeXmlDataWriteSub
''' runs for the same date. A single empty title at index 0 marks a day with no entries.
''' </summary>
Module MdスケジュールReadWrite

    Public Sub ScheduleAddSub(ByVal yyyymmddw As Date, ByVal Time1 As String, ByVal Time2 As String, ByVal Title As String, ByVal color As Integer, ByVal kickData As String, ByVal kanryoFlag As Integer)

        kickRunSw2 = True
        ' kensu is both the entry count and the free index. With 2 entries the arrays grow to
        ' upper bound 2, and the new entry lands at index 2. On an empty day kensu is 0, so the
        ' new entry overwrites the empty-title marker.
        Dim kensu As Integer = ScheduleExtendFunction(yoteiReadFunction(yyyymmddw))

        ReDim Preserve sTimeTbl(kensu)
        ReDim Preserve sTimeTbl2(kensu)
        ReDim Preserve sTitleTbl(kensu)
        ReDim Preserve sColorTbl(kensu)
        ReDim Preserve sKickDataTbl(kensu)
        ReDim Preserve sKanryoFlagTbl(kensu)

        sTimeTbl(kensu) = Time1
        sTimeTbl2(kensu) = Time2
        sTitleTbl(kensu) = Title
        sColorTbl(kensu) = color
        sKickDataTbl(kensu) = kickData
        sKanryoFlagTbl(kensu) = kanryoFlag
        ' The count now includes the new entry, so the sort covers it.
        kensu = kensu + 1

        torokuSortSub(kensu)

        ScheduleWriteEngineSub(yyyymmddw.ToString("yyyy/MM/dd"))
        kickTimeXmlDataWriteSub(yyyymmddw.ToString("yyyy/MM/dd"))
        kickRunSw2 = False

    End Sub

    ''' <summary>
    ''' pos must lie within the reloaded count. After the sort, the entry may sit at a different
    ''' index.
    ''' </summary>
    Public Sub ScheduleUpdateSub(ByVal yyyymmddw As Date, ByVal pos As Integer, ByVal Time1 As String, ByVal Time2 As String, ByVal Title As String, ByVal color As Integer, ByVal kickData As String, ByVal kanryoFlag As Integer)

        kickRunSw2 = True
        Dim kensu As Integer = ScheduleExtendFunction(yoteiReadFunction(yyyymmddw))

        sTimeTbl(pos) = Time1
        sTimeTbl2(pos) = Time2
        sTitleTbl(pos) = Title
        sColorTbl(pos) = color
        sKickDataTbl(pos) = kickData
        sKanryoFlagTbl(pos) = kanryoFlag

        torokuSortSub(kensu)

        ScheduleWriteEngineSub(yyyymmddw.ToString("yyyy/MM/dd"))
        kickTimeXmlDataWriteSub(yyyymmddw.ToString("yyyy/MM/dd"))
        kickRunSw2 = False

    End Sub

    ''' <summary>
    ''' dKubun picks the field: 1 sTimeTbl, 2 sTimeTbl2, 3 title, 4 color parsed from Title, 5 kick
    ''' data, and 6 toggles the flag between 0 and 1, ignoring Title. Any other value changes
    ''' nothing, but the day is still sorted and rewritten.
    ''' </summary>
    Public Sub ScheduleUpdateSub4(ByVal yyyymmddw As Date, ByVal pos As Integer, ByVal dKubun As Integer, ByVal Title As String)

        kickRunSw2 = True
        Dim kensu As Integer = ScheduleExtendFunction(yoteiReadFunction(yyyymmddw))

        Select Case dKubun
            Case 1
                sTimeTbl(pos) = Title
            Case 2
                sTimeTbl2(pos) = Title
            Case 3
                sTitleTbl(pos) = Title
            Case 4
                sColorTbl(pos) = CInt(Title)
            Case 5
                sKickDataTbl(pos) = Title
            Case 6
                sKanryoFlagTbl(pos) = CInt(IIf(sKanryoFlagTbl(pos) = 0, 1, 0))
        End Select

        torokuSortSub(kensu)

        ScheduleWriteEngineSub(yyyymmddw.ToString("yyyy/MM/dd"))
        kickTimeXmlDataWriteSub(yyyymmddw.ToString("yyyy/MM/dd"))
        kickRunSw2 = False

    End Sub

    ''' <summary>
    ''' Removes the entry at row by moving each later entry down one place, then shrinks the title
    ''' table so the writer emits one record fewer.
    ''' </summary>
    Public Sub ScheduleDeleteSub(ByVal yyyymmddw As Date, ByVal row As Integer)

        Dim kensu As Integer = ScheduleExtendFunction(yoteiReadFunction(yyyymmddw))

        ' With 3 entries and row 0, entries 1 and 2 move to 0 and 1. The loop stops early at an
        ' empty title.
        For i As Integer = row To kensu - 2
            If sTitleTbl(i + 1) = "" Then Exit For

            sTitleTbl(i) = sTitleTbl(i + 1)
            sColorTbl(i) = sColorTbl(i + 1)
            sTimeTbl(i) = sTimeTbl(i + 1)
            sTimeTbl2(i) = sTimeTbl2(i + 1)
            sKickDataTbl(i) = sKickDataTbl(i + 1)
            sKanryoFlagTbl(i) = sKanryoFlagTbl(i + 1)

        Next

        kensu = kensu - 1
        ' With no entries left, the table becomes the empty-title marker, so the writer deletes
        ' the day file instead of writing one.
        If kensu = 0 Then
            ReDim sTitleTbl(0)
            sTitleTbl(0) = ""

        Else
            ' Only sTitleTbl is resized. The writer loops over sTitleTbl's bounds, so the last
            ' slot of the other arrays is never written.
            ReDim Preserve sTitleTbl(kensu - 1)
        End If

        ScheduleWriteEngineSub(yyyymmddw.ToString("yyyy/MM/dd"))
        kickTimeXmlDataWriteSub(yyyymmddw.ToString("yyyy/MM/dd"))

    End Sub

    Public Sub ScheduleWriteEngineSub(ByRef ymdW As String)
        If System.IO.Directory.Exists(MyPlanPath) Then

            ' Removing the slashes from yyyy/MM/dd leaves yyyyMMdd. Its first six characters name
            ' the month folder, and the whole string plus .dat names the file.
            Dim ymd As String = Replace(ymdW, "/", "")
            Dim fPath As String = MyPlanPath & "\" & ymd.Substring(0, 6) & "\"
            Dim wPath As String = fPath & ymd & ".dat"

            ' The old file is removed first, so a day with no entries ends with no file.
            If System.IO.File.Exists(wPath) = True Then
                System.IO.File.Delete(wPath)
            End If

            If sTitleTbl(0) <> "" Then

                If System.IO.Directory.Exists(fPath) = False Then
                    System.IO.Directory.CreateDirectory(fPath)
                End If

                Dim buff As String = ""
                ' Records are written in array order, which is sorted order after the add and
                ' update paths.
                For i As Integer = 0 To sTitleTbl.GetUpperBound(0)
                    buff = buff & DataBuildFunction(sTitleTbl(i), sTimeTbl(i), sTimeTbl2(i), sColorTbl(i), sKickDataTbl(i), sKanryoFlagTbl(i))
                Next

                enCryptSub(buff, wPath)

            Else
                ' Once the day file is gone, the month folder is removed if no other files remain
                ' in it.
                If System.IO.Directory.GetFiles(fPath).Length = 0 Then
                    System.IO.Directory.Delete(fPath, True)
                End If
            End If

        Else
            ' Nothing can be written without the root folder. Yes retries by calling this method
            ' again, and No ends the application through End.
            Dim msgStr As String = "ルートフォルダ「" & MyPlanPath & "」が見つからないためデータを書き込みできませんでした。" & vbCrLf & vbCrLf &
                                   "書き込みを再試行する場合は「はい」、" & vbCrLf & "徒然MyPlan.NXを閉じる場合は「いいえ」をクリックして下さい。"
            Dim msgRet As MsgBoxResult = MsgBox(msgStr, MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.YesNo)

            Select Case msgRet
                Case MsgBoxResult.Yes
                    ScheduleWriteEngineSub(ymdW)
                Case MsgBoxResult.No
                    End
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Each tag line is followed by its value line, and a blank line ends the record. The reader
    ''' matches only six characters, so "##title" and "##color" are read as "##titl" and "##colo".
    ''' </summary>
    Public Function DataBuildFunction(ByVal title As String, ByVal time1 As String, ByVal time2 As String, ByVal color As Integer, ByVal kick As String, ByVal kanryo As Integer) As String
        DataBuildFunction = "##title" & vbCrLf & title & vbCrLf & _
                             "##color" & vbCrLf & color & vbCrLf & _
                             "##time" & vbCrLf & time1 & vbCrLf & _
                             "##tim2" & vbCrLf & time2 & vbCrLf & _
                             "##kida" & vbCrLf & kick & vbCrLf & _
                             "##kanr" & vbCrLf & kanryo & vbCrLf & vbCrLf
    End Function

    ''' <summary>
    ''' Fills scheduleData for the month row Tuki, for indices 0 through Kensu inclusive, using the
    ''' dates held in yyyymmdd.
    ''' </summary>
    Public Sub yoteiFileReadSub(ByVal Tuki As Integer, ByVal Kensu As Integer)

        For j As Integer = 0 To Kensu
            scheduleData(Tuki, j) = yoteiReadFunction(yyyymmdd(Tuki, j))
        Next

    End Sub

    ''' <summary>
    ''' Returns one line per entry (title, time, second time, color, kick data, flag), with fields
    ''' separated by tabs and lines joined by CRLF. It returns an empty string when dataArray holds
    ''' no array.
    ''' </summary>
    Public Function yoteiReadFunction(ByVal dataDate As Date) As String

        Dim yyyyMM As String = dataDate.ToString("yyyyMM")
        Dim ymd As String = dataDate.ToString("yyyyMMdd") & ".dat"

        yoteiReadFunction = ""
        ' doCryptSub2 decrypts the file, and its lines are then read from the shared dataArray.
        doCryptSub2(MyPlanPath & "\" & yyyyMM & "\" & ymd)

        If IsArray(dataArray) Then
            Dim k As New System.Text.StringBuilder("")
            Dim title, time1, time2, kickData As String
            Dim color, kanryo As Integer

            title = "" : time1 = "" : time2 = "" : color = 0 : kickData = "" : kanryo = 0

            Dim i As Integer = -1
            While i < dataArray.GetUpperBound(0)
                i = i + 1
                Select Case Left(dataArray(i), 6)
                    Case "##titl"
                        ' A new title tag emits the record gathered so far, if it has a title, and
                        ' resets the fields for the next record.
                        If title <> "" Then
                            If k.ToString <> "" Then
                                k.Append(vbCrLf)
                            End If

                            k.Append(title & vbTab & time1 & vbTab & time2 & vbTab & color & vbTab & kickData & vbTab & kanryo)
                            title = "" : time1 = "" : time2 = "" : color = 0 : kickData = "" : kanryo = 0
                        End If
                        i = i + 1
                        title = dataArray(i)
                    Case "##time"
                        i = i + 1
                        time1 = dataArray(i)
                    Case "##tim2"
                        i = i + 1
                        time2 = dataArray(i)
                    Case "##colo"
                        i = i + 1
                        ' Color codes above 6 fall back to 0.
                        Dim c As Integer = CInt(dataArray(i))
                        color = CInt(IIf(c > 6, 0, c))
                    Case "##kida"
                        i = i + 1
                        kickData = dataArray(i)
                    Case "##kanr"
                        ' i advances before the parse, so a bad flag still consumes its line and
                        ' the flag keeps its prior value.
                        Try
                            i = i + 1
                            kanryo = CInt(dataArray(i))
                        Catch ex As Exception
                        End Try
                End Select
            End While

            ' The last record has no following title tag, so it is emitted here. For example,
            ' ##title, Meeting, ##color, 2, ##time, 09:00 gives Meeting, 09:00, empty, 2, empty, 0
            ' joined by tabs.
            If title <> "" Then
                If k.ToString <> "" Then
                    k.Append(vbCrLf)
                End If
                k.Append(title & vbTab & time1 & vbTab & time2 & vbTab & color & vbTab & kickData & vbTab & kanryo)
            End If
            yoteiReadFunction = k.ToString
            k = Nothing
        End If

    End Function

    ''' <summary>
    ''' Rebuilds all six arrays from yoteiReadFunction's text, one line per index, and returns the
    ''' entry count.
    ''' </summary>
    Public Function ScheduleExtendFunction(ByVal sData As String) As Integer

        If sData <> "" Then
            Dim kData() As String = Split(sData, vbCrLf)
            ReDim sTitleTbl(kData.GetUpperBound(0))
            ReDim sTimeTbl(kData.GetUpperBound(0))
            ReDim sTimeTbl2(kData.GetUpperBound(0))
            ReDim sColorTbl(kData.GetUpperBound(0))
            ReDim sKickDataTbl(kData.GetUpperBound(0))
            ReDim sKanryoFlagTbl(kData.GetUpperBound(0))
            Dim aData() As String

            For j As Integer = 0 To kData.GetUpperBound(0)
                aData = Split(kData(j), vbTab)
                ' Padding to six fields keeps a line with fewer tabs from indexing past the end.
                ReDim Preserve aData(5)
                sTitleTbl(j) = aData(0)
                sTimeTbl(j) = aData(1)
                sTimeTbl2(j) = aData(2)
                sColorTbl(j) = CInt(aData(3))
                sKickDataTbl(j) = aData(4)
                sKanryoFlagTbl(j) = CInt(aData(5))

            Next
            ' Three lines give upper bound 2 and a count of 3.
            Return kData.GetUpperBound(0) + 1
        Else
            ' Empty input leaves one slot per array holding the empty-title marker, and returns a
            ' count of 0.
            ReDim sTitleTbl(0)
            ReDim sTimeTbl(0)
            ReDim sTimeTbl2(0)
            ReDim sColorTbl(0)
            ReDim sKickDataTbl(0)
            ReDim sKanryoFlagTbl(0)
            sTitleTbl(0) = ""
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Exchange-sorts the first kensu entries ascending by time text followed by title. It swaps
    ''' all six fields together so each entry stays intact.
    ''' </summary>
    Public Sub torokuSortSub(ByVal kensu As Integer)
        Dim time1 As String = ""
        Dim time2 As String = ""
        Dim title As String = ""
        Dim kickData As String = ""
        Dim kanryoFlag As String = ""
        Dim color As Integer

        For i As Integer = 0 To kensu - 1
            If (i + 1) <= (kensu - 1) Then
                For j As Integer = i + 1 To kensu - 1
                    ' The comparison is on joined text, so "08:30Run" sorts before "09:00Lunch".
                    ' Times sort in clock order when they are written with the same fixed width.
                    If sTimeTbl(i) & sTitleTbl(i) > sTimeTbl(j) & sTitleTbl(j) Then

                        time1 = sTimeTbl(i)
                        time2 = sTimeTbl2(i)
                        title = sTitleTbl(i)
                        color = sColorTbl(i)
                        kickData = sKickDataTbl(i)
                        ' The flag is held as text during the swap and converted back below.
                        kanryoFlag = CStr(sKanryoFlagTbl(i))

                        sTimeTbl(i) = sTimeTbl(j)
                        sTimeTbl2(i) = sTimeTbl2(j)
                        sTitleTbl(i) = sTitleTbl(j)
                        sColorTbl(i) = sColorTbl(j)
                        sKickDataTbl(i) = sKickDataTbl(j)
                        sKanryoFlagTbl(i) = sKanryoFlagTbl(j)

                        sTimeTbl2(j) = time2
                        sTimeTbl(j) = time1
                        sTitleTbl(j) = title
                        sColorTbl(j) = color
                        sKickDataTbl(j) = kickData
                        sKanryoFlagTbl(j) = CInt(kanryoFlag)

                    End If
                Next
            End If
        Next

    End Sub

End Module
