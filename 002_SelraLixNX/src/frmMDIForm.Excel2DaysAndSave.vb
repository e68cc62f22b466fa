' Builds a one-sheet Excel workbook from the two-day view's grids, then saves a copy to the temp
' folder. doExcelSub5 starts Excel and formats a title and a header row. It then writes one sheet
' row per grid in frm2Days.DGView1: the grid's column-0 header as the date, and all of its
' column-0 cell values joined by line breaks as the schedule. Each entry keeps its strike-through
' from the cell's font. After drawing borders and autofitting, it hands the workbook to
' ExcelSaveSub, and any exception it raises is shown through ExcelExceptionMsgSub.
Imports Microsoft.Office.Interop

Partial Friend Class frmMDIForm
    Inherits System.Windows.Forms.Form

#Region "共通ルーチン メソッド"

    Private Sub doExcelSub5()
        Try
            ' Excel is made visible below and left open for the user; nothing here closes the
            ' workbook or quits the application.
            Dim xlApp As Microsoft.Office.Interop.Excel.Application = CreateObject("Excel.Application") '---Applicationオブジェクト作成
            xlApp.SheetsInNewWorkbook = 1 '---作成するブックのシート数
            Dim xlNewBook As Microsoft.Office.Interop.Excel.Workbook = xlApp.Workbooks.Add
            Dim xlNewSheet As Microsoft.Office.Interop.Excel.Worksheet = xlNewBook.Sheets(1)
            xlNewSheet.Name = "２デイズビュー"
            xlApp.Visible = True
            ' Columns, Cells and Range called on xlApp act on the active sheet, which is
            ' xlNewSheet because it is the only sheet of the just-added book.
            xlApp.Columns(1).ColumnWidth = 13
            xlApp.Columns(2).ColumnWidth = 70
            xlApp.Range(xlApp.Cells(1, 1), xlApp.Cells(1, 2)).MergeCells = True
            xlApp.Cells(1, 1).Font.Name = "ＭＳ Ｐ明朝"
            xlApp.Cells(1, 1).Font.Size = 9
            xlApp.Cells(1, 1).VerticalAlignment = Excel.Constants.xlCenter
            xlApp.Cells(1, 1) = "【　２デイズビュー　】"
            xlApp.Range(xlApp.Cells(3, 1), xlApp.Cells(3, 2)).Interior.Color = 10079385 '---薄い緑
            xlApp.Range(xlApp.Cells(3, 1), xlApp.Cells(3, 2)).HorizontalAlignment = Excel.Constants.xlCenter
            xlApp.Range(xlApp.Cells(3, 1), xlApp.Cells(3, 2)).Font.Name = "ＭＳ Ｐ明朝"
            xlApp.Range(xlApp.Cells(3, 1), xlApp.Cells(3, 2)).Font.Size = 9
            xlApp.Cells(3, 1) = "日付"
            xlApp.Cells(3, 2) = "スケジュール"
            ' Rows 4 to 999 are pre-formatted for data, so rows written past 999 get default
            ' alignment and font.
            xlApp.Range(xlApp.Cells(4, 1), xlApp.Cells(999, 1)).HorizontalAlignment = Excel.Constants.xlCenter
            xlApp.Range(xlApp.Cells(4, 2), xlApp.Cells(999, 2)).HorizontalAlignment = Excel.Constants.xlLeft
            xlApp.Range(xlApp.Cells(4, 1), xlApp.Cells(999, 2)).VerticalAlignment = Excel.Constants.xlTop
            xlApp.Range(xlApp.Cells(4, 1), xlApp.Cells(999, 2)).Font.Name = "ＭＳ Ｐ明朝"
            xlApp.Range(xlApp.Cells(4, 1), xlApp.Cells(999, 2)).Font.Size = 12
            ' Starts at 3 because it is incremented before each write, so the first data row is 4.
            Dim intRowCtr As Integer = 3
            ' Each element of DGView1 is one grid and becomes one sheet row; intColCtr indexes
            ' grids, not columns.
            For intColCtr As Integer = 0 To frm2Days.DGView1.GetUpperBound(0)
                intRowCtr += 1
                xlApp.Cells(intRowCtr, 1) = frm2Days.DGView1(intColCtr).Columns(0).HeaderText '---日付
                ' IndexOf > 0 only matches the character after the first position, so a header
                ' that starts with it keeps the default colour; "日" is tested first and wins over
                ' "土".
                If frm2Days.DGView1(intColCtr).Columns(0).HeaderText.ToString.IndexOf("日") > 0 Then
                    xlApp.Cells(intRowCtr, 1).Font.Color = 255
                ElseIf frm2Days.DGView1(intColCtr).Columns(0).HeaderText.ToString.IndexOf("土") > 0 Then
                    xlApp.Cells(intRowCtr, 1).Font.Color = 16711680
                End If
                xlApp.Range(xlApp.Cells(intRowCtr, 1), xlApp.Cells(intRowCtr, 2)).VerticalAlignment = Excel.Constants.xlTop
                xlApp.Cells(intRowCtr, 2) = "" '---スケジュール
                For intRowCtr2 As Integer = 0 To frm2Days.DGView1(intColCtr).RowCount - 1
                    ' Rebuilds the cell by reading back .Text and appending, so entries "A" and
                    ' "BC" give "A" & vbCrLf & "BC" & vbCrLf.
                    xlApp.Cells(intRowCtr, 2) = xlApp.Cells(intRowCtr, 2).Text & frm2Days.DGView1(intColCtr).Item(0, intRowCtr2).Value & vbCrLf
                Next intRowCtr2
                ' Two more line breaks are appended after the last entry.
                xlApp.Cells(intRowCtr, 2) = xlApp.Cells(intRowCtr, 2).Text & vbCrLf
                xlApp.Cells(intRowCtr, 2) = xlApp.Cells(intRowCtr, 2).Text & vbCrLf
                Dim strResult As String = ""
                ' Strike-through is set in a second pass, after the text is final, because each
                ' assignment above replaces the cell's whole content.
                For intRowCtr2 As Integer = 0 To frm2Days.DGView1(intColCtr).RowCount - 1
                    ' Characters is 1-based and each entry takes its length plus two for vbCrLf,
                    ' so "A" then "BC" give spans (1,1) and (4,2).
                    Dim intStart As Integer = strResult.Length + 1
                    Dim intEnd As Integer = CType(frm2Days.DGView1(intColCtr).Item(0, intRowCtr2).Value.Length, Integer)
                    xlApp.Cells(intRowCtr, 2).Characters(intStart, intEnd).Font.Strikethrough = frm2Days.DGView1(intColCtr).Item(0, intRowCtr2).Style.Font.Strikeout
                    strResult = strResult & frm2Days.DGView1(intColCtr).Item(0, intRowCtr2).Value & vbCrLf
                Next intRowCtr2
            Next intColCtr
            ' Borders cover only rows 3 to 5, the header plus two data rows, however many grids
            ' were written.
            xlApp.Range(xlApp.Cells(3, 1), xlApp.Cells(3, 2)).Borders(Excel.XlBordersIndex.xlEdgeTop).Weight = Excel.XlBorderWeight.xlMedium
            xlApp.Range(xlApp.Cells(3, 1), xlApp.Cells(5, 1)).Borders(Excel.XlBordersIndex.xlEdgeLeft).Weight = Excel.XlBorderWeight.xlMedium
            xlApp.Range(xlApp.Cells(3, 2), xlApp.Cells(5, 2)).Borders(Excel.XlBordersIndex.xlEdgeRight).Weight = Excel.XlBorderWeight.xlMedium
            xlApp.Range(xlApp.Cells(5, 1), xlApp.Cells(5, 2)).Borders(Excel.XlBordersIndex.xlEdgeBottom).Weight = Excel.XlBorderWeight.xlMedium
            xlApp.Range(xlApp.Cells(4, 1), xlApp.Cells(4, 2)).Borders(Excel.XlBordersIndex.xlEdgeTop).Weight = Excel.XlBorderWeight.xlThin
            xlApp.Range(xlApp.Cells(5, 1), xlApp.Cells(5, 2)).Borders(Excel.XlBordersIndex.xlEdgeTop).Weight = Excel.XlBorderWeight.xlThin
            xlApp.Range(xlApp.Cells(3, 1), xlApp.Cells(5, 2)).Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = Excel.XlLineStyle.xlDot
            ' Runs after all text is in place, so it can override the widths 13 and 70 set above.
            xlNewSheet.Columns.AutoFit() '列幅の自動調整
            xlNewSheet.Rows.AutoFit() '行幅の自動調整
            ' ExcelSaveSub catches its own errors, so a failed save never reaches the Catch below.
            ExcelSaveSub(xlNewBook)
            '---オブジェクト解放
            xlNewSheet = Nothing
            xlNewBook = Nothing
            xlApp = Nothing
        Catch ex As System.Exception
            ExcelExceptionMsgSub(ex)
        End Try
    End Sub

    Private Sub ExcelSaveSub(ByRef xlBook As Microsoft.Office.Interop.Excel.Workbook)
        Try
            ' Any older file at this fixed temp path is deleted first, so SaveAs writes to a path
            ' with no existing file.
            Dim strFileName As String = System.IO.Path.GetTempPath() & "徒然MyPlan.NX.xls" '---一時退避パス
            If System.IO.File.Exists(strFileName) = True Then
                System.IO.File.Delete(strFileName) '---一時退避ファイル削除
            End If
            ' Only the path and access mode are given; every other SaveAs argument keeps Excel's
            ' default.
            xlBook.SaveAs(strFileName, , , , , , Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ExcelExceptionMsgSub(ByRef ex As System.Exception)
        ' The message holds a fixed summary, then ex.Message, then ex.ToString() with the full
        ' exception detail.
        Dim strMessage As String = "何らかの原因により、Excelへの出力を行えませんでした" & vbCrLf & vbCrLf
        strMessage = strMessage & ex.Message & vbCrLf & vbCrLf
        strMessage = strMessage & ex.ToString()
        MsgBox(strMessage, MsgBoxStyle.Exclamation, "徒然MyPlan.NX")
    End Sub

#End Region

End Class
