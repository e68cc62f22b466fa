' Copies the two-column grid on frmListView into a new single-sheet Excel workbook, one worksheet
' row per date. doExcelSub4 writes a title and header, then walks the grid: each row with a date
' starts a new Excel row, and schedule texts from that row and the undated rows after it go into
' one multi-line cell. Strikethrough from the grid fonts is applied to each finished cell, then
' borders are drawn. The workbook is then handed to ExcelSaveSub, and any exception goes to
' ExcelExceptionMsgSub.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop  'Excel操作で必要

Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports LorraRia
Imports LorraRia.clsFunc
Imports RichTextBoxCls2

Partial Friend Class frmMDIForm
    Inherits System.Windows.Forms.Form
#Region "Excel関連処理"
    Private Sub doExcelSub4()
        Try
            'Excel操作用のインスタンスを取得する
            Dim xlsApp As Excel.Application = CreateObject("Excel.Application")
            ' Set before Workbooks.Add so the new workbook is created with exactly one sheet,
            ' which Sheets(1) then picks up.
            xlsApp.SheetsInNewWorkbook = 1
            Dim xlsBooks As Excel.Workbook = xlsApp.Workbooks.Add
            Dim xlsSheets As Excel.Worksheet = xlsBooks.Sheets(1)
            xlsSheets.Name = "リストビュー" 'シート名
            xlsApp.Visible = True 'Excelの表示

            ' xlsApp.Columns and xlsApp.Cells refer to the active sheet, which is the sheet just
            ' created.
            xlsApp.Columns(1).ColumnWidth = 13
            xlsApp.Columns(2).ColumnWidth = 70

            xlsApp.Range(xlsApp.Cells(1, 1), xlsApp.Cells(1, 2)).MergeCells = True
            xlsApp.Cells(1, 1).Font.Name = "ＭＳ Ｐ明朝"
            xlsApp.Cells(1, 1).Font.Size = 9
            xlsApp.Cells(1, 1).VerticalAlignment = Excel.Constants.xlCenter
            xlsApp.Cells(1, 1) = "【　リストビュー　】"

            xlsApp.Range(xlsApp.Cells(3, 1), xlsApp.Cells(3, 2)).Interior.Color = 10079385
            xlsApp.Range(xlsApp.Cells(3, 1), xlsApp.Cells(3, 2)).HorizontalAlignment = Excel.Constants.xlCenter
            xlsApp.Range(xlsApp.Cells(3, 1), xlsApp.Cells(3, 2)).Font.Name = "ＭＳ Ｐ明朝"
            xlsApp.Range(xlsApp.Cells(3, 1), xlsApp.Cells(3, 2)).Font.Size = 9
            xlsApp.Cells(3, 1) = "日付"
            xlsApp.Cells(3, 2) = "スケジュール"

            ' Body formatting is preset for rows 4 to 999, so output rows beyond 999 get no preset
            ' font or alignment.
            xlsApp.Range(xlsApp.Cells(4, 1), xlsApp.Cells(999, 1)).HorizontalAlignment = Excel.Constants.xlCenter
            xlsApp.Range(xlsApp.Cells(4, 2), xlsApp.Cells(999, 2)).HorizontalAlignment = Excel.Constants.xlLeft
            xlsApp.Range(xlsApp.Cells(4, 1), xlsApp.Cells(999, 2)).VerticalAlignment = Excel.Constants.xlTop
            xlsApp.Range(xlsApp.Cells(4, 1), xlsApp.Cells(999, 2)).Font.Name = "ＭＳ Ｐ明朝"
            xlsApp.Range(xlsApp.Cells(4, 1), xlsApp.Cells(999, 2)).Font.Size = 9

            ' intR is the current worksheet row, starting at the header row 3. intDateP and intT
            ' are the first and last grid rows of the date group still being built.
            Dim intR As Integer = 3
            Dim intDateP As Integer = 0
            Dim intT As Integer = 0
            For cnt As Integer = 0 To My.Forms.frmListView.DataGridView1.RowCount - 1
                ' A non-empty date cell closes the previous group and opens a new one.
                If (My.Forms.frmListView.DataGridView1.Item(0, cnt).Value <> "") Then
                    ' Runs before intR advances, so the strikethrough is applied to the previous
                    ' date's cell after its text is complete; writing to the cell again would
                    ' reset its character formatting.
                    If (cnt > 0) Then
                        Dim strMemo As String = ""
                        For j As Integer = intDateP To intT
                            If (My.Forms.frmListView.DataGridView1.Item(1, j).Value <> "") Then
                                ' Character positions are 1-based and each text is followed by a
                                ' 2-character vbCrLf. For texts "AB" then "CDE", the ranges are
                                ' (1,2) and (5,3).
                                Dim fstart As Integer = strMemo.Length + 1
                                Dim flength As Integer = My.Forms.frmListView.DataGridView1.Item(1, j).Value.Length
                                xlsApp.Cells(intR, 2).Characters(fstart, flength).Font.Strikethrough = My.Forms.frmListView.DataGridView1.Item(1, j).Style.Font.Strikeout
                                strMemo = strMemo & My.Forms.frmListView.DataGridView1.Item(1, j).Value & vbCrLf
                            End If
                        Next
                    End If
                    '日付
                    intR += 1
                    xlsApp.Cells(intR, 1) = My.Forms.frmListView.DataGridView1.Item(0, cnt).Value
                    ' Uses > 0, so a 日 or 土 at the very first position of the text does not change
                    ' the color.
                    If My.Forms.frmListView.DataGridView1.Item(0, cnt).Value.ToString.IndexOf("日") > 0 Then
                        xlsApp.Cells(intR, 1).Font.Color = 255
                    ElseIf My.Forms.frmListView.DataGridView1.Item(0, cnt).Value.ToString.IndexOf("土") > 0 Then
                        xlsApp.Cells(intR, 1).Font.Color = 16711680
                    End If
                    intDateP = cnt
                    intT = cnt
                    ' Clears column B so the appends below start from an empty cell.
                    xlsApp.Cells(intR, 2) = ""
                End If
                If (My.Forms.frmListView.DataGridView1.Item(1, cnt).Value <> "") Then
                    ' Builds the cell by reading back its current Text. Texts are added in the
                    ' same order as the strikethrough pass, so the offsets line up.
                    xlsApp.Cells(intR, 2) = xlsApp.Cells(intR, 2).Text & My.Forms.frmListView.DataGridView1.Item(1, cnt).Value & vbCrLf
                End If
                intT = cnt
            Next
            ' The last group is never closed inside the loop, so it is formatted here, but only if
            ' at least one date row was written.
            If (intR > 3) Then
                Dim strMemo As String = ""
                For j As Integer = intDateP To intT
                    If (My.Forms.frmListView.DataGridView1.Item(1, j).Value <> "") Then
                        Dim fstart As Integer = strMemo.Length + 1
                        Dim flength As Integer = My.Forms.frmListView.DataGridView1.Item(1, j).Value.Length
                        xlsApp.Cells(intR, 2).Characters(fstart, flength).Font.Strikethrough = My.Forms.frmListView.DataGridView1.Item(1, j).Style.Font.Strikeout
                        strMemo = strMemo & My.Forms.frmListView.DataGridView1.Item(1, j).Value & vbCrLf
                    End If
                Next
            End If
            ' Medium outer border around the header and data block, plus dotted thin lines between
            ' the two columns.
            xlsApp.Range(xlsApp.Cells(3, 1), xlsApp.Cells(intR, 2)).Borders(Excel.XlBordersIndex.xlEdgeTop).Weight = Excel.XlBorderWeight.xlMedium
            xlsApp.Range(xlsApp.Cells(3, 1), xlsApp.Cells(intR, 1)).Borders(Excel.XlBordersIndex.xlEdgeLeft).Weight = Excel.XlBorderWeight.xlMedium
            xlsApp.Range(xlsApp.Cells(3, 2), xlsApp.Cells(intR, 2)).Borders(Excel.XlBordersIndex.xlEdgeRight).Weight = Excel.XlBorderWeight.xlMedium
            xlsApp.Range(xlsApp.Cells(intR, 1), xlsApp.Cells(intR, 2)).Borders(Excel.XlBordersIndex.xlEdgeBottom).Weight = Excel.XlBorderWeight.xlMedium
            xlsApp.Range(xlsApp.Cells(3, 1), xlsApp.Cells(intR, 2)).Borders(Excel.XlBordersIndex.xlInsideVertical).Weight = Excel.XlBorderWeight.xlThin
            xlsApp.Range(xlsApp.Cells(3, 1), xlsApp.Cells(intR, 2)).Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = Excel.XlLineStyle.xlDot
            ' Lets rows grow to fit the multi-line schedule cells.
            xlsSheets.Rows.AutoFit()

            '-------------------------------------------
            ExcelSaveSub(xlsBooks)
            '-------------------------------------------
            xlsSheets = Nothing
            ' Only drops the references; the Excel window stays open because it was made visible.
            xlsBooks = Nothing
            xlsApp = Nothing

        Catch expErr As Exception
            ExcelExceptionMsgSub(expErr)
        End Try
    End Sub
#End Region

End Class
