' Holds one holding record as a set of independent text properties, with no behaviour of its own.
' Every numeric figure, including quantities, amounts and average cost, is stored as a String, so
' any arithmetic needs the caller to convert it first. No property is set when the object is
' created, so each one stays Nothing until it is assigned.
Namespace CYBENIX
Public Class MM_Positions

#Region " PROerties "

    Private _TickerID As String
    Public Property TickerID() As String
        Get
            Return _TickerID
        End Get
        Set(ByVal value As String)
            _TickerID = value
        End Set
    End Property

    Private _Symbol As String
    Public Property Symbol() As String
        Get
            Return _Symbol
        End Get
        Set(ByVal value As String)
            _Symbol = value
        End Set
    End Property

    ''' <summary>
    ''' Quantity, Available and Reserved are separate strings; nothing here keeps Available and
    ''' Reserved consistent with Quantity.
    ''' </summary>
    Private _Quantity As String
    Public Property Quantity() As String
        Get
            Return _Quantity
        End Get
        Set(ByVal value As String)
            _Quantity = value
        End Set
    End Property

    Private _CustodianID As String
    Public Property CustodianID() As String
        Get
            Return _CustodianID
        End Get
        Set(ByVal value As String)
            _CustodianID = value
        End Set
    End Property

    Private _SubUserID As String
    Public Property SubUserID() As String
        Get
            Return _SubUserID
        End Get
        Set(ByVal value As String)
            _SubUserID = value
        End Set
    End Property

    Private _MarketID As String
    Public Property MarketID() As String
        Get
            Return _MarketID
        End Get
        Set(ByVal value As String)
            _MarketID = value
        End Set
    End Property

    Private _Available As String
    Public Property Available() As String
        Get
            Return _Available
        End Get
        Set(ByVal value As String)
            _Available = value
        End Set
    End Property

    Private _Reserved As String
    Public Property Reserved() As String
        Get
            Return _Reserved
        End Get
        Set(ByVal value As String)
            _Reserved = value
        End Set
    End Property

    ''' <summary>
    ''' QuantityDecimal is kept as text, even though it is named like a precision; callers must
    ''' parse it before using it as a number.
    ''' </summary>
    Private _QuantityDecimal As String
    Public Property QuantityDecimal() As String
        Get
            Return _QuantityDecimal
        End Get
        Set(ByVal value As String)
            _QuantityDecimal = value
        End Set
    End Property


    ''' <summary>
    ''' AvgCost, like the other figures in this class, is a string, so it carries whatever
    ''' formatting the source gave it.
    ''' </summary>
    Private _AvgCost As String
    Public Property AvgCost() As String
        Get
            Return _AvgCost
        End Get
        Set(ByVal value As String)
            _AvgCost = value
        End Set
    End Property

#End Region

End Class
End Namespace
