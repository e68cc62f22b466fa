''' <summary>
''' Time view input: one schedule of the day in column colIdx, for the range startTime to endTime.
''' tableIdx is the position of the entry under the click, or -1 for a new entry. The caller
''' redraws the time view after the dialog closes.
''' </summary>
Public Class frmScheduleInput2
    Public position As Point
    Public colIdx As Integer
    Public startTime As String
    Public endTime As String
    Public tableIdx As Integer

    Private colorSave As Integer
    Private kickSave As String = ""
    Private kanryoSave As Integer

    Private Sub frmScheduleInput2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = BaseMiddleColor2
        Me.Location = position
        ' WeekdayName is 1-based, while DayOfWeek counts from 0.
        Me.Text = yyyymmdd(0, colIdx).ToString("yyyy年M月d日") & "（" & WeekdayName(CInt(yyyymmdd(0, colIdx).DayOfWeek + 1), , FirstDayOfWeek.Sunday).Substring(0, 1) & "）"

        timeComboSetSub(ComboBox1)
        timeComboSetSub(ComboBox2)
        ComboBox1.SelectedItem = startTime
        ComboBox2.SelectedItem = endTime

        ' An existing entry keeps its text, class, reminder and done flag.
        If tableIdx >= 0 Then
            ScheduleExtendFunction(scheduleData(0, colIdx))
            TextBox1.Text = sTitleTbl(tableIdx)
            colorSave = sColorTbl(tableIdx)
            kickSave = sKickDataTbl(tableIdx)
            kanryoSave = sKanryoFlagTbl(tableIdx)
        End If
        ClassBtn.BackColor = classIDColorSet(colorSave)
    End Sub

    Private Sub ClassBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClassBtn.Click
        frmColorSelect.meLoc = New Point(Cursor.Position.X, Cursor.Position.Y + 4)
        frmColorSelect.ShowDialog()
        If frmColorSelect.colorNo >= 0 Then
            colorSave = frmColorSelect.colorNo
            ClassBtn.BackColor = classIDColorSet(colorSave)
        End If
    End Sub

    Private Sub OKBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKBtn.Click
        Dim title As String = TextBox1.Text.Replace(vbTab, "")
        Dim time1 As String = ComboBox1.Text
        Dim time2 As String = ComboBox2.Text
        Dim ymd As Date = yyyymmdd(0, colIdx)

        If title = "" Then
            MsgBox("スケジュールが入力されていません", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground)
            Exit Sub
        End If
        If kickTimeMailSending() = True Then
            Exit Sub
        End If

        ' As in frmScheduleInput, no start time clears the end time and the reminder, and an end
        ' time before the start time is dropped.
        If time1 = "" OrElse time1 > time2 Then time2 = ""
        If time1 = "" Then kickSave = ""

        PreUndoDataSaveSub(1, ymd, Date.MinValue)
        If tableIdx >= 0 Then
            ScheduleUpdateSub(ymd, tableIdx, time1, time2, title, colorSave, kickSave, kanryoSave)
        Else
            ScheduleAddSub(ymd, time1, time2, title, colorSave, "", 0)
        End If
        UndoDataSaveSub(1, ymd, Date.MinValue)

        Me.Close()
    End Sub

    Private Sub cancelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelBtn.Click
        Me.Close()
    End Sub
End Class
