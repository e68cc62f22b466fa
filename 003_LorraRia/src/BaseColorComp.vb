Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Derives a family of lighter tints from one base colour and can install them as the application's
''' ToolStrip colour scheme. The constructor computes the colours first. Only when Render is exactly
''' "render" does it build the renderer from them, because RendererSetSub relies on BaseColorCompSub
''' having run. The four read-only properties expose the computed colours, all with alpha 255.
''' </summary>
Public Class BaseColorComp
    Private MainBgColor As Color
    Private BaseColor As Color
    Private BaseMiddleColor As Color
    Private BaseMiddleColor2 As Color
    Private BaseLightColor As Color
    Public Sub New(ByRef MainBgColor As Color, ByRef Render As String)
        BaseColorCompSub(MainBgColor)
        If Render = "render" Then
            RendererSetSub()
        End If
    End Sub
    ReadOnly Property BaseColorPro() As Color
        Get
            Return BaseColor
        End Get
    End Property
    ReadOnly Property BaseMiddleColorPro() As Color
        Get
            Return BaseMiddleColor
        End Get
    End Property
    ReadOnly Property BaseMiddleColor2Pro() As Color
        Get
            Return BaseMiddleColor2
        End Get
    End Property
    ReadOnly Property BaseLightColorPro() As Color
        Get
            Return BaseLightColor
        End Get
    End Property
    Public Sub BaseColorCompSub(ByRef grColor As Color)
        Dim BaseR, BaseG, BaseB As Integer
        Dim BaseMR, BaseMG, BaseMB As Integer
        Dim BaseMR2, BaseMG2, BaseMB2 As Integer
        Dim BaseLR, BaseLG, BaseLB As Integer
        Dim bg As Color

        bg = grColor
        BaseB = bg.B
        BaseG = bg.G
        BaseR = bg.R

        BaseColor = Color.FromArgb(255, BaseR, BaseG, BaseB)
        ' Each tint moves every channel 30%, 60% or 85% of the way toward 255. For R = 55 the
        ' channel becomes 115, 175 and 225. Implicit conversion to Integer rounds any fractional
        ' result.
        BaseMR = BaseR + (255 - BaseR) * 0.3
        BaseMG = BaseG + (255 - BaseG) * 0.3
        BaseMB = BaseB + (255 - BaseB) * 0.3
        BaseMiddleColor = Color.FromArgb(255, BaseMR, BaseMG, BaseMB)
        BaseMR2 = BaseR + (255 - BaseR) * 0.6
        BaseMG2 = BaseG + (255 - BaseG) * 0.6
        BaseMB2 = BaseB + (255 - BaseB) * 0.6
        BaseMiddleColor2 = Color.FromArgb(255, BaseMR2, BaseMG2, BaseMB2)
        BaseLR = BaseR + (255 - BaseR) * 0.85
        BaseLG = BaseG + (255 - BaseG) * 0.85
        BaseLB = BaseB + (255 - BaseB) * 0.85
        BaseLightColor = Color.FromArgb(255, BaseLR, BaseLG, BaseLB)
    End Sub
    Public Sub RendererSetSub()

        ' The object is passed to the ToolStripProfessionalRenderer constructor, so it serves as a
        ' ProfessionalColorTable. Menu bars fade from the 60% tint to white, and image margins run
        ' from the 85% tint to the 30% tint.
        Dim colors As New CustomProfessionalRenderer

        colors.MenuStripGradientBeginColor = BaseMiddleColor2
        colors.MenuStripGradientEndColor = Color.White

        colors.tsGradientBeginColor = Color.White
        colors.tsGradientMiddleColor = BaseLightColor
        colors.tsGradientEndColor = BaseMiddleColor2

        colors.ImagemarginGradientBeginColor = BaseLightColor
        colors.ImagemarginGradientMiddleColor = BaseMiddleColor2
        colors.ImageMarginGradientEndColor = BaseMiddleColor

        Dim r As ToolStripProfessionalRenderer

        ToolStripManager.RenderMode = ToolStripManagerRenderMode.Professional
        r = New ToolStripProfessionalRenderer(colors)
        r.RoundedEdges = False
        ' Assigning ToolStripManager.Renderer applies the scheme to every strip whose render mode
        ' defers to the manager.
        ToolStripManager.Renderer = r
    End Sub

End Class
