' Holds one chart appearance template: brushes, colours, font weight, grid and 3-D flags,
' indicator colours and layout values, all kept in public fields. Most underscore fields are also
' reached through a property of the same name whose getter and setter only read and write that
' field, so code may use either route and sees the same value. Fields without a property, such as
' the second background, the position-line flag and the panel count, can only be set directly. No
' values are set here, so a new template starts with Nothing brushes, False flags, zero integers
' and default colours until its creator fills them in.
Imports System.Windows
Imports System.Windows.Media


Public Class ChTemplate
    ''' <summary>
    ''' Brush fields hold references to WPF SolidColorBrush objects, so a brush given to several
    ''' templates or elements is one shared object, and changing its Color changes it for every
    ''' holder unless the brush is frozen.
    ''' </summary>
    Public _Background As SolidColorBrush
    ''' <summary>
    ''' The second background, title text colour and position-line flag have no property wrappers
    ''' and are only reachable as fields.
    ''' </summary>
    Public _Background2 As SolidColorBrush
    Public TitleTextColor As SolidColorBrush
    Public ShowPosLine As Boolean
    Public _FontForeground As SolidColorBrush
    Public _FontWeight As FontWeight
    Public _GridStroke As SolidColorBrush
    Public _CrossHairsStroke As SolidColorBrush
    ''' <summary>
    ''' Color and FontWeight are structures, so assigning them copies the value and later changes to
    ''' the source do not reach the template.
    ''' </summary>
    Public _CandleDownOutlineColor As Color
    Public _CandleUpOutlineColor As Color
    Public _UpColor As Color
    Public _DownColor As Color

    Public _Foreground As SolidColorBrush
    Public _TextColor As SolidColorBrush

    Public _GridColor As SolidColorBrush

    Public _LineStudyColor As SolidColorBrush


    Public _TitleBarColor As SolidColorBrush

    ''' <summary>
    ''' GridX and GridY switch grid lines on each axis separately; both start False.
    ''' </summary>
    Public _GridX As Boolean
    Public _GridY As Boolean
    Public _ThreeD As Boolean
    Public _VolVisable As Boolean
    Public _MACDSigColor As Color

    ''' <summary>
    ''' Typed as Object, so callers must cast whatever they store here before using it.
    ''' </summary>
    Public MyFileObjects As Object
    Public Mystyle As Integer

    ''' <summary>
    ''' Like every property in this class, this one adds no checks, so Nothing is stored as given.
    ''' </summary>
    Public Property Background() As SolidColorBrush
        Get
            Return _Background
        End Get
        Set(ByVal value As SolidColorBrush)
            _Background = value
        End Set
    End Property
    Public Property FontForeground() As SolidColorBrush
        Get
            Return _FontForeground
        End Get
        Set(ByVal value As SolidColorBrush)
            _FontForeground = value
        End Set
    End Property
    Public Property FontWeight() As FontWeight
        Get
            Return _FontWeight
        End Get
        Set(ByVal value As FontWeight)
            _FontWeight = value
        End Set
    End Property
    Public Property GridStroke() As SolidColorBrush
        Get
            Return _GridStroke
        End Get
        Set(ByVal value As SolidColorBrush)
            _GridStroke = value
        End Set
    End Property

    Public Property CrossHairsStroke() As SolidColorBrush
        Get
            Return _CrossHairsStroke
        End Get
        Set(ByVal value As SolidColorBrush)
            _CrossHairsStroke = value
        End Set
    End Property
    Public Property CandleDownOutlineColor() As Color
        Get
            Return _CandleDownOutlineColor
        End Get
        Set(ByVal value As Color)
            _CandleDownOutlineColor = value
        End Set
    End Property
    Public Property CandleUpOutlineColor() As Color
        Get
            Return _CandleUpOutlineColor
        End Get
        Set(ByVal value As Color)
            _CandleUpOutlineColor = value
        End Set
    End Property
    Public Property UpColor() As Color
        Get
            Return _UpColor
        End Get
        Set(ByVal value As Color)
            _UpColor = value
        End Set
    End Property
    Public Property DownColor() As Color
        Get
            Return _DownColor
        End Get
        Set(ByVal value As Color)
            _DownColor = value
        End Set
    End Property
    Public Property Foreground() As SolidColorBrush
        Get
            Return _Foreground
        End Get
        Set(ByVal value As SolidColorBrush)
            _Foreground = value
        End Set
    End Property

    Public Property TextColor() As SolidColorBrush
        Get
            Return _TextColor
        End Get
        Set(ByVal value As SolidColorBrush)
            _TextColor = value
        End Set
    End Property
    Public Property GridColor() As SolidColorBrush
        Get
            Return _GridColor
        End Get
        Set(ByVal value As SolidColorBrush)
            _GridColor = value
        End Set
    End Property
    Public Property LineStudyColor() As SolidColorBrush
        Get
            Return _LineStudyColor
        End Get
        Set(ByVal value As SolidColorBrush)
            _LineStudyColor = value
        End Set
    End Property

    Public Property TitleBarColor() As SolidColorBrush
        Get
            Return _TitleBarColor
        End Get
        Set(ByVal value As SolidColorBrush)
            _TitleBarColor = value
        End Set
    End Property
    Public Property GridX() As Boolean
        Get
            Return _GridX
        End Get
        Set(ByVal value As Boolean)
            _GridX = value
        End Set
    End Property
    Public Property GridY() As Boolean
        Get
            Return _GridY
        End Get
        Set(ByVal value As Boolean)
            _GridY = value
        End Set
    End Property

    Public Property ThreeD() As Boolean
        Get
            Return _ThreeD
        End Get
        Set(ByVal value As Boolean)
            _ThreeD = value
        End Set
    End Property
    Public Property VolVisable() As Boolean
        Get
            Return _VolVisable
        End Get
        Set(ByVal value As Boolean)
            _VolVisable = value
        End Set
    End Property

    Public Property MACDSigColor As Color
        Get
            Return _MACDSigColor
        End Get
        Set(ByVal value As Color)
            _MACDSigColor = value
        End Set
    End Property
    Public PlineColor As Color
    Public HLineColor As Color

    ''' <summary>
    ''' Starts at zero until a caller sets it.
    ''' </summary>
    Public panelcount As Integer
    ''' <summary>
    ''' Colours of the first five indicators; Nothing where the template names none.
    ''' </summary>
    Public Indicator1Color As SolidColorBrush
    Public Indicator2Color As SolidColorBrush
    Public Indicator3Color As SolidColorBrush
    Public Indicator4Color As SolidColorBrush
    Public Indicator5Color As SolidColorBrush

    ''' <summary>
    ''' Each template gets its own empty Hashtable; keys and values are untyped, so readers must
    ''' cast what they take out.
    ''' </summary>
    Public arrOfHeght As New Hashtable
End Class
