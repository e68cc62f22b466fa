' Prints or previews the schedule for the period shown in the current calendar view. On load, the
' first and last day come from CurrentView, the font, border and margins come from the registry,
' and the printer list is filled with the default printer marked. Print and preview each rebuild
' RichTextBox1 from every day's entries through EditForPrintSub and reapply the page settings in
' PrinterSettingsSub. PrintDocument1 then copies that text into a RichTextBoxCls2 at BeginPrint
' and prints it page by page, carrying printPosition from one PrintPage to the next. Under Mono,
' rich text is moved with MonoSelectedRtf instead of SelectedRtf, and the settings are written
' back when the form closes.
Imports System.Users
Public Class frmPrint
    ''' <summary>
    ''' Becomes True only in Shown, so ComboBox1 selection changes raised while the form loads, such
    ''' as printerSelectSub setting SelectedIndex, do not touch the document's printer name.
    ''' </summary>
    Dim LoadSw As Boolean = False
    ''' <summary>
    ''' First and last day of the printed range, set in Load from CurrentView; pLastDate is used
    ''' only for Label1, while the days printed are pFirstDate plus firstPos through lastPos.
    ''' </summary>
    Dim pFirstDate As Date
    Dim pLastDate As Date
    Dim firstPos As Integer
    Dim lastPos As Integer
    ''' <summary>
    ''' Page number handed to RichTextBoxCls2; reset in EditForPrintSub and BeginPrint, and raised
    ''' by one on each PrintPage.
    ''' </summary>
    Dim pageCtr As Integer
    ''' <summary>
    ''' Paper size, source and orientation kept across page setups; PrinterSettingsSub copies them
    ''' into a fresh DefaultPageSettings before each print or preview, but they are not written to
    ''' the registry.
    ''' </summary>
    Dim PaperSizeSave As System.Drawing.Printing.PaperSize
    Dim PaperSource As System.Drawing.Printing.PaperSource
    Dim LandScape As Boolean
    ''' <summary>
    ''' Created fresh for each print job at BeginPrint from RichTextBox1 and disposed at EndPrint;
    ''' RichTextBox1 holds the text built by EditForPrintSub and is not placed on the form.
    ''' </summary>
    Dim RichTextBoxCls2 As RichTextBoxCls2
    Dim RichTextBox1 As New RichTextBox
    ''' <summary>
    ''' Character index where the next page starts; returned by RichTextBoxCls2.Print and compared
    ''' with its TextLength to decide HasMorePages.
    ''' </summary>
    Dim printPosition As Integer
    ''' <summary>
    ''' Name of the system default printer, taken at load; it marks the default entry in ComboBox1
    ''' and is the fallback when the chosen printer is no longer valid.
    ''' </summary>
    Dim defaultPrinter As String
    '
    Dim fontName1 As String
    ''' <summary>
    ''' fontName1 and fontSize1 give the font of all printed text; they are loaded from the
    ''' registry, changed by the font dialog and saved on closing.
    ''' </summary>
    Dim fontSize1 As Integer
    ''' <summary>
    ''' Ranges over 0 to 3, matching RadioButton1 to RadioButton4, and is passed to
    ''' RichTextBoxCls2.BorberType on each page.
    ''' </summary>
    Dim borderFlag As Integer
    ''' <summary>
    ''' Margins are whole numbers, loaded with a default of 100 and shown in Label2 divided by ten,
    ''' so 100 appears as 10; after a page setup in a metric region they hold the converted values
    ''' traced in doPageSetSub.
    ''' </summary>
    Dim marginTop As Integer
    Dim marginBottom As Integer
    Dim marginLeft As Integer
    Dim marginRight As Integer
    '===============================================
    '   Load時
    '===============================================
    Private Sub frmPrint_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        RegistryGetSub()
        '
        Select Case CurrentView
            ' Positions index the day cells: 0-41 for the month view (42 cells), 0-13 for
            ' biweekly, and 0-6 for weekly.
            Case 0 '１か月表示
                pFirstDate = yyyymmdd(0, 0)
                pLastDate = yyyymmdd(0, 41)
                firstPos = 0
                lastPos = 41
            Case 1 '隔週表示
                pFirstDate = yyyymmdd(0, 0)
                pLastDate = yyyymmdd(0, 13)
                firstPos = 0
                lastPos = 13
            Case 2 '一週間表示
                pFirstDate = yyyymmdd(0, 0)
                pLastDate = yyyymmdd(0, 6)
                firstPos = 0
                lastPos = 6
            Case 3 '時間リスト
                pFirstDate = iFirstDate
                ' The list view starts at iFirstDate and covers ListDays days; with ListDays of 7,
                ' lastPos is 6 and seven days print.
                pLastDate = iFirstDate.AddDays(ListDays - 1)
                firstPos = 0
                lastPos = ListDays - 1
            Case 4 '日表示
                pFirstDate = dFirstDate
                ' The day view prints two days, dFirstDate and the day after, since lastPos is 1.
                pLastDate = dFirstDate.AddDays(1)
                firstPos = 0
                lastPos = 1
        End Select
        ' Label1 shows the range with the first character of each end's full weekday name in
        ' full-width parentheses; Weekday and WeekdayName both count from Sunday, so the index
        ' matches the name.
        Label1.Text = pFirstDate.ToString("yyyy/M/d") & _
            "（" & Strings.Left(WeekdayName(Weekday(pFirstDate, vbSunday), , FirstDayOfWeek.Sunday), 1) & _
            "）～ " & _
            pLastDate.ToString("yyyy/M/d") & _
           "（" & Strings.Left(WeekdayName(Weekday(pLastDate, vbSunday), , FirstDayOfWeek.Sunday), 1) & "）"
        '
        TextBox1.Text = fontName1
        TextBox2.Text = fontSize1
        '
        Dim DefPrint As New System.Drawing.Printing.PrintDocument
        defaultPrinter = DefPrint.PrinterSettings.PrinterName
        DefPrint.Dispose()
        '
        PaperSizeSave = PrintDocument1.DefaultPageSettings.PaperSize
        LandScape = PrintDocument1.DefaultPageSettings.Landscape
        PaperSource = PrintDocument1.DefaultPageSettings.PaperSource
        '
        Label2.Text = "余白(" & marginLeft / 10 & "," & marginRight / 10 & "," & _
            marginTop / 10 & "," & marginBottom / 10 & ")" & _
            "　用紙(" & PrintDocument1.DefaultPageSettings.PaperSize.PaperName & ")" & _
            "　向き(" & IIf(PrintDocument1.DefaultPageSettings.Landscape, "横方向", "縦方向") & ")"
        '
        Select Case borderFlag
            Case 0
                RadioButton1.Checked = True
            Case 1
                RadioButton2.Checked = True
            Case 2
                RadioButton3.Checked = True
            Case 3
                RadioButton4.Checked = True
        End Select
        '
        printerSelectSub()
        toolTipSub()
    End Sub
    Private Sub frmPrint_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Dim gg As New LorraRia.Gradation
        ' The form background is redrawn as a gradient using BaseMiddleColor and the system
        ' control colour on every Paint.
        Call gg.ControlGradation(Me, e.Graphics, BaseMiddleColor, SystemColors.Control, SystemColors.Control, 1)
    End Sub
    '===============================================
    '   Form表示後
    '===============================================
    Private Sub frmPrint_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' tsPrint is disabled when printerSelectSub found no installed printer matching the
        ' default, and the user was already told during Load, so the form closes itself.
        If tsPrint.Enabled = False Then
            Me.Close()
        Else
            LoadSw = True
            ToolStrip1.Focus()
        End If
    End Sub
    '===============================================
    '   Formクロース
    '===============================================
    Private Sub frmPrint_FormClosing(ByVal sender As Object, _
       ByVal e As System.Windows.Forms.FormClosingEventArgs) _
       Handles Me.FormClosing
        '
        RegistrySetSub()
        ' Reading the settings straight back after saving leaves the fields holding exactly what
        ' the registry now stores.
        RegistryGetSub()
        '
    End Sub
    '===============================================
    '   フォント選択
    '===============================================
    Private Sub fontBtn1_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles fontBtn1.Click
        Using fontdlg As New FontDialog
            fontdlg.FontMustExist = True
            fontdlg.ShowColor = False
            fontdlg.AllowVerticalFonts = False
            fontdlg.ShowEffects = False
            fontdlg.ShowHelp = False
            ' The dialog starts from the font in the two text boxes, so TextBox2 must hold an
            ' integer string for CInt.
            fontdlg.Font = New Font(TextBox1.Text, CInt(TextBox2.Text), FontStyle.Regular)
            If fontdlg.ShowDialog() = DialogResult.OK Then
                TextBox1.Text = fontdlg.Font.Name
                ' Math.Round rounds halves to even, so 10.5 becomes 10 and 11.5 becomes 12 before
                ' the size is stored as an integer.
                TextBox2.Text = Math.Round(fontdlg.Font.Size, 0)
                fontName1 = TextBox1.Text
                fontSize1 = Int(TextBox2.Text)
            End If
        End Using
    End Sub
    '=================================================
    '   上下左右選択
    '=================================================
    Private Sub RadioButton1_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
               RadioButton1.Click, RadioButton2.Click, RadioButton3.Click, RadioButton4.Click
        ' Each check runs in turn, so if several buttons were checked the last one would win; the
        ' clicked button sets the value.
        If RadioButton1.Checked Then borderFlag = 0
        If RadioButton2.Checked Then borderFlag = 1
        If RadioButton3.Checked Then borderFlag = 2
        If RadioButton4.Checked Then borderFlag = 3
    End Sub
    '=================================================
    '   プリンタ選択
    '=================================================
    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If LoadSw = False Then Exit Sub
        '
        PrintDocument1.PrinterSettings.PrinterName = Replace(ComboBox1.Text, "●", "")
    End Sub
    '===============================================
    '   Toolクリック
    '===============================================
    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Dim str$
        '
        str = e.ClickedItem.Name
        Select Case str
            Case "tsExit"
                Me.Close()
            Case "tsPrint"
                ' Each button stays checked while its modal action runs and is cleared when the
                ' action returns.
                tsPrint.Checked = True
                doPrintSub()
                tsPrint.Checked = False
            Case "tsPreview"
                tsPreview.Checked = True
                doPreviewSub()
                tsPreview.Checked = False
            Case "tsPageSet"
                tsPageSet.Checked = True
                doPageSetSub()
                tsPageSet.Checked = False
        End Select
    End Sub
    '===============================================
    '   サブ  プリンタセレクト作成
    '===============================================
    Private Sub printerSelectSub()
        Dim i As Integer
        Dim iDefault As Integer
        '
        ComboBox1.Items.Clear()
        ' 99 marks that no default was found; items are added in installed-printer order, so the
        ' loop index is also the ComboBox index to select.
        iDefault = 99
        For i = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
            If System.Drawing.Printing.PrinterSettings.InstalledPrinters(i) = defaultPrinter Then
                ComboBox1.Items.Add("●" & System.Drawing.Printing.PrinterSettings.InstalledPrinters(i))
                iDefault = i
            Else
                ComboBox1.Items.Add(System.Drawing.Printing.PrinterSettings.InstalledPrinters(i))
            End If
        Next
        If iDefault <> 99 Then
            ComboBox1.SelectedIndex = iDefault
            tsPrint.Enabled = True
            tsPreview.Enabled = True
        Else
            ' When no installed printer matches the default name, the user is told and both print
            ' and preview are disabled.
            MsgBox("利用できるプリンタがありません", MsgBoxStyle.MsgBoxSetForeground + _
                MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "徒然MyPlan.NX")
            tsPrint.Enabled = False
            tsPreview.Enabled = False
        End If
    End Sub
    '===============================================
    '   サブ　　印刷処理
    '===============================================
    Private Sub doPrintSub()
        ' EditForPrintSub rebuilds RichTextBox1 on every print, so each print reflects the current
        ' schedule files and font; empty text means no day in the range had an entry.
        EditForPrintSub()
        If RichTextBox1.Text.Length = 0 Then
            MsgBox("印刷対象のデータは存在しません", MsgBoxStyle.MsgBoxSetForeground + _
                   MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "徒然MyPlan.NX")
            Exit Sub
        End If
        '
        '印刷
        Using PrintDialog1 = New PrintDialog
            Try
                '印刷設定
                Call PrinterSettingsSub()
                '
                PrintDialog1.Document = PrintDocument1
                PrintDialog1.UseEXDialog = True
                PrintDialog1.AllowPrintToFile = True
                ' Selection and page ranges are turned off because PrintPage prints from the start
                ' of the text to its end.
                PrintDialog1.AllowSelection = False
                PrintDialog1.AllowSomePages = False
                PrintDialog1.ShowHelp = True
                If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    PrintDocument1.Print()
                End If
            Catch ex As Exception
                MsgBox("印刷中に異常が発生しました。" & vbCrLf & ex.Message & ex.ToString, _
                       MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Exclamation, "徒然MyPlan.NX")
            End Try
        End Using
    End Sub
    '===============================================
    '   サブ　　プレビュー処理
    '===============================================
    Private Sub doPreviewSub()
        ' Preview builds the text the same way as printing, and its document also passes through
        ' BeginPrint and PrintPage, so RichTextBoxCls2 is rebuilt for it.
        EditForPrintSub()
        If RichTextBox1.Text.Length = 0 Then
            MsgBox("印刷対象のデータは存在しません", MsgBoxStyle.MsgBoxSetForeground + _
                   MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "徒然MyPlan.NX")
            Exit Sub
        End If
        '
        '印刷
        Using pvDialog = New PrintPreviewDialog
            Try
                '印刷設定
                Call PrinterSettingsSub()
                '
                pvDialog.Document = PrintDocument1
                pvDialog.StartPosition = FormStartPosition.CenterScreen
                ' The preview takes 70% of the primary screen's width and 85% of its height, for
                ' example 1344 by 918 on a 1920 by 1080 screen.
                pvDialog.Size = New Size(Screen.PrimaryScreen.Bounds.Width * 0.7, Screen.PrimaryScreen.Bounds.Height * 0.85)
                pvDialog.ShowDialog()
            Catch ex As Exception
                MsgBox("プレビュー中に異常が発生しました。" & ex.ToString, _
                       MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical, "徒然MyPlan.NX")
            End Try
        End Using
    End Sub
    '===============================================
    '   サブ　　ページ設定
    '===============================================
    Private Sub doPageSetSub()
        Try
            PageSetupDialog1.Document = PrintDocument1
            PageSetupDialog1.AllowMargins = True
            PageSetupDialog1.AllowOrientation = True
            PageSetupDialog1.AllowPaper = True
            PageSetupDialog1.AllowPrinter = True
            PageSetupDialog1.ShowHelp = True
            ' The dialog opens on the stored margins rather than on those already in
            ' PrintDocument1.
            PageSetupDialog1.PageSettings.Margins.Top = marginTop
            PageSetupDialog1.PageSettings.Margins.Bottom = marginBottom
            PageSetupDialog1.PageSettings.Margins.Left = marginLeft
            PageSetupDialog1.PageSettings.Margins.Right = marginRight
            ' After OK in a metric region, each margin is multiplied by 2.54, divided by ten,
            ' rounded and multiplied by ten: 100 becomes 25.4, then 25, then 250, which Label2
            ' shows as 25.
            If PageSetupDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                '
                If Globalization.RegionInfo.CurrentRegion.IsMetric Then
                    'マージン値をミリメートル単位にする
                    PageSetupDialog1.PageSettings.Margins.Top = CInt( _
                        PageSetupDialog1.PageSettings.Margins.Top * 2.54 / 10) * 10
                    PageSetupDialog1.PageSettings.Margins.Bottom = CInt( _
                        PageSetupDialog1.PageSettings.Margins.Bottom * 2.54 / 10) * 10
                    PageSetupDialog1.PageSettings.Margins.Left = CInt( _
                        PageSetupDialog1.PageSettings.Margins.Left * 2.54 / 10) * 10
                    PageSetupDialog1.PageSettings.Margins.Right = CInt( _
                        PageSetupDialog1.PageSettings.Margins.Right * 2.54 / 10) * 10
                End If
                ' The dialog's results become the form's state: PrinterSettingsSub applies them on
                ' the next print or preview, and RegistrySetSub saves the margins on closing.
                marginLeft = PageSetupDialog1.PageSettings.Margins.Left
                marginRight = PageSetupDialog1.PageSettings.Margins.Right
                marginTop = PageSetupDialog1.PageSettings.Margins.Top
                marginBottom = PageSetupDialog1.PageSettings.Margins.Bottom
                PaperSizeSave = PageSetupDialog1.PageSettings.PaperSize
                LandScape = PageSetupDialog1.PageSettings.Landscape
                PaperSource = PageSetupDialog1.PageSettings.PaperSource
                Label2.Text = "余白(" & marginLeft / 10 & "," & marginRight / 10 & "," & _
                    marginTop / 10 & "," & marginBottom / 10 & ")" & _
                    "　用紙(" & PrintDocument1.DefaultPageSettings.PaperSize.PaperName & ")" & _
                    "　向き(" & IIf(PrintDocument1.DefaultPageSettings.Landscape, "横方向", "縦方向") & ")"
            End If
        Catch ex As Exception
            MsgBox("プリンタ設定中に異常が発生しました。" & vbCrLf & ex.Message & vbCrLf & ex.ToString, _
                   MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Exclamation, "徒然MyPlan.NX")
        End Try
    End Sub
    '===============================================
    '   サブ　　印刷用RichTextBox1作成
    '===============================================
    Private Sub EditForPrintSub()
        ' Builds one block for each day that has entries: a blank line, an underlined heading with
        ' the date and short weekday, any anniversary text, then one line per entry numbered from
        ' 1, holding the title and, if present, the time in parentheses.
        Dim i%, schCount%, j%
        Dim wdayName$, str$
        Dim rTBox As RichTextBox
        '
        pageCtr = 0
        RichTextBox1.Clear()
        Me.Cursor = Cursors.WaitCursor
        ' Printed days run from pFirstDate and are read from their files: the list view keeps no
        ' yyyymmdd(0, ...) of its own, and its ListDays may pass the 42 cells.
        For i = firstPos To lastPos
            schCount = ScheduleExtendFunction(yoteiReadFunction(pFirstDate.AddDays(i)))
            ' Days whose count is zero or less are skipped entirely, heading included.
            If schCount <= 0 Then GoTo continue2
            '
            wdayName = WeekdayName(Weekday(pFirstDate.AddDays(i), _
                FirstDayOfWeek.Sunday), True, FirstDayOfWeek.Sunday)
            ' The heading starts with vbCrLf so that days are separated by an empty line;
            ' AppendTextToRTB strips the trailing break, so the anniversary text lands on the same
            ' line.
            Call AppendTextToRTB(RichTextBox1, _
                vbCrLf & "▽ " & pFirstDate.AddDays(i).ToString("yyyy/MM/dd") & " (" & wdayName & ")", _
                FontStyle.Underline)
            '記念日
            If Not kinenFileReadEnginefunction(pFirstDate.AddDays(i)) = "" Then
                ' kinenFileReadEnginefunction is called again here for the text, which is appended
                ' after four spaces and is still underlined.
                Call AppendTextToRTB(RichTextBox1, "    " & kinenFileReadEnginefunction(pFirstDate.AddDays(i)), _
                        FontStyle.Underline)
            End If
            ' A separate break ends the heading line before the numbered entries.
            Call AppendTextToRTB(RichTextBox1, vbCrLf, _
                FontStyle.Regular)
            '
            For j = 0 To schCount - 1
                rTBox = New RichTextBox
                Try
                    rTBox.Text = CStr(j + 1) + "."
                    Call AppendTextToRTB2(rTBox, _
                        sKanryoFlagTbl(j), sColorTbl(j))
                    ' Removing the line break that the RTF insertion adds at the end keeps the
                    ' number and the title on one line.
                    Call LastCrLfDeleteSub(RichTextBox1)
                    rTBox.Text = sTitleTbl(j)
                    Call AppendTextToRTB2(rTBox, _
                        sKanryoFlagTbl(j), sColorTbl(j))
                    Call LastCrLfDeleteSub(RichTextBox1)
                    '
                    str = sTimeTbl(j)
                    If Not sTimeTbl2(j) = "" Then str = str & "～" & sTimeTbl2(j)
                    If Not str = "" Then
                        rTBox.Text = "（" & str & "）"
                        ' The break after the time is not removed, so it ends the entry line.
                        Call AppendTextToRTB2(rTBox, _
                            sKanryoFlagTbl(j), sColorTbl(j))
                    Else
                        Call AppendTextToRTB(RichTextBox1, vbCrLf, _
                            FontStyle.Regular)
                    End If
                Finally
                    ' rTBox is disposed for each entry in Finally, even when a table lookup
                    ' throws.
                    If rTBox IsNot Nothing Then rTBox.Dispose()
                End Try
            Next
