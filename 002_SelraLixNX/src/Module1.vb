' Holds the application's shared state as module-level fields: file paths, the loaded anniversary,
' holiday and kick-time XML documents, colours, option flags and the calendar arrays. It also
' holds helpers that read and format that state. RegistryGetSub fills most option fields from
' stored settings and then derives classIdColor2 from classIdColor, so it must run before code
' that reads either array. kinenFileReadSub fills kinen from yyyymmdd through
' kinenFileReadEnginefunction, which, like YasumiFunc, queries an XML document (xmlKiDoc,
' xmlHoDoc) that must already be loaded. The grid helpers prepare read-only DataGridViews and mark
' completed items by striking out cell fonts, with a paint handler added under Mono.
Imports LorraRia
Imports LorraRia.Todo
Imports DalmeVo.NX

''' <summary>
''' Members of a Module are shared and reachable without qualification across the project, so every
''' field below acts as global state.
''' </summary>
Module Module1

    Public TALNOREL_Path As String
    Public MyPlanPath As String
    Public RegInfoXmlFile As String
    Public todoDataFile As String
    Public kinenbiXmlFile As String
    Public holidayXmlFile As String
    Public kickTimeXmlFile As String
    Public UndoFolder As String
    Public perDPIX As Single
    Public perDPIY As Single

    ''' <summary>
    ''' xmlKiNode is overwritten on each kinenFileReadEnginefunction call and only holds the most
    ''' recent lookup.
    ''' </summary>
    Public xmlKiDoc As System.Xml.XmlDocument
    Public xmlKiNode As System.Xml.XmlElement

    ''' <summary>
    ''' xmlHoNode is overwritten by each YasumiFunc call.
    ''' </summary>
    Public xmlHoDoc As System.Xml.XmlDocument
    Public xmlHoRoot As System.Xml.XmlElement
    Public xmlHoNode As System.Xml.XmlElement

    Public xmlKtDoc As System.Xml.XmlDocument
    Public xmlKtRoot As System.Xml.XmlElement
    Public xmlKtNode As System.Xml.XmlElement

    Public BaseColor As System.Drawing.Color
    Public BaseMiddleColor, BaseMiddleColor2, BaseLightColor As System.Drawing.Color

    Public CurrentView As Integer
    Public WinStateSave As Integer

    Public loginFlag As Boolean
    Public Password As String

    Public setupYmd As String
    Public ZengetuColor As System.Drawing.Color = System.Drawing.ColorTranslator.FromHtml("#DDDDDD")
    Public TogetuColor As System.Drawing.Color = Drawing.Color.White

    Public TojituBorderColor As System.Drawing.Color
    Public TodoFatBorderColor As System.Drawing.Color
    Public SplashFlag As Boolean
    Public toolTipFlag As Boolean
    Public rokuyoFlag, taskTrayFlag, taskTrayBaloon As Boolean
    Public weekFlag As Boolean
    Public pageAnimeFlag As Boolean
    Public deleteFlag As Boolean
    Public deleteTukiSu As Integer
    Public BackupFlag As Boolean ' ファイル自動バックアップフラグ
    Public KinenbiFlag As Boolean
    Public HolidayFlag As Boolean
    Public TodayExpandFlag, AutoExpandFlag As Boolean
    Public defaultTime As String
    Public TimeViewLineHeight, timeviewIniTime, timeviewCols As Integer
    Public TodayCenterFlag As Boolean
    Public ListDays As Integer
    Public BackupRootFolder As String
    Public BkupLoop As Integer
    Public TodoVisibleFlag As Boolean

    Public Togetu, Yokugetu1, Yokugetu2 As String

    Public nFirstDate, tFirstDate, iFirstDate, ilastDate, dFirstDate As Date

    ' schedule用
    Public yyyymmdd(2, 41) As Date
    ' schedule用
    Public scheduleData(2, 41) As String     ' 日/月を表示するためのデータフィールド
    ' schedule用
    Public Yobi(6) As String  ' 曜日を表示するためのデータフィールド
    ' schedule用
    Public kinen(2, 41) As String  ' 記念日及び祝日
    'kicktime
    Public sTitleTbl(), sTimeTbl(), sTimeTbl2() As String
    Public sColorTbl() As Integer
    Public sKickDataTbl() As String
    Public sKanryoFlagTbl() As Integer
    Public YobiColor0, YobiColor5, YobiColor6 As System.Drawing.Color
    'Tab Class Color
    Public classIdColor(5) As Drawing.Color
    ''' <summary>
    ''' Filled only by ClassBorderColorCompSub, as a darker border shade for the matching
    ''' classIdColor entry.
    ''' </summary>
    Public classIdColor2(5) As Drawing.Color
    Public classIdText(5) As String

    ' <mail>チェック
    Public smtpSv As String
    Public portNo As Integer
    Public sendName As String
    Public sendAddr As String
    ' <eMail>

    Public DownloadDataSw As Boolean
    '<NetWork>
    Public nwYesNo As Boolean        ' NetWorkコピー ON / OF
    Public nwURI As String           ' NetWorkコピーで使用
    Public nwUserID As String        ' NetWorkコピーで使用
    Public nwPassword As String      ' NetWorkコピーで使用
    Public nwPasv As Boolean         ' NetWorkコピーで使用
    Public fmDownload As frmDownload ' NetWorkコピーで使用
    Public nwCompressSw As Boolean   ' NetWorkのアップ/ダウンコピーを圧縮する？ ON/OFF
    Public nwUploadPauseSw As Boolean ' NetWorkのアップ時のバックアップ(DataPause)をする? ON/OFF
    Public LZHArchiveFilePath As String  ' 圧縮解凍dllのファイルパス
    '</NetWork>

    Public fontName As String
    Public fontSize, fontSize2Days As Integer
    ' DateTimeCaption用
    Public DTCYesNo, DTCBgColorKbn As Boolean    ' 表示するかどうか？、背景色を使うかどうか？
    Public DTCBgColor As System.Drawing.Color    ' DTC用の背景色
    Public DTCPos As Integer ' DateTimeCaption の表示位置指示

    Public fmPopupIdx As Integer = 0

    ' 日時未定ファイルの項目区切り
    Public Const TB As String = vbTab
    ' Excel の文字色 (BGR)
    Public Const vbRed As Integer = &HFF
    Public Const vbBlue As Integer = &HFF0000

    ' ビュー (CurrentView の値)
    Public Enum Vw
        ''' <summary>
        ''' These values line up with the integers stored in CurrentView.
        ''' </summary>
        Calendar = 0
        Note = 1
        Time = 2
        List = 3
        doubleDays = 4
    End Enum

    ''' <summary>
    ''' Each setting is read with a default, used when the key is absent; CInt and CBool throw if a
    ''' stored text cannot be converted. Colours stored as Win32 integers put red in the low byte,
    ''' so 255 gives red, 65280 (&amp;HFF00) gives green and 13421772 (&amp;HCCCCCC) gives a light
    ''' grey.
    ''' </summary>
    Public Sub RegistryGetSub()
        BaseColor = System.Drawing.ColorTranslator.FromWin32(CInt(GetRegInfo("Startup", "BaseColor", CStr(13421772))))

        TojituBorderColor = System.Drawing.ColorTranslator.FromWin32(CInt(GetRegInfo("Startup", "TojituBorderColor", CStr(65280))))
        TodoFatBorderColor = System.Drawing.ColorTranslator.FromWin32(CInt(GetRegInfo("Startup", "TodoFatBorderColor", CStr(255))))

        defaultTime = GetRegInfo("Startup", "defaultTime", "am 0:00")
        SplashFlag = CBool(GetRegInfo("Startup", "SplashFlag", "False"))
        toolTipFlag = CBool(GetRegInfo("Startup", "toolTipFlag", "False"))
        rokuyoFlag = CBool(GetRegInfo("Startup", "rokuyoFlag", "False"))
        weekFlag = CBool(GetRegInfo("Startup", "weekFlag", "False"))
        taskTrayFlag = CBool(GetRegInfo("Startup", "taskTrayFlag", "False"))
        taskTrayBaloon = CBool(GetRegInfo("Startup", "taskTrayBaloon", "False"))
        KinenbiFlag = CBool(GetRegInfo("Startup", "KinenbiFlag", "False"))
        HolidayFlag = CBool(GetRegInfo("Startup", "HolidayFlag", "False"))
        deleteFlag = CBool(GetRegInfo("Startup", "deleteFlag", "True"))
        deleteTukiSu = CInt(GetRegInfo("Startup", "deleteTukiSu", "3"))
        pageAnimeFlag = CBool(GetRegInfo("Startup", "pageAnimeFlag", "True"))
        TodayExpandFlag = CBool(GetRegInfo("Startup", "TodayExpandFlag", "False"))
        AutoExpandFlag = CBool(GetRegInfo("Startup", "AutoExpandFlag", "False"))
        ' These keys are read with GetSetting under "SelraLix.NX" rather than through GetRegInfo.
        TimeViewLineHeight = CInt(GetSetting("SelraLix.NX", "Startup", "TimeViewLineHeight", CStr(15)))
        timeviewCols = CInt(GetSetting("SelraLix.NX", "Startup", "timeviewCols", CStr(7)))
        timeviewIniTime = CInt(GetRegInfo("TimeView", "timeviewIniTime", "6"))
        TodoVisibleFlag = CBool(GetRegInfo("Startup", "TodoVisibleFlag", "True"))
        TodayCenterFlag = CBool(GetRegInfo("Startup", "TodayCenterFlag", "False"))
        ListDays = CInt(GetRegInfo("Startup", "ListDays", "30"))

        BackupFlag = CBool(GetSetting("SelraLix.NX", "Startup", "BackupFlag", "False"))    '11.4.23
        BackupRootFolder = GetSetting("SelraLix.NX", "Startup", "BackupRootFolder", "")
        BkupLoop = CInt(GetSetting("SelraLix.NX", "Startup", "BkupLoop", "5"))

        loginFlag = CBool(GetRegInfo("Startup", "loginFlag", "False"))
        Password = GetRegInfo("Startup", "Password", "") 'ここでなんのためにPasswordのレジストリデータを読み込んでいる？？

        ' <eMail>
        smtpSv = GetSetting("SelraLix.NX", "eMail", "smtpSv", "")
        portNo = CInt(GetSetting("SelraLix.NX", "eMail", "portNo", CStr(25)))
        sendName = GetSetting("SelraLix.NX", "eMail", "sendName", "徒然MyPlan.NX")
        sendAddr = GetSetting("SelraLix.NX", "eMail", "sendAddr", "")
        ' </eMail>

        ' /* kickTime変数を格納
        kickTimeSW = CInt(GetSetting("SelraLix.NX", "kickTime", "kickTimeSw", CStr(0)))
        kickTimeType = CInt(GetSetting("SelraLix.NX", "kickTime", "kickTimeType", CStr(0)))
        kickMailAddr1 = GetSetting("SelraLix.NX", "kickTime", "kickMailAddr1", "")
        kickMailAddr2 = GetSetting("SelraLix.NX", "kickTime", "kickMailAddr2", "")
        ' kickPopupSw as frmConfiguration saves it: Mono's registry tells names apart by case.
        kickPopupSW = CInt(GetSetting("SelraLix.NX", "kickTime", "kickPopupSw", CStr(0)))
        'kickTime*/

        ' /* class
        classIdColor(0) = System.Drawing.ColorTranslator.FromHtml(GetRegInfo("Startup", "ClassColor0", "#FFCCCC"))
        classIdColor(1) = System.Drawing.ColorTranslator.FromHtml(GetRegInfo("Startup", "ClassColor1", "#CCFFCC"))
        classIdColor(2) = System.Drawing.ColorTranslator.FromHtml(GetRegInfo("Startup", "ClassColor2", "#CCCCFF"))
        classIdColor(3) = System.Drawing.ColorTranslator.FromHtml(GetRegInfo("Startup", "ClassColor3", "#FFFF99"))
        classIdColor(4) = System.Drawing.ColorTranslator.FromHtml(GetRegInfo("Startup", "ClassColor4", "#FFCC99"))
        classIdColor(5) = System.Drawing.ColorTranslator.FromHtml(GetRegInfo("Startup", "ClassColor5", "#99FF99"))

        classIdText(0) = GetRegInfo("Startup", "ClassText0", "")
        classIdText(1) = GetRegInfo("Startup", "ClassText1", "")
        classIdText(2) = GetRegInfo("Startup", "ClassText2", "")
        classIdText(3) = GetRegInfo("Startup", "ClassText3", "")
        classIdText(4) = GetRegInfo("Startup", "ClassText4", "")
        classIdText(5) = GetRegInfo("Startup", "ClassText5", "")
        ' This must follow all six classIdColor reads, because it computes classIdColor2 from
        ' them.
        ClassBorderColorCompSub()
        ' class */

        '/* Networkコピー
        nwYesNo = CBool(GetSetting("SelraLix.NX", "NetWork", "nwYesNo", "False"))          ' NetWorkコピー ON / OF
        nwURI = GetSetting("SelraLix.NX", "NetWork", "nwURI", "")               ' NetWorkコピーで使用
        nwUserID = GetSetting("SelraLix.NX", "NetWork", "nwUserID", "")            ' NetWorkコピーで使用
        nwPassword = GetSetting("SelraLix.NX", "NetWork", "nwPassword", "")          ' NetWorkコピーで使用
        nwPasv = CBool(GetSetting("SelraLix.NX", "NetWork", "nwPasv", "True"))            ' NetWorkコピーで使用
        nwCompressSw = CBool(GetSetting("SelraLix.NX", "NetWork", "nwCompressSw", "False"))     ' NetWorkコピーで圧縮を行うか？
        nwUploadPauseSw = CBool(GetSetting("SelraLix.NX", "NetWork", "nwUploadPauseSw", "False"))    'NetWorkコピーUP時のDataPause
        'Networkコピー */

        fontName = GetSetting("SelraLix.NX", "StartUp", "fontName", "ＭＳ Ｐゴシック")
        fontSize = CInt(GetSetting("SelraLix.NX", "StartUp", "fontSize", "9"))
        fontSize2Days = CInt(GetSetting("SelraLix.NX", "StartUp", "fontSize2Days", "10"))
        DTCYesNo = CBool(GetSetting("SelraLix.NX", "DTC", "DTCYesNo", "True"))
        DTCBgColorKbn = CBool(GetSetting("SelraLix.NX", "DTC", "DTCBgColorKbn", "True"))
        ' CInt accepts the "&H" prefix, so the default "&HFF0000" becomes 16711680; FromWin32
        ' reads the low byte as red, so this default is pure blue.
        DTCBgColor = System.Drawing.ColorTranslator.FromWin32(CInt(GetSetting("SelraLix.NX", _
                        "DTC", "DTCBgColor", "&HFF0000")))
        DTCPos = CInt(GetSetting("SelraLix.NX", "DTC", "DTCPos", "4"))

    End Sub

    ''' <summary>
    ''' The MsgBoxStyle flags occupy separate bits, so adding them equals OR-ing them. For example,
    ''' Retrycancel is 16 + 5 + 65536 = 65557.
    ''' </summary>
    Public Enum mBoxStyle
        Critical = MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.MsgBoxSetForeground
        Information = MsgBoxStyle.Information + MsgBoxStyle.OkOnly + MsgBoxStyle.MsgBoxSetForeground
        Exclamation = MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly + MsgBoxStyle.MsgBoxSetForeground
        Retrycancel = MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel + MsgBoxStyle.MsgBoxSetForeground
    End Enum

    ' プロセッサーアーキテクチャ
    Public ReadOnly Property OSArchitecture As String
        Get
            ' IntPtr.Size reflects the running process, so a 32-bit process on a 64-bit OS still
            ' reports "32bit".
            Return IIf(IntPtr.Size = 4, "32bit", "64bit")
        End Get
    End Property

    ''' <summary>
    ''' InvariantInfo.MonthNames is zero-based with a 13th empty entry, so 1 gives "January" and 12
    ''' gives "December"; any value outside 1 to 12 returns "" instead of indexing the array.
    ''' </summary>
    Public Function monthNameEngSub(ByVal monthVal As Integer) As String
        Select Case monthVal
            Case 1 To 12
                monthNameEngSub = System.Globalization.DateTimeFormatInfo.InvariantInfo.MonthNames(monthVal - 1)
            Case Else
                monthNameEngSub = ""
        End Select
    End Function

    ''' <summary>
    ''' Returns a traditional Japanese month name for 1 to 12, and "" for any other value.
    ''' </summary>
    Public Function monthNameJapSub(ByVal monthval As Integer) As String
        Select Case monthval
            Case 1
                monthNameJapSub = "睦月"
            Case 2
                monthNameJapSub = "如月"
            Case 3
                monthNameJapSub = "弥生"
            Case 4
                monthNameJapSub = "卯月"
            Case 5
                monthNameJapSub = "皐月"
            Case 6
                monthNameJapSub = "水無月"
            Case 7
                monthNameJapSub = "文月"
            Case 8
                monthNameJapSub = "葉月"
            Case 9
                monthNameJapSub = "長月"
            Case 10
                monthNameJapSub = "神無月"
            Case 11
                monthNameJapSub = "霜月"
            Case 12
                monthNameJapSub = "師走"
            Case Else
                monthNameJapSub = ""
        End Select
    End Function

    ''' <summary>
    ''' Tuki selects the first dimension of kinen and yyyymmdd (0 to 2), and Kensu is an inclusive
    ''' upper index, so Kensu may be at most 41. The loop reads yyyymmdd, so that array must be
    ''' filled for the same range first.
    ''' </summary>
    Public Sub kinenFileReadSub(ByRef Tuki As Integer, ByRef Kensu As Integer)
        Dim iloop As Integer
        For iloop = 0 To Kensu
            kinen(Tuki, iloop) = kinenFileReadEnginefunction(yyyymmdd(Tuki, iloop))
        Next   ' 記念日用マスタを配列に読み込む
    End Sub

    ''' <summary>
    ''' With no As clause the function returns Object. It starts from KokuminSyukujitsu's
    ''' SyukujitsuPro text and appends any anniversary found in xmlKiDoc, joining the two with "、"
    ''' when both exist.
    ''' </summary>
    Public Function kinenFileReadEnginefunction(ByVal yyyymmdd As Date)
        ' 配列もしくはMapに終戦記念日等の記念日を定義する。
        Dim myKokuminSyukujitsu = New KokuminSyukujitsu(CStr(yyyymmdd))
        Dim wkSyukujitsuPro As String
        ' The lookup key has no year, so an anniversary matches every year. For example, 15 August
        ' gives "08/15". The "/" in a custom format is the current culture's date separator, so
        ' the key matches the XML only where that separator is "/".
        Dim Hidzuke As String : Hidzuke = yyyymmdd.ToString("MM/dd")

        ' 2012.12.9 Mod Start
        wkSyukujitsuPro = myKokuminSyukujitsu.SyukujitsuPro

        ' The element's first child is taken as its text, so a matching element is expected to
        ' contain text.
        xmlKiNode = xmlKiDoc.SelectSingleNode("//記念日[@date='" & Hidzuke & "']")
        If Not xmlKiNode Is Nothing Then
            wkSyukujitsuPro = IIf(wkSyukujitsuPro = "", xmlKiNode.FirstChild.Value, _
                                        wkSyukujitsuPro & "、" & xmlKiNode.FirstChild.Value)
        End If
        ' 2012.12.9 Mod End

        ' Return文字列を定義する
        myKokuminSyukujitsu = Nothing
        Return wkSyukujitsuPro
    End Function

    ''' <summary>
    ''' Settings here apply to the columns present when it is called; columns added later keep their
    ''' default sort mode. Scroll bars are turned off and the grid is made read-only.
    ''' </summary>
    Public Sub DataGridViewCommonSub(ByRef DataGridView As DataGridView)
        Dim i As Integer
        DataGridView.EnableHeadersVisualStyles = False
        DataGridView.BorderStyle = BorderStyle.None
        ' もうDataGridViewを触らないのなら「False」、
        ' 触る可能性があるのなら「True」にする。
        ' False にすると速い
        DataGridView.AllowUserToResizeColumns = False
        DataGridView.AllowUserToResizeRows = False
        DataGridView.Margin = New Padding(0, 0, 0, 1)
        DataGridView.SelectionMode = DataGridViewSelectionMode.CellSelect
        DataGridView.MultiSelect = False
        DataGridView.ScrollBars = ScrollBars.None
        DataGridView.RowsDefaultCellStyle.Font = New Font("Arial", 8)
        DataGridView.ShowCellToolTips = False
        ' Drops are allowed so the caller's drag-and-drop handlers can receive data on this grid.
        DataGridView.AllowDrop = True

        For i = 0 To DataGridView.ColumnCount - 1
            DataGridView.Columns.Item(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        DataGridView.BackgroundColor = System.Drawing.Color.White
        DataGridView.AllowUserToAddRows = False
        DataGridView.ReadOnly = True
    End Sub

    ''' <summary>
    ''' Returns 1 when xmlHoDoc has a 休日 element for the date and 0 otherwise. The key has no zero
    ''' padding, for example "2013/5/3", and its "/" is the current culture's date separator.
    ''' </summary>
    Public Function YasumiFunc(ByVal Hizuke As Date) As Integer
        xmlHoNode = xmlHoDoc.SelectSingleNode("//休日[@date='" & Hizuke.ToString("yyyy/M/d") & "']")
        YasumiFunc = IIf(xmlHoNode Is Nothing, 0, 1)
    End Function

    ''' <summary>
    ''' The balloon appears 20 pixels below the cursor. It converts the screen position to the
    ''' form's client coordinates because Show positions relative to the given window, and stays up
    ''' to 60000 ms.
    ''' </summary>
    Public Sub ShowOnePointAdviceSub(ByRef frm As Form,
                                     ByRef ToolTip As ToolTip,
                                     ByVal title As String, ByVal ToolTipString As String)

        ToolTip.IsBalloon = True
        ToolTip.UseAnimation = True
        ToolTip.UseFading = True
        ToolTip.ToolTipIcon = ToolTipIcon.Info
        ToolTip.ToolTipTitle = title

        ToolTip.Show(ToolTipString, frm, frm.PointToClient(New System.Drawing.Point(Cursor.Position.X, Cursor.Position.Y + 20)), 60000)
    End Sub

    ''' <summary>
    ''' When addString is empty, source is left unchanged. Otherwise sep is always inserted: source
    ''' "A", sep "、", addString "B" gives "A、B", but an empty source gives "、B".
    ''' </summary>
    Public Sub AppendTextSub(ByRef source As String, ByVal sep As String, ByVal addString As String)
        If addString <> "" Then
            source = source & sep & addString
        End If
    End Sub

    ''' <summary>
    ''' kanryoFlag 0 clears Strikeout and any other value sets it. The new font always uses the
    ''' grid's default row font family and size, and keeps only the style bits of the cell's own
    ''' font, if it has one.
    ''' </summary>
    Public Sub KanryoStrikeoutSetSub(ByRef DGView As DataGridView, ByVal ColIdx As Integer, ByVal RowIdx As Integer, ByVal kanryoFlag As Integer)
        Dim intFont As Font = DGView.Item(ColIdx, RowIdx).Style.Font
        If intFont Is Nothing Then
            If kanryoFlag = 0 Then
                DGView.Item(ColIdx, RowIdx).Style.Font = New Font(DGView.RowsDefaultCellStyle.Font, FontStyle.Regular)
            Else
                DGView.Item(ColIdx, RowIdx).Style.Font = New Font(DGView.RowsDefaultCellStyle.Font, FontStyle.Strikeout)
            End If
        Else
            If kanryoFlag = 0 Then
                DGView.Item(ColIdx, RowIdx).Style.Font = New Font(DGView.RowsDefaultCellStyle.Font, intFont.Style And Not FontStyle.Strikeout)
            Else
                DGView.Item(ColIdx, RowIdx).Style.Font = New Font(DGView.RowsDefaultCellStyle.Font, intFont.Style Or FontStyle.Strikeout)
            End If
        End If
        ' Removing before adding keeps a single handler per grid however many cells are updated.
        ' Removing a handler that was never attached has no effect.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            RemoveHandler DGView.RowPostPaint, AddressOf MonoStrikeoutPaint
            AddHandler DGView.RowPostPaint, AddressOf MonoStrikeoutPaint
        End If
        ' For this grid, column 1 copies column 0's style minus Bold. For example, Bold plus
        ' Strikeout in column 0 gives Strikeout in column 1. Column 0 is read after the update
        ' above, so it reflects the new font when ColIdx is 0.
        If DGView Is TodoDGView Then

            Dim intFont2 As Font = DGView.Item(0, RowIdx).Style.Font
            If intFont2 Is Nothing Then
                DGView.Item(1, RowIdx).Style.Font = New Font(DGView.RowsDefaultCellStyle.Font, FontStyle.Regular)
            Else
                DGView.Item(1, RowIdx).Style.Font = New Font(DGView.RowsDefaultCellStyle.Font, intFont2.Style And Not FontStyle.Bold)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Mono's grid draws a font's Strikeout only on a text that it cuts short: on one that fits, the
    ''' line is drawn here, once the row is painted.
    ''' </summary>
    Private Sub MonoStrikeoutPaint(ByVal sender As Object, ByVal e As DataGridViewRowPostPaintEventArgs)
        ' The horizontal position starts after the row header and advances by each visible
        ' column's width in collection order. Lines land under the text only while columns keep
        ' their index order and the grid is not scrolled sideways.
        Dim g As DataGridView = sender
        Dim x As Integer = e.RowBounds.Left + IIf(g.RowHeadersVisible, g.RowHeadersWidth, 0)
        For Each col As DataGridViewColumn In g.Columns
            ' Hidden columns are skipped without advancing x, because they take no screen width.
            If Not col.Visible Then Continue For
            Dim st As DataGridViewCellStyle = g(col.Index, e.RowIndex).InheritedStyle
            Dim w As Integer = TextRenderer.MeasureText(CStr(g(col.Index, e.RowIndex).FormattedValue), st.Font).Width
            ' The line is drawn only when the measured text fits inside the column less padding
            ' and a 4-pixel margin. For example, an 80-pixel text in a 100-pixel column with no
            ' padding is struck through, because 80 is at most 96.
            If st.Font.Strikeout AndAlso w <= col.Width - st.Padding.Horizontal - 4 Then
                ' Puts the line at the row's vertical middle, shifted by half the difference
                ' between top and bottom padding.
                Dim y As Integer = e.RowBounds.Top + (e.RowBounds.Height + st.Padding.Top - st.Padding.Bottom) \ 2
                Using pn As New Pen(st.ForeColor)
                    ' The line is trimmed by 2 pixels at each end of the measured text width.
                    e.Graphics.DrawLine(pn, x + st.Padding.Left + 2, y, x + st.Padding.Left + w - 2, y)
                End Using
            End If
            x += col.Width
        Next
    End Sub

    ''' <summary>
    ''' This is the inverse of KanryoStrikeoutSetSub: it returns 1 only when the cell's own style
    ''' font has Strikeout. Fonts inherited from the column or grid are ignored.
    ''' </summary>
    Public Function kanryoFlagSetFunction(ByVal dgvCell As DataGridViewCell) As Integer
        If (Not dgvCell.Style.Font Is Nothing) AndAlso dgvCell.Style.Font.Strikeout Then
            Return 1
        Else
            Return 0
        End If
    End Function

    '/* class
    Public Function classIDColorSet(ByVal colorData As Integer) As Drawing.Color
        ' 0 means no class and gives white. Values 1 to 6 map to classIdColor(0) through (5); for
        ' example, 3 gives classIdColor(2), whose default is #CCCCFF. Other values fall outside
        ' the array.
        If colorData = 0 Then
            Return System.Drawing.Color.White
        Else
            Return classIdColor(colorData - 1)
        End If
    End Function

    ''' <summary>
    ''' Recurses through the tree and sets every file and subdirectory to Normal, which clears
    ''' read-only and every other attribute. The attributes of the starting folder itself are left
    ''' unchanged.
    ''' </summary>
    Public Sub DirReadonlyAttrResetSub(ByRef DirPath As String)
        For Each FilePath As String In System.IO.Directory.GetFiles(DirPath)
            System.IO.File.SetAttributes(FilePath, IO.FileAttributes.Normal)

        Next

        For Each subDirPath As String In System.IO.Directory.GetDirectories(DirPath)
            System.IO.File.SetAttributes(subDirPath, IO.FileAttributes.Normal)
            DirReadonlyAttrResetSub(subDirPath)
        Next

    End Sub

    '/*******************************************************************
    '/* 機能概要 ：指定した２つのフォルダが直系パス上にあればTRUE
    '/* 関数名   ：IsSameParentPathFunction
    '/* 返り値   ：Boolean   TRUE：指定フォルダがFolderListに有り
    '/*******************************************************************
    Public Function IsSameParentPathFunction(ByVal cPath As String, ByVal pPath As String) As Boolean
        ' Returns True when pPath's folder names form a prefix of cPath's, compared without case
        ' after one trailing "\" is trimmed. For example, cPath "C:\Data\Sub" with pPath
        ' "c:\data\" gives True. Swapping them gives False because pPath then has more parts.
        ' Matching is by whole names, so "C:\Data2" under "C:\Data" gives False. Either empty path
        ' gives False.
        Dim Folders(), pFolders() As String
        Dim IsExist As Boolean = False
        If cPath = "" Then : Return IsExist : End If
        If pPath = "" Then : Return IsExist : End If

        If Microsoft.VisualBasic.Strings.Right(cPath, 1) = "\" Then : _
            cPath = Microsoft.VisualBasic.Strings.Left(cPath, cPath.Length - 1) : End If

        If Microsoft.VisualBasic.Strings.Right(pPath, 1) = "\" Then : _
            pPath = Microsoft.VisualBasic.Strings.Left(pPath, pPath.Length - 1) : End If

        ' Splits on both "\" and the platform separator, so "/" paths also split under Mono.
        Folders = cPath.ToLower().Split(New Char(1) {"\"c, IO.Path.DirectorySeparatorChar})
        pFolders = pPath.ToLower().Split(New Char(1) {"\"c, IO.Path.DirectorySeparatorChar})

        IsExist = True
        For k As Integer = 0 To pFolders.GetUpperBound(0)
            If k > Folders.GetUpperBound(0) Then : IsExist = False : Exit For : End If
            Debug.Print("k " & k & " cP " & Folders(k) & " pF " & pFolders(k))
            If Not Folders(k) = pFolders(k) Then : IsExist = False : Exit For : End If
        Next

        Return IsExist
    End Function

    ''' <summary>
    ''' When all three channels exceed 96, each is lowered by 96. For example, #FFCCCC (255, 204,
    ''' 204) becomes (159, 108, 108). Otherwise a fixed grey (144, 144, 144) is used, so (0, 128,
    ''' 255) also gives grey.
    ''' </summary>
    Public Sub ClassBorderColorCompSub()
        Dim iRed, iGreen, iBlue As Integer
        Dim icount As Integer
        For icount = 0 To 5
            iRed = classIdColor(icount).R
            iGreen = classIdColor(icount).G
            iBlue = classIdColor(icount).B
            If iRed > 96 And iGreen > 96 And iBlue > 96 Then
                iRed = iRed - 96
                iGreen = iGreen - 96
                iBlue = iBlue - 96
            Else
                iRed = 144
                iGreen = 144
                iBlue = 144
            End If
            classIdColor2(icount) = System.Drawing.Color.FromArgb(255, iRed, iGreen, iBlue)
        Next
    End Sub


End Module
