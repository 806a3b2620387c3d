' Supplies the colours that a professional tool-strip renderer paints menus and toolbars with, as
' three tables: a dark grey set, a light blue set, and one that defers to the Windows system
' colours. Each overridden property returns a fixed RGB value on every call. Any property a table
' leaves alone keeps the base class's professional default. The tables hold no state, so one
' instance can serve any number of strips.
Namespace CYBENIX
Partial Module Master
    ''' <summary>Menu and toolbar colours of the "Black" menu theme (CybenixBlackTool draws white text on it).</summary>
    Public Class CybenixBlack
        Inherits ProfessionalColorTable
        ''' <summary>
        ''' Begin and End are equal, so the menu bar fills flat at RGB 30,30,30 with no visible
        ''' gradient.
        ''' </summary>
        Public Overrides ReadOnly Property MenuStripGradientBegin As Color
            Get
                Return Color.FromArgb(30, 30, 30)
            End Get
        End Property
        Public Overrides ReadOnly Property MenuStripGradientEnd As Color
            Get
                Return Color.FromArgb(30, 30, 30)
            End Get
        End Property
        ''' <summary>
        ''' The toolbar shades from 45 through 38 down to 30, ending on the menu bar's own grey so
        ''' the two strips meet without a visible seam.
        ''' </summary>
        Public Overrides ReadOnly Property ToolStripGradientBegin As Color
            Get
                Return Color.FromArgb(45, 45, 45)
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripGradientMiddle As Color
            Get
                Return Color.FromArgb(38, 38, 38)
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripGradientEnd As Color
            Get
                Return Color.FromArgb(30, 30, 30)
            End Get
        End Property
        ''' <summary>
        ''' Drop-down panels and the whole image margin share 40,40,40, so the icon column blends
        ''' into the menu body instead of standing out as a stripe.
        ''' </summary>
        Public Overrides ReadOnly Property ToolStripDropDownBackground As Color
            Get
                Return Color.FromArgb(40, 40, 40)
            End Get
        End Property
        Public Overrides ReadOnly Property ImageMarginGradientBegin As Color
            Get
                Return Color.FromArgb(40, 40, 40)
            End Get
        End Property
        Public Overrides ReadOnly Property ImageMarginGradientMiddle As Color
            Get
                Return Color.FromArgb(40, 40, 40)
            End Get
        End Property
        Public Overrides ReadOnly Property ImageMarginGradientEnd As Color
            Get
                Return Color.FromArgb(40, 40, 40)
            End Get
        End Property
        ''' <summary>
        ''' Hover is 70, lighter than the pressed 55, so an item being clicked looks darker than one
        ''' merely hovered.
        ''' </summary>
        Public Overrides ReadOnly Property MenuItemSelected As Color
            Get
                Return Color.FromArgb(70, 70, 70)
            End Get
        End Property
        Public Overrides ReadOnly Property MenuItemSelectedGradientBegin As Color
            Get
                Return Color.FromArgb(70, 70, 70)
            End Get
        End Property
        Public Overrides ReadOnly Property MenuItemSelectedGradientEnd As Color
            Get
                Return Color.FromArgb(70, 70, 70)
            End Get
        End Property
        Public Overrides ReadOnly Property MenuItemPressedGradientBegin As Color
            Get
                Return Color.FromArgb(55, 55, 55)
            End Get
        End Property
        Public Overrides ReadOnly Property MenuItemPressedGradientEnd As Color
            Get
                Return Color.FromArgb(55, 55, 55)
            End Get
        End Property
        Public Overrides ReadOnly Property MenuItemBorder As Color
            Get
                Return Color.Gray
            End Get
        End Property
    End Class

    ''' <summary>Menu and toolbar colours of the "Blue" menu theme.</summary>
    Public Class CybenixBlue
        Inherits ProfessionalColorTable
        ''' <summary>
        ''' The menu's begin shade 214,228,245 reappears as the toolbar's middle, and its end shade
        ''' 191,211,238 as the toolbar's end, so menu bar and toolbar finish on the same blue.
        ''' </summary>
        Public Overrides ReadOnly Property MenuStripGradientBegin As Color
            Get
                Return Color.FromArgb(214, 228, 245)
            End Get
        End Property
        Public Overrides ReadOnly Property MenuStripGradientEnd As Color
            Get
                Return Color.FromArgb(191, 211, 238)
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripGradientBegin As Color
            Get
                Return Color.FromArgb(227, 239, 255)
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripGradientMiddle As Color
            Get
                Return Color.FromArgb(214, 228, 245)
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripGradientEnd As Color
            Get
                Return Color.FromArgb(191, 211, 238)
            End Get
        End Property
        Public Overrides ReadOnly Property MenuItemSelected As Color
            Get
                Return Color.FromArgb(170, 200, 240)
            End Get
        End Property
        ''' <summary>
        ''' Drop-down, image-margin and pressed colours are not overridden in this table, so those
        ''' parts keep the base class's defaults.
        ''' </summary>
        Public Overrides ReadOnly Property MenuItemBorder As Color
            Get
                Return Color.FromArgb(100, 140, 200)
            End Get
        End Property
    End Class

    ''' <summary>The "Classic" menu theme: the system colours.</summary>
    Public Class CybenixClassic
        Inherits ProfessionalColorTable
        Public Sub New()
            ' Set in the constructor so it holds from first use: the table then reports system
            ' colours, following the user's Windows colour scheme.
            UseSystemColors = True
        End Sub
    End Class

    ''' <summary>
    ''' The form that runs the bitFlyer feed (StartBitFlyer), started by PingService. No part holds
    ''' that form and nothing calls PingService, so it stays unset.
    ''' </summary>
    Friend frmInstance As Object
End Module
End Namespace
