Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

''' <summary>
''' フォームの背景をグラデーションで塗る。mode は LinearGradientMode の値。
''' </summary>
Public Class Gradation
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Fills the control's client area with color1 at the start edge, color2 at the midpoint and
    ''' color3 at the far edge, in the direction given by mode.
    ''' </summary>
    Public Sub ControlGradation(ByVal ctl As Control, ByVal g As Graphics, ByVal color1 As Color, ByVal color2 As Color, ByVal color3 As Color, Optional ByVal mode As Integer = LinearGradientMode.Vertical)
        Dim rect As Rectangle = ctl.ClientRectangle
        ' LinearGradientBrush cannot be built on a zero-width or zero-height rectangle, so a
        ' minimized or empty control is skipped.
        If rect.Width <= 0 OrElse rect.Height <= 0 Then Exit Sub
        Using br As New LinearGradientBrush(rect, color1, color3, CType(mode, LinearGradientMode))
            Dim blend As New ColorBlend(3)
            blend.Colors = New Color() {color1, color2, color3}
            ' In Vertical mode on a 100-pixel-high area, color2 falls at y = 50.
            blend.Positions = New Single() {0.0F, 0.5F, 1.0F}
            br.InterpolationColors = blend
            g.FillRectangle(br, rect)
        End Using
    End Sub
End Class
