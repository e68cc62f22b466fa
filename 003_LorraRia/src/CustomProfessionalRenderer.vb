''' <summary>
''' Holds a caller-chosen palette for toolbar, menu strip and image-margin gradients, overriding a
''' WinForms ProfessionalColorTable. Each write-only setter stores a color in a private field, and
''' the matching overridden read-only property returns it when a professional renderer asks for that
''' color. Each color should be set before the table is used for painting.
''' </summary>
Public Class CustomProfessionalRenderer
    Inherits ProfessionalColorTable

    ''' <summary>
    ''' Color1 to Color3 feed the ToolStrip begin, middle and end gradient; a field never set keeps
    ''' Color.Empty, and the override returns that instead of the base palette.
    ''' </summary>
    Dim Color1 As Color
    Dim Color2 As Color
    Dim Color3 As Color
    Dim Color4 As Color
    ''' <summary>
    ''' Color4 and Color5 feed the two-stop MenuStrip gradient, which has no middle color here.
    ''' </summary>
    Dim Color5 As Color
    ''' <summary>
    ''' Color6 to Color8 feed the image-margin gradient behind menu item icons.
    ''' </summary>
    Dim Color6 As Color
    Dim Color7 As Color
    Dim Color8 As Color

    ''' <summary>
    ''' The setters have no getters, so a stored color can only be read back through its override.
    ''' </summary>
    Public WriteOnly Property tsGradientBeginColor() As Color
        Set(ByVal value As Color)
            Color1 = value
        End Set
    End Property

    Public WriteOnly Property tsGradientMiddleColor() As Color
        Set(ByVal value As Color)
            Color2 = value
        End Set
    End Property

    Public WriteOnly Property tsGradientEndColor() As Color
        Set(ByVal value As Color)
            Color3 = value
        End Set
    End Property

    ''' <summary>
    ''' The renderer reads these three overrides to shade the ToolStrip background from begin
    ''' through middle to end.
    ''' </summary>
    Public Overrides ReadOnly Property ToolStripGradientBegin() As Color
        Get
            Return Color1
        End Get
    End Property

    Public Overrides ReadOnly Property ToolStripGradientMiddle() As Color
        Get
            Return Color2
        End Get
    End Property

    Public Overrides ReadOnly Property ToolStripGradientEnd() As Color
        Get
            Return Color3
        End Get
    End Property

    Public WriteOnly Property MenuStripGradientBeginColor() As Color
        Set(ByVal value As Color)
            Color4 = value
        End Set
    End Property

    Public WriteOnly Property MenuStripGradientEndColor() As Color
        Set(ByVal value As Color)
            Color5 = value
        End Set
    End Property

    ''' <summary>
    ''' These two overrides give the MenuStrip background gradient from Color4 to Color5.
    ''' </summary>
    Public Overrides ReadOnly Property MenuStripGradientBegin() As Color
        Get
            Return Color4
        End Get
    End Property

    Public Overrides ReadOnly Property MenuStripGradientEnd() As Color
        Get
            Return Color5
        End Get
    End Property

    Public WriteOnly Property ImagemarginGradientBeginColor() As Color
        Set(ByVal value As Color)
            Color6 = value
        End Set
    End Property

    Public WriteOnly Property ImagemarginGradientMiddleColor() As Color
        Set(ByVal value As Color)
            Color7 = value
        End Set
    End Property

    Public WriteOnly Property ImageMarginGradientEndColor() As Color
        Set(ByVal value As Color)
            Color8 = value
        End Set
    End Property

    ''' <summary>
    ''' These three overrides give the image-margin gradient from Color6 through Color7 to Color8.
    ''' </summary>
    Public Overrides ReadOnly Property ImageMarginGradientBegin() As Color
        Get
            Return Color6
        End Get
    End Property

    Public Overrides ReadOnly Property ImageMarginGradientMiddle() As Color
        Get
            Return Color7
        End Get
    End Property

    Public Overrides ReadOnly Property ImageMarginGradientEnd() As Color
        Get
            Return Color8
        End Get
    End Property
End Class
