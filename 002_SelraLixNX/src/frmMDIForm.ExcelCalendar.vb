' Exports the calendar view to a new Excel workbook with a header row of weekday names and six
' weeks of cells. Each week has a date row followed by a row holding the entry texts from the
' matching frmCalendar grid. Dates come from yyyymmdd(0, n) for the 42 day cells, holidays are
' marked through YasumiFunc, and the current month is taken from Togetu. After filling the cells
' it draws borders, narrows columns that have no entries and gives each entry row a minimum
' height. The workbook then goes to ExcelSaveSub, and any exception is passed to
' ExcelExceptionMsgSub.
Option Strict Off
Option Explicit On 
Imports Microsoft.Office.Interop

Partial Friend Class frmMDIForm
    Inherits System.Windows.Forms.Form

#Region "Excel関連サブルーチン"
#Region "カレンダービューをExcelに出力する"
    Private Sub doExcelSub1()
        Try
            Dim Appexcel As Excel.Application
            Dim objBook As Excel.Workbook
            Dim objSheets As Excel.Sheets
            Dim objSheet As Excel.Worksheet
            Dim cnti As Integer, cntj As Integer, cntk As Integer, cntl As Integer, cntm As Integer
            Dim strAns As String
            Dim intStrLen As Integer, intStartPoint As Integer

            '生成するとExcelファイルを開く
            Appexcel = CType(CreateObject("Excel.Application"), Excel.Application)
            ' The workbook is created with exactly one sheet, so objSheets(1) below is that sheet.
            Appexcel.SheetsInNewWorkbook = 1
            objBook = Appexcel.Workbooks.Add
            objSheets = objBook.Sheets
            '1つ目のワークシートをアクティブシートにする
            objSheet = objSheets(1)

            'ワークシート名とウィンドウの設定
            objSheet.Name = "カレンダービュー"
            Appexcel.Visible = True

            'タイトル
            Appexcel.Range(Appexcel.Cells(1, 1), Appexcel.Cells(1, 2)).MergeCells = True
            Appexcel.Cells(1, 1).Font.Name = "ＭＳ Ｐ明朝"
            Appexcel.Cells(1, 1).Font.Size = 9
            Appexcel.Cells(1, 1).VerticalAlignment = Excel.Constants.xlCenter
            Appexcel.Cells(1, 1) = "【　カレンダービュー　】"

            Appexcel.Range(Appexcel.Columns(1), Appexcel.Columns(7)).ColumnWidth = 15
            Appexcel.Range(Appexcel.Cells(3, 1), Appexcel.Cells(15, 7)).Font.Name = "ＭＳ Ｐ明朝"
            Appexcel.Range(Appexcel.Cells(3, 1), Appexcel.Cells(15, 7)).Font.Size = 9
            Appexcel.Range(Appexcel.Cells(3, 1), Appexcel.Cells(3, 7)).Interior.Color = RGB(153, 204, 153)
            Appexcel.Range(Appexcel.Cells(3, 1), Appexcel.Cells(3, 7)).HorizontalAlignment = Excel.Constants.xlCenter
            For cnti = 0 To 6
                Appexcel.Cells(3, cnti + 1) = Yobi(cnti)
                If Yobi(cnti) = "土" Then
                    Appexcel.Cells(3, cnti + 1).font.color = vbBlue
                End If
                If Yobi(cnti) = "日" Then
                    Appexcel.Cells(3, cnti + 1).font.color = vbRed
                End If
            Next
            ' Day cell n goes to column n Mod 7 + 1 and date row Int(n / 7) * 2 + 4. For example,
            ' n = 15 gives column 2 and row 8, and its entries go in row 9.
            For cnti = 0 To 41
                cntk = cnti Mod 7 + 1
                cntj = Int(cnti / 7) * 2 + 4
                Appexcel.Rows(cntj).HorizontalAlignment = Excel.Constants.xlCenter
                ' The first cell and any 1st of a month show the full yyyy/MM/dd date, so a month
                ' change is visible; other cells show only the day number.
                Appexcel.Cells(cntj, cntk) = IIf(cnti = 0 Or yyyymmdd(0, cnti).Day = 1, yyyymmdd(0, cnti).ToString("yyyy/MM/dd"), yyyymmdd(0, cnti).Day.ToString("##"))
                If YasumiFunc(yyyymmdd(0, cnti)) = 1 Then Appexcel.Cells(cntj, cntk).font.color = vbRed
                ' Days whose month equals Togetu's month get a light green fill, and the others
                ' get grey. Only the month number is compared, not the year.
                Appexcel.Cells(cntj, cntk).Interior.Color = IIf(yyyymmdd(0, cnti).Month = CDate(Togetu & "/01").Month, RGB(221, 255, 221), RGB(221, 221, 221))
            Next
            For cnti = 0 To 41 'カレンダービュー値入力
                cntl = Int(cnti / 7)
                cntk = cnti - cntl * 7 + 1
                cntj = cntl * 2 + 4
                Appexcel.Range(Appexcel.Cells(cntj + 1, 1), Appexcel.Cells(cntj + 1, 7)).VerticalAlignment = Excel.Constants.xlTop
                Appexcel.Cells(cntj + 1, cntk) = ""
                ' Each grid row's value is appended to the cell's current text followed by a line
                ' break, so the cell ends up with one line per entry.
                For cntm = 0 To frmCalendar.DGView1(cnti).RowCount - 1
                    Appexcel.Cells(cntj + 1, cntk) = Appexcel.Cells(cntj + 1, cntk).Text & frmCalendar.DGView1(cnti)(0, cntm).Value & vbNewLine
                Next
                strAns = ""
                ' strAns rebuilds the same text so each entry's 1-based start can be found and its
                ' strikeout copied. For example, with entries "AB" and "C", "C" starts at 2 + 2
                ' (vbNewLine) + 1 = 5.
                For cntm = 0 To frmCalendar.DGView1(cnti).RowCount - 1
                    intStartPoint = strAns.Length + 1
                    intStrLen = frmCalendar.DGView1(cnti)(0, cntm).Value.Length
                    Appexcel.Cells(cntj + 1, cntk).Characters(intStartPoint, intStrLen).Font.Strikethrough = _
                        frmCalendar.DGView1(cnti)(0, cntm).Style.Font.Strikeout
                    strAns = strAns & frmCalendar.DGView1(cnti)(0, cntm).Value & vbNewLine
                Next
            Next
            ' These four statements draw a medium outline around the block from row 3 to row 15.
            Appexcel.Range(Appexcel.Cells(3, 1), Appexcel.Cells(3, 7)).Borders(Excel.XlBordersIndex.xlEdgeTop).Weight = Excel.XlBorderWeight.xlMedium
            Appexcel.Range(Appexcel.Cells(3, 1), Appexcel.Cells(15, 1)).Borders(Excel.XlBordersIndex.xlEdgeLeft).Weight = Excel.XlBorderWeight.xlMedium
            Appexcel.Range(Appexcel.Cells(3, 3), Appexcel.Cells(15, 7)).Borders(Excel.XlBordersIndex.xlEdgeRight).Weight = Excel.XlBorderWeight.xlMedium
            Appexcel.Range(Appexcel.Cells(15, 1), Appexcel.Cells(15, 7)).Borders(Excel.XlBordersIndex.xlEdgeBottom).Weight = Excel.XlBorderWeight.xlMedium

            ' A thin top border on each date row (4, 6 … 14) separates the weeks.
            For cnti = 4 To 14 Step 2
                Appexcel.Range(Appexcel.Cells(cnti, 1), Appexcel.Cells(cnti, 7)).Borders(Excel.XlBordersIndex.xlEdgeTop).Weight = Excel.XlBorderWeight.xlThin
            Next
            ' Inner vertical lines are removed, so only the outline and the week separators
            ' remain.
            Appexcel.Range(Appexcel.Cells(3, 1), Appexcel.Cells(15, 7)).Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = Excel.XlLineStyle.xlLineStyleNone

            ' A column whose six entry rows are all empty is narrowed from 15 to 8.
            For cnti = 1 To 7
                If Appexcel.Cells(5, cnti).text = "" And Appexcel.Cells(7, cnti).text = "" And _
                    Appexcel.Cells(9, cnti).text = "" And Appexcel.Cells(11, cnti).text = "" And _
                    Appexcel.Cells(13, cnti).text = "" And Appexcel.Cells(15, cnti).text = "" Then
                    Appexcel.Range(Appexcel.Columns(cnti), Appexcel.Columns(cnti)).ColumnWidth = 8
                End If
            Next
            ' AutoFit sizes rows to their multi-line text first, and the loop below then raises
            ' any entry row that came out short.
            objSheet.Rows.AutoFit()
            ' Both branches set 40, so every entry row from 5 to 15 ends up at least 40 high, and
            ' empty rows are exactly 40.
            For cnti = 5 To 15 Step 2
                If Appexcel.Cells(cnti, 1).text = "" And Appexcel.Cells(cnti, 2).text = "" And _
                    Appexcel.Cells(cnti, 3).text = "" And Appexcel.Cells(cnti, 4).text = "" And _
                    Appexcel.Cells(cnti, 5).text = "" And Appexcel.Cells(cnti, 6).text = "" And _
                    Appexcel.Cells(cnti, 7).text = "" Then
                    Appexcel.Rows(cnti).RowHeight = 40
                ElseIf Appexcel.Rows(cnti).RowHeight < 40 Then
                    Appexcel.Rows(cnti).RowHeight = 40
                End If
            Next

            ' The workbook is saved through ExcelSaveSub before the local references are cleared.
            ExcelSaveSub(objBook)
            objSheet = Nothing
            objBook = Nothing
            Appexcel = Nothing
        Catch ex As Exception
            ExcelExceptionMsgSub(ex)
        End Try
    End Sub
#End Region
#End Region
End Class
