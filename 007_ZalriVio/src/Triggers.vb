''' <summary>
''' Stores one trigger record, made of identifiers, an order's type, amount and quantity, a
''' condition with its operator and amount, and its status, dates and owner details, as plain
''' property values. Every field is a String except the Boolean Chk. Setters only store the value:
''' they raise no change notification and do no validation. The one event, TriggerStatusChanged, is
''' raised only when a caller invokes CallTriggerStatusChanged, so something outside the class must
''' decide when the status changed and pass the serial number along.
''' </summary>
<Serializable>
Public Class Triggers
    ''' <summary>
    ''' Handlers receive only the serial number they are given, not this object, so they must find
    ''' the record from that string.
    ''' </summary>
    Public Event TriggerStatusChanged(TSerialNo As String)
    ''' <summary>
    ''' The method forwards whatever string it gets without checking it against SerialNumber, so a
    ''' caller can pass any value, including Nothing.
    ''' </summary>
    Public Sub CallTriggerStatusChanged(TSerialNo As String)
        RaiseEvent TriggerStatusChanged(TSerialNo)
    End Sub
    Private _SerialNumber As String
    ''' <summary>
    ''' The serial number is free text, and nothing here enforces uniqueness among Triggers
    ''' instances.
    ''' </summary>
    Public Property SerialNumber As String
        Get
            Return _SerialNumber
        End Get
        Set(ByVal value As String)
            _SerialNumber = value
        End Set
    End Property
    Private _TickerId As String
    Public Property TickerId As String
        Get
            Return _TickerId
        End Get
        Set(ByVal value As String)
            _TickerId = value
        End Set
    End Property
    Private _Symbol As String
    Public Property Symbol As String
        Get
            Return _Symbol
        End Get
        Set(ByVal value As String)
            _Symbol = value
        End Set
    End Property
    Private _Market As String
    Public Property Market As String
        Get
            Return _Market
        End Get
        Set(ByVal value As String)
            _Market = value
        End Set
    End Property
    Private _TradeType As String
    Public Property TradeType As String
        Get
            Return _TradeType
        End Get
        Set(ByVal value As String)
            _TradeType = value
        End Set
    End Property
    ''' <summary>
    ''' LimitAmount and Quantity are strings, so no numeric parsing or sign check happens when they
    ''' are set.
    ''' </summary>
    Private _LimitAmount As String
    Public Property LimitAmount As String
        Get
            Return _LimitAmount
        End Get
        Set(ByVal value As String)
            _LimitAmount = value
        End Set
    End Property
    Private _Quantity As String
    Public Property Quantity As String
        Get
            Return _Quantity
        End Get
        Set(ByVal value As String)
            _Quantity = value
        End Set
    End Property
    Private _TriggerDetails As String
    Public Property TriggerDetails As String
        Get
            Return _TriggerDetails
        End Get
        Set(ByVal value As String)
            _TriggerDetails = value
        End Set
    End Property
    Private _CustodianID As String
    Public Property CustodianId As String
        Get
            Return _CustodianID
        End Get
        Set(ByVal value As String)
            _CustodianID = value
        End Set
    End Property
    Private _Done As String
    ''' <summary>
    ''' The square brackets escape the identifier; the property is still called Done and is used as
    ''' Done by callers.
    ''' </summary>
    Public Property [Done] As String
        Get
            Return _Done
        End Get
        Set(ByVal value As String)
            _Done = value
        End Set
    End Property
    Private _ExpiryDate As String
    ''' <summary>
    ''' Expiry and creation dates are text in the caller's format, and the class never compares them
    ''' with the current time.
    ''' </summary>
    Public Property ExpiryDate As String
        Get
            Return _ExpiryDate
        End Get
        Set(ByVal value As String)
            _ExpiryDate = value
        End Set
    End Property
    Private _Priority As String
    Public Property Priority As String
        Get
            Return _Priority
        End Get
        Set(ByVal value As String)
            _Priority = value
        End Set
    End Property
    Private _SubUserID As String
    Public Property SubUserID As String
        Get
            Return _SubUserID
        End Get
        Set(ByVal value As String)
            _SubUserID = value
        End Set
    End Property
    Private _Description As String
    Public Property Description As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property
    Private _Condition As String
    Public Property Condition As String
        Get
            Return _Condition
        End Get
        Set(ByVal value As String)
            _Condition = value
        End Set
    End Property
    Private _Operator As String
    ''' <summary>
    ''' The property is named OperatorOfTrigger and its field _Operator, since Operator is a
    ''' reserved word in Visual Basic.
    ''' </summary>
    Public Property OperatorOfTrigger As String
        Get
            Return _Operator
        End Get
        Set(ByVal value As String)
            _Operator = value
        End Set
    End Property
    Private _OpAmount As String
    ''' <summary>
    ''' OpAmount is text, so whether it parses as a number is up to whoever evaluates the condition.
    ''' </summary>
    Public Property OpAmount As String
        Get
            Return _OpAmount
        End Get
        Set(ByVal value As String)
            _OpAmount = value
        End Set
    End Property
    Private _TriggerType As String
    Public Property TriggerType As String
        Get
            Return _TriggerType
        End Get
        Set(ByVal value As String)
            _TriggerType = value
        End Set
    End Property

    Private _InvestorId As String
    Public Property InvestorId As String
        Get
            Return _InvestorId
        End Get
        Set(ByVal value As String)
            _InvestorId = value
        End Set
    End Property
    Private _FullName As String
    Public Property FullName As String
        Get
            Return _FullName
        End Get
        Set(ByVal value As String)
            _FullName = value
        End Set
    End Property
    Private _ArabicName As String
    Public Property ArabicName As String
        Get
            Return _ArabicName
        End Get
        Set(ByVal value As String)
            _ArabicName = value
        End Set
    End Property

    Private _Chk As Boolean
    ''' <summary>
    ''' Chk is the only Boolean field, so it is False until it is set, while every other field
    ''' starts as Nothing.
    ''' </summary>
    Public Property Chk As Boolean
        Get
            Return _Chk
        End Get
        Set(ByVal value As Boolean)
            _Chk = value
        End Set
    End Property


    Private _OrderID As String
    ''' <summary>
    ''' OrderId is an unvalidated string, and setting it has no effect on Done or any other status
    ''' field.
    ''' </summary>
    Public Property OrderId As String
        Get
            Return _OrderID
        End Get
        Set(ByVal value As String)
            _OrderID = value
        End Set
    End Property


    Private _CreationDate As String
    Public Property CreationDate As String
        Get
            Return _CreationDate
        End Get
        Set(ByVal value As String)
            _CreationDate = value
        End Set
    End Property

    Private _Notes As String
    Public Property Notes As String
        Get
            Return _Notes
        End Get
        Set(ByVal value As String)
            _Notes = value
        End Set
    End Property

End Class
