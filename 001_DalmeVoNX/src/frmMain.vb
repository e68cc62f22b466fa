' Builds a twelve-month calendar window: each month gets a header label and a 5 by 7 grid of day
' numbers, arranged three rows by four columns. Days are shaded for national holidays found by
' KokuminSyukujitsu and for anniversaries stored as 記念日 elements in an XML file, and each month's
' tooltip lists those days with their names. Load runs the setup in a fixed order, and the work is
' shared through outer variables such as xmlDoc, xmlNode, perDPIX, perDPIY and the Base colors.
' Clicking a day opens frmInput for that month and day. On closing, the XML is saved back only
' when updateSw has been set.
Option Strict On
Option Explicit On
Imports LorraRia

Public Class frmMain

    '編集用配列
    Private yyLabel(11) As Label
    Public DataGridView1(11) As DataGridView

    Private XMLPath As String
    ''' <summary>
    ''' Must be set before the form loads, because Load copies XMLPath into kinenbiXmlFile just
    ''' before opening the XML.
    ''' </summary>
    Public WriteOnly Property KinenbiXMLPath() As String
        Set(ByVal Value As String)
            XMLPath = Value
        End Set
    End Property

    ''' <summary>
    ''' Stores into MainBgColor, which Load passes to BaseColorComp to derive the palette, so it is
    ''' read only if set before Load.
    ''' </summary>
    Public WriteOnly Property BgColor() As Color
        Set(ByVal Value As Color)
            MainBgColor = Value
        End Set
    End Property

    ''' <summary>
    ''' The order matters. The palette must exist before GetudoAreaInitSub colors the labels.
    ''' perDPIY must exist before DataGridViewInitSub sizes the grids. xmlDoc must be loaded before
    ''' DataGridViewEditSub and SetToolTipSub query it.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip1.Active = True


        '自分をフォームオブジェクトへセット
        frm1 = Me

        '記念日Label
        Label2.Parent = PictureBox1
        '設定ボタン
        PictureBox2.Parent = PictureBox1

        ' Cleared here so that Closing saves the file only if something after loading sets it
        ' again.
        updateSw = False

        Dim bcc As New BaseColorComp(MainBgColor, "render")
        BaseColor = bcc.BaseColorPro
        BaseMiddleColor = bcc.BaseMiddleColorPro
        BaseMiddleColor2 = bcc.BaseMiddleColor2Pro
        BaseLightColor = bcc.BaseLightColorPro
        bcc = Nothing

        'DPIの割り出し
        Dim GR As Graphics = Me.CreateGraphics()
        ' Scale relative to 96 DPI. At 144 DPI perDPIY is 1.5, so a grid 82 high becomes 123 px
        ' and each 16 px row becomes 24 px.
        perDPIX = GR.DpiX / 96
        perDPIY = GR.DpiY / 96
        GR.Dispose()

        GetudoAreaInitSub()

        kinenbiXmlFile = XMLPath
        kinenbiXmlInitializeSub()

        ' The year shown is taken from today's date.
        Label10.Text = "が国民の祝日です｡（この画面の成人､体育､春分の日は" _
                & Format(Today, "yyyy") & "年度分です）"

        'ここに所定の月のデータ登録
        DataGridViewInitSub()

        'ここに月ごとの初期データ登録
        DataGridViewEditSub()

        ToolTip1.IsBalloon = True
        ToolTip1.ToolTipIcon = ToolTipIcon.Info
        ToolTip1.Active = True

        '記念日に基づくToolTipの設定
        SetToolTipSub()

    End Sub

    Public Sub Form1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
       Handles Me.Paint

        'グラデーション描画
        Dim gr As New Gradation
        gr.ControlGradation(Me, e.Graphics, BaseMiddleColor2, SystemColors.Control, SystemColors.Control, 3)
        gr = Nothing

    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles MyBase.Closing

        '記念日XMLの保存
        If updateSw = True Then 'データの変更があった

            Try

                '隠し、読み込み専用属性を削除
                If System.IO.File.Exists(kinenbiXmlFile) Then
                    ' Normal first clears the hidden and read-only flags so that Save can
                    ' overwrite the file, then Archive is set as the only attribute.
                    System.IO.File.SetAttributes(kinenbiXmlFile, IO.FileAttributes.Normal)
                    '標準属性
                    System.IO.File.SetAttributes(kinenbiXmlFile, IO.FileAttributes.Archive)
                End If
                ' XML, I/O and access errors are reported here.
                xmlDoc.Save(kinenbiXmlFile)

                ' The grids and tooltips are not rebuilt here, which is why the new data appears
                ' only after a restart.
                MsgBox("登録したデータはこのソフトを再度起動した時点で反映されます。", MsgBoxStyle.Information)

            Catch ex As Exception When TypeOf ex Is System.Xml.XmlException OrElse TypeOf ex Is System.IO.IOException OrElse TypeOf ex Is System.UnauthorizedAccessException
                ' Only XML, I/O and access errors are caught, so the form still closes after a
                ' failed save.
                MsgBox("XMLファイルの更新の際エラーが発生しました。" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Critical)
            End Try

        End If

    End Sub


    Private Sub closeBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles closeBtn.Click
        Me.Close()

    End Sub


    ''' <summary>
    ''' Attached to every grid with AddHandler in DataGridViewInitSub. The month comes from the last
    ''' two characters of the grid name: "DataGridView1_03" gives n = 3 and Tuki = 4. Cells past the
    ''' month's end hold "", so clicking them opens nothing.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        Dim n As Short = CShort(Microsoft.VisualBasic.Right(CType(sender, DataGridView).Name, 2))
        Dim dd As String = CStr(CType(sender, DataGridView).CurrentCell.Value)

        If dd <> "" Then

            Dim ff As New frmInput
            ff.Tuki = n + 1
            ff.Hi = CInt(dd)
            ff.ShowDialog()
            ff.Dispose()

        End If

        ' Clears the highlighted cell so that no day stays selected after the dialog closes.
        CType(sender, DataGridView).ClearSelection()

    End Sub

    Private Sub ToolTip1_Popup(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup

        ' Only the grids are given tooltip text, and their names end in a two-digit month index,
        ' so this conversion assumes a grid triggered the popup.
        Dim TukiNo As Integer = CInt(Microsoft.VisualBasic.Right(e.AssociatedControl.Name, 2))

        ToolTip1.ToolTipTitle = (TukiNo + 1).ToString & "月"

    End Sub


    Private Sub Check1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check1.CheckStateChanged
        If Check1.CheckState = CheckState.Checked Then
            ' Checking the box turns all month tooltips off, and unchecking turns them back on.
            ToolTip1.Active = False
        Else
            ToolTip1.Active = True
        End If
    End Sub

    ''' <summary>
    ''' Creates a file holding only an empty root when none exists, then loads it. XmlResolver is
    ''' set to Nothing so no external resources are fetched while parsing.
    ''' </summary>
    Private Sub kinenbiXmlInitializeSub()

        xmlDoc = New System.Xml.XmlDocument
        xmlDoc.XmlResolver = Nothing

        If Not System.IO.File.Exists(kinenbiXmlFile) Then

            Dim kinenbiXmlData As String _
                = "<?xml version='1.0' encoding='shift_jis'?>" & _
                "<記念日Root></記念日Root>"

            Try

                xmlDoc.LoadXml(kinenbiXmlData)
                xmlDoc.Save(kinenbiXmlFile)

            Catch ex As Exception When TypeOf ex Is System.Xml.XmlException OrElse TypeOf ex Is System.IO.IOException OrElse TypeOf ex Is System.UnauthorizedAccessException
                MsgBox("記念日XMlの初期化の際にエラーが発生しました。" & vbCrLf & ex.ToString, _
                    MsgBoxStyle.Critical)

                ' When creating the file fails, the load step is skipped, and xmlDoc stays as
                ' LoadXml left it.
                Exit Sub
            End Try

        End If

        Try

            xmlDoc.Load(kinenbiXmlFile)
            xmlRoot = xmlDoc.DocumentElement

        Catch ex As Exception
            MsgBox("記念日XMLファィルが壊れているようです。" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Creates the twelve month labels. Their size and position are set later in
    ''' DataGridViewInitSub, and their text in DataGridViewEditSub.
    ''' </summary>
    Private Sub GetudoAreaInitSub()

        Dim ff As FontFamily
        For i As Integer = 0 To 11
            yyLabel(i) = New Label
            Me.Controls.Add(yyLabel(i))
            yyLabel(i).BackColor = BaseMiddleColor
            yyLabel(i).BorderStyle = BorderStyle.FixedSingle
            yyLabel(i).TextAlign = ContentAlignment.MiddleCenter
            ff = New FontFamily("Times New Roman")
            yyLabel(i).Font = New Font(ff, 10, FontStyle.Bold Or FontStyle.Italic)
            ' Mono draws no label text lower than a line: the 16 px month labels get 2 px of it back.
            If Type.GetType("Mono.Runtime") IsNot Nothing Then yyLabel(i).Padding = New Padding(0, -2, 0, -2)
            yyLabel(i).Visible = True
        Next i

    End Sub

    ''' <summary>
    ''' Creates the twelve grids, then places each label above its grid.
    ''' </summary>
    Private Sub DataGridViewInitSub()

        For i As Integer = 0 To 11

            DataGridView1(i) = New DataGridView
            ' The two-digit suffix, from "00" to "11", is what CellClick and the tooltip Popup
            ' read back to find the month.
            DataGridView1(i).Name = "DataGridView1_" & i.ToString("00")
            ' BaseLabel serves as the template: its width sets each grid's width, and its position
            ' places the first month.
            DataGridView1(i).Size = New Size(BaseLabel.Width, CInt(82 * perDPIY))
            DataGridView1(i).Cursor = Cursors.Hand

            '列幅の変更不可
            DataGridView1(i).AllowUserToResizeColumns = False
            '行の高さの変更不可
            DataGridView1(i).AllowUserToResizeRows = False
            'TooltipTextは表示しない
            DataGridView1(i).ShowCellToolTips = False
            Me.Controls.Add(DataGridView1(i))

            ' Mono drops the values set in a grid's new row (days 29 to 31), so there is none.
            DataGridView1(i).AllowUserToAddRows = False
            '行数
            DataGridView1(i).RowCount = 5
            '列数
            DataGridView1(i).ColumnCount = 7
            '自動サイズ調整の無効化
            DataGridView1(i).AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            'スクロールバーを表示しない
            DataGridView1(i).ScrollBars = ScrollBars.None
            '列ヘッダを非表示にする
            DataGridView1(i).ColumnHeadersVisible = False
            '行ヘッダを非表示にする
            DataGridView1(i).RowHeadersVisible = False

            '列幅の設定
            ' Mono shares the width out only when a column's AutoSizeMode is set, by the weights and
            ' row header of that moment: so the row header is hidden and each weight set before it.
            For k As Integer = 0 To DataGridView1(i).ColumnCount - 1
                ' All columns get equal weights, so the seven columns share the width evenly.
                DataGridView1(i).Columns(k).FillWeight = 10
                '列幅をDataGridViewのサイズに合わせて自動調整する
                DataGridView1(i).Columns(k).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            Next k

            'セルのフォントを小さくする
            DataGridView1(i).RowsDefaultCellStyle.Font = New Font("Arial", 9)

            '行の高さを指定する
            For k As Integer = 0 To DataGridView1(i).RowCount - 1
                DataGridView1(i).Rows(k).Height = CInt(16 * perDPIY)
            Next k

            '境界線の表示スタイルを指定する
            DataGridView1(i).CellBorderStyle = DataGridViewCellBorderStyle.None

            'セルの表示位置を中央にする
            For k As Integer = 0 To DataGridView1(i).ColumnCount - 1
                DataGridView1(i).Columns(k).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next k

            'ソート機能を無効にする
            For k As Integer = 0 To DataGridView1(i).ColumnCount - 1
                DataGridView1(i).Columns(k).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            'セル選択モードの指定
            DataGridView1(i).SelectionMode = DataGridViewSelectionMode.CellSelect
            DataGridView1(i).ClearSelection()

            'クリックイベントの追加
            AddHandler DataGridView1(i).CellClick, AddressOf Me.DataGridView1_CellClick

        Next

        'ここでまとめてみる
        yyLabel(0).Width = DataGridView1(0).Width
        yyLabel(0).Height = BaseLabel.Height
        yyLabel(0).Left = BaseLabel.Left
        yyLabel(0).Top = BaseLabel.Top
        DataGridView1(0).Left = yyLabel(0).Left
        DataGridView1(0).Top = yyLabel(0).Bottom + 1

        'ここで座標(位置)を逐一設定
        For i As Integer = 0 To 2
            For k As Integer = 0 To 3

                ' wk = i*4 + k puts month wk in row i and column k. For wk = 5 (i = 1, k = 1),
                ' Left is label 4's Right plus 4*perDPIX, and Top is grid 1's Bottom plus
                ' 4*perDPIY.
                Dim wk As Integer = i * 4 + k
                ' Month 0 was already placed above, so it is skipped.
                If wk > 0 Then
                    yyLabel(wk).Width = yyLabel(0).Width
                    yyLabel(wk).Height = yyLabel(0).Height

                    If k = 0 Then
                        yyLabel(wk).Left = yyLabel(0).Left
                        DataGridView1(wk).Left = yyLabel(0).Left
                    Else
                        yyLabel(wk).Left = CInt(yyLabel(wk - 1).Right + 4 * perDPIX)
                        DataGridView1(wk).Left = yyLabel(wk).Left
                    End If

                    If i = 0 Then
                        yyLabel(wk).Top = yyLabel(0).Top
                        DataGridView1(wk).Top = DataGridView1(0).Top
                    Else
                        yyLabel(wk).Top = CInt(DataGridView1(wk - 4).Bottom + 4 * perDPIY)
                        DataGridView1(wk).Top = yyLabel(wk).Bottom + 1
                    End If

                    yyLabel(wk).Visible = True
                    DataGridView1(wk).Visible = True

                End If

            Next
        Next


    End Sub

    ''' <summary>
    ''' Fills each grid row by row from the top-left cell, without matching days to weekdays. Cell
    ''' (i, k) holds i*7+k+1 while that is within the month, and "" after it. Day 10 (xx = 9)
    ''' therefore lands in row 1, column 2.
    ''' </summary>
    Private Sub DataGridViewEditSub()

        ' The current year as text, used to build the yyyy/MM/dd strings that KokuminSyukujitsu
        ' receives.
        Dim nowYear As String = CStr(Year(CDate(Today.ToString("yyyy/MM/dd"))))

        For m As Integer = 0 To 11

            yyLabel(m).Text = (m + 1).ToString

            'まずその月の日数確認
            Dim DayMax As Integer = 31
            ' February always gets 29 days, April, June, September and November get 30, and the
            ' rest get 31.
            If m + 1 = 2 Then DayMax = 29
            If m + 1 = 4 Then DayMax = 30
            If m + 1 = 6 Then DayMax = 30
            If m + 1 = 9 Then DayMax = 30
            If m + 1 = 11 Then DayMax = 30

            Dim dayy As Integer = DayMax - 1

            'まずデータグリッドをアクティブなcellを初期化
            For i As Integer = 0 To DataGridView1(m).RowCount - 1
                For k As Integer = 0 To DataGridView1(m).ColumnCount - 1
                    DataGridView1(m).Rows(i).Cells(k).Value = IIf(i * 7 + k <= dayy, i * 7 + k + 1, "")
                Next
            Next

            '休日判定して塗りわける-------------------------------------------------------
            For xx As Integer = 0 To dayy

                '当該年月日を設定し、休日判定
                Dim DD As Object
                ' For m = 4 and xx = 4, this builds the current year followed by "/05/05".
                DD = nowYear & "/" & (m + 1).ToString("00") & "/" & (xx + 1).ToString("00")
                Dim ky As New KokuminSyukujitsu(CStr(DD))

                ' Any non-empty holiday name marks the day. xx \ 7 and xx Mod 7 map it to the same
                ' cell that the fill loop gave it.
                If ky.SyukujitsuPro <> "" Then DataGridView1(m).Rows(CInt(xx \ 7)).Cells(xx Mod 7).Style.BackColor _
                     = ColorTranslator.FromHtml("#AAFFAA")

                ky = Nothing

            Next xx
            '---------------------------------------------------------------

            '個人記念日の判定
            For xxx As Integer = 0 To dayy

                Dim wkKey As String = (m + 1).ToString("00") & "/" & (xxx + 1).ToString("00")
                ' The key is "MM/dd" with no year, for example "03/07", so an anniversary recurs
                ' every year. Only the first matching element is used.
                xmlNode = CType(xmlDoc.SelectSingleNode("//記念日[@date='" & wkKey & "']"), System.Xml.XmlElement)

                If Not xmlNode Is Nothing Then
                    DataGridView1(m).Rows(CInt(xxx \ 7)).Cells(xxx Mod 7).Style.BackColor _
                      = ColorTranslator.FromHtml("#FFAAAA")
                End If

            Next xxx

        Next m

    End Sub

    ''' <summary>
    ''' Builds one tooltip string per month, listing each day that has anniversaries or a holiday.
    ''' </summary>
    Public Sub SetToolTipSub()

        For n As Integer = 1 To 12
            '表示被表示月の総日数を確認
            Dim toukei As DateTime = Today
            Dim nowYear As String = CStr(Year(CDate(toukei.ToString("yyyy/MM/dd"))))

            Dim DayMax As Integer = 31
            If n = 2 Then DayMax = 29
            If n = 4 Then DayMax = 30
            If n = 6 Then DayMax = 30
            If n = 9 Then DayMax = 30
            If n = 11 Then DayMax = 30

            Dim daikan As String = ""

            For xx As Integer = 1 To DayMax

                Dim toolAr As New ArrayList
                Dim wkKey As String = n.ToString("00") & "/" & xx.ToString("00")
                xmlNode = CType(xmlDoc.SelectSingleNode("//記念日[@date='" & wkKey & "']"), System.Xml.XmlElement)

                If Not xmlNode Is Nothing Then

                    ' The text of the element's first child is split at commas, and each part
                    ' becomes one tooltip line with trailing spaces removed.
                    Dim tools As String = xmlNode.FirstChild.Value
                    Dim ff() As String _
                     = tools.Split(","c)

                    For kk As Integer = 0 To UBound(ff)
                        toolAr.Add(RTrim(ff(kk)))
                    Next kk

                End If

                '当該年月日を設定し、国民祝日から判定Toolボックスにセット
                Dim DD As Object
                DD = nowYear & "/" & n.ToString("00") & "/" & xx.ToString("00")
                Dim ky As New KokuminSyukujitsu(CStr(DD))

                Dim kokumin As String _
                     = CStr(ky.SyukujitsuPro)

                ' The holiday name is added after the anniversaries for that day.
                If kokumin <> "" Then toolAr.Add(kokumin)

                If toolAr.Count > 0 Then

                    ' Example output: "5/5", then each name on its own line indented five spaces.
                    daikan &= n.ToString() & "/" & xx.ToString() & vbCrLf

                    For Each itm As String In toolAr
                        daikan &= New String(" "c, 5) & itm & vbCrLf
                    Next

                End If

                toolAr = Nothing

            Next

            '設定
            ToolTip1.SetToolTip(DataGridView1(n - 1), daikan)

        Next n

    End Sub

End Class
