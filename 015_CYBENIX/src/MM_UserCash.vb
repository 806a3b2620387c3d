' Holds one user's cash and trading-limit settings as independent properties, with no behaviour of
' its own. Most figures (balances, precision, spreads, limits, presence and trade-value
' percentages, counts) are stored as Strings and must be converted by callers before arithmetic.
' The exceptions are IsMinorCurrency, a Boolean, and MinorToNormalRatio, a Double. These two have
' the same types as the matching constructor parameters of MM_AskSide and MM_BidSide, so they can
' be passed in unchanged. Nothing is set on creation, so strings stay Nothing, the flag stays
' False and the ratio stays 0 until assigned.
Namespace CYBENIX
Public Class MM_UserCash

#Region " PROerties "

    Private _UserID As String
    Public Property UserID() As String
        Get
            Return _UserID
        End Get
        Set(ByVal Value As String)
            _UserID = Value
        End Set
    End Property

    Private _SubUserID As String
    Public Property SubUserID() As String
        Get
            Return _SubUserID
        End Get
        Set(ByVal Value As String)
            _SubUserID = Value
        End Set
    End Property

    ''' <summary>
    ''' AvailableForTrading and GLBalance are separate strings with no rule tying one to the other.
    ''' </summary>
    Private _AvailableForTrading As String
    Public Property AvailableForTrading() As String
        Get
            Return _AvailableForTrading
        End Get
        Set(ByVal Value As String)
            _AvailableForTrading = Value
        End Set
    End Property

    Private _GLBalance As String
    Public Property GLBalance() As String
        Get
            Return _GLBalance
        End Get
        Set(ByVal Value As String)
            _GLBalance = Value
        End Set
    End Property

    Private _CurrencyID As String
    Public Property CurrencyID() As String
        Get
            Return _CurrencyID
        End Get
        Set(ByVal Value As String)
            _CurrencyID = Value
        End Set
    End Property

    Private _CurrencySymbol As String
    Public Property CurrencySymbol() As String
        Get
            Return _CurrencySymbol
        End Get
        Set(ByVal Value As String)
            _CurrencySymbol = Value
        End Set
    End Property


    ''' <summary>
    ''' Precision is text here, while MM_AskSide and MM_BidSide keep CurrencyDecimals as an Integer,
    ''' so a conversion is needed to move a value between them.
    ''' </summary>
    Private _Precision As String
    Public Property Precision() As String
        Get
            Return _Precision
        End Get
        Set(ByVal Value As String)
            _Precision = Value
        End Set
    End Property


    ''' <summary>
    ''' Defaults to False, so a user record that never sets it makes the side classes skip the ratio
    ''' division.
    ''' </summary>
    Private _isMinorCurrency As Boolean
    Public Property IsMinorCurrency() As Boolean
        Get
            Return _isMinorCurrency
        End Get
        Set(ByVal Value As Boolean)
            _isMinorCurrency = Value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 0 when never assigned. If that 0 is passed to the side classes, their
    ''' CorrectMinorToNormalRatio replaces it with 1 when called with a zero or positive value.
    ''' </summary>
    Private _minorToNormalRatio As Double
    Public Property MinorToNormalRatio() As Double
        Get
            Return _minorToNormalRatio
        End Get
        Set(ByVal Value As Double)
            _minorToNormalRatio = Value
        End Set
    End Property

    Private _AvailableQty As String
    Public Property AvailableQty() As String
        Get
            Return _AvailableQty
        End Get
        Set(ByVal Value As String)
            _AvailableQty = Value
        End Set
    End Property

    Private _AvgCost As String
    Public Property AvgCost() As String
        Get
            Return _AvgCost
        End Get
        Set(ByVal Value As String)
            _AvgCost = Value
        End Set
    End Property

    ''' <summary>
    ''' MaxSpread and MarketMinOrderValue are plain text limits; this class applies no check against
    ''' them.
    ''' </summary>
    Private _MaxSpread As String
    Public Property MaxSpread() As String
        Get
            Return _MaxSpread
        End Get
        Set(ByVal Value As String)
            _MaxSpread = Value
        End Set
    End Property

    Private _MarketMinOrderValue As String
    Public Property MarketMinOrderValue() As String
        Get
            Return _MarketMinOrderValue
        End Get
        Set(ByVal Value As String)
            _MarketMinOrderValue = Value
        End Set
    End Property

    ''' <summary>
    ''' The long and short quantity caps are stored apart and as strings; nothing here compares them
    ''' with AvailableQty.
    ''' </summary>
    Private _MaxQtyLong As String
    Public Property MaxQtyLong() As String
        Get
            Return _MaxQtyLong
        End Get
        Set(ByVal Value As String)
            _MaxQtyLong = Value
        End Set
    End Property

    Private _MaxQtyShort As String
    Public Property MaxQtyShort() As String
        Get
            Return _MaxQtyShort
        End Get
        Set(ByVal Value As String)
            _MaxQtyShort = Value
        End Set
    End Property

    Private _DailyPresence As String
    Public Property DailyPresence() As String
        Get
            Return _DailyPresence
        End Get
        Set(ByVal Value As String)
            _DailyPresence = Value
        End Set
    End Property

    Private _MonthlyPresence As String
    Public Property MonthlyPresence() As String
        Get
            Return _MonthlyPresence
        End Get
        Set(ByVal Value As String)
            _MonthlyPresence = Value
        End Set
    End Property

    Private _DailyTradeValuePercent As String
    Public Property DailyTradeValuePercent() As String
        Get
            Return _DailyTradeValuePercent
        End Get
        Set(ByVal Value As String)
            _DailyTradeValuePercent = Value
        End Set
    End Property

    Private _MonthTradeValuePercent As String
    Public Property MonthTradeValuePercent() As String
        Get
            Return _MonthTradeValuePercent
        End Get
        Set(ByVal Value As String)
            _MonthTradeValuePercent = Value
        End Set
    End Property

    ''' <summary>
    ''' isActive is a String, not a Boolean, so any truth test depends on how callers read its text.
    ''' </summary>
    Private _isActive As String
    Public Property isActive() As String
        Get
            Return _isActive
        End Get
        Set(ByVal Value As String)
            _isActive = Value
        End Set
    End Property

    Private _ViolationID As String
    Public Property ViolationID() As String
        Get
            Return _ViolationID
        End Get
        Set(ByVal Value As String)
            _ViolationID = Value
        End Set
    End Property

    ''' <summary>
    ''' The buy and sell counts are strings too, so adding to them means parsing first.
    ''' </summary>
    Private _NoofBuys As String
    Public Property NoofBuys() As String
        Get
            Return _NoofBuys
        End Get
        Set(ByVal Value As String)
            _NoofBuys = Value
        End Set
    End Property

    Private _NoOfSells As String
    Public Property NoOfSells() As String
        Get
            Return _NoOfSells
        End Get
        Set(ByVal Value As String)
            _NoOfSells = Value
        End Set
    End Property

#End Region

End Class
End Namespace
