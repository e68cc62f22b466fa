''' <summary>
''' Shows a form drawn at sixty percent opacity, so whatever lies beneath shows through.
''' </summary>
Public Class frmPageTurn

    Private Sub frmPageTurn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Opacity = 0.6
    End Sub
End Class
