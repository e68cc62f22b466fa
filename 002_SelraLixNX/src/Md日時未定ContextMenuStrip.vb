Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Math
Imports System.Collections.Generic
Imports System.ComponentModel
Imports LorraRia.TALNOREL
Imports DalmeVo.NX
Imports ICSharpCode.SharpZipLib.Zip

Module Md日時未定ContextMenuStrip

#Region "todoコンテキストメニュー"

    Public WithEvents TodoContextMenuStrip As ContextMenuStrip
#Region " TODO(コンテキストメニュー)"
    Public WithEvents csTodoClear As New ToolStripMenuItem
    Public WithEvents csTodoCopy As ToolStripMenuItem
    Public WithEvents csTodoCut As ToolStripMenuItem
    Public WithEvents csTodoPaste As ToolStripMenuItem
    Public WithEvents csTodoRowInsertAndInput As ToolStripMenuItem
    Public WithEvents csTodoRowInsert As ToolStripMenuItem
    Public WithEvents csTodoRowDelete As ToolStripMenuItem
    Public WithEvents csTodoRowGrid As ToolStripMenuItem
    Public WithEvents csTodoClass As ToolStripMenuItem
    Public WithEvents csTodoDate As ToolStripMenuItem
    Public WithEvents csTodoKanryo As ToolStripMenuItem
    Public WithEvents csTodoCancel As ToolStripMenuItem

    Private ToolStripSeparator1 As ToolStripSeparator
    Private ToolStripSeparator2 As ToolStripSeparator
    Private ToolStripSeparator3 As ToolStripSeparator
    Private ToolStripSeparator4 As ToolStripSeparator
    Private ToolStripSeparator5 As ToolStripSeparator

    ''' <summary>
    ''' Creates the fixed menu items and adds them in display order, with separators between the
    ''' groups. Items are matched later by their Name strings, so each Name must equal the string in
    ''' the ItemClicked Select Case.
    ''' </summary>
    Public Sub TodoContextMenuCreateSub()

        TodoContextMenuStrip = New System.Windows.Forms.ContextMenuStrip


        csTodoClear = New System.Windows.Forms.ToolStripMenuItem
        csTodoCopy = New System.Windows.Forms.ToolStripMenuItem
        csTodoCut = New System.Windows.Forms.ToolStripMenuItem
        csTodoPaste = New System.Windows.Forms.ToolStripMenuItem
        csTodoRowInsertAndInput = New System.Windows.Forms.ToolStripMenuItem
        csTodoRowInsert = New System.Windows.Forms.ToolStripMenuItem
        csTodoRowDelete = New System.Windows.Forms.ToolStripMenuItem
        csTodoRowGrid = New System.Windows.Forms.ToolStripMenuItem
        csTodoClass = New System.Windows.Forms.ToolStripMenuItem
        csTodoDate = New System.Windows.Forms.ToolStripMenuItem
        csTodoKanryo = New System.Windows.Forms.ToolStripMenuItem
        csTodoCancel = New System.Windows.Forms.ToolStripMenuItem
        ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator


        ' The order here is the order shown on screen; moving an entry here changes only its place
        ' in the menu.
        TodoContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {csTodoClear, ToolStripSeparator1, csTodoCopy, csTodoCut, csTodoPaste, ToolStripSeparator2, csTodoRowInsertAndInput, csTodoRowInsert, csTodoRowDelete, csTodoRowGrid, ToolStripSeparator3, csTodoClass, csTodoDate, ToolStripSeparator4, csTodoKanryo, ToolStripSeparator5, csTodoCancel})


        TodoContextMenuStrip.Name = "todoContextMenuStrip"

        '
        'csTodoClear
        '
        csTodoClear.Image = My.Resources.Resources.消しゴム_16
        csTodoClear.Name = "csTodoClear"
        csTodoClear.Text = "クリア"

        '
        'csTodoCopy
        '
        csTodoCopy.Image = My.Resources.Resources.copy_16
        csTodoCopy.Name = "csTodoCopy"
        csTodoCopy.Text = "コピー"
        '
        'csTodoCut
        '
        csTodoCut.Image = My.Resources.Resources.cut_16
        csTodoCut.Name = "csTodoCut"
        csTodoCut.Text = "切り取り"
        '
        'csTodoPaste
        '
        csTodoPaste.Image = My.Resources.Resources.paste_16
        csTodoPaste.Name = "csTodoPaste"
        csTodoPaste.Text = "貼り付け"

        '
        'csTodoRowInsertAndInput
        '
        csTodoRowInsertAndInput.Image = My.Resources.Resources.RowInsertAndInput_16
        csTodoRowInsertAndInput.Name = "csTodoRowInsertAndInput"
        csTodoRowInsertAndInput.Text = "行の挿入と入力ﾎﾞｯｸｽ"
        '
        'csTodoRowInsert
        '
        csTodoRowInsert.Image = My.Resources.Resources.RowInsert_16
        csTodoRowInsert.Name = "csTodoRowInsert"
        csTodoRowInsert.Text = "行の挿入"
        '
        'csTodoRowDelete
        '
        csTodoRowDelete.Image = My.Resources.Resources.RowDelete_16
        csTodoRowDelete.Name = "csTodoRowDelete"
        csTodoRowDelete.Text = "行の削除"
        '
        'csTodoRowGrid
        '
        csTodoRowGrid.Image = My.Resources.Resources.RowBorder_16
        csTodoRowGrid.Name = "csTodoRowGrid"
        csTodoRowGrid.Text = "協調枠で囲む"
        '
        'csTodoClass
        '
        csTodoClass.Image = My.Resources.Resources.classColor_16
        csTodoClass.Name = "csTodoClass"
        csTodoClass.Text = "クラス割り当て"
        '
        'csTodoDate
        '
        csTodoDate.Image = My.Resources.Resources.calendar_16
        csTodoDate.Name = "csTodoDate"
        csTodoDate.Text = "発生日を変更する"
        '
        'csTodoKanryo
        '
        csTodoKanryo.Image = My.Resources.Resources.kanryo_16
        csTodoKanryo.Name = "csTodoKanryo"
        csTodoKanryo.Text = "完了"
        '
        'csTodoCancel
        '
        csTodoCancel.Name = "csTodoCancel"
        csTodoCancel.Text = "キャンセル"

    End Sub

    Public Sub TodoClassContextMenuDisposeSub()
        TodoContextMenuStrip.Dispose()
        csTodoClear.Dispose()
        csTodoCopy.Dispose()
        csTodoCut.Dispose()
        csTodoPaste.Dispose()

        csTodoRowInsertAndInput.Dispose()
        csTodoRowInsert.Dispose()
        csTodoRowDelete.Dispose()
        csTodoRowGrid.Dispose()
        csTodoClass.Dispose()
        csTodoDate.Dispose()
        csTodoKanryo.Dispose()
        csTodoCancel.Dispose()

        ToolStripSeparator1.Dispose()
        ToolStripSeparator2.Dispose()
        ToolStripSeparator3.Dispose()
        ToolStripSeparator4.Dispose()
        ToolStripSeparator5.Dispose()
    End Sub


	Public Sub TodoContextMenuOpenSub(ByVal sender As DataGridView, ByVal e As MouseEventArgs)

		If e.Button = Windows.Forms.MouseButtons.Right Then
			Dim hti As Windows.Forms.DataGridView.HitTestInfo = sender.HitTest(e.X, e.Y)
			If hti.Type = Windows.Forms.DataGridViewHitTestType.Cell Then

				' Clears the selection so that only the clicked row, coloured later by the Opening
				' handler, is marked while the menu is open.
				sender.ClearSelection()

				' csRowIdx is the row every later handler works on, until the next right-click
				' sets it again.
				csRowIdx = hti.RowIndex
				' Empty text disables the items that work on content: clear, copy, cut, frame,
				' class, date and completion. Insert and Cancel stay enabled on every row.
				Dim str As String = sender.Item(1, csRowIdx).Value

				'todoClear
				csTodoClear.Enabled = IIf(str = "", False, True)

				'todoCopy
				csTodoCopy.Enabled = csTodoClear.Enabled

				'todoCut
				csTodoCut.Enabled = csTodoClear.Enabled

				'todoPaste
				csTodoPaste.Enabled = ClipboardPresentCheck()

				'todoRowGrid
				csTodoRowGrid.Enabled = csTodoClear.Enabled

				'todoClass
				csTodoClass.Enabled = csTodoClear.Enabled

				'todoDate
				csTodoDate.Enabled = csTodoClear.Enabled

				'todoKanryo
				csTodoKanryo.Enabled = csTodoClear.Enabled

				'todoRowDelete
				csTodoRowDelete.Enabled = IIf(sender.Rows(csRowIdx).IsNewRow, False, True)

				'todoRowGrid.Text
				csTodoRowGrid.Text = IIf(sender.Item(3, csRowIdx).Value = "1", "標準枠に戻す", "協調枠で囲む")

				' Passes the text cell and the completion item to kanryoTextSetSub before the menu
				' is shown.
				kanryoTextSetSub(sender.Item(1, csRowIdx), csTodoKanryo)

				' Show raises Opening, which does the highlighting and builds the submenus.
				TodoContextMenuStrip.Show(sender, e.X, e.Y)
			End If
		End If

	End Sub

	''' <summary>
	''' Saves the column-1 back colour and paints columns 0 and 1 light steel blue. Only one colour
	''' is saved because the class and paste code always give both cells the same colour. csOpenFlag
	''' = True tells Closing that a restore is pending.
	''' </summary>
	Private Sub TodoContextMenuStrip_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TodoContextMenuStrip.Opening

		csBackColorSave = TodoDGView.Item(1, csRowIdx).Style.BackColor
		TodoDGView.Item(0, csRowIdx).Style.BackColor = Color.LightSteelBlue
		TodoDGView.Item(1, csRowIdx).Style.BackColor = Color.LightSteelBlue

		'クラスコンテキストメニュー
		ClassContextMenuCreateSub(csTodoClass)

		'発生日コンテキストメニュー
		DateContextMenuCreateSub()

		csOpenFlag = True

	End Sub

	''' <summary>
	''' Disposes the submenus built in Opening. It restores the saved colour only if no action has
	''' cleared csOpenFlag, so a class change or insert keeps its new colours.
	''' </summary>
	Private Sub TodoContextMenuStrip_Closing(ByVal sender As Object, ByVal e As ToolStripDropDownClosingEventArgs) Handles TodoContextMenuStrip.Closing

		ClassContextMenuDisposeSub()

		DateContextMenuDisposeSub()

		If csOpenFlag = True Then
			TodoDGView.Item(0, csRowIdx).Style.BackColor = csBackColorSave
			TodoDGView.Item(1, csRowIdx).Style.BackColor = csBackColorSave

			csOpenFlag = False
		End If

	End Sub

	''' <summary>
	''' Sends the clicked item to its routine by Name. Class and date choices are handled by their
	''' own dropdown handlers; Cancel has no case and just lets the menu close.
	''' </summary>
	Private Sub TodoContextMenuStrip_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles TodoContextMenuStrip.ItemClicked

		Select Case e.ClickedItem.Name
			Case "csTodoClear"
				csTodoClearSub()

			Case "csTodoCopy"
				csTodoCopySub(TodoDGView.Item(1, csRowIdx).Value)

			Case "csTodoCut"
				csTodoCutSub(TodoDGView.Item(1, csRowIdx).Value)

			Case "csTodoPaste"
				csTodoPasteSub()

			Case "csTodoRowInsertAndInput"
				csTodoRowInsertAndInputSub()

			Case "csTodoRowInsert"
				csTodoRowInsertSub()

			Case "csTodoRowDelete"
				csTodoRowDeleteSub()

			Case "csTodoRowGrid"
				csTodoRowGridSub()

			Case "csTodoKanryo"
				csTodoKanryoSub()

		End Select

	End Sub


	''' <summary>
	''' Snapshots the undo state, empties the row, then saves it. csOpenFlag is cleared so that
	''' Closing does not put the old class colour back on the emptied row.
	''' </summary>
	Private Sub csTodoClearSub()
		'クリア
		PreUndoDataSaveSub(2)
		TodoRowClearSub(csRowIdx)
		csOpenFlag = False
		doTodoSaveSub(csRowIdx)
		UndoDataSaveSub(2)

	End Sub

	''' <summary>
	''' Writes a tab-separated record: field 0 is the "?*%" marker, fields 1, 2 and 5 are empty,
	''' field 3 is the text, 4 the class ID, 6 the completion flag and 7 the frame flag.
	''' csTodoPasteSub reads back this same layout.
	''' </summary>
	Private Sub csTodoCopySub(ByVal TodoText As String)
		'コピー

		Dim kubun As Integer = TodoDGView.Item(2, csRowIdx).Value
		Dim kanryo As Integer = kanryoFlagSetFunction(TodoDGView.Item(0, csRowIdx))
		Dim gridFlag As Integer = TodoDGView.Item(3, csRowIdx).Value

		' The False argument means the data is not kept on the clipboard after the application
		' exits.
		Clipboard.SetDataObject("?*%" & vbTab & vbTab & vbTab & TodoText & vbTab & kubun & vbTab & vbTab & kanryo & vbTab & gridFlag, False)

	End Sub

	Private Sub csTodoCutSub(ByVal TodoText As String)
		'切り取り
		'クリア
		PreUndoDataSaveSub(2)
		csTodoCopySub(TodoText)
		csTodoClearSub()
		UndoDataSaveSub(2)

	End Sub

	''' <summary>
	''' Does nothing to the grid when the clipboard text is empty; csOpenFlag is still cleared, so
	''' the row colour is not restored on close.
	''' </summary>
	Private Sub csTodoPasteSub()
		'貼り付け

		Dim ClipStr As String = ClipboardGetText()
		If ClipStr <> "" Then
			PreUndoDataSaveSub(2)
			Dim StrArr() As String = Split(ClipStr, vbTab)

			' A paste counts as an internal record only if field 0 is the marker and there are at
			' least five fields. For example, "?*%" + three tabs + "Buy" + tab + "2" splits into
			' indexes 0 to 4 and is accepted.
			If StrArr(0) = "?*%" And StrArr.GetUpperBound(0) >= 4 Then
				' Widens the array to indexes 0 to 7. The new slots are Nothing, which compares
				' equal to "", so in the example above fields 6 and 7 become "0" while field 4
				' stays "2".
				ReDim Preserve StrArr(7)
				If StrArr(4) = "" Then StrArr(4) = "0"
				If StrArr(6) = "" Then StrArr(6) = "0"
				If StrArr(7) = "" Then StrArr(7) = "0"
				' The pasted row always gets today's date, not the date of the copied row.
				TodoDGView.Item(0, csRowIdx).Value = Today.ToString("yy/MM/dd")
				TodoDGView.Item(1, csRowIdx).Value = StrArr(3)
				TodoDGView.Item(2, csRowIdx).Value = StrArr(4)
				TodoDGView.Item(3, csRowIdx).Value = StrArr(7)

				KanryoStrikeoutSetSub(TodoDGView, 0, csRowIdx, StrArr(6))

				' Colours column 0 from the pasted class ID and copies that colour to column 1, so
				' both cells match, as the Opening handler expects.
				TodoDGView.Item(0, csRowIdx).Style.BackColor = classIDColorSet(StrArr(4))
				TodoDGView.Item(1, csRowIdx).Style.BackColor = TodoDGView.Item(0, csRowIdx).Style.BackColor

				doTodoSaveSub(csRowIdx)
			Else
				' Any other clipboard text is treated as plain text: the row is cleared, dated
				' today, and the text is stored with tabs and all CR/LF removed, so multi-line
				' text becomes one line.
				TodoRowClearSub(csRowIdx)
				TodoDGView.Item(0, csRowIdx).Value = Today.ToString("yy/MM/dd")
				'一時変数にクリップボードの貼付内容を退避。その後クリップボードの改行コードを削除
				Dim ClipboardStr As String = ClipStr.Replace(vbTab, "").Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "")
				'画面にTODOを追加
				TodoDGView.Item(1, csRowIdx).Value = ClipboardStr
				doTodoSaveSub(csRowIdx)
			End If

			UndoDataSaveSub(2)

		End If

		csOpenFlag = False

	End Sub



	''' <summary>
	''' Same insert as csTodoRowInsertSub, then it places TextBox2 over the text cell of the new
	''' row, empties it and focuses it so the user can type at once.
	''' </summary>
	Private Sub csTodoRowInsertAndInputSub()

		'行を挿入と入力ﾎﾞｯｸｽ
		PreUndoDataSaveSub(2)
		' Inserting at csRowIdx pushes the highlighted row down to csRowIdx + 1. That row gets its
		' saved colour back there, because Closing would only look at csRowIdx.
		TodoDGView.Rows.Insert(csRowIdx)
		TodoDGView.Item(0, csRowIdx + 1).Style.BackColor = csBackColorSave
		TodoDGView.Item(1, csRowIdx + 1).Style.BackColor = csBackColorSave

		' The new row starts with class 0 and no frame.
		TodoDGView.Item(2, csRowIdx).Value = 0
		TodoDGView.Item(3, csRowIdx).Value = 0
		csOpenFlag = False
		doTodoSaveSub(csRowIdx)
		UndoDataSaveSub(2)

		TodoColIdx = 1
		TodoRowIdx = csRowIdx
		TodoDGView.CurrentCell = TodoDGView.Item(TodoColIdx, TodoRowIdx)

		TextBoxSetSub(TodoDGView, TodoColIdx, TodoRowIdx, TextBox2)

		TextBox2.Text = ""
		TextBox2.Visible = True
		TextBox2.BringToFront()
		TextBox2.Focus()

	End Sub

	Private Sub csTodoRowInsertSub()
		'行の挿入
		PreUndoDataSaveSub(2)
		' Same shift as in the insert-and-input case: the old row moves to csRowIdx + 1 and gets
		' its colour back there. The blank row at csRowIdx is saved with class 0 and no frame.
		TodoDGView.Rows.Insert(csRowIdx)
		TodoDGView.Item(0, csRowIdx + 1).Style.BackColor = csBackColorSave
		TodoDGView.Item(1, csRowIdx + 1).Style.BackColor = csBackColorSave

		TodoDGView.Item(2, csRowIdx).Value = 0
		TodoDGView.Item(3, csRowIdx).Value = 0
		csOpenFlag = False
		doTodoSaveSub(csRowIdx)
		UndoDataSaveSub(2)

	End Sub


	''' <summary>
	''' The highlighted row is gone after RemoveAt, so csOpenFlag is cleared to stop Closing from
	''' recolouring the row that now sits at csRowIdx. Deletion is disabled for the grid's new row,
	''' so RemoveAt never gets that row.
	''' </summary>
	Private Sub csTodoRowDeleteSub()
		'行の削除
		PreUndoDataSaveSub(2)
		TodoDGView.Rows.RemoveAt(csRowIdx)
		csOpenFlag = False
		doTodoSaveSub(csRowIdx)
		UndoDataSaveSub(2)

	End Sub


	''' <summary>
	''' Toggles column 3 between "1" and "0". Any value other than "1" becomes "1". InvalidateRow
	''' forces a repaint so the frame change shows at once.
	''' </summary>
	Private Sub csTodoRowGridSub()
		'行に枠付け(下あたり)
		PreUndoDataSaveSub(2)
		TodoDGView.Item(3, csRowIdx).Value = IIf(TodoDGView.Item(3, csRowIdx).Value = "1", "0", "1")
		TodoDGView.InvalidateRow(csRowIdx)
		doTodoSaveSub(csRowIdx)
		UndoDataSaveSub(2)

	End Sub


	''' <summary>
	''' Reads the current completion flag from the date cell and passes its opposite to
	''' KanryoStrikeoutSetSub: 0 becomes 1, and any other value becomes 0.
	''' </summary>
	Private Sub csTodoKanryoSub()
		'完了
		PreUndoDataSaveSub(2)

		Dim kanryo As Integer = kanryoFlagSetFunction(TodoDGView.Item(0, csRowIdx))
		KanryoStrikeoutSetSub(TodoDGView, 0, csRowIdx, IIf(kanryo = 0, 1, 0))
		doTodoSaveSub(csRowIdx)
		UndoDataSaveSub(2)

	End Sub

	'クラス
	Private Sub csTodoClass_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles csTodoClass.DropDownOpening
		ClassDropDownOpeningSub(TodoDGView.Item(2, csRowIdx).Value)
	End Sub

	Private Sub csTodoClass_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles csTodoClass.DropDownClosed
		ClassDropDownClosedSub()
	End Sub


	''' <summary>
	''' The item name is lowered and compared as a string against "csclass00" and "csclass06", so
	''' only the names in that range get through.
	''' </summary>
	Private Sub csTodoClass_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles csTodoClass.DropDownItemClicked

		'色設定
		'-------------------------------------------------
		If e.ClickedItem.Name.ToString().ToLower() >= "csclass00" And e.ClickedItem.Name.ToString().ToLower() <= "csclass06" Then

			PreUndoDataSaveSub(2)

			' Takes the last two characters as the number and shifts it: names ending 00 to 05
			' give class IDs 1 to 6, and 06 gives 0. For example, csClass02 gives ID 3.
			Dim ClassID As Integer = Int(Right(e.ClickedItem.Name.ToString, 2))
			ClassID = IIf(ClassID = 6, 0, ClassID + 1)


			TodoDGView.Item(0, csRowIdx).Style.BackColor = classIDColorSet(ClassID)
			TodoDGView.Item(1, csRowIdx).Style.BackColor = classIDColorSet(ClassID)
			TodoDGView.Item(2, csRowIdx).Value = ClassID

			doTodoSaveSub(csRowIdx)
			UndoDataSaveSub(2)
			' Cleared so that Closing keeps the new class colour instead of restoring the saved
			' one.
			csOpenFlag = False

		End If
	End Sub

