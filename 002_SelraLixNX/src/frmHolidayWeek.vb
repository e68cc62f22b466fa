' Lets the user mark or unmark one weekday as a holiday on every matching date of a single year.
' The caller sets the year through TonenLink before the form loads. Load shows the year and fills
' the weekday list. Saving stays off until a weekday and one of the two options are chosen. Saving
' then walks the year day by day, edits the shared holiday XML, and closes the form.
Option Strict Off
Option Explicit On

Friend Class frmHolidayWeek
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Stays False until Shown, so selection and check events raised while the form is being built
	''' cannot enable saving.
	''' </summary>
	Dim LoadSw As Boolean = False
	
	Dim Tonen As String
	
	Public WriteOnly Property TonenLink() As String
		Set(ByVal Value As String)
			Tonen = Value
		End Set
	End Property
	
	Private Sub frmHolidayWeek_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		
		Frame1.Text = Tonen
		
		ComboBox1.Items.Add("日曜日")
		ComboBox1.Items.Add("月曜日")
		ComboBox1.Items.Add("火曜日")
		ComboBox1.Items.Add("水曜日")
		ComboBox1.Items.Add("木曜日")
		ComboBox1.Items.Add("金曜日")
		ComboBox1.Items.Add("土曜日")
		
		tsSave.Enabled = False
		
	End Sub
	
	Public Sub frmHolidayWeek_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
		
		' // インスタンス化
		Dim Grdt As New LorraRia.Gradation
		
		'    // メソッドを呼び出し
		Grdt.ControlGradation(Me, e.Graphics, BaseMiddleColor, BaseLightColor, System.Drawing.SystemColors.Control, 3)
		
		Grdt = Nothing
		
	End Sub
	
	Private Sub frmHolidayWeek_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
		LoadSw = True
	End Sub
	
	Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
		
		If Not LoadSw Then Return
		
		' Save turns on once the combo no longer shows its prompt text and either option is
		' checked; nothing here turns it off again.
		If Not ComboBox1.Text = "選択して下さい" And (Option1.Checked Or Option2.Checked) Then
			tsSave.Enabled = True
		End If
		
	End Sub
	
	Private Sub Option1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option1.CheckedChanged, Option2.CheckedChanged
		If Not LoadSw Then Return
		
		If sender.Checked AndAlso Not ComboBox1.Text = "選択して下さい" Then
			tsSave.Enabled = True
		End If
	End Sub
	
	Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
		Select Case e.ClickedItem.Name
			Case "tsSave" : goSaveSub()
			Case "tsClose" : Me.Close()
		End Select
	End Sub
	
	Private Sub goSaveSub()
		
		Dim dtDate As Date
		Dim dow As Integer
		
		' Maps the name to Weekday's numbering with Sunday first, so Sunday gives 1 and Saturday
		' gives 7.
		Select Case ComboBox1.Text
			Case "日曜日" : dow = 1
			Case "月曜日" : dow = 2
			Case "火曜日" : dow = 3
			Case "水曜日" : dow = 4
			Case "木曜日" : dow = 5
			Case "金曜日" : dow = 6
			Case "土曜日" : dow = 7
		End Select
		
		' Relies on Option Strict Off to convert the string to a date; year 2024 gives 2024/1/1.
		dtDate = Tonen & "/1/1"
		
		Do
			
			If Weekday(dtDate, FirstDayOfWeek.Sunday) = dow Then
				
				Dim WkLinkNode As System.Xml.XmlElement
				' Dates are matched in yyyy/M/d form without leading zeros, for example 2024/1/7.
				WkLinkNode = xmlHoDoc.SelectSingleNode("//休日[@date='" & dtDate.ToString("yyyy/M/d") & "']")
				
				' Option1 adds a holiday only where none exists, and Option2 removes only existing
				' ones, so repeating a save changes nothing.
				If WkLinkNode Is Nothing Then
					
					If Option1.Checked Then
						
						frmHolidayMain.HolidayElementWriteSub(dtDate)
						
					End If
					
				Else
					
					If Option2.Checked Then
						
						xmlHoRoot.RemoveChild(WkLinkNode)
						
					End If
					
				End If
				
			End If
			
			' The loop stops on reaching the next January 1, so each date of the year, including a
			' leap day, is checked once.
			dtDate = dtDate.AddDays(1)
		Loop Until dtDate.Month = 1 And dtDate.Day = 1
		
		Me.Close()
		
	End Sub
End Class
