' Keeps an undo/redo history of schedule day files, the to-do data file and the kickTime XML
' document by copying them into numbered step folders under UndoFolder. An edit is meant to be
' bracketed by PreUndoDataSaveSub, which opens a new step and stores "pre" copies, and
' UndoDataSaveSub, which stores "res" copies in the same step folder. doUndoSub copies the current
' step's "pre" files back and steps UndoCtr down, and doRedoSub steps it up and copies that step's
' "res" files back. The two counters and the menu and toolbar Enabled flags are the only shared
' state between these calls.
Imports System.IO
Imports System.Xml
Imports System.Text

Module MdUndoRedo
    ''' <summary>
    ''' Number of the current step and the name of its folder, so 7 maps to "00007"; 0 means no step
    ''' is left to undo.
    ''' </summary>
    Public UndoCtr As Integer
    ''' <summary>
    ''' Highest step that redo may reach; redo is disabled once UndoCtr equals it.
    ''' </summary>
    Public UndoMaxCtr As Integer

    ''' <summary>
    ''' Opens a new step before an edit and saves the "pre" state; it exits without advancing the
    ''' counter when MyPlanPath does not exist.
    ''' </summary>
    Public Sub PreUndoDataSaveSub(tarIdx As Integer, Optional ymd1 As Date = Nothing, Optional ymd2 As Date = Nothing)
        If Not Directory.Exists(MyPlanPath) Then Exit Sub

        If Not Directory.Exists(UndoFolder) Then Directory.CreateDirectory(UndoFolder)

        UndoCtr += 1
        Dim UndoChildFolder As String = Path.Combine(UndoFolder, UndoCtr.ToString("00000"))

        ' A step number left behind by undone steps is reused here, so its old files are deleted
        ' first; otherwise stale "pre" or "res" copies would be restored later.
        If Not Directory.Exists(UndoChildFolder) Then
            Directory.CreateDirectory(UndoChildFolder)
        Else
            For Each tFile In Directory.GetFiles(UndoChildFolder)
                File.Delete(tFile)
            Next
        End If

        DataSaveEngineSub(tarIdx, "pre", ymd1, ymd2)

    End Sub
    ''' <summary>
    ''' Must follow PreUndoDataSaveSub for the same edit, with the same tarIdx and dates, because it
    ''' does not advance UndoCtr and writes the "res" copies into the folder that call opened.
    ''' </summary>
    Public Sub UndoDataSaveSub(tarIdx As Integer, Optional ymd1 As Date = Nothing, Optional ymd2 As Date = Nothing)
        If Not Directory.Exists(MyPlanPath) Then Exit Sub

        DataSaveEngineSub(tarIdx, "res", ymd1, ymd2)

        frmMDIForm.mnUndo.Enabled = True
        frmMDIForm.tsUndo.Enabled = True

        ' UndoMaxCtr is set here to the current step, so steps undone before a new edit cannot be redone.
        UndoMaxCtr = UndoCtr
        frmMDIForm.mnRedo.Enabled = False
        frmMDIForm.tsRedo.Enabled = False

    End Sub
    ''' <summary>
    ''' tarIdx picks what is copied: 1 is the ymd1 day, 2 is the to-do file, 3 is both of these, and
    ''' 4 is the ymd1 and ymd2 days; any other value copies nothing.
    ''' </summary>
    Private Sub DataSaveEngineSub(tarIdx As Integer, PreRes As String, ymd1 As Date, ymd2 As Date)

        Dim UndoChildFolder As String = Path.Combine(UndoFolder, UndoCtr.ToString("00000"))

        Select Case tarIdx
            Case 1
                ScheduleSaveEngineSub(PreRes, ymd1.ToString("yyyyMMdd"), UndoChildFolder)

            Case 2
                ToDoSaveEngineSub(PreRes, UndoChildFolder)

            Case 3
                ScheduleSaveEngineSub(PreRes, ymd1.ToString("yyyyMMdd"), UndoChildFolder)
                ToDoSaveEngineSub(PreRes, UndoChildFolder)

            Case 4
                ScheduleSaveEngineSub(PreRes, ymd1.ToString("yyyyMMdd"), UndoChildFolder)
                ScheduleSaveEngineSub(PreRes, ymd2.ToString("yyyyMMdd"), UndoChildFolder)

        End Select

    End Sub
    Private Sub ScheduleSaveEngineSub(PreRes As String, strYmd As String, UndoChildFolder As String)

        ' Day files live in a yyyyMM folder as yyyyMMdd.dat, and the copy is named with the prefix
        ' in front, for example "pre" plus the eight digits.
        Dim monthDir As String = Path.Combine(MyPlanPath, strYmd.Substring(0, 6))
        Dim fname As String = Path.Combine(monthDir, strYmd & ".dat")
        Dim toName As String = Path.Combine(UndoChildFolder, PreRes & strYmd & ".dat")

        If File.Exists(fName) Then
            File.Copy(fName, toName, True)
        Else
            Dim sw As New StreamWriter(toName, False, Encoding.GetEncoding("Shift_Jis"))
            sw.Write("")
            sw.Close()
        End If

        ' The XML document is saved with every day copy, so for tarIdx 4 the second save
        ' overwrites the first under the same name.
        Dim xmlktfName As String = Path.Combine(UndoChildFolder, PreRes & "kickTimeXmlFile.xml")
        xmlKtDoc.Save(xmlktfName)

    End Sub
    Private Sub ToDoSaveEngineSub(PreRes As String, UndoChildFolder As String)

        Dim toName As String = Path.Combine(UndoChildFolder, PreRes & "todoDataFile.dat")

        If File.Exists(todoDataFile) Then
            File.Copy(todoDataFile, toName, True)
        Else
            Dim sw As New StreamWriter(toName, False, Encoding.GetEncoding("Shift_Jis"))
            sw.Write("")
            sw.Close()
        End If

    End Sub

    ''' <summary>
    ''' Restores the "pre" files of step UndoCtr, then moves the counter back one step and enables
    ''' redo.
    ''' </summary>
    Public Sub doUndoSub()

        If Not Directory.Exists(UndoFolder) Then Exit Sub

        doRestoreSub("pre", Path.Combine(UndoFolder, UndoCtr.ToString("00000")))

        UndoCtr -= 1

        If UndoCtr = 0 Then
            frmMDIForm.mnUndo.Enabled = False
            frmMDIForm.tsUndo.Enabled = False
        End If
        frmMDIForm.mnRedo.Enabled = True
        frmMDIForm.tsRedo.Enabled = True

    End Sub
    ''' <summary>
    ''' Moves to the next step and restores its "res" files, then enables undo.
    ''' </summary>
    Public Sub doRedoSub()

        If Not Directory.Exists(UndoFolder) Then Exit Sub

        UndoCtr += 1

        doRestoreSub("res", Path.Combine(UndoFolder, UndoCtr.ToString("00000")))

        If UndoMaxCtr = UndoCtr Then
            frmMDIForm.mnRedo.Enabled = False
            frmMDIForm.tsRedo.Enabled = False
        End If
        frmMDIForm.mnUndo.Enabled = True
        frmMDIForm.tsUndo.Enabled = True

    End Sub
    ''' <summary>
    ''' Only files whose name begins with PreRes are used, so "pre" and "res" copies stored in the
    ''' same folder never mix. The active view is redrawn after each file is copied.
    ''' </summary>
    Public Sub doRestoreSub(PreRes As String, UndoChildFolder As String)

        If Not Directory.Exists(UndoChildFolder) Then Exit Sub

        Dim fName As String, fBody As String

        For Each fName In Directory.GetFiles(UndoChildFolder)

            fBody = Path.GetFileNameWithoutExtension(fName)

            ' The empty copy made for a missing to-do file is copied back as an empty file; it is
            ' not deleted.
            If fBody = PreRes & "todoDataFile" Then
                File.Copy(fName, todoDataFile, True)

                Select Case CurrentView
                    Case Vw.Calendar
                        Md日時未定Schedule.TodoDGViewInitSub(frmCalendar.SplitContainer1, _
                                                              Md日時未定Schedule.TodoDGView, _
                                                              frmCalendar.tsSort1, _
                                                              frmCalendar.tsSort2, _
                                                              frmCalendar.tsSort3)
                    Case Vw.Note
                        Md日時未定Schedule.TodoDGViewInitSub(frmNoteView.SplitContainer1, _
                                                              Md日時未定Schedule.TodoDGView, _
                                                              frmNoteView.tsSort1, _
                                                              frmNoteView.tsSort2, _
                                                              frmNoteView.tsSort3)
                    Case Vw.Time
                        Md日時未定Schedule.TodoDGViewInitSub(frmTimeView.SplitContainer1, _
                                                              Md日時未定Schedule.TodoDGView, _
                                                              frmTimeView.tsSort1, _
                                                              frmTimeView.tsSort2, _
                                                              frmTimeView.tsSort3)
                    Case Vw.List
                        Md日時未定Schedule.TodoDGViewInitSub(frmListView.SplitContainer1, _
                                                              Md日時未定Schedule.TodoDGView, _
                                                              frmListView.tsSort1, _
                                                              frmListView.tsSort2, _
                                                              frmListView.tsSort3)
                    Case Vw.doubleDays
                        Md日時未定Schedule.TodoDGViewInitSub(frm2Days.SplitContainer1, _
                                                              Md日時未定Schedule.TodoDGView, _
                                                              frm2Days.tsSort1, _
                                                              frm2Days.tsSort2, _
                                                              frm2Days.tsSort3)
                End Select

            ElseIf fBody.Length = 11 AndAlso fBody.Substring(0, 3) = PreRes Then
                ' The name is the three-letter prefix plus yyyyMMdd, 11 characters in all:
                ' Substring(3, 6) gives the month folder and Substring(3, 8) gives the day file
                ' name.
                Dim yyyymm As String = fBody.Substring(3, 6)
                Dim yyyyymmdd As String = fBody.Substring(3, 8)
                Dim dname As String = Path.Combine(MyPlanPath, yyyymm)

                If Directory.Exists(dname) = False Then Directory.CreateDirectory(dname)

                Dim toname As String = Path.Combine(dname, yyyyymmdd & ".dat")

                ' The file is copied first and then removed when the copy is empty, which brings
                ' back the state where that day had no file.
                File.Copy(fname, toname, True)
                Dim fInfo As New FileInfo(fname)
                If fInfo.Length = 0 Then File.Delete(toname)

                Select Case CurrentView
                    Case Vw.Calendar
                        frmCalendar.TogetuCalendarDispSub()
                        SmallCalendarDispSub(Yokugetu1, Yokugetu2)
                    Case Vw.Note
                        frmNoteView.reDisp14Sub()
                    Case Vw.Time
                        frmTimeView.disp7Sub2(1)
                    Case Vw.List
                        frmListView.reDispListSub()
                    Case Vw.doubleDays
                        frm2Days.reDisp2DaysSub()
                End Select

            ElseIf fBody = PreRes & "kickTimeXmlFile" Then
                ' The XML is read as Shift_JIS to match the day and to-do copies, and xmlKtRoot is
                ' reset to point into the newly loaded document.
                Try
                    Dim reader As New StreamReader(fname, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                    xmlKtDoc.Load(reader)
                    reader.Close()
                    xmlKtRoot = xmlKtDoc.DocumentElement
                Catch ex As Exception

                End Try
            End If
        Next

    End Sub


End Module
