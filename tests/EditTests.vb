Imports System.Reflection
Imports System.Text
Imports System.Xml
Imports SelraLix.NX

''' <summary>
''' Editing the entries of a day from the views: the input dialogs, the context menus, drag and
''' drop, and undo/redo.
''' </summary>
Public Class EditTests
    Private Shared ReadOnly SJis As Encoding = Encoding.GetEncoding(932)
    Private Shared root As String

    ''' <summary>A data folder with a day off of this year (no reminder at Shown), opened in view.</summary>
    Private Shared Sub Prepare(view As Integer)
        root = StartTests.NewRoot()
        Directory.CreateDirectory(root)
        File.WriteAllText(Path.Combine(root, "HolidayXmlFile.xml"),
                   "<?xml version='1.0' encoding='shift_jis'?><休日Root><休日 date=""" & Today.Year & "/1/1""/></休日Root>", SJis)
        SaveSetting("SelraLix.NX", "Startup", "CurrentView", view.ToString)
        StartTests.AnswerLicence()
    End Sub

    Private Shared Sub Finish()
        Assert.Equal(0, Ui.Pending)
    End Sub

    Private Shared Function DayFile(d As Date) As String
        Return DayPath(root, d)
    End Function

    ''' <summary>Writes a day file; each entry is "title|start|end|class|reminder|done".</summary>
    Private Shared Sub WriteDay(d As Date, ParamArray entries() As String)
        WriteCoded(DayFile(d), String.Concat(entries.Select(Function(en)
                                                                Dim f = en.Split("|"c)
                                                                Return Record(f(0), f(1), f(2), f(3), f(4), f(5))
                                                            End Function)))
    End Sub

    ''' <summary>Reads a day file back as "title|start|end|class|reminder|done" lines joined by ";".</summary>
    Private Shared Function ReadDay(d As Date) As String
        If Not File.Exists(DayFile(d)) Then Return ""
        Dim text = SJis.GetString(Crypt(File.ReadAllBytes(DayFile(d)))).Replace(vbCr, "")
        ' Each record is 13 lines: six marker/value pairs (title, color, time, tim2, kida, kanr) and a blank line.
        Dim l = text.Split(CChar(vbLf))
        Dim recs As New List(Of String)
        For r = 0 To l.Length - 12 Step 13
            recs.Add(String.Join("|", l(r + 1), l(r + 5), l(r + 7), l(r + 3), l(r + 9), l(r + 11)))
        Next
        Return String.Join(";", recs)
    End Function

    ''' <summary>Raises a mouse event on a control as the framework does (Down, Move, Up).</summary>
    Private Shared Sub Mouse(c As Control, kind As String, btn As MouseButtons, p As Point)
        GetType(Control).GetMethod("OnMouse" & kind, BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(c, New Object() {New MouseEventArgs(btn, 1, p.X, p.Y, 0)})
    End Sub

    Private Shared Function CellCentre(g As DataGridView, col As Integer, row As Integer) As Point
        Dim r = g.GetCellDisplayRectangle(col, row, False)
        Return New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2)
    End Function

    Private Shared Sub RightClick(g As DataGridView, col As Integer, row As Integer)
        Mouse(g, "Down", MouseButtons.Right, CellCentre(g, col, row))
    End Sub

    ''' <summary>Clicks a shown menu or toolbar item with the mouse (Mono's PerformClick raises no ItemClicked).</summary>
    Private Shared Sub Click(item As ToolStripItem)
        Dim p As New Point(item.Bounds.X + 3, item.Bounds.Y + 3)
        Mouse(item.Owner, "Move", MouseButtons.None, p)
        Mouse(item.Owner, "Down", MouseButtons.Left, p)
        Mouse(item.Owner, "Up", MouseButtons.Left, p)
    End Sub

    Private Shared Sub ContentClick(g As DataGridView, col As Integer, row As Integer)
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(g, New Object() {New DataGridViewCellEventArgs(col, row)})
    End Sub

    ''' <summary>Index of a day in the views' date row yyyymmdd(0, i).</summary>
    Private Shared Function Idx(d As Date) As Integer
        For i = 0 To 41
            If yyyymmdd(0, i) = d Then Return i
        Next
        Return -1
    End Function

    ''' <summary>Opens a submenu and clicks its item of this name or text.</summary>
    Private Shared Sub ClickSub(menu As ToolStripMenuItem, key As String)
        menu.ShowDropDown()
        Click(menu.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Name = key OrElse i.Text = key))
    End Sub

    ''' <summary>Holds Ctrl down or lets it go in the key state that Mono's Control.ModifierKeys reads.</summary>
    Private Shared Sub HoldCtrl(down As Boolean)
        Dim bf = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Static Or BindingFlags.Instance
        Dim kb = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11").GetField("Keyboard", bf).GetValue(Nothing)
        DirectCast(kb.GetType().GetField("key_state_table", bf).GetValue(kb), Byte())(&H11) = If(down, CByte(&H80), CByte(0))
    End Sub

    ''' <summary>
    ''' Drags as a user does: the press on the source records the entry, then the target gets
    ''' DragOver and DragDrop as the OLE loop of DoDragDrop raises them (with Ctrl: a copy).
    ''' </summary>
    Private Shared Sub Drag(src As DataGridView, srcPt As Point, dst As Control, dstPt As Point, Optional ctrl As Boolean = False)
        Mouse(src, "Down", MouseButtons.Left, srcPt)
        HoldCtrl(ctrl)
        Try
            Dim scr = dst.PointToScreen(dstPt)
            Dim e As New DragEventArgs(New DataObject(DataFormats.Text, MdDragAndDrop操作.dragText), If(ctrl, 9, 1), scr.X, scr.Y,
                                       DragDropEffects.All, DragDropEffects.None)
            GetType(Control).GetMethod("OnDragOver", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dst, New Object() {e})
            If e.Effect <> DragDropEffects.None Then
                GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dst, New Object() {e})
            End If
        Finally
            HoldCtrl(False)
        End Try
    End Sub

    ''' <summary>Runs the program; a failure inside the action is rethrown once the program has closed.</summary>
    Private Shared Sub Run(action As Action(Of frmMDIForm))
        Try
            StartTests.RunProgram(action)
        Finally
            SaveSetting("SelraLix.NX", "Startup", "CurrentView", "0")
        End Try
    End Sub

    ' 「入力ダイアログを開く」 in the note view; a row is changed, one deleted, one added with a
    ' class and a reminder; a row with a time but no text is refused first. (Future days: reminders
    ' of the past are dropped at exit.)
    <Fact>
    Public Sub InputDialogAddsChangesAndDeletesRows()
        Prepare(1)
        Dim day = Today.AddDays(7)
        WriteDay(day, "A|am 9:00|am10:00|2||0", "B|||0||0")
        Run(Sub(m)
                Dim nv = DirectCast(m.ActiveMdiChild, frmNoteView)
                Dim g = nv.DGView1(Idx(day))
                Ui.Answer("frmScheduleInput", Sub(f)
                                                  Dim d = DirectCast(f, frmScheduleInput).DataGridView1
                                                  ' the palette closed without a button keeps the class
                                                  Ui.Answer("frmColorSelect", Sub(c) c.Close())
                                                  ContentClick(d, 4, 0)
                                                  d.Item(3, 0).Value = "A2"
                                                  ContentClick(d, 6, 1)
                                                  d.Item(1, 2).Value = "pm 1:00"
                                                  d.Item(3, 2).Value = "C"
                                                  Ui.Answer("frmColorSelect", Sub(c) DirectCast(c, frmColorSelect).Button1_2.PerformClick())
                                                  ContentClick(d, 4, 2)
                                                  d.Item(5, 2).Value = "5分前"
                                                  ' a time with no text: refused
                                                  d.Item(1, 3).Value = "pm 2:00"
                                                  Ui.Answer("MessageBoxForm", Ui.Click("OK"))
                                                  Ui.Answer("frmScheduleInput", Sub(f2)
                                                                                    d.Item(1, 3).Value = "(消去)"
                                                                                    Click(DirectCast(f2, frmScheduleInput).tsSave)
                                                                                End Sub)
                                                  Click(DirectCast(f, frmScheduleInput).tsSave)
                                              End Sub)
                RightClick(g, 0, 0)
                Click(nv.csInput14)
                Assert.Contains("A2", g.Item(0, 0).Value.ToString)
            End Sub)
        Assert.Contains(Ui.Seen, Function(s) s.Contains("スケジュールが入力されていない行があります"))
        Assert.Equal("A2|am 9:00|am10:00|2||0;C|pm 1:00||3|5分前|0", ReadDay(day))
        Dim kick As New XmlDocument
        kick.Load(Path.Combine(root, "kickTimeXmlFile.xml"))
        Assert.Equal("C", kick.SelectSingleNode("//日付[@date='" & day.ToString("yyyy/M/d") & "']/予定内容").InnerText)
        Finish()
    End Sub

    ' The reminder dropdown's items are as high as the cell's font, so that Mono draws them.
    <Fact>
    Public Sub InputDialogReminderItemsAreAsHighAsTheirFont()
        Prepare(1)
        Dim day = Today.AddDays(7)
        WriteDay(day, "A|am 9:00|am10:00|0||0")
        Dim item = 0, font = 0
        Run(Sub(m)
                Dim nv = DirectCast(m.ActiveMdiChild, frmNoteView)
                Ui.Answer("frmScheduleInput", Sub(f)
                                                  Dim d = DirectCast(f, frmScheduleInput).DataGridView1
                                                  d.CurrentCell = d(5, 0)
                                                  d.BeginEdit(True)
                                                  item = DirectCast(d.EditingControl, ComboBox).ItemHeight
                                                  font = d.CurrentCell.InheritedStyle.Font.Height
                                                  d.CancelEdit()
                                                  Click(DirectCast(f, frmScheduleInput).tsClose)
                                              End Sub)
                RightClick(nv.DGView1(Idx(day)), 0, 0)
                Click(nv.csInput14)
            End Sub)
        Assert.True(item >= font, item & " < " & font)
        Finish()
    End Sub

    ' Deleting the only row empties the day (the file and its reminder go).
    <Fact>
    Public Sub InputDialogEmptiesADayWhoseRowsAreAllDeleted()
        Prepare(1)
        Dim day = Today.AddDays(7)
        WriteDay(day, "A|am 9:00|am10:00|0|5分前|0")
        Run(Sub(m)
                Dim nv = DirectCast(m.ActiveMdiChild, frmNoteView)
                Ui.Answer("frmScheduleInput", Sub(f)
                                           ContentClick(DirectCast(f, frmScheduleInput).DataGridView1, 6, 0)
                                           Click(DirectCast(f, frmScheduleInput).tsSave)
                                       End Sub)
                RightClick(nv.DGView1(Idx(day)), 0, 0)
                Click(nv.csInput14)
            End Sub)
        Assert.False(File.Exists(DayFile(day)))
        Dim kick As New XmlDocument
        kick.Load(Path.Combine(root, "kickTimeXmlFile.xml"))
        Assert.Equal(0, kick.SelectNodes("//日付").Count)
        Finish()
    End Sub

    ' A title typed as the only change, its cell not left before 保存 (Mono commits no
    ' edit as it is typed): 保存 is enabled and saves it.
    <Fact>
    Public Sub InputDialogSavesTheCellBeingTyped()
        Prepare(1)
        Dim day = Today.AddDays(7)
        WriteDay(day, "A|am 9:00|am10:00|0||0")
        Run(Sub(m)
                Dim nv = DirectCast(m.ActiveMdiChild, frmNoteView)
                Ui.Answer("frmScheduleInput", Sub(f)
                                                  Dim s = DirectCast(f, frmScheduleInput), d = s.DataGridView1
                                                  d.CurrentCell = d(3, 0)
                                                  d.BeginEdit(False)
                                                  d.EditingControl.Text = "A2"
                                                  Click(s.tsSave)
                                                  If Not s.tsSave.Enabled Then s.Close()      ' 保存 left disabled: closed unsaved
                                              End Sub)
                RightClick(nv.DGView1(Idx(day)), 0, 0)
                Click(nv.csInput14)
            End Sub)
        Assert.Equal("A2|am 9:00|am10:00|0||0", ReadDay(day))
        Finish()
    End Sub

    ' A range 9:00-10:00 dragged in the time view, then 「入力」 of its menu (frmScheduleInput2);
    ' then 「入力」 on a cell outside that range.
    <Fact>
    Public Sub TimeRangeInputWritesOneEntry()
        Prepare(2)
        Run(Sub(m)
                Dim tv = DirectCast(m.ActiveMdiChild, frmTimeView)
                Dim g = tv.DataGridView1
                Dim col = Idx(Today) + 1
                Mouse(g, "Down", MouseButtons.Left, CellCentre(g, col, 36))
                Mouse(g, "Move", MouseButtons.Left, CellCentre(g, col, 39))
                Ui.Answer("frmScheduleInput2", Sub(f)
                                            Dim d = DirectCast(f, frmScheduleInput2)
                                            d.TextBox1.Text = "会議"
                                            d.OKBtn.PerformClick()
                                        End Sub)
                RightClick(g, col, 39)
                Click(tv.csInput7)
                ' 「入力」 on the cell of 11:00, outside the last drag, takes that cell's quarter hour
                Ui.Answer("frmScheduleInput2", Sub(f)
                                                   DirectCast(f, frmScheduleInput2).TextBox1.Text = "茶"
                                                   DirectCast(f, frmScheduleInput2).OKBtn.PerformClick()
                                               End Sub)
                RightClick(g, col, 44)
                Click(tv.csInput7)
                ' the hours column opens no menu
                RightClick(g, 0, 44)
            End Sub)
        Assert.Equal("会議|am 9:00|am10:00|0||0;茶|am11:00|am11:15|0||0", ReadDay(Today))
        Finish()
    End Sub

    ' A menu is hidden before the dialog that its item opens (Mono left it drawn over
    ' the dialog, where it took the dialog's clicks).
    <Fact>
    Public Sub MenusAreHiddenBeforeTheDialogsTheyOpen()
        Prepare(1)
        Dim shown As New List(Of Boolean)
        Run(Sub(m)
                Dim nv = DirectCast(m.ActiveMdiChild, frmNoteView)
                Ui.Answer("frmBackup", Sub(f)
                                           shown.Add(m.mnHojyo.DropDown.Visible)
                                           f.Close()
                                       End Sub)
                ClickSub(m.mnHojyo, "mnBackup")
                Ui.Answer("frmScheduleInput", Sub(f)
                                                  shown.Add(nv.ContextMenuStrip1.Visible)
                                                  f.Close()
                                              End Sub)
                Dim g = nv.DGView1(0)
                Mouse(g, "Down", MouseButtons.Right, New Point(20, g.Height - 5))
                Click(nv.csInput14)
            End Sub)
        Assert.Equal({False, False}, shown)
        Finish()
    End Sub

    ' The note view's context menu: reminder, class, done, copy/paste, cut/paste, done reset,
    ' delete; the copy carries the Japanese reminder text through the clipboard.
    <Fact>
    Public Sub ContextMenuEditsAnEntry()
        Prepare(1)
        Dim day1 = Today.AddDays(6), day2 = Today.AddDays(7)
        WriteDay(day1, "会議|am 9:00|am10:00|0||0", "B|pm 1:00||0||0", "C|pm 5:00||0||0")
        Run(Sub(m)
                Dim nv = DirectCast(m.ActiveMdiChild, frmNoteView)
                Dim g1 = nv.DGView1(Idx(day1)), g2 = nv.DGView1(Idx(day2))
                RightClick(g1, 0, 0)
                ClickSub(nv.csKick14, "10分前")
                RightClick(g1, 0, 0)
                ClickSub(nv.csClass14, "csClass02")
                RightClick(g1, 0, 0)
                Click(nv.csKanryo14)
                ' copy and paste the first entry, cut and paste B: both to day2 (below its rows)
                RightClick(g1, 0, 0)
                Click(nv.csCopy14)
                Mouse(g2, "Down", MouseButtons.Right, New Point(20, g2.Height - 5))
                Click(nv.csPaste14)
                RightClick(g1, 0, 1)
                Click(nv.csCut14)
                Mouse(g2, "Down", MouseButtons.Right, New Point(20, g2.Height - 5))
                Click(nv.csPaste14)
                ' done reset of the first entry, delete of C
                RightClick(g1, 0, 0)
                Click(nv.csKanryo14)
                RightClick(g1, 0, 1)
                Click(nv.csDelete14)
            End Sub)
        Assert.Equal("会議|am 9:00|am10:00|3|10分前|0", ReadDay(day1))
        Assert.Equal("会議|am 9:00|am10:00|3|10分前|1;B|pm 1:00||0||0", ReadDay(day2))
        Dim kick As New XmlDocument
        kick.Load(Path.Combine(root, "kickTimeXmlFile.xml"))
        Assert.Equal({day1.ToString("yyyy/M/d") & " 10分前", day2.ToString("yyyy/M/d") & " 10分前"}.OrderBy(Function(x) x),
                     kick.SelectNodes("//日付").Cast(Of XmlElement).Select(Function(n) n.GetAttribute("date") & " " & n.Item("通知タイミング").InnerText).OrderBy(Function(x) x))
        Finish()
    End Sub

    ' Day to day (move), with Ctrl to the small calendar (copy), to-do pane to day and back.
    <Fact>
    Public Sub DragAndDropMovesAndCopiesEntries()
        Prepare(1)
        Dim day1 = Today.AddDays(6), day2 = Today.AddDays(7), day3 As Date
        WriteDay(day1, "A|am 9:00|am10:00|0||0", "B|pm 1:00||0||0")
        File.WriteAllBytes(Path.Combine(root, "todoDataFile.dat"), Crypt(SJis.GetBytes("00000" & vbTab & "26/12/01" & vbTab & "T" & vbTab & "0" & vbTab & "0" & vbTab & "0")))
        Run(Sub(m)
                Dim nv = DirectCast(m.ActiveMdiChild, frmNoteView)
                Dim g1 = nv.DGView1(Idx(day1)), g2 = nv.DGView1(Idx(day2))
                ' A to the next day
                Drag(g1, CellCentre(g1, 0, 0), g2, New Point(20, 10))
                ' B with Ctrl to a day of the small calendar: a copy
                Dim w = Enumerable.Range(15, 7).First(Function(i) yyyymmdd(1, i) <> day1 AndAlso yyyymmdd(1, i) <> day2)
                day3 = yyyymmdd(1, w)
                Drag(g1, CellCentre(g1, 0, 0), SmallDGView1, CellCentre(SmallDGView1, w Mod 7, w \ 7 + 1), True)
                ' T from the to-do pane to day1, then B from day1 to the to-do pane
                Dim todo = Md日時未定Schedule.TodoDGView
                Drag(todo, CellCentre(todo, 1, 0), g1, New Point(20, 10))
                Drag(g1, CellCentre(g1, 0, 1), todo, CellCentre(todo, 1, 0))
            End Sub)
        Assert.Equal("T|||0||0", ReadDay(day1))
        Assert.Equal("A|am 9:00|am10:00|0||0", ReadDay(day2))
        Assert.Equal("B|pm 1:00||0||0", ReadDay(day3))
        Dim todoText = SJis.GetString(Crypt(File.ReadAllBytes(Path.Combine(root, "todoDataFile.dat"))))
        Assert.Matches("^00000\t\d\d/\d\d/\d\d\tB\t0\t0\t0$", todoText)
        Finish()
    End Sub

    ' The time view's own grid: an entry moved to another day and hour, then its end dragged;
    ' an untimed entry dropped on its own day's untimed list stays.
    <Fact>
    Public Sub TimeViewDragMovesAndResizesAnEntry()
        Prepare(2)
        WriteDay(Today, "E|am 9:00|am10:00|0||0", "U|||0||0")
        Dim dayY As Date
        Run(Sub(m)
                Dim g = DirectCast(m.ActiveMdiChild, frmTimeView).DataGridView1
                Dim colX = Idx(Today) + 1, colY = If(colX < timeviewCols, colX + 1, colX - 1)
                ' the untimed entry onto its own day's untimed list: nothing changes
                Dim u = DirectCast(m.ActiveMdiChild, frmTimeView).DGView1(colX - 1)
                Drag(u, CellCentre(u, 0, 0), u, CellCentre(u, 0, 0))
                dayY = yyyymmdd(0, colY - 1)
                ' the entry (rows 36-39) to the other day at 14:00
                Drag(g, CellCentre(g, colX, 37), g, CellCentre(g, colY, 56))
                ' its bottom edge (row 59) down to row 63
                Dim r = g.GetCellDisplayRectangle(colY, 59, False)
                Drag(g, New Point(r.X + r.Width \ 2, r.Bottom - 2), g, CellCentre(g, colY, 63))
            End Sub)
        Assert.Equal("U|||0||0", ReadDay(Today))
        Assert.Equal("E|pm 2:00|pm 4:00|0||0", ReadDay(dayY))
        Finish()
    End Sub

    ' Four edits (dialog, cut, two drags) undone with tsUndo and redone with 編集→やり直す.
    <Fact>
    Public Sub UndoAndRedoStepThroughTheEdits()
        Prepare(1)
        Dim day1 = Today.AddDays(6), day2 = Today.AddDays(7)
        WriteDay(day1, "A|am 9:00|am10:00|0||0", "B|pm 1:00||0||0")
        Dim todoFile = Path.Combine(root, "todoDataFile.dat")
        File.WriteAllBytes(todoFile, Crypt(SJis.GetBytes("00000" & vbTab & "26/12/01" & vbTab & "T" & vbTab & "0" & vbTab & "0" & vbTab & "0")))
        Dim before = {ReadDay(day1), ReadDay(day2), SJis.GetString(Crypt(File.ReadAllBytes(todoFile)))}
        Dim edited, undone, redone As String() : edited = Nothing : undone = Nothing : redone = Nothing
        Dim state = Function() {ReadDay(day1), ReadDay(day2), SJis.GetString(Crypt(File.ReadAllBytes(todoFile)))}
        Dim undoOn As New List(Of Boolean), shownAfterUndo = ""
        Run(Sub(m)
                Dim nv = DirectCast(m.ActiveMdiChild, frmNoteView)
                Dim g1 = nv.DGView1(Idx(day1)), g2 = nv.DGView1(Idx(day2))
                undoOn.Add(m.tsUndo.Enabled)
                ' the input dialog adds a row to day2
                Ui.Answer("frmScheduleInput", Sub(f)
                                           DirectCast(f, frmScheduleInput).DataGridView1.Item(3, 0).Value = "C"
                                           Click(DirectCast(f, frmScheduleInput).tsSave)
                                       End Sub)
                Mouse(g2, "Down", MouseButtons.Right, New Point(20, g2.Height - 5))
                Click(nv.csInput14)
                ' a context-menu cut of B, a drag of A to day2, a drag of T from the to-do pane to day1
                RightClick(g1, 0, 1)
                Click(nv.csCut14)
                Drag(g1, CellCentre(g1, 0, 0), g2, New Point(20, 10))
                Dim todo = Md日時未定Schedule.TodoDGView
                Drag(todo, CellCentre(todo, 1, 0), g1, New Point(20, 10))
                edited = state()
                For i = 1 To 4
                    Click(m.tsUndo)
                Next
                undone = state()
                undoOn.Add(m.tsUndo.Enabled)
                shownAfterUndo = CStr(g1(0, 0).Value)
                For i = 1 To 4
                    ClickSub(m.mnSelect, "mnRedo")
                Next
                redone = state()
                undoOn.Add(m.tsRedo.Enabled)
                ' a new edit after two undos leaves nothing to redo
                Click(m.tsUndo)
                Click(m.tsUndo)
                RightClick(g2, 0, 0)
                Click(nv.csCut14)
                undoOn.Add(m.tsRedo.Enabled)
            End Sub)
        Assert.Equal({"T|||0||0", "C|||0||0;A|am 9:00|am10:00|0||0", ""}, edited)
        Assert.Equal(before, undone)
        Assert.Equal(edited, redone)
        Assert.Equal({False, False, False, False}, undoOn)
        Assert.Contains("A", shownAfterUndo)
        Finish()
    End Sub
End Class