continue2:
        Next
        Me.Cursor = Cursors.Default
        '
    End Sub
    '===============================================
    '   サブ　　テキストボックス１付加処理
    '===============================================
    Private Sub AppendTextToRTB(ByRef RTB As RichTextBox, ByVal txt As String, _
           ByVal fontstyle As FontStyle)
        ' The text is formatted whole in a throwaway box with fontName1, fontSize1 and the given
        ' style, and its RTF is inserted at the end of RTB, leaving the earlier formatting
        ' untouched.
        Using tmpRTB As New RichTextBox
            tmpRTB.Text = txt
            tmpRTB.SelectAll()
            tmpRTB.SelectionFont = New Font(fontName1, fontSize1, fontstyle)
            RTB.SelectionStart = Len(RTB.Text)
            RTB.SelectionLength = 0
            ' Under Mono, MonoSelectedRtf inserts the text directly instead of going through RTF.
            If Type.GetType("Mono.Runtime") IsNot Nothing Then MonoSelectedRtf(RTB, tmpRTB) Else RTB.SelectedRtf = tmpRTB.Rtf
        End Using
        ' One trailing Lf is removed after every append.
        Call LastCrLfDeleteSub(RTB)
    End Sub
    '===============================================
    '   サブ　　テキストボックス2付加処理
    '===============================================
    Private Sub AppendTextToRTB2(ByRef RTB As RichTextBox, ByVal kanryoFlagData As Integer, _
          ByVal colorId As Integer)
        ' Formats the whole of RTB in the print font, strikes it out when the done flag is 1, and
        ' for colour ids above 0 sets the background to classIdColor(colorId - 1), so id 3 uses
        ' entry 2; the result is always appended to RichTextBox1, whatever box RTB is.
        RTB.SelectAll()
        RTB.SelectionFont = New Font(fontName1, fontSize1)
        If kanryoFlagData = 1 Then
            RTB.SelectionFont = New Font(RTB.SelectionFont, _
              FontStyle.Strikeout)
        End If
        If colorId > 0 Then
            RTB.SelectionBackColor = classIdColor(colorId - 1)
        End If
        '
        RichTextBox1.SelectionStart = Len(RichTextBox1.Text)
        RichTextBox1.SelectionLength = 0
        If Type.GetType("Mono.Runtime") IsNot Nothing Then MonoSelectedRtf(RichTextBox1, RTB) Else RichTextBox1.SelectedRtf = RTB.Rtf
    End Sub
    ' Mono's RichTextBox.Rtf writes each character above U+00FF as \'XXXX, which its reader takes
    ' as one byte and two letters: under Mono the text goes in as text, each paragraph in the font
    ' and colours of its first character, and ends in the line break that SelectedRtf adds.
    Private Sub MonoSelectedRtf(ByVal RTB As RichTextBox, ByVal source As RichTextBox)
        ' start indexes RTB, which receives the text without Cr, while from indexes source, which
        ' may keep Cr, so each pass adds the paragraph length with and without its Cr: for source
        ' text a b CR LF c d, the first pass sets from to 4 and start to 3 past its origin, both
        ' pointing at c.
        Dim start As Integer = RTB.SelectionStart
        Dim from As Integer = 0
        RTB.SelectedText = source.Text.Replace(vbCr, "") & vbLf
        For Each paragraph As String In source.Text.Split(vbLf)
            ' Empty paragraphs, such as the one after a final Lf, get no formatting but still
            ' advance both positions.
            If paragraph.TrimEnd(vbCr).Length > 0 Then
                ' The font and colours of the paragraph's first character are applied to the whole
                ' paragraph.
                source.Select(from, 1)
                RTB.Select(start, paragraph.TrimEnd(vbCr).Length)
                RTB.SelectionFont = source.SelectionFont
                RTB.SelectionColor = source.SelectionColor
                RTB.SelectionBackColor = source.SelectionBackColor
            End If
            from += paragraph.Length + 1
            start += paragraph.TrimEnd(vbCr).Length + 1
        Next
    End Sub
    Private Sub LastCrLfDeleteSub(ByRef RTB As RichTextBox)
        '
        '   テキスト最終行改行(CrLf)を削除する
        '
        If RTB.Text.Length > 0 Then
            ' RichTextBox text keeps line breaks as a lone Lf, so the last character is compared
            ' with vbLf; at most one break is removed, and empty text is left alone.
            RTB.SelectionStart = RTB.Text.Length - 1
            RTB.SelectionLength = 1
            If RTB.SelectedText = vbLf Then
                RTB.SelectedText = ""
            End If
        End If
    End Sub
    '===============================================
    '   サブ　　印刷プリンタ　再設定
    '===============================================
    Private Sub PrinterSettingsSub()
        ' A printer that is no longer valid is replaced by the default printer taken at load.
        If Not PrintDocument1.PrinterSettings.IsValid Then PrintDocument1.PrinterSettings.PrinterName = defaultPrinter
        ' Mono's print and preview dialogs leave their controller on the document, so that the
        ' next print or preview of this dialog would go to the last one's: start from a plain one.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then PrintDocument1.PrintController = New System.Drawing.Printing.StandardPrintController
        ' Page settings are rebuilt from the saved fields each time, so margins, paper,
        ' orientation and source match the last page setup or the values loaded at start.
        PrintDocument1.DefaultPageSettings = New System.Drawing.Printing.PageSettings()
        PrintDocument1.DefaultPageSettings.Margins.Top = marginTop
        PrintDocument1.DefaultPageSettings.Margins.Bottom = marginBottom
        PrintDocument1.DefaultPageSettings.Margins.Left = marginLeft
        PrintDocument1.DefaultPageSettings.Margins.Right = marginRight
        PrintDocument1.DefaultPageSettings.PaperSize = PaperSizeSave
        PrintDocument1.DefaultPageSettings.Landscape = LandScape
        PrintDocument1.DefaultPageSettings.PaperSource = PaperSource
    End Sub
    '============================================================
    '   PrintDocument1　開始
    '============================================================
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' Each job, printed or previewed, starts at character 0 and page 1 on a fresh copy of
        ' RichTextBox1's text.
        printPosition = 0
        pageCtr = 0
        RichTextBoxCls2 = New RichTextBoxCls2
        RichTextBoxCls2.SelectionStart = 0
        RichTextBoxCls2.SelectionLength = 0
        If Type.GetType("Mono.Runtime") IsNot Nothing Then MonoSelectedRtf(RichTextBoxCls2, RichTextBox1) Else RichTextBoxCls2.SelectedRtf = RichTextBox1.Rtf
    End Sub
    '============================================================
    '   PrintDocument1　PrintPage
    '============================================================
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        pageCtr = pageCtr + 1
        ' Each page asks RichTextBoxCls2 to draw from printPosition to the end of its text, with
        ' the footer, page number and border style set again each time.
        RichTextBoxCls2.FromCharPos = CStr(printPosition)
        RichTextBoxCls2.ToCharPos = CStr(RichTextBoxCls2.TextLength)
        RichTextBoxCls2.Header = ""
        RichTextBoxCls2.Footer = "徒然MyPlan.NX"
        RichTextBoxCls2.PageYesNo = True
        RichTextBoxCls2.PageNumber = pageCtr
        RichTextBoxCls2.BorberType = borderFlag
        RichTextBoxCls2.TodayYesNo = False
        ' Mono's PostScript printing places and sizes text in points, though its page is in hundredths of an inch.
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Not PrintDocument1.PrintController.IsPreview Then RichTextBoxCls2.TextScale = 0.72F
        '
        printPosition = RichTextBoxCls2.Print(e)
        e.HasMorePages = IIf((printPosition < RichTextBoxCls2.TextLength), True, False)
    End Sub
    '============================================================
    '   PrintDocument1　終了
    '============================================================
    Private Sub PrintDocument1_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.EndPrint
        ' Disposing here pairs with the creation in BeginPrint, once per job.
        RichTextBoxCls2.Dispose()
    End Sub
    '===============================================
    '   サブ　レジストリ読込
    '===============================================
    Private Sub RegistryGetSub()
        ' Settings live under application SelraLix.NX, section print; the defaults are the given
        ' font, size 10, border 0 and margins of 100, and each stored string is converted to
        ' Integer when it is assigned.
        fontName1 = GetSetting("SelraLix.NX", "print", "fontName1", "ＭＳ Ｐゴシック")
        fontSize1 = GetSetting("SelraLix.NX", "print", "fontSize1", "10")
        borderFlag = GetSetting("SelraLix.NX", "print", "borderFlag", "0")
        marginTop = GetSetting("SelraLix.NX", "print", "marginTop", "100")
        marginBottom = GetSetting("SelraLix.NX", "print", "marginBottom", "100")
        marginLeft = GetSetting("SelraLix.NX", "print", "marginLeft", "100")
        marginRight = GetSetting("SelraLix.NX", "print", "marginRight", "100")
    End Sub
    '===============================================
    '   サブ　レジストリ書込
    '===============================================
    Private Sub RegistrySetSub()
        ' Values are saved as strings and read back by RegistryGetSub; paper, orientation and
        ' source are not saved.
        SaveSetting("SelraLix.NX", "print", "fontName1", fontName1)
        SaveSetting("SelraLix.NX", "print", "fontSize1", CStr(fontSize1))
        SaveSetting("SelraLix.NX", "print", "borderFlag", CStr(borderFlag))
        SaveSetting("SelraLix.NX", "print", "marginTop", CStr(marginTop))
        SaveSetting("SelraLix.NX", "print", "marginBottom", CStr(marginBottom))
        SaveSetting("SelraLix.NX", "print", "marginLeft", CStr(marginLeft))
        SaveSetting("SelraLix.NX", "print", "marginRight", CStr(marginRight))
    End Sub
    '===============================================
    '   サブ　  ツールチップ
    '===============================================
    Private Sub toolTipSub()
        ' Tool tips are attached once at load to each control the user can change.
        ToolTip1.SetToolTip(Label1, "この範囲のスケジュールを印刷します")
        ToolTip1.SetToolTip(TextBox1, "印刷用のフォント名を指定します")
        ToolTip1.SetToolTip(TextBox2, "印刷用のフォントサイズを指定します")
        ToolTip1.SetToolTip(RadioButton1, "周辺に枠を印刷しません")
        ToolTip1.SetToolTip(RadioButton2, "周辺に枠を印刷します")
        ToolTip1.SetToolTip(RadioButton3, "周辺に枠を印刷します（四隅を丸めます）")
        ToolTip1.SetToolTip(RadioButton4, "上下に横線を印刷します")
        ToolTip1.SetToolTip(ComboBox1, "利用するプリンタを指定します")
    End Sub
    '===============================================
End Class
