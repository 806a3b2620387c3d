' Holds one quote entry for the bid side, with the same members, constructor defaults and value
' arithmetic as MM_AskSide, declared in a different order. Price and Volume describe the current
' entry, and NewPrice and NewVolume hold a pending replacement. Value and NewValue turn each pair
' into a formatted money amount, dividing by MinorToNormalRatio for minor currencies. The
' constructor must run first, because it sets the currency flag, the ratio and the two-decimal
' default that those computed properties read.
Namespace CYBENIX
Public Class MM_BidSide

    Dim _FullVolume As String
    Public Property FullVolume() As String
        Get
            Return Me._FullVolume
        End Get
        Set(ByVal value As String)
            Me._FullVolume = value
        End Set
    End Property

    ''' <summary>
    ''' Declared with Dim, so these are private to the class; only the constructor writes the flag,
    ''' while CorrectMinorToNormalRatio may still rewrite the ratio.
    ''' </summary>
    Dim IsMinorCurrency As Boolean
    Dim MinorToNormalRatio As Double

    Dim _NewValue As String
    Public ReadOnly Property NewValue() As String
        Get
            ' Price and volume text go through NoCommas, then Val, which reads the leading numeric
            ' part of a string and gives 0 when there is none. For a minor currency the product is
            ' divided by the ratio. Example: NewPrice "250", NewVolume "4", ratio 100 gives 1000 /
            ' 100 = 10.
            Dim m_NewValue As Double = 0
            If IsMinorCurrency Then
                m_NewValue = (Val(NoCommas(NewPrice)) * Val(NoCommas(NewVolume)) / MinorToNormalRatio)
            Else
                m_NewValue = (Val(NoCommas(NewPrice)) * Val(NoCommas(NewVolume)))
            End If

            _NewValue = FormatSmartly2(m_NewValue.ToString, CurrencyDecimals)
            Return _NewValue
        End Get
    End Property

    Dim _NewVolume As String
    Public Property NewVolume() As String
        Get
            Return _NewVolume
        End Get
        Set(ByVal Value As String)
            _NewVolume = Value
        End Set
    End Property

    Dim _NewPrice As String
    Public Property NewPrice() As String
        Get
            Return _NewPrice
        End Get
        Set(ByVal Value As String)
            _NewPrice = Value
        End Set
    End Property

    Private _cancel As Boolean
    Public Property Cancel() As Boolean
        Get
            Return _cancel
        End Get
        Set(ByVal Value As Boolean)
            _cancel = Value
        End Set
    End Property

    Private _Cloned As Boolean
    Public Property Cloned() As Boolean
        Get
            Return _Cloned
        End Get
        Set(ByVal Value As Boolean)
            _Cloned = Value
        End Set
    End Property

    Private _OrderID As String
    Public Property OrderID() As String
        Get
            Return _OrderID
        End Get
        Set(ByVal Value As String)
            _OrderID = Value
        End Set
    End Property

    Private _Status As String
    Public Property Status() As String
        Get
            Return _Status
        End Get
        Set(ByVal Value As String)
            _Status = Value
        End Set
    End Property

    Private _Value As String
    Public ReadOnly Property Value() As String
        Get
            ' Recomputed on each read rather than stored when Price or Volume change. The _Value
            ' field only holds the most recent formatted string.
            Dim m_Value As Double = 0
            If IsMinorCurrency Then
                m_Value = (Val(NoCommas(Price)) * Val(NoCommas(Volume)) / MinorToNormalRatio)
            Else
                m_Value = (Val(NoCommas(Price)) * Val(NoCommas(Volume)))
            End If

            _Value = FormatSmartly2(m_Value.ToString, CurrencyDecimals)
            Return _Value
        End Get
    End Property


    Private _Volume As String
    Public Property Volume() As String
        Get
            Return _Volume
        End Get
        Set(ByVal Value As String)
            _Volume = Value
        End Set
    End Property

    Private _Price As String
    Public Property Price() As String
        Get
            Return _Price
        End Get
        Set(ByVal Value As String)
            _Price = Value
        End Set
    End Property

    Public Sub New(ByVal m_Volume As String, ByVal m_Price As String, ByVal _IsMinorCurrency As Boolean, _
                   ByVal _MinorToNormalRatio As Double, ByVal FullQty As String)
        Volume = m_Volume
        Price = m_Price
        NewPrice = "0"
        NewVolume = "0"
        OrderID = ""
        Status = ""
        ' The sort key is the raw price text captured at construction; later changes to Price do
        ' not update it.
        SortKey = m_Price
        IsMinorCurrency = _IsMinorCurrency
        MinorToNormalRatio = _MinorToNormalRatio
        ' Value and NewValue format their results with CurrencyDecimals, so this default of 2
        ' applies until a caller assigns another precision.
        CurrencyDecimals = 2
        FullVolume = FullQty
    End Sub

    ''' <summary>
    ''' A ratio of zero would make the minor-currency division in Value and NewValue give an
    ''' infinite or undefined Double. This method replaces a zero request, or a zero current ratio,
    ''' with 1. Otherwise it accepts only a positive value that differs from the current one.
    ''' Example: current 0, request 100 gives 100; current 50, request -1 stays 50.
    ''' </summary>
    Public Sub CorrectMinorToNormalRatio(ByVal NewValue As Double)
        If MinorToNormalRatio <> NewValue And NewValue > 0 Then
            MinorToNormalRatio = NewValue
        ElseIf NewValue = 0 Or MinorToNormalRatio = 0 Then
            MinorToNormalRatio = 1
        End If
    End Sub

    Private _SortKey As String
    Public Property SortKey() As String
        Get
            Return _SortKey
        End Get
        Set(ByVal Value As String)
            _SortKey = Value
        End Set
    End Property

    Private _CurrencyDecimals As Integer
    Public Property CurrencyDecimals() As Integer
        Get
            Return _CurrencyDecimals
        End Get
        Set(ByVal Value As Integer)
            _CurrencyDecimals = Value
        End Set
    End Property



End Class
End Namespace
