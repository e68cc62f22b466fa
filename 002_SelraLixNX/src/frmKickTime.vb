Imports System.Xml

''' <summary>
''' The list is filled once in Load, and nothing in this form changes xmlKtDoc.
''' </summary>
Public Class frmKickTime
    Private LocationX As Integer
    Private LocationY As Integer

    '独自プロパティ-----------------------------------------------------
    Public WriteOnly Property LocationXLink() As Integer
        Set(ByVal Value As Integer)
            LocationX = Value
        End Set
    End Property
    Public WriteOnly Property LocationYLink() As Integer
        Set(ByVal Value As Integer)
            LocationY = Value
        End Set
    End Property

    ''' <summary>
    ''' Lists every reminder of xmlKtDoc in file order. LocationXLink and LocationYLink must be set
    ''' before the form loads; if left unset the form opens at 0,0.
    ''' </summary>
    Private Sub frmKickTime_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The cast to XmlElement assumes every child node of xmlKtRoot is an element.
        For Each kickNode As XmlElement In xmlKtRoot.ChildNodes
            ' Each reminder must contain all five named elements. Item returns Nothing for a
            ' missing one, and reading its InnerText then throws during Load.
            Dim item As New ListViewItem(kickNode.Item("通知予定日時").InnerText)      '//通知予定日時
            ' The second column joins the date attribute and the scheduled time with one space.
            item.SubItems.Add(kickNode.GetAttribute("date") & " " & kickNode.Item("予定時刻").InnerText)   '//予定日時
            item.SubItems.Add(kickNode.Item("予定内容").InnerText)        '//予定内容
            item.SubItems.Add(kickNode.Item("通知タイミング").InnerText)     '//通知タイミング
            item.SubItems.Add(kickNode.Item("通知処理日時").InnerText)      '//通知処理日時
            ListView1.Items.Add(item)
        Next

        '位置
        Me.Location = New System.Drawing.Point(Me.LocationX, Me.LocationY)
    End Sub

    Public Sub frmKickTime_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim Grdt As New LorraRia.Gradation
        ' The gradient background is redrawn on every paint.
        Grdt.ControlGradation(Me, e.Graphics, BaseMiddleColor, BaseLightColor, System.Drawing.SystemColors.Control, 3)
        Grdt = Nothing
    End Sub

    Private Sub closeBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeBtn.Click
        Me.Close()
    End Sub
End Class
