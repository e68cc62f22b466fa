' Builds a two-week note sheet in a new Excel workbook through late-bound COM automation, then
' hands the workbook to ExcelSaveSub. Rows 3 to 16 form seven two-row pairs, one for each weekday
' label from Yobi. Column 2 holds entries 0–6 of yyyymmdd(0, j) and column 3 holds entries 7–13,
' each as a date row above a note row. Note text and its strikeout come from the matching grid in
' frmNoteView.DGView1, so those grids and the date array must be filled before this runs. Any
' exception is passed to ExcelExceptionMsgSub.
Option Strict Off
Option Explicit On

Imports System.Xml.Serialization
Imports SelraLix.NX.MyUtility
Imports LorraRia

Partial Friend Class frmMDIForm
    Inherits System.Windows.Forms.Form

#Region "エクセル出力処理(ノートビュー)"
    ''' <summary>
    ''' エクセル出力処理(ノートビュー)
    ''' </summary>
    Private Sub doExcelSub2()

        Try

            Dim xlApp As Microsoft.Office.Interop.Excel.Application
            Dim xlBook As Microsoft.Office.Interop.Excel.Workbook
            Dim xlSheet1 As Microsoft.Office.Interop.Excel.Worksheet

            ' Excel is created late bound, which Option Strict Off allows, and SheetsInNewWorkbook
            ' = 1 makes the new workbook start with only the sheet used below.
            xlApp = CreateObject("Excel.Application")
            xlApp.SheetsInNewWorkbook = 1
            xlBook = xlApp.Workbooks.Add
            xlSheet1 = xlBook.Sheets(1)
            xlSheet1.Name = "ノートビュー"

            xlApp.Visible = True

            'カラム幅設定
            xlApp.Columns(1).ColumnWidth = 7
            xlApp.Columns(2).ColumnWidth = 38
            xlApp.Columns(3).ColumnWidth = 38

            'タイトル
            xlApp.Range(xlApp.Cells(1, 1), xlApp.Cells(1, 2)).MergeCells = True
            xlApp.Cells(1, 1).Font.Name = "ＭＳ Ｐ明朝"
            xlApp.Cells(1, 1).Font.Size = 9
            xlApp.Cells(1, 1).VerticalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
            xlApp.Cells(1, 1) = "【　ノートビュー　】"

            '項目フォント設定
            xlApp.Range(xlApp.Cells(3, 1), xlApp.Cells(16, 3)).Font.Name = "ＭＳ Ｐ明朝"
            xlApp.Range(xlApp.Cells(3, 1), xlApp.Cells(16, 3)).Font.Size = 9

            'セル表示色設定
            xlApp.Range(xlApp.Cells(3, 1), xlApp.Cells(16, 1)).Interior.Color = 10079385

            '曜日表示
            Dim i As Integer
            ' There are seven passes: i = 3, 5, …, 15 gives weekday index (i - 3) / 2 = 0 to 6, so
            ' i = 15 merges rows 15–16 under Yobi(6); Saturday and Sunday labels get their own
            ' font colors.
            For i = 3 To 15 Step 2
                xlApp.Range(xlApp.Cells(i, 1), xlApp.Cells(i + 1, 1)).MergeCells = True
                xlApp.Range(xlApp.Cells(i, 1), xlApp.Cells(i + 1, 1)).VerticalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                xlApp.Range(xlApp.Cells(i, 1), xlApp.Cells(i + 1, 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                xlApp.Cells(i, 1) = Yobi(Int((i - 3) / 2))
                Select Case Yobi(Int((i - 3) / 2))
                    Case "土"
                        xlApp.Cells(i, 1).font.color = 16711680
                    Case "日"
                        xlApp.Cells(i, 1).font.color = 255
                End Select
            Next

            '日付表示
            Dim j As Integer
            Dim w As Integer
            Dim k As Integer
            For j = 0 To 13
                ' Entries 0–6 go to column 2 and entries 7–13 to column 3, both on row (j mod 7) *
                ' 2 + 3; for example, j = 9 lands in row 7, column 3, beside j = 2.
                w = IIf(j <= 6, 2, 3)
                k = IIf(j <= 6, j, j - 7) * 2 + 3
                xlApp.Cells(k, w).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter '中央揃え
                ' The full year/month/day is shown for the first entry and for any 1st of a month;
                ' other days show only the day number, such as 5.
                xlApp.Cells(k, w) = IIf(j = 0 Or yyyymmdd(0, j).Day = 1, yyyymmdd(0, j).ToString("yyyy/M/d"), yyyymmdd(0, j).Day.ToString("##"))        '日付年月
                ' When YasumiFunc returns 1, the marker is appended to the text already written in
                ' the cell.
                If YasumiFunc(yyyymmdd(0, j)) = 1 Then
                    xlApp.Cells(k, w) = xlApp.Cells(k, w).text & "　（休）"
                End If
                xlApp.Cells(k, w).Interior.Color = 10079385

            Next
            For j = 0 To 13

                w = IIf(j <= 6, 2, 3)
                ' Each note row sits directly below its date row, at (j mod 7) * 2 + 4.
                k = IIf(j <= 6, j, j - 7) * 2 + 4

                xlApp.Cells(k, w).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlLeft '左寄せ
                xlApp.Cells(k, w).VerticalAlignment = Microsoft.Office.Interop.Excel.Constants.xlTop '上詰め
                ' The cell is cleared first because each note is appended to the cell's current
                ' Text, and every note is followed by vbCrLf.
                xlApp.Cells(k, w) = ""

                'メモ
                For i = 0 To frmNoteView.DGView1(j).RowCount - 1
                    xlApp.Cells(k, w) = xlApp.Cells(k, w).Text & frmNoteView.DGView1(j)(0, i).Value & vbCrLf
                Next

                'メモ(style)
                Dim strtmp As String
                Dim startBase As Integer
                Dim lenBase As Integer
                strtmp = ""
                For i = 0 To frmNoteView.DGView1(j).RowCount - 1
                    ' startBase replays the text built above to find each note's 1-based start,
                    ' counting the two characters of vbCrLf; notes "abc" then "de" give ranges
                    ' (1,3) and (6,2). The ranges only line up because both loops walk the grid
                    ' rows in the same order.
                    startBase = strtmp.Length + 1
                    lenBase = frmNoteView.DGView1(j)(0, i).Value.Length
                    xlApp.Cells(k, w).Characters(startBase, lenBase).Font.Strikethrough = frmNoteView.DGView1(j)(0, i).Style.Font.Strikeout
                    strtmp = strtmp & frmNoteView.DGView1(j)(0, i).Value & vbCrLf
                Next

            Next


            '罫線設定
            With xlApp.Range(xlApp.Cells(3, 1), xlApp.Cells(3, 3)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop) '上の罫線
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlMedium     '罫線の太さ
            End With
            With xlApp.Range(xlApp.Cells(3, 1), xlApp.Cells(16, 1)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft) '左の罫線
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlMedium
            End With
            With xlApp.Range(xlApp.Cells(3, 3), xlApp.Cells(16, 3)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight) '右の罫線
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlMedium
            End With
            With xlApp.Range(xlApp.Cells(16, 1), xlApp.Cells(16, 3)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom) '下の罫線
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlMedium
            End With
            Dim j2 As Integer
            ' Thin separators on top of rows 5, 7, …, 15 divide the seven weekday pairs inside the
            ' medium outline around rows 3–16, columns 1–3.
            For j2 = 5 To 15 Step 2
                With xlApp.Range(xlApp.Cells(j2, 1), xlApp.Cells(j2, 3)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop) '線の太さ
                    .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
                End With
            Next


            ' Thin inside verticals separate column 1 from column 2 and column 2 from column 3;
            ' the dotted style set afterwards changes only the boundary between columns 2 and 3.
            With xlApp.Range(xlApp.Cells(3, 1), xlApp.Cells(16, 3))
                .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideVertical).Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With

            With xlApp.Range(xlApp.Cells(3, 1), xlApp.Cells(16, 2)) '内向き罫線1
                .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideVertical).Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With

            With xlApp.Range(xlApp.Cells(3, 2), xlApp.Cells(16, 3)) '内向き罫線2
                ' The line between the two day columns is dotted.
                .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideVertical).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDot
            End With

            ' After AutoFit sizes rows to the note text, every note row (4, 6, …, 16) is kept at a
            ' height of at least 60, so a day with no notes still gets writing space.
            xlSheet1.Rows.AutoFit()

            Dim j3 As Integer
            For j3 = 4 To 16 Step 2
                If xlApp.Cells(j3, 3).text = "" And xlApp.Cells(j3, 2).text = "" Then
                    xlApp.Rows(j3).rowheight = 60
                ElseIf xlApp.Rows(j3).rowheight < 60 Then
                    xlApp.Rows(j3).rowheight = 60

                End If
            Next j3



            ' Saving is delegated to ExcelSaveSub, and the local references are cleared
            ' afterwards.
            ExcelSaveSub(xlBook)

            xlSheet1 = Nothing
            xlBook = Nothing
            xlApp = Nothing

        Catch ex As Exception
            ExcelExceptionMsgSub(ex)
        End Try
    End Sub
#End Region

End Class