#End Region

#Region "発生日コンテクストメニュー"

    ''' <summary>
    ''' These ten items are created on each opening by DateContextMenuCreateSub and disposed on each
    ''' closing by DateContextMenuDisposeSub.
    ''' </summary>
    Public WithEvents csTodoDate01 As ToolStripMenuItem
    Public WithEvents csTodoDate02 As ToolStripMenuItem
    Public WithEvents csTodoDate03 As ToolStripMenuItem
    Public WithEvents csTodoDate04 As ToolStripMenuItem
    Public WithEvents csTodoDate05 As ToolStripMenuItem
    Public WithEvents csTodoDate06 As ToolStripMenuItem
    Public WithEvents csTodoDate07 As ToolStripMenuItem
    Public WithEvents csTodoDate08 As ToolStripMenuItem
    Public WithEvents csTodoDate09 As ToolStripMenuItem
    Public WithEvents csTodoDate10 As ToolStripMenuItem


	''' <summary>
	''' Fills the date submenu with today and the nine days before it, newest first. Each label is
	''' "yy/MM/dd", then the weekday in brackets, plus a marker for today and yesterday. The label
	''' text is coloured by weekday.
	''' </summary>
	Public Sub DateContextMenuCreateSub()

		csTodoDate01 = New System.Windows.Forms.ToolStripMenuItem
		csTodoDate02 = New System.Windows.Forms.ToolStripMenuItem
		csTodoDate03 = New System.Windows.Forms.ToolStripMenuItem
		csTodoDate04 = New System.Windows.Forms.ToolStripMenuItem
		csTodoDate05 = New System.Windows.Forms.ToolStripMenuItem
		csTodoDate06 = New System.Windows.Forms.ToolStripMenuItem
		csTodoDate07 = New System.Windows.Forms.ToolStripMenuItem
		csTodoDate08 = New System.Windows.Forms.ToolStripMenuItem
		csTodoDate09 = New System.Windows.Forms.ToolStripMenuItem
		csTodoDate10 = New System.Windows.Forms.ToolStripMenuItem

		csTodoDate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {csTodoDate01, csTodoDate02, csTodoDate03, csTodoDate04, csTodoDate05, csTodoDate06, csTodoDate07, csTodoDate08, csTodoDate09, csTodoDate10})

		'
		'csTodoDate01
		'
		csTodoDate01.Image = Nothing
		csTodoDate01.Name = "csTodoDate01"
		csTodoDate01.Text = Today.ToString("yy/MM/dd") & YobiDispFunction(Today) & "※今日"
		csTodoDate01.ForeColor = YobiColorGetFunction(Today)

		'
		'csTodoDate02
		'
		csTodoDate02.Image = Nothing
		csTodoDate02.Name = "csTodoDate02"
		csTodoDate02.Text = Today.AddDays(-1).ToString("yy/MM/dd") & YobiDispFunction(Today.AddDays(-1)) & "※昨日"
		csTodoDate02.ForeColor = YobiColorGetFunction(Today.AddDays(-1))

		'
		'csTodoDate03
		'
		csTodoDate03.Image = Nothing
		csTodoDate03.Name = "csTodoDate03"
		csTodoDate03.Text = Today.AddDays(-2).ToString("yy/MM/dd") & YobiDispFunction(Today.AddDays(-2))
		csTodoDate03.ForeColor = YobiColorGetFunction(Today.AddDays(-2))

		'
		'csTodoDate04
		'
		csTodoDate04.Image = Nothing
		csTodoDate04.Name = "csTodoDate04"
		csTodoDate04.Text = Today.AddDays(-3).ToString("yy/MM/dd") & YobiDispFunction(Today.AddDays(-3))
		csTodoDate04.ForeColor = YobiColorGetFunction(Today.AddDays(-3))

		'
		'csTodoDate05
		'
		csTodoDate05.Image = Nothing
		csTodoDate05.Name = "csTodoDate05"
		csTodoDate05.Text = Today.AddDays(-4).ToString("yy/MM/dd") & YobiDispFunction(Today.AddDays(-4))
		csTodoDate05.ForeColor = YobiColorGetFunction(Today.AddDays(-4))

		'
		'csTodoDate06
		'
		csTodoDate06.Image = Nothing
		csTodoDate06.Name = "csTodoDate06"
		csTodoDate06.Text = Today.AddDays(-5).ToString("yy/MM/dd") & YobiDispFunction(Today.AddDays(-5))
		csTodoDate06.ForeColor = YobiColorGetFunction(Today.AddDays(-5))

		'
		'csTodoDate07
		'
		csTodoDate07.Image = Nothing
		csTodoDate07.Name = "csTodoDate07"
		csTodoDate07.Text = Today.AddDays(-6).ToString("yy/MM/dd") & YobiDispFunction(Today.AddDays(-6))
		csTodoDate07.ForeColor = YobiColorGetFunction(Today.AddDays(-6))

		'
		'csTodoDate08
		'
		csTodoDate08.Image = Nothing
		csTodoDate08.Name = "csTodoDate08"
		csTodoDate08.Text = Today.AddDays(-7).ToString("yy/MM/dd") & YobiDispFunction(Today.AddDays(-7))
		csTodoDate08.ForeColor = YobiColorGetFunction(Today.AddDays(-7))

		'
		'csTodoDate09
		'
		csTodoDate09.Image = Nothing
		csTodoDate09.Name = "csTodoDate09"
		csTodoDate09.Text = Today.AddDays(-8).ToString("yy/MM/dd") & YobiDispFunction(Today.AddDays(-8))
		csTodoDate09.ForeColor = YobiColorGetFunction(Today.AddDays(-8))

		'
		'csTodoDate10
		'
		csTodoDate10.Image = Nothing
		csTodoDate10.Name = "csTodoDate10"
		csTodoDate10.Text = Today.AddDays(-9).ToString("yy/MM/dd") & YobiDispFunction(Today.AddDays(-9))
		csTodoDate10.ForeColor = YobiColorGetFunction(Today.AddDays(-9))

	End Sub

	''' <summary>
	''' DayOfWeek runs from 0 for Sunday to 6 for Saturday, so Mod 7 leaves it unchanged and it
	''' indexes the seven-name array directly.
	''' </summary>
	Private Function YobiDispFunction(ByVal Hizuke As Date) As String
		Dim Youbi = {"日", "月", "火", "水", "木", "金", "土"}
		Return "(" & Youbi(Hizuke.DayOfWeek Mod 7) & ")"

	End Function

	''' <summary>
	''' Sunday (0) is red, Saturday (6) is blue, and every other day is black.
	''' </summary>
	Private Function YobiColorGetFunction(ByVal Hizuke As Date) As System.Drawing.Color

		Select Case Hizuke.DayOfWeek Mod 7
			Case 0
				Return Color.Red
			Case 6
				Return Color.Blue
			Case Else
				Return Color.Black
		End Select

	End Function

	Public Sub DateContextMenuDisposeSub()

		csTodoDate01.Dispose()
		csTodoDate02.Dispose()
		csTodoDate03.Dispose()
		csTodoDate04.Dispose()
		csTodoDate05.Dispose()
		csTodoDate06.Dispose()
		csTodoDate07.Dispose()
		csTodoDate08.Dispose()
		csTodoDate09.Dispose()
		csTodoDate10.Dispose()

	End Sub

	''' <summary>
	''' The first eight characters of each label are exactly its "yy/MM/dd" part, so this keeps the
	''' date and drops the weekday and marker. The date items are the only items this submenu gets,
	''' so each click here is one of them.
	''' </summary>
	Private Sub csTodoDate_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles csTodoDate.DropDownItemClicked

		PreUndoDataSaveSub(2)
		TodoDGView.Item(0, csRowIdx).Value = e.ClickedItem.Text.Substring(0, 8)
		doTodoSaveSub(csRowIdx)
		UndoDataSaveSub(2)
		csOpenFlag = False

	End Sub

#End Region

#End Region

End Module
