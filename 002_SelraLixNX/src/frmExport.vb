Option Explicit On

Imports System.IO
Imports System.Text
Imports LorraRia

Friend Class frmExport

        ''' <summary>
        ''' Set only after the save dialog is confirmed; EditorGoSub checks that the file exists, so
        ''' while this is still empty it does nothing.
        ''' </summary>
        Dim filePath As String                      '出力先フルパス
        ''' <summary>
        ''' Counts days, one per non-empty day file, not entry lines; reset at the start of each
        ''' export.
        ''' </summary>
        Dim outCtr1 As Integer                      '月予定データーの出力件数
        Dim outCtr2 As Integer                      '日時未定分データの出力件数
        ''' <summary>
        ''' Opened and closed by ExportEngineSub; the write helpers assume it is already open.
        ''' </summary>
        Dim sWriter As StreamWriter
        Dim LocationX As Integer                    '表示位置X
        Dim LocationY As Integer                    '表示位置Y

    '位置決定　呼び出し側より値をプロパティ経由で受け取る
    WriteOnly Property LocationXLink() As Integer
        Set(ByVal intVal As Integer)
            LocationX = intVal
        End Set
    End Property

    WriteOnly Property LocationYLink() As Integer
        Set(ByVal intVal As Integer)
            LocationY = intVal
        End Set
    End Property

    Private Sub frmExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.filePath = ""
        Me.Label1.Text = ""
        Me.Label2.Text = "下のボタンをクリックするとエクスポートが開始します"
        Me.Label3.Text = ""
        Me.tsEditor.Enabled = False
        ' Uses the values passed through LocationXLink and LocationYLink, so the caller must set
        ' them before the form is shown; if they are left unset, both are 0.
        Me.Location = New Point(Me.LocationX, Me.LocationY)
        OnePointAdviceSetSub()                                          'ワンポイントアドバイス
    End Sub

    'グラデーション処理
    Public Sub frmExport_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Repaints the background on every Paint event using the shared colour values.
        Call (New Gradation).ControlGradation(Me, e.Graphics, baseMiddleColor, baseLightColor, SystemColors.Control, 3)
    End Sub

    '■ツールストリップ項目が押された時
    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

        ' Dispatches on the item's Name, so renaming a toolbar item in the designer disconnects
        ' its branch without any error.
        Dim tsButtonName As String = CType(e.ClickedItem, System.Windows.Forms.ToolStripItem).Name

        Select Case tsButtonName

            Case "tsExport"                                             'エクスポートする
                ' Disabled during the export so the editor cannot be opened on a half-written
                ' file.
                Me.tsEditor.Enabled = False
                Me.Label1.Text = ""
                Me.Label2.Text = ""
                Me.Label3.Text = ""
                ' Lets the cleared labels repaint before the synchronous export blocks the UI
                ' thread.
                Application.DoEvents()
                ExportGoSub()
                ' Re-enabled even when the dialog was cancelled or the export failed; the
                ' existence check in EditorGoSub covers those cases.
                Me.tsEditor.Enabled = True

            Case "tsEditor"                                             'エディタで開く
                EditorGoSub()

            Case "tsClose"                                              '閉じる
                Me.Close()

        End Select

    End Sub

    'データエクスポート
    Private Sub ExportGoSub()

        Using sfDialog As New SaveFileDialog

            sfDialog.CheckFileExists = True
            sfDialog.FileName = "新しいファイル.txt"
            ' Starts browsing at the root of the drive the application runs from.
            sfDialog.InitialDirectory = System.IO.Path.GetPathRoot(Application.StartupPath)
            sfDialog.Filter = "すべてのファイル (*.*)|*.*|テキストファイル (*.txt)|*.txt"
            sfDialog.FilterIndex = 2
            sfDialog.Title = "出力先ファイルを選択して下さい"
            sfDialog.RestoreDirectory = True
            sfDialog.AddExtension = True
            sfDialog.OverwritePrompt = True
            ' The later setting wins, so a new file name is accepted; OverwritePrompt asks before
            ' an existing file is replaced.
            sfDialog.CheckFileExists = False
            sfDialog.CheckPathExists = True
            If sfDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.filePath = sfDialog.FileName
                Me.Label1.Text = Me.filePath
                Me.Label2.Text = "エクスポートを実行中です。暫くお待ち下さい"
                ' Forces the path and the progress message to draw before the export starts.
                Application.DoEvents()
                ExportEngineSub()
            End If

        End Using

    End Sub

    'エクスポート結果を関連付けられているソフトウェアで開く
    Private Sub EditorGoSub()
        Try
            If File.Exists(Me.filePath) Then
                ' Mono's Process.Start does not hand a document to the desktop: on Unix xdg-open opens it.
                If Environment.OSVersion.Platform = PlatformID.Unix Then System.Diagnostics.Process.Start("xdg-open", """" & Me.filePath & """") : Exit Try
                System.Diagnostics.Process.Start(Me.filePath)
            End If
        Catch ex As Exception
            ' A launch failure on either platform ends up here.
            MsgBox("エディタを起動できませんでした", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "徒然MyPlan.NX")
        End Try

    End Sub

    'データエクスポート本体
    Private Sub ExportEngineSub()

        Try
            Me.outCtr1 = 0
            Me.outCtr2 = 0
            ' False truncates any existing file, so each run starts the output from scratch.
            Me.sWriter = New StreamWriter(Me.filePath, False, Encoding.GetEncoding("Shift_Jis"))                                                             'データ書き出し用ファイルオープン

            'フォルダーごとの繰り返し
            Dim dirPath As String                                   'フォルダーパス変数
            Dim dirNames() As String = Directory.GetDirectories(MyPlanPath)
            Array.Sort(dirNames)                                    'Mono (Linux) lists folders unsorted, Windows by name
            For Each dirPath In dirNames
                Dim dirName As String
                dirName = System.IO.Path.GetFileName(dirPath)       'フォルダー名を変数に代入　dirName = フォルダー名
                ' Only six-digit numeric folder names are scanned; other folders are ignored.
                If IsNumeric(dirName) And Len(dirName) = 6 Then
                    'フォルダー内のファイルごとの操作
                    Dim fPath As String                             'ファイルパス変数
                    Dim flNames() As String = Directory.GetFiles(dirPath)
                    ' Sorted so days are written in file-name order; for digit names of equal
                    ' length that is numeric order.
                    Array.Sort(flNames)
                    For Each fPath In flNames
                        Dim flName As String
                        Dim flExtension As String
                        flName = System.IO.Path.GetFileNameWithoutExtension(fPath)      'ファイル名をフルパスから抽出
                        flExtension = System.IO.Path.GetExtension(fPath)                'ファイル拡張子を抽出
                        ' Only eight-digit numeric .dat names are passed on, because bodySub
                        ' slices the name by position into year, month and day.
                        If IsNumeric(flName) AndAlso Len(flName) = 8 AndAlso flExtension = ".dat" Then
                            bodySub(flName)
                        End If
                    Next fPath
                End If
            Next dirPath
            ' Undated items always follow all dated days.
            TodoDataWriteSub()                                                              '日時未定データーの書き出し
            If outCtr1 > 0 Then Label2.Text = CStr(outCtr1) & " 日分のスケジュールデータを出力しました"
            If outCtr2 > 0 Then Label3.Text = CStr(outCtr2) & " 件の日時未定分データを出力しました"
            If outCtr1 = 0 And outCtr2 = 0 Then Label2.Text = "該当するデータは存在しませんでした"

        Catch ex As Exception                                                           'エラー処理
            ' Any failure, including an invalid date built from a file name, stops the whole
            ' export; lines already written stay in the file once Finally closes the writer.
            MsgBox("異常が発生して処理を続行できません。エクスポート先などを確認して下さい。" & vbNewLine & vbNewLine & ex.ToString, _
                    MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Critical)
        Finally
            If sWriter IsNot Nothing Then sWriter.Close()
        End Try

    End Sub


    '本文書き出しサブルーチン
    Private Sub bodySub(ByVal flName As String)

        Dim strBuff As String
        Dim strAddress As String
        Dim strArray() As String
        Dim i As Integer
        Dim strArray2() As String
        Dim strPara As String
        ' For flName "20100404" this gives "2010/04/04", which CDate parses and which is also
        ' printed in the header.
        strAddress = Microsoft.VisualBasic.Left(flName, 4) & "/" & Mid(flName, 5, 2) & "/" & Mid(flName, 7, 2)
        strBuff = yoteiReadFunction(CDate(strAddress))
        ' A day whose read result is empty produces no header and is not counted.
        If strBuff <> "" Then
            strArray = Split(strBuff, vbNewLine)
            Call headerSub(strAddress)                                  '見出し部分の出力
            outCtr1 += 1                                                '月の予定データ数のカウント
            For i = 0 To strArray.GetUpperBound(0)                      '配列から必要部分を抜き出し、テキストファイルに出力
                strArray2 = Split(strArray(i), vbTab)
                ' Pads the split to three fields so that indices 1 and 2 exist; the padded
                ' elements are Nothing, which compares equal to "" in VB.
                ReDim Preserve strArray2(2)
                strPara = CStr(IIf(strArray2(1) = "", "", vbTab & strArray2(1)))
                ' For example, "Meeting<tab>10:00<tab>11:00" is written as
                ' "Meeting<tab>10:00～11:00", "Meeting<tab>10:00" stays as it is, and
                ' "Meeting<tab><tab>11:00" becomes "Meeting～11:00".
                strPara = CStr(strPara & IIf(strArray2(2) = "", "", "～" & strArray2(2)))
                sWriter.WriteLine(strArray2(0) & strPara)           'スケジュール本文書き出し
            Next i
        End If

    End Sub

    '見出し部分の書き出しサブルーチン
    ' 例）■ 2010/04/04  (日曜日)
    Private Sub headerSub(ByRef para As String)
        Dim strWeek As String
        ' Weekday and WeekdayName both use Sunday as the first day, so they agree, and the result
        ' is the abbreviated day name of the current culture.
        strWeek = WeekdayName(Weekday(CDate(para)), True, FirstDayOfWeek.Sunday)
        sWriter.WriteLine("■ " & para & "  (" & strWeek & ")")
    End Sub

    Private Sub TodoDataWriteSub()
        ' If there is no undated-data file, nothing is written, not even the section heading.
        If File.Exists(todoDataFile) Then
            sWriter.WriteLine("")
            sWriter.WriteLine("■ 日時未定分")
            doCryptSub2(todoDataFile)
            ' Skips the loop when dataArray holds no array, which leaves only the heading.
            If IsArray(CObj(dataArray)) Then
                Dim i As Integer
                For i = 0 To dataArray.GetUpperBound(0)
                    Dim splittedText() As String = Split(dataArray(i), vbTab)           'フォルダー名に基づくデータを切り分け
                    ' Pads to five fields so that indices 1 and 2 always exist; field 0 is not
                    ' written.
                    ReDim Preserve splittedText(4)
                    sWriter.WriteLine(splittedText(1) & vbTab & splittedText(2))        '予定本文、備考を書き出し
                    outCtr2 += 1
                Next i
            End If
        End If

    End Sub

    '－－－ワンポイントアドバイス－－－
    Private Sub OnePointButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles OnePointButton.MouseEnter
        ' Swaps the icon while the pointer is over the button; MouseLeave restores it.
        Me.OnePointButton.Image = My.Resources.OnePointIcon2
    End Sub

    Private Sub OnePointButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles OnePointButton.MouseLeave
        Me.OnePointButton.Image = My.Resources.OnePointIcon1
    End Sub

    '機能解説部分で表示されるアドバイス
    Private Sub OnePointAdviceSetSub()
        ToolTip2.IsBalloon = True
        ToolTip2.UseAnimation = True
        ToolTip2.UseFading = True
        ToolTip2.ToolTipIcon = ToolTipIcon.Info
        ' 30000 ms keeps the balloon visible for 30 seconds.
        ToolTip2.AutoPopDelay = 30000
        ToolTip2.ToolTipTitle = "機能説明"
        Dim strBuff As String = "①徒然MyPlan.NXのデータをテキストファイルへエクスポートする機能です。" & vbNewLine & _
                                "②エクスポートしたデータは他のソフトで利用することができます｡"
        ToolTip2.SetToolTip(OnePointButton, strBuff)
    End Sub

End Class
