' Defines two property bags, MassOrders and MassTriggers, with no methods and no validation. Each
' holds a Boolean Status plus a set of String fields, so quantities, prices and limit levels go in
' and come out as text, and any parsing is left to the code that fills or reads them. The only
' logic is in the Message, CustomerName and HasError getters, which replace a Nothing backing
' field with an empty string before returning it. The two classes repeat many of the same property
' names but share no base type, so a change to a common field has to be made in both.
Namespace CYBENIX
''' <summary>
''' Holds the fields MassTriggers lacks (OrderID, Price, SL, TP, SL_Limit, TP_Limit and BasketName),
''' but not T_Operator, Compare_Price, Stop_Limit or Email.
''' </summary>
Public Class MassOrders
    ''' <summary>
    ''' A Boolean defaults to False, so Status reads False until a caller assigns it; nothing in
    ''' this class sets it.
    ''' </summary>
    Private _Status As Boolean
    Public Property Status() As Boolean
        Get
            Return _Status
        End Get
        Set(ByVal value As Boolean)
            _Status = value
        End Set
    End Property
    Private _Message As String
    Public Property Message() As String
        Get
            ' The getter writes "" back into the field, so after the first read the field is no
            ' longer Nothing. Assigning Nothing later puts the field back to Nothing, and the next
            ' read again returns "". Callers therefore never get Nothing from Message.
            If IsNothing(_Message) Then
                _Message = ""
            End If
            Return _Message
        End Get
        Set(ByVal value As String)
            _Message = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike Message, this getter returns Nothing when the value was never assigned, so callers
    ''' must check it before calling string methods on it. The same holds for every other String
    ''' property here except CustomerName and HasError.
    ''' </summary>
    Private _CustomerNo As String
    Public Property CustomerNo() As String
        Get
            Return _CustomerNo
        End Get
        Set(ByVal value As String)
            _CustomerNo = value
        End Set
    End Property

    Private _SubUser As String
    Public Property SubUser() As String
        Get
            Return _SubUser
        End Get
        Set(ByVal value As String)
            _SubUser = value
        End Set
    End Property

    ''' <summary>
    ''' The backing field is spelled _CustomerNmae while the property is CustomerName, so code
    ''' inside the class that touches the field directly must use that spelling.
    ''' </summary>
    Private _CustomerNmae As String
    Public Property CustomerName() As String
        Get
            If IsNothing(_CustomerNmae) Then
                _CustomerNmae = ""
            End If
            Return _CustomerNmae
        End Get
        Set(ByVal value As String)
            _CustomerNmae = value
        End Set
    End Property

    Private _OrderID As String
    Public Property OrderID() As String
        Get
            Return _OrderID
        End Get
        Set(ByVal value As String)
            _OrderID = value
        End Set
    End Property

    Private _Type As String
    Public Property Type() As String
        Get
            Return _Type
        End Get
        Set(ByVal value As String)
            _Type = value
        End Set
    End Property

    Private _symbol As String
    Public Property Symbol() As String
        Get
            Return _symbol
        End Get
        Set(ByVal value As String)
            _symbol = value
        End Set
    End Property

    Private _MarketSymbol As String
    Public Property MarketSymbol() As String
        Get
            Return _MarketSymbol
        End Get
        Set(ByVal value As String)
            _MarketSymbol = value
        End Set
    End Property

    Private _ISIN As String
    Public Property ISIN() As String
        Get
            Return _ISIN
        End Get
        Set(ByVal value As String)
            _ISIN = value
        End Set
    End Property

    Private _BloombergCode As String
    Public Property BloombergCode() As String
        Get
            Return _BloombergCode
        End Get
        Set(ByVal value As String)
            _BloombergCode = value
        End Set
    End Property

    Private _Custodian As String
    Public Property Custodian() As String
        Get
            Return _Custodian
        End Get
        Set(ByVal value As String)
            _Custodian = value
        End Set
    End Property

    ''' <summary>
    ''' Quantity is kept as text with no numeric check, so values such as "" or non-digits are
    ''' accepted and stored as given.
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

    ''' <summary>
    ''' Price is also plain text; no conversion or range check happens here.
    ''' </summary>
    Private _price As String
    Public Property Price() As String
        Get
            Return _price
        End Get
        Set(ByVal value As String)
            _price = value
        End Set
    End Property
    ''' <summary>
    ''' HasError is a String, not a Boolean. An unset value reads as "", so callers that test for an
    ''' empty string treat an unset value and an explicit "" the same way.
    ''' </summary>
    Private _HasError As String
    Public Property HasError() As String
        Get
            If IsNothing(_HasError) Then
                _HasError = ""
            End If
            Return _HasError
        End Get
        Set(ByVal value As String)
            _HasError = value
        End Set
    End Property

    ''' <summary>
    ''' SL, TP, SL_Limit and TP_Limit are independent strings, and setting one never changes
    ''' another.
    ''' </summary>
    Private _SL As String
    Public Property SL() As String
        Get
            Return _SL
        End Get
        Set(ByVal value As String)
            _SL = value
        End Set
    End Property

    Private _TP As String
    Public Property TP() As String
        Get
            Return _TP
        End Get
        Set(ByVal value As String)
            _TP = value
        End Set
    End Property
    Private _SL_Limit As String
    Public Property SL_Limit() As String
        Get
            Return _SL_Limit
        End Get
        Set(ByVal value As String)
            _SL_Limit = value
        End Set
    End Property

    Private _TP_Limit As String
    Public Property TP_Limit() As String
        Get
            Return _TP_Limit
        End Get
        Set(ByVal value As String)
            _TP_Limit = value
        End Set
    End Property
    ''' <summary>
    ''' BasketName has no null-to-empty handling, so an order without a basket returns Nothing
    ''' rather than "".
    ''' </summary>
    Private _BasketName As String
    Public Property BasketName() As String
        Get
            Return _BasketName
        End Get
        Set(ByVal value As String)
            _BasketName = value
        End Set
    End Property
End Class
''' <summary>
''' Repeats the common customer, instrument and status fields of MassOrders. It drops OrderID,
''' Price, BasketName and the SL/TP set, and adds T_Operator, Compare_Price, Stop_Limit and Email.
''' </summary>
Public Class MassTriggers
    Private _Status As Boolean
    Public Property Status() As Boolean
        Get
            Return _Status
        End Get
        Set(ByVal value As Boolean)
            _Status = value
        End Set
    End Property
    Private _Message As String
    Public Property Message() As String
        Get
            ' This behaves the same as MassOrders.Message: a Nothing field is replaced with "" on
            ' read, so the getter never returns Nothing.
            If IsNothing(_Message) Then
                _Message = ""
            End If
            Return _Message
        End Get
        Set(ByVal value As String)
            _Message = value
        End Set
    End Property

    Private _CustomerNo As String
    Public Property CustomerNo() As String
        Get
            Return _CustomerNo
        End Get
        Set(ByVal value As String)
            _CustomerNo = value
        End Set
    End Property

    Private _CustomerNmae As String
    Public Property CustomerName() As String
        Get
            ' This has the same lazy replacement as in MassOrders, with the same _CustomerNmae
            ' field spelling.
            If IsNothing(_CustomerNmae) Then
                _CustomerNmae = ""
            End If
            Return _CustomerNmae
        End Get
        Set(ByVal value As String)
            _CustomerNmae = value
        End Set
    End Property

    Private _Type As String
    Public Property Type() As String
        Get
            Return _Type
        End Get
        Set(ByVal value As String)
            _Type = value
        End Set
    End Property

    Private _symbol As String
    Public Property Symbol() As String
        Get
            Return _symbol
        End Get
        Set(ByVal value As String)
            _symbol = value
        End Set
    End Property

    Private _MarketSymbol As String
    Public Property MarketSymbol() As String
        Get
            Return _MarketSymbol
        End Get
        Set(ByVal value As String)
            _MarketSymbol = value
        End Set
    End Property

    Private _ISIN As String
    Public Property ISIN() As String
        Get
            Return _ISIN
        End Get
        Set(ByVal value As String)
            _ISIN = value
        End Set
    End Property

    Private _BloombergCode As String
    Public Property BloombergCode() As String
        Get
            Return _BloombergCode
        End Get
        Set(ByVal value As String)
            _BloombergCode = value
        End Set
    End Property

    Private _Custodian As String
    Public Property Custodian() As String
        Get
            Return _Custodian
        End Get
        Set(ByVal value As String)
            _Custodian = value
        End Set
    End Property

    Private _Quantity As String
    Public Property Quantity() As String
        Get
            Return _Quantity
        End Get
        Set(ByVal value As String)
            _Quantity = value
        End Set
    End Property

    Private _HasError As String
    Public Property HasError() As String
        Get
            ' Unset reads as ""; as in MassOrders, this is text rather than a flag.
            If IsNothing(_HasError) Then
                _HasError = ""
            End If
            Return _HasError
        End Get
        Set(ByVal value As String)
            _HasError = value
        End Set
    End Property

    ''' <summary>
    ''' The property is named T_Operator but its backing field is _Operator, so searches for either
    ''' name find only half the uses.
    ''' </summary>
    Private _Operator As String
    Public Property T_Operator() As String
        Get
            Return _Operator
        End Get
        Set(ByVal value As String)
            _Operator = value
        End Set
    End Property

    ''' <summary>
    ''' Compare_Price is stored as text with no check that it parses as a number.
    ''' </summary>
    Private _Compare_Price As String
    Public Property Compare_Price() As String
        Get
            Return _Compare_Price
        End Get
        Set(ByVal value As String)
            _Compare_Price = value
        End Set
    End Property

    ''' <summary>
    ''' The property is Stop_Limit but the field is _SLLimit.
    ''' </summary>
    Private _SLLimit As String
    Public Property Stop_Limit() As String
        Get
            Return _SLLimit
        End Get
        Set(ByVal value As String)
            _SLLimit = value
        End Set
    End Property

    ''' <summary>
    ''' Email is stored as given, with no format check and no null-to-empty handling.
    ''' </summary>
    Private _Email As String
    Public Property Email() As String
        Get
            Return _Email
        End Get
        Set(ByVal value As String)
            _Email = value
        End Set
    End Property
    Private _SubUser As String
    Public Property SubUser() As String
        Get
            Return _SubUser
        End Get
        Set(ByVal value As String)
            _SubUser = value
        End Set
    End Property
End Class

End Namespace
