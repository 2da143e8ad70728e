''' <summary>
''' Colour table for menus and drop-downs. Each gradient begins and ends on WhiteSmoke, so
''' backgrounds and image margins look flat. Menu and item borders are DarkGray. These colours take
''' effect when the table is passed to a ToolStripProfessionalRenderer. Any colour not overridden
''' keeps the base table's value.
''' </summary>
Public Class miColorScheme : Inherits ProfessionalColorTable
    Public Overrides ReadOnly Property MenuStripGradientBegin As System.Drawing.Color
        Get
            Return Color.WhiteSmoke
        End Get
    End Property

    Public Overrides ReadOnly Property MenuStripGradientEnd As System.Drawing.Color
        Get
            Return Color.WhiteSmoke
        End Get
    End Property

    Public Overrides ReadOnly Property ToolStripDropDownBackground As System.Drawing.Color
        Get
            Return Color.WhiteSmoke
        End Get
    End Property

    Public Overrides ReadOnly Property ImageMarginGradientBegin As System.Drawing.Color
        Get
            Return Color.WhiteSmoke
        End Get
    End Property

    Public Overrides ReadOnly Property ImageMarginGradientEnd As System.Drawing.Color
        Get
            Return Color.WhiteSmoke
        End Get
    End Property

    Public Overrides ReadOnly Property MenuBorder As System.Drawing.Color
        Get
            Return Color.DarkGray
        End Get
    End Property

    Public Overrides ReadOnly Property MenuItemBorder As System.Drawing.Color
        Get
            Return Color.DarkGray
        End Get
    End Property

End Class
