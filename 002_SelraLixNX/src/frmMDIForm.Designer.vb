Partial Friend Class frmMDIForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMDIForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsExit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsCalendarView = New System.Windows.Forms.ToolStripButton
        Me.tsNoteView = New System.Windows.Forms.ToolStripButton
        Me.tsTimeView = New System.Windows.Forms.ToolStripButton
        Me.tsListView = New System.Windows.Forms.ToolStripButton
        Me.ts2DaysView = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsKickTimeViewer = New System.Windows.Forms.ToolStripButton
        Me.tsCopyToUSB = New System.Windows.Forms.ToolStripButton
        Me.tsCopyFromUSB = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsPrint = New System.Windows.Forms.ToolStripButton
        Me.tsExcel = New System.Windows.Forms.ToolStripButton
        Me.tsBackup = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsUndo = New System.Windows.Forms.ToolStripButton
        Me.tsRedo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.tsTool1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.tsOperation = New System.Windows.Forms.ToolStripButton
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.mnFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.mnExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnSelect = New System.Windows.Forms.ToolStripMenuItem
        Me.mnCalendarView = New System.Windows.Forms.ToolStripMenuItem
        Me.mnNoteView = New System.Windows.Forms.ToolStripMenuItem
        Me.mnTimeView = New System.Windows.Forms.ToolStripMenuItem
        Me.mnListView = New System.Windows.Forms.ToolStripMenuItem
        Me.mn2DaysView = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.mnUndo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnRedo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnHojyo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnCopyToUSB = New System.Windows.Forms.ToolStripMenuItem
        Me.mnCopyFromUSB = New System.Windows.Forms.ToolStripMenuItem
        Me.mnKickTimeViewer = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.mnBackup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnExport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.mnKinenbiToroku = New System.Windows.Forms.ToolStripMenuItem
        Me.mnHoliday = New System.Windows.Forms.ToolStripMenuItem
        Me.mnTool = New System.Windows.Forms.ToolStripMenuItem
        Me.mnTool1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnOperation = New System.Windows.Forms.ToolStripMenuItem
        Me.mnShiharai = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.mnVersion = New System.Windows.Forms.ToolStripMenuItem
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmNotifyReturn = New System.Windows.Forms.ToolStripMenuItem
        Me.cmNotifyMax = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator
        Me.cmNotifyClose = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.cmCancel = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ssLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ssLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsExit, Me.ToolStripSeparator1, Me.tsCalendarView, Me.tsNoteView, Me.tsTimeView, Me.tsListView, Me.ts2DaysView, Me.ToolStripSeparator2, Me.tsKickTimeViewer, Me.tsCopyToUSB, Me.tsCopyFromUSB, Me.ToolStripSeparator4, Me.tsPrint, Me.tsExcel, Me.tsBackup, Me.ToolStripSeparator3, Me.tsUndo, Me.tsRedo, Me.ToolStripSeparator12, Me.tsTool1, Me.ToolStripSeparator13, Me.tsOperation})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 26)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(992, 25)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsExit
        '
        Me.tsExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsExit.Image = CType(resources.GetObject("tsExit.Image"), System.Drawing.Image)
        Me.tsExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsExit.Name = "tsExit"
        Me.tsExit.Size = New System.Drawing.Size(23, 22)
        Me.tsExit.ToolTipText = "ウィンドウを閉じる"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsCalendarView
        '
        Me.tsCalendarView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsCalendarView.Image = CType(resources.GetObject("tsCalendarView.Image"), System.Drawing.Image)
        Me.tsCalendarView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCalendarView.Name = "tsCalendarView"
        Me.tsCalendarView.Size = New System.Drawing.Size(23, 22)
        Me.tsCalendarView.ToolTipText = "カレンダービューで表示する"
        '
        'tsNoteView
        '
        Me.tsNoteView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsNoteView.Image = CType(resources.GetObject("tsNoteView.Image"), System.Drawing.Image)
        Me.tsNoteView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsNoteView.Name = "tsNoteView"
        Me.tsNoteView.Size = New System.Drawing.Size(23, 22)
        Me.tsNoteView.ToolTipText = "ノートビューで表示する"
        '
        'tsTimeView
        '
        Me.tsTimeView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsTimeView.Image = CType(resources.GetObject("tsTimeView.Image"), System.Drawing.Image)
        Me.tsTimeView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsTimeView.Name = "tsTimeView"
        Me.tsTimeView.Size = New System.Drawing.Size(23, 22)
        Me.tsTimeView.ToolTipText = "タイムビューで表示する"
        '
        'tsListView
        '
        Me.tsListView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsListView.Image = CType(resources.GetObject("tsListView.Image"), System.Drawing.Image)
        Me.tsListView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsListView.Name = "tsListView"
        Me.tsListView.Size = New System.Drawing.Size(23, 22)
        Me.tsListView.ToolTipText = "リストビューで表示する"
        '
        'ts2DaysView
        '
        Me.ts2DaysView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ts2DaysView.Image = CType(resources.GetObject("ts2DaysView.Image"), System.Drawing.Image)
        Me.ts2DaysView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts2DaysView.Name = "ts2DaysView"
        Me.ts2DaysView.Size = New System.Drawing.Size(23, 22)
        Me.ts2DaysView.ToolTipText = "2Daysビューで表示する"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsKickTimeViewer
        '
        Me.tsKickTimeViewer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsKickTimeViewer.Image = CType(resources.GetObject("tsKickTimeViewer.Image"), System.Drawing.Image)
        Me.tsKickTimeViewer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsKickTimeViewer.Name = "tsKickTimeViewer"
        Me.tsKickTimeViewer.Size = New System.Drawing.Size(23, 22)
        Me.tsKickTimeViewer.ToolTipText = "通知監視ビューアを開く"
        '
        'tsCopyToUSB
        '
        Me.tsCopyToUSB.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsCopyToUSB.Image = CType(resources.GetObject("tsCopyToUSB.Image"), System.Drawing.Image)
        Me.tsCopyToUSB.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCopyToUSB.Name = "tsCopyToUSB"
        Me.tsCopyToUSB.Size = New System.Drawing.Size(23, 22)
        Me.tsCopyToUSB.ToolTipText = "外部ファイルにMyPlanのデータをコピーする"
        '
        'tsCopyFromUSB
        '
        Me.tsCopyFromUSB.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsCopyFromUSB.Image = CType(resources.GetObject("tsCopyFromUSB.Image"), System.Drawing.Image)
        Me.tsCopyFromUSB.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCopyFromUSB.Name = "tsCopyFromUSB"
        Me.tsCopyFromUSB.Size = New System.Drawing.Size(23, 22)
        Me.tsCopyFromUSB.ToolTipText = "リムーバル媒体からルートフォルダにコピーする"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'tsPrint
        '
        Me.tsPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsPrint.Image = CType(resources.GetObject("tsPrint.Image"), System.Drawing.Image)
        Me.tsPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsPrint.Name = "tsPrint"
        Me.tsPrint.Size = New System.Drawing.Size(23, 22)
        Me.tsPrint.ToolTipText = "印刷ダイアログを開く"
        '
        'tsExcel
        '
        Me.tsExcel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsExcel.Image = CType(resources.GetObject("tsExcel.Image"), System.Drawing.Image)
        Me.tsExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsExcel.Name = "tsExcel"
        Me.tsExcel.Size = New System.Drawing.Size(23, 22)
        Me.tsExcel.ToolTipText = "Excelで開く"
        '
        'tsBackup
        '
        Me.tsBackup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBackup.Image = CType(resources.GetObject("tsBackup.Image"), System.Drawing.Image)
        Me.tsBackup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBackup.Name = "tsBackup"
        Me.tsBackup.Size = New System.Drawing.Size(23, 22)
        Me.tsBackup.ToolTipText = "簡易バックアップ用ダイアログを開く"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tsUndo
        '
        Me.tsUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsUndo.Image = CType(resources.GetObject("tsUndo.Image"), System.Drawing.Image)
        Me.tsUndo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsUndo.Name = "tsUndo"
        Me.tsUndo.Size = New System.Drawing.Size(23, 22)
        Me.tsUndo.ToolTipText = "元に戻す"
        '
        'tsRedo
        '
        Me.tsRedo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsRedo.Image = CType(resources.GetObject("tsRedo.Image"), System.Drawing.Image)
        Me.tsRedo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsRedo.Name = "tsRedo"
        Me.tsRedo.Size = New System.Drawing.Size(23, 22)
        Me.tsRedo.ToolTipText = "やり直す"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        'tsTool1
        '
        Me.tsTool1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsTool1.Image = CType(resources.GetObject("tsTool1.Image"), System.Drawing.Image)
        Me.tsTool1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsTool1.Name = "tsTool1"
        Me.tsTool1.Size = New System.Drawing.Size(23, 22)
        Me.tsTool1.ToolTipText = "環境設定ダイアログを開く"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'tsOperation
        '
        Me.tsOperation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsOperation.Image = CType(resources.GetObject("tsOperation.Image"), System.Drawing.Image)
        Me.tsOperation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsOperation.Name = "tsOperation"
        Me.tsOperation.Size = New System.Drawing.Size(23, 22)
        Me.tsOperation.ToolTipText = "操作説明"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnFile, Me.mnSelect, Me.mnHojyo, Me.mnTool, Me.mnHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(992, 26)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnFile
        '
        Me.mnFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnPrint, Me.ToolStripSeparator6, Me.mnExit})
        Me.mnFile.Name = "mnFile"
        Me.mnFile.Size = New System.Drawing.Size(85, 22)
        Me.mnFile.Text = "ファイル(&F)"
        '
        'mnPrint
        '
        Me.mnPrint.Image = CType(resources.GetObject("mnPrint.Image"), System.Drawing.Image)
        Me.mnPrint.Name = "mnPrint"
        Me.mnPrint.Size = New System.Drawing.Size(172, 22)
        Me.mnPrint.Text = "スケジュール印刷"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(169, 6)
        '
        'mnExit
        '
        Me.mnExit.Image = CType(resources.GetObject("mnExit.Image"), System.Drawing.Image)
        Me.mnExit.Name = "mnExit"
        Me.mnExit.Size = New System.Drawing.Size(172, 22)
        Me.mnExit.Text = "閉じる(&X)"
        '
        'mnSelect
        '
        Me.mnSelect.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnCalendarView, Me.mnNoteView, Me.mnTimeView, Me.mnListView, Me.mn2DaysView, Me.ToolStripSeparator11, Me.mnUndo, Me.mnRedo})
        Me.mnSelect.Name = "mnSelect"
        Me.mnSelect.Size = New System.Drawing.Size(61, 22)
        Me.mnSelect.Text = "編集(&E)"
        '
        'mnCalendarView
        '
        Me.mnCalendarView.Image = CType(resources.GetObject("mnCalendarView.Image"), System.Drawing.Image)
        Me.mnCalendarView.Name = "mnCalendarView"
        Me.mnCalendarView.Size = New System.Drawing.Size(190, 22)
        Me.mnCalendarView.Text = "カレンダービュー(&C)"
        '
        'mnNoteView
        '
        Me.mnNoteView.Image = CType(resources.GetObject("mnNoteView.Image"), System.Drawing.Image)
        Me.mnNoteView.Name = "mnNoteView"
        Me.mnNoteView.Size = New System.Drawing.Size(190, 22)
        Me.mnNoteView.Text = "ノートビュー(&N)"
        '
        'mnTimeView
        '
        Me.mnTimeView.Image = CType(resources.GetObject("mnTimeView.Image"), System.Drawing.Image)
        Me.mnTimeView.Name = "mnTimeView"
        Me.mnTimeView.Size = New System.Drawing.Size(190, 22)
        Me.mnTimeView.Text = "タイムビュー(&T)"
        '
        'mnListView
        '
        Me.mnListView.Image = CType(resources.GetObject("mnListView.Image"), System.Drawing.Image)
        Me.mnListView.Name = "mnListView"
        Me.mnListView.Size = New System.Drawing.Size(190, 22)
        Me.mnListView.Text = "リストビュー(&L)"
        '
        'mn2DaysView
        '
        Me.mn2DaysView.Image = CType(resources.GetObject("mn2DaysView.Image"), System.Drawing.Image)
        Me.mn2DaysView.Name = "mn2DaysView"
        Me.mn2DaysView.Size = New System.Drawing.Size(190, 22)
        Me.mn2DaysView.Text = "2Daysビュー(&2)"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(187, 6)
        '
        'mnUndo
        '
        Me.mnUndo.Image = CType(resources.GetObject("mnUndo.Image"), System.Drawing.Image)
        Me.mnUndo.Name = "mnUndo"
        Me.mnUndo.Size = New System.Drawing.Size(190, 22)
        Me.mnUndo.Text = "元に戻す(&U)"
        '
        'mnRedo
        '
        Me.mnRedo.Image = CType(resources.GetObject("mnRedo.Image"), System.Drawing.Image)
        Me.mnRedo.Name = "mnRedo"
        Me.mnRedo.Size = New System.Drawing.Size(190, 22)
        Me.mnRedo.Text = "やり直す(&R)"
        '
        'mnHojyo
        '
        Me.mnHojyo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnCopyToUSB, Me.mnCopyFromUSB, Me.mnKickTimeViewer, Me.ToolStripSeparator7, Me.mnBackup, Me.mnExport, Me.mnExcel, Me.ToolStripSeparator8, Me.mnKinenbiToroku, Me.mnHoliday})
        Me.mnHojyo.Name = "mnHojyo"
        Me.mnHojyo.Size = New System.Drawing.Size(87, 22)
        Me.mnHojyo.Text = "補助機能(&O)"
        '
        'mnCopyToUSB
        '
        Me.mnCopyToUSB.Image = CType(resources.GetObject("mnCopyToUSB.Image"), System.Drawing.Image)
        Me.mnCopyToUSB.Name = "mnCopyToUSB"
        Me.mnCopyToUSB.Size = New System.Drawing.Size(328, 22)
        Me.mnCopyToUSB.Text = "リムーバル媒体へのコピー"
        '
        'mnCopyFromUSB
        '
        Me.mnCopyFromUSB.Image = CType(resources.GetObject("mnCopyFromUSB.Image"), System.Drawing.Image)
        Me.mnCopyFromUSB.Name = "mnCopyFromUSB"
        Me.mnCopyFromUSB.Size = New System.Drawing.Size(328, 22)
        Me.mnCopyFromUSB.Text = "リムーバル媒体からルートフォルダへのコビー"
        '
        'mnKickTimeViewer
        '
        Me.mnKickTimeViewer.Image = CType(resources.GetObject("mnKickTimeViewer.Image"), System.Drawing.Image)
        Me.mnKickTimeViewer.Name = "mnKickTimeViewer"
        Me.mnKickTimeViewer.Size = New System.Drawing.Size(328, 22)
        Me.mnKickTimeViewer.Text = "通知監視ビューア"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(325, 6)
        '
        'mnBackup
        '
        Me.mnBackup.Image = CType(resources.GetObject("mnBackup.Image"), System.Drawing.Image)
        Me.mnBackup.Name = "mnBackup"
        Me.mnBackup.Size = New System.Drawing.Size(328, 22)
        Me.mnBackup.Text = "簡易バックアップ"
        '
        'mnExport
        '
        Me.mnExport.Image = CType(resources.GetObject("mnExport.Image"), System.Drawing.Image)
        Me.mnExport.Name = "mnExport"
        Me.mnExport.Size = New System.Drawing.Size(328, 22)
        Me.mnExport.Text = "スケジュールデータのエクスポート"
        '
        'mnExcel
        '
        Me.mnExcel.Image = CType(resources.GetObject("mnExcel.Image"), System.Drawing.Image)
        Me.mnExcel.Name = "mnExcel"
        Me.mnExcel.Size = New System.Drawing.Size(328, 22)
        Me.mnExcel.Text = "Excelへの出力"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(325, 6)
        '
        'mnKinenbiToroku
        '
        Me.mnKinenbiToroku.Image = CType(resources.GetObject("mnKinenbiToroku.Image"), System.Drawing.Image)
        Me.mnKinenbiToroku.Name = "mnKinenbiToroku"
        Me.mnKinenbiToroku.Size = New System.Drawing.Size(328, 22)
        Me.mnKinenbiToroku.Text = "記念日の登録"
        '
        'mnHoliday
        '
        Me.mnHoliday.Image = CType(resources.GetObject("mnHoliday.Image"), System.Drawing.Image)
        Me.mnHoliday.Name = "mnHoliday"
        Me.mnHoliday.Size = New System.Drawing.Size(328, 22)
        Me.mnHoliday.Text = "休日の登録"
        '
        'mnTool
        '
        Me.mnTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnTool1})
        Me.mnTool.Name = "mnTool"
        Me.mnTool.Size = New System.Drawing.Size(86, 22)
        Me.mnTool.Text = "環境設定(&T)"
        '
        'mnTool1
        '
        Me.mnTool1.Image = CType(resources.GetObject("mnTool1.Image"), System.Drawing.Image)
        Me.mnTool1.Name = "mnTool1"
        Me.mnTool1.Size = New System.Drawing.Size(124, 22)
        Me.mnTool1.Text = "環境設定"
        '
        'mnHelp
        '
        Me.mnHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnOperation, Me.mnShiharai, Me.ToolStripSeparator9, Me.mnVersion})
        Me.mnHelp.Name = "mnHelp"
        Me.mnHelp.Size = New System.Drawing.Size(75, 22)
        Me.mnHelp.Text = "ヘルプ(&H)"
        '
        'mnOperation
        '
        Me.mnOperation.Image = CType(resources.GetObject("mnOperation.Image"), System.Drawing.Image)
        Me.mnOperation.Name = "mnOperation"
        Me.mnOperation.Size = New System.Drawing.Size(160, 22)
        Me.mnOperation.Text = "操作方法(&H)"
        '
        'mnShiharai
        '
        Me.mnShiharai.Name = "mnShiharai"
        Me.mnShiharai.Size = New System.Drawing.Size(160, 22)
        Me.mnShiharai.Text = "お支払い方法"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(157, 6)
        '
        'mnVersion
        '
        Me.mnVersion.Name = "mnVersion"
        Me.mnVersion.Size = New System.Drawing.Size(160, 22)
        Me.mnVersion.Text = "バージョン情報"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmNotifyReturn, Me.cmNotifyMax, Me.ToolStripSeparator22, Me.cmNotifyClose, Me.ToolStripSeparator10, Me.cmCancel})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip4"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(211, 104)
        '
        'cmNotifyReturn
        '
        Me.cmNotifyReturn.Image = CType(resources.GetObject("cmNotifyReturn.Image"), System.Drawing.Image)
        Me.cmNotifyReturn.Name = "cmNotifyReturn"
        Me.cmNotifyReturn.Size = New System.Drawing.Size(210, 22)
        Me.cmNotifyReturn.Text = "元のサイズに戻す"
        '
        'cmNotifyMax
        '
        Me.cmNotifyMax.Image = CType(resources.GetObject("cmNotifyMax.Image"), System.Drawing.Image)
        Me.cmNotifyMax.Name = "cmNotifyMax"
        Me.cmNotifyMax.Size = New System.Drawing.Size(210, 22)
        Me.cmNotifyMax.Text = "最大化して開く"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(207, 6)
        '
        'cmNotifyClose
        '
        Me.cmNotifyClose.Image = CType(resources.GetObject("cmNotifyClose.Image"), System.Drawing.Image)
        Me.cmNotifyClose.Name = "cmNotifyClose"
        Me.cmNotifyClose.Size = New System.Drawing.Size(210, 22)
        Me.cmNotifyClose.Text = "徒然MyPlan.NXを閉じる"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(207, 6)
        '
        'cmCancel
        '
        Me.cmCancel.Name = "cmCancel"
        Me.cmCancel.Size = New System.Drawing.Size(210, 22)
        Me.cmCancel.Text = "キャンセル"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ssLabel1, Me.ssLabel2})
        Me.StatusStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 550)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(992, 23)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ssLabel1
        '
        Me.ssLabel1.Name = "ssLabel1"
        Me.ssLabel1.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.ssLabel1.Size = New System.Drawing.Size(78, 18)
        Me.ssLabel1.Text = "ssLabel1"
        Me.ssLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ssLabel2
        '
        Me.ssLabel2.Name = "ssLabel2"
        Me.ssLabel2.Size = New System.Drawing.Size(58, 18)
        Me.ssLabel2.Text = "ssLabel2"
        '
        'frmMDIForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Menu
        Me.ClientSize = New System.Drawing.Size(992, 573)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(600, 400)
        Me.Name = "frmMDIForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "徒然MyPlan.NX"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
