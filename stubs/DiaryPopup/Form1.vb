''' <summary>
''' Stand-in for the sister diary program's date pop-up (not here): a small window that shows
''' the given date at the given screen position, owned by the calling form.
''' </summary>
Public Class Form1
    Inherits Form

    Private ReadOnly dateLabel As New Label

    Public Sub New(ByVal popupDate As String, ByVal tabIndex As Integer, ByVal owner As Form, ByVal position As Point)
        Me.Owner = owner
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = position
        Me.Size = New Size(200, 80)
        Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
        dateLabel.Dock = DockStyle.Fill
        dateLabel.TextAlign = ContentAlignment.MiddleCenter
        Me.Controls.Add(dateLabel)
        ReDraw(popupDate, tabIndex)
    End Sub

    Public Sub ReDraw(ByVal popupDate As String, ByVal tabIndex As Integer)
        Me.Text = popupDate
        dateLabel.Text = popupDate
    End Sub
End Class
