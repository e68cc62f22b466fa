' Opens the schedule input dialog and fills the drop-downs used for entering times and
' notification lead times. Each filler has two overloads: a grid column version whose first item
' is "(消去)" and a ComboBox version whose first item is empty. The real choices therefore sit at
' the same indexes in both.
Imports System.Windows.Forms

Module MdScheduleInput操作

    ''' <summary>
    ''' Holds the dialog only while it is shown; it is set to Nothing right after Dispose.
    ''' </summary>
    Public fmInput As frmScheduleInput

    ' ｜ InputDialogOpenSub
    ' ｜   機能      ： 予定入力画面を呼び出す

    Public Sub InputDialogOpenSub(ByVal pnt As Point, ByVal Tuki As Integer, ByVal Idx As Integer)

        fmInput = New frmScheduleInput
        ' Loc, Tuki and idx are set before ShowDialog, which blocks until the dialog closes.
        fmInput.Loc = pnt
        fmInput.Tuki = Tuki
        fmInput.idx = Idx
        fmInput.ShowDialog()
        fmInput.Dispose()
        fmInput = Nothing

    End Sub

    ' 起動時処理
    Public Sub timeComboSetSub(ByRef column As DataGridViewComboBoxColumn)

        Dim ampm As Integer
        Dim min As Integer

        column.MaxDropDownItems = 30
        column.DropDownWidth = 70
        ' Clear Combo
        column.Items.Clear()

        column.Items.Add("(消去)")

        ' 12 hours by 12 five-minute steps gives 144 items per half-day, 289 with the first item;
        ' index i maps to (i-1)*5 minutes after midnight, e.g. index 13 is "am 1:00", and noon
        ' shows as "pm 0:00".
        For ampm = 0 To 11
            For min = 0 To 11
                ' Hours are left-padded to two characters, so "am 0:05" and "am11:55" line up.
                column.Items.Add("am" & Right(" " & ampm.ToString, 2) & ":" & (min * 5).ToString("00"))
            Next
        Next

        For ampm = 0 To 11
            For min = 0 To 11
                column.Items.Add("pm" & Right(" " & ampm.ToString, 2) & ":" & (min * 5).ToString("00"))
            Next
        Next


    End Sub

    Public Sub timeComboSetSub(ByRef ComboBox As ComboBox)

        Dim ampm As Integer
        Dim min As Integer

        ComboBox.MaxDropDownItems = 30
        ComboBox.DropDownWidth = 70
        ' Clear Combo
        ComboBox.Items.Clear()

        ' An empty first item lets the box show no time selected.
        ComboBox.Items.Add("")

        For ampm = 0 To 11
            For min = 0 To 11
                ComboBox.Items.Add("am" & Right(" " & ampm.ToString, 2) & ":" & (min * 5).ToString("00"))
            Next
        Next

        For ampm = 0 To 11
            For min = 0 To 11
                ComboBox.Items.Add("pm" & Right(" " & ampm.ToString, 2) & ":" & (min * 5).ToString("00"))
            Next
        Next

    End Sub

    Public Sub tuutiJikokuComboSetSub(ByRef column As DataGridViewComboBoxColumn)

        column.MaxDropDownItems = 10
        column.DropDownWidth = 100
        ' Clear Combo
        column.Items.Clear()

        ' Index 0 clears the setting; indexes 1 to 9 are the lead times in rising order, ending
        ' with the same-day choice.
        column.Items.Add("(消去)")
        column.Items.Add("1分前")
        column.Items.Add("5分前")
        column.Items.Add("10分前")
        column.Items.Add("15分前")
        column.Items.Add("30分前")
        column.Items.Add("1時間前")
        column.Items.Add("3時間前")
        column.Items.Add("1日前")
        column.Items.Add("当日")

    End Sub

    Public Sub tuutiJikokuComboSetSub(ByRef ComboBox As ComboBox)

        ComboBox.MaxDropDownItems = 10
        ComboBox.DropDownWidth = 100
        ' Clear Combo
        ComboBox.Items.Clear()

        ComboBox.Items.Add("")
        ComboBox.Items.Add("1分前")
        ComboBox.Items.Add("5分前")
        ComboBox.Items.Add("10分前")
        ComboBox.Items.Add("15分前")
        ComboBox.Items.Add("30分前")
        ComboBox.Items.Add("1時間前")
        ComboBox.Items.Add("3時間前")
        ComboBox.Items.Add("1日前")
        ComboBox.Items.Add("当日")

    End Sub

End Module
