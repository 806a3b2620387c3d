' Holds one quote entry for the ask side: price and volume as text, a pending replacement price
' and volume, order bookkeeping fields, and money values worked out on demand. The constructor
' sets the original price and volume, starts NewPrice and NewVolume at "0", copies the price into
' SortKey and sets CurrencyDecimals to 2. Value and NewValue each multiply a price by a volume,
' after passing both through NoCommas and Val. They divide by MinorToNormalRatio when the entry is
' in a minor currency. CorrectMinorToNormalRatio can change that divisor after construction, and
' the next read of either value uses the new divisor.
Namespace CYBENIX
Public Class MM_AskSide

    ''' <summary>
    ''' Set only in the constructor, and nothing here changes it afterwards; it decides whether
    ''' Value and NewValue divide by MinorToNormalRatio.
    ''' </summary>
    Dim IsMinorCurrency As Boolean
    Dim MinorToNormalRatio As Double

    Public Sub New(ByVal m_Volume As String, ByVal m_Price As String, ByVal _IsMinorCurrency As Boolean, _
                   ByVal _MinorToNormalRatio As Double, ByVal FullQty As String)
        Volume = m_Volume
        Price = m_Price
        NewPrice = "0"
        NewVolume = "0"
        OrderID = ""
        Status = ""
        ' SortKey starts as a copy of the price text, not a parsed number, so any ordering on it
        ' follows string rules until a caller replaces it.
        SortKey = m_Price
        IsMinorCurrency = _IsMinorCurrency
        MinorToNormalRatio = _MinorToNormalRatio
        ' Two decimals is the starting precision handed to FormatSmartly2 by Value and NewValue;
        ' callers can change it through CurrencyDecimals.
        CurrencyDecimals = 2
        ' FullVolume is taken from FullQty separately from Volume, and nothing in this class ties
        ' the two together.
        FullVolume = FullQty
    End Sub


    ''' <summary>
    ''' Takes NewValue only when it is positive and differs from the current ratio; otherwise a zero
    ''' on either side forces the ratio to 1, and anything else leaves it as it is. Examples:
    ''' current 100 with new 1000 gives 1000; current 100 with new 0 gives 1; current 0 with new -5
    ''' gives 1; current 100 with new -5 stays 100.
    ''' </summary>
    Public Sub CorrectMinorToNormalRatio(ByVal NewValue As Double)
        If MinorToNormalRatio <> NewValue And NewValue > 0 Then
            MinorToNormalRatio = NewValue
        ElseIf NewValue = 0 Or MinorToNormalRatio = 0 Then
            MinorToNormalRatio = 1
        End If
    End Sub

    Private _Price As String
    Public Property Price() As String
        Get
            Return _Price
        End Get
        Set(ByVal Value As String)
            _Price = Value
           
        End Set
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

    Private _Value As String
    Public ReadOnly Property Value() As String
        Get
            ' Computed again on every read, so changes to Price, Volume, the ratio or
            ' CurrencyDecimals show up at once; _Value only keeps the last result. Example: Price
            ' "12.5", Volume "10", minor currency with ratio 100 gives 12.5 * 10 / 100 = 1.25
            ' before formatting.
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

    Private _Status As String
    Public Property Status() As String
        Get
            Return _Status
        End Get
        Set(ByVal Value As String)
            _Status = Value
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

    Private _Cloned As Boolean
    Public Property Cloned() As Boolean
        Get
            Return _Cloned
        End Get
        Set(ByVal Value As Boolean)
            _Cloned = Value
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

    Private _NewPrice As String
    Public Property NewPrice() As String
        Get
            Return _NewPrice
        End Get
        Set(ByVal Value As String)
            _NewPrice = Value
        End Set
    End Property

    Private _NewVolume As String
    Public Property NewVolume() As String
        Get
            Return _NewVolume
        End Get
        Set(ByVal Value As String)
            _NewVolume = Value
        End Set
    End Property

    Private _NewValue As String
    Public ReadOnly Property NewValue() As String
        Get
            ' Uses the same formula as Value, but on the pending NewPrice and NewVolume; both
            ' start as "0", so the amount computed here is 0 until a caller sets them.
            Dim m_Value As Double = 0
            If IsMinorCurrency Then
                m_Value = (Val(NoCommas(NewPrice)) * Val(NoCommas(NewVolume)) / MinorToNormalRatio)
            Else
                m_Value = (Val(NoCommas(NewPrice)) * Val(NoCommas(NewVolume)))
            End If

            _NewValue = FormatSmartly2(m_Value.ToString, CurrencyDecimals)
            Return _NewValue
        End Get
    End Property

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

    Private _FullVolume As String
    Public Property FullVolume() As String
        Get
            Return Me._FullVolume
        End Get
        Set(ByVal value As String)
            Me._FullVolume = value
        End Set
    End Property


End Class
End Namespace
