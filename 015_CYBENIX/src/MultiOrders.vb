' Defines a data holder for one order row, in which each public property reads and writes exactly
' one private backing field and runs no other logic. Values enter through the setters and come
' back unchanged through the getters, so the code that fills an instance decides their format and
' keeps them consistent. The class holds no shared state, raises no change notification and needs
' no order of calls, so fields can be set in any sequence. A new instance has every String
' property at Nothing, Chk at False and SentToOtherSystem at Nothing.
Namespace CYBENIX
''' <summary>
''' Holds one order row as plain fields. Every value except Chk and SentToOtherSystem is a String,
''' stored exactly as given, with no parsing, trimming or range check. An unset field reads back as
''' Nothing, not as an empty string or zero.
''' </summary>
Public Class MultiOrders
    ''' <summary>
    ''' Backing field for ID. Because it is a String, an ID such as "007" keeps its leading zeros,
    ''' and "7" and "007" are two different IDs.
    ''' </summary>
    Private _ID As String
    Private _Symbol As String
    Private _ISIN As String
    Private _BBG As String
    ''' <summary>
    ''' Kept exactly as given, so "usd" and "USD" are unequal under the default ordinal
    ''' String.Equals comparison.
    ''' </summary>
    Private _Currency As String
    ''' <summary>
    ''' Quantity and price fields are strings, so comparing or sorting them as strings does not
    ''' follow numeric order. For example, "100" sorts before "20". Convert them to numbers before
    ''' doing arithmetic or ordering.
    ''' </summary>
    Private _Total As String
    Private _Type As String
    ''' <summary>
    ''' Price, Average, StopPrice and ModifyRequestPrice are separate strings, and none is derived
    ''' from another, so changing Price leaves ModifyRequestPrice as it was.
    ''' </summary>
    Private _Price As String
    Private _Average As String
    ''' <summary>
    ''' RemainQuantity, PendingQuantity, RemainingToFill, CompletedQuantity and OverallQty are
    ''' independent fields. Setting one never recomputes the others, so whoever fills the object
    ''' must keep them consistent.
    ''' </summary>
    Private _RemainQuantity As String
    Private _Variance As String
    ''' <summary>
    ''' Expiry, ExpiryID and GTD are three independent fields, so setting one never updates the
    ''' other two.
    ''' </summary>
    Private _Expiry As String
    Private _ClientRef As String
    ''' <summary>
    ''' Locked is a String, not a Boolean, so a test such as Locked = "True" depends on the exact
    ''' stored text; "true", "1" and "True" are all different values here.
    ''' </summary>
    Private _Locked As String
    ''' <summary>
    ''' LockedBy and LockedByBrokerID are stored separately, and nothing checks that they refer to
    ''' the same party.
    ''' </summary>
    Private _LockedBy As String
    Private _Status As String
    ''' <summary>
    ''' NewStatus has its own field, separate from Status. Assigning one leaves the other unchanged.
    ''' </summary>
    Private _newStatus As String
    ''' <summary>
    ''' CXLReq and CancelRequest are stored in different fields. A value written to one is not
    ''' visible through the other.
    ''' </summary>
    Private _CXLReq As String
    Private _PF As String
    Private _OverallQty As String
    ''' <summary>
    ''' Held as text with no date parsing. Sorting these strings follows character order, which
    ''' matches date order only if every value uses the same fixed-width format.
    ''' </summary>
    Private _CreationDate As String
    Private _TickerID As String
    Private _Description As String
    Private _MarketID As String
    Private _MarketSymbol As String
    ''' <summary>
    ''' BrokerID and BrokerName are independent, and nothing here checks that the name belongs to
    ''' the ID.
    ''' </summary>
    Private _BrokerID As String
    Private _BrokerName As String
    Private _ExpiryID As String
    Private _GTD As String
    Private _ByValue As String
    Private _AlgoID As String
    Private _InstructionID As String
    Private _Notes As String
    Private _LockedByBrokerID As String
    ''' <summary>
    ''' Like Locked, this flag is free text, so callers must agree on the exact spelling that counts
    ''' as set.
    ''' </summary>
    Private _AllowManualFill As String
    Private _CancelRequest As String
    Private _ForceSendToIntegrationBridge As String
    ''' <summary>
    ''' CompletedValue is not computed from CompletedQuantity and Price, and each of the three is
    ''' stored as given.
    ''' </summary>
    Private _CompletedQuantity As String
    Private _CompletedValue As String
    ''' <summary>
    ''' SentToOtherSystem is typed Object, so it can hold any value, including a boxed Boolean or
    ''' DBNull. Callers must check the runtime type before casting.
    ''' </summary>
    Private _SentToOtherSystem As Object
    ''' <summary>
    ''' IsSentToOtherSystem is a separate String field. Setting SentToOtherSystem does not change
    ''' it, and setting it does not change SentToOtherSystem.
    ''' </summary>
    Private _IsSentToOtherSystem As String
    Private _RemainValue As String
    Private _PendingQuantity As String
    ''' <summary>
    ''' OrderValue and RemainValue are also stored, not derived, so they can disagree with the
    ''' quantity and price fields if the filler does not keep them in step.
    ''' </summary>
    Private _OrderValue As String
    Private _SecurityTypeId As String
    Private _UserID As String
    ''' <summary>
    ''' No range or sign check is made, so "-1.5" and "150" are accepted alike.
    ''' </summary>
    Private _PercentFromArrival As String
    Private _ConcealedExpired As String
    Private _StopPrice As String
    ''' <summary>
    ''' Chk is the only Boolean field, so it starts as False rather than Nothing.
    ''' </summary>
    Private _Chk As Boolean
    Private _CounterPartyID As String
    Private _RemainingToFill As String
    ''' <summary>
    ''' A count held as a String, so Nothing, "" and "0" are three distinct values. Integer.Parse
    ''' throws on Nothing and on "", so callers must handle both before doing arithmetic.
    ''' </summary>
    Private _NoOfChilds As String
    Private _SecurityCode As String
    Private _ModifyRequestQuantity As String
    Private _ModifyRequestPrice As String
    Private _MKTTradeNo As String

    ''' <summary>
    ''' Every property below follows the same pattern: the getter returns its backing field and the
    ''' setter overwrites it with no validation, conversion or change notification. A bound control
    ''' therefore does not refresh when a setter runs.
    ''' </summary>
    Public Property ID() As String
        Get
            Return _ID
        End Get
        Set(ByVal value As String)
            _ID = value
        End Set
    End Property

    Public Property Symbol() As String
        Get
            Return _Symbol
        End Get
        Set(ByVal value As String)
            _Symbol = value
        End Set
    End Property

    Public Property ISIN() As String
        Get
            Return _ISIN
        End Get
        Set(ByVal value As String)
            _ISIN = value
        End Set
    End Property

    Public Property BBG() As String
        Get
            Return _BBG
        End Get
        Set(ByVal value As String)
            _BBG = value
        End Set
    End Property

    Public Property Currency() As String
        Get
            Return _Currency
        End Get
        Set(ByVal value As String)
            _Currency = value
        End Set
    End Property

    ''' <summary>
    ''' Passed through untouched, so "1,000" and "1000" are stored as different values, and both
    ''' must be parsed by the caller.
    ''' </summary>
    Public Property Total() As String
        Get
            Return _Total
        End Get
        Set(ByVal value As String)
            _Total = value
        End Set
    End Property

    Public Property Type() As String
        Get
            Return _Type
        End Get
        Set(ByVal value As String)
            _Type = value
        End Set
    End Property

    Public Property Price() As String
        Get
            Return _Price
        End Get
        Set(ByVal value As String)
            _Price = value
        End Set
    End Property

    Public Property Average() As String
        Get
            Return _Average
        End Get
        Set(ByVal value As String)
            _Average = value
        End Set
    End Property

    ''' <summary>
    ''' Writing RemainQuantity does not touch RemainingToFill or PendingQuantity, so a caller that
    ''' updates fills must set each of them itself.
    ''' </summary>
    Public Property RemainQuantity() As String
        Get
            Return _RemainQuantity
        End Get
        Set(ByVal value As String)
            _RemainQuantity = value
        End Set
    End Property

    Public Property Variance() As String
        Get
            Return _Variance
        End Get
        Set(ByVal value As String)
            _Variance = value
        End Set
    End Property

    Public Property Expiry() As String
        Get
            Return _Expiry
        End Get
        Set(ByVal value As String)
            _Expiry = value
        End Set
    End Property

    Public Property ClientRef() As String
        Get
            Return _ClientRef
        End Get
        Set(ByVal value As String)
            _ClientRef = value
        End Set
    End Property

    Public Property Locked() As String
        Get
            Return _Locked
        End Get
        Set(ByVal value As String)
            _Locked = value
        End Set
    End Property

    Public Property LockedBy() As String
        Get
            Return _LockedBy
        End Get
        Set(ByVal value As String)
            _LockedBy = value
        End Set
    End Property

    Public Property Status() As String
        Get
            Return _Status
        End Get
        Set(ByVal value As String)
            _Status = value
        End Set
    End Property

    Public Property NewStatus() As String
        Get
            Return _newStatus
        End Get
        Set(ByVal value As String)
            _newStatus = value
        End Set
    End Property

    Public Property CXLReq() As String
        Get
            Return _CXLReq
        End Get
        Set(ByVal value As String)
            _CXLReq = value
        End Set
    End Property


    Public Property PF() As String
        Get
            Return _PF
        End Get
        Set(ByVal value As String)
            _PF = value
        End Set
    End Property

    Public Property OverallQty() As String
        Get
            Return _OverallQty
        End Get
        Set(ByVal value As String)
            _OverallQty = value
        End Set
    End Property

    Public Property CreationDate() As String
        Get
            Return _CreationDate
        End Get
        Set(ByVal value As String)
            _CreationDate = value
        End Set
    End Property

    Public Property TickerID() As String
        Get
            Return _TickerID
        End Get
        Set(ByVal value As String)
            _TickerID = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property

    Public Property MarketID() As String
        Get
            Return _MarketID
        End Get
        Set(ByVal value As String)
            _MarketID = value
        End Set
    End Property

    Public Property MarketSymbol() As String
        Get
            Return _MarketSymbol
        End Get
        Set(ByVal value As String)
            _MarketSymbol = value
        End Set
    End Property

    Public Property BrokerID() As String
        Get
            Return _BrokerID
        End Get
        Set(ByVal value As String)
            _BrokerID = value
        End Set
    End Property

    Public Property BrokerName() As String
        Get
            Return _BrokerName
        End Get
        Set(ByVal value As String)
            _BrokerName = value
        End Set
    End Property

    Public Property ExpiryID() As String
        Get
            Return _ExpiryID
        End Get
        Set(ByVal value As String)
            _ExpiryID = value
        End Set
    End Property

    Public Property GTD() As String
        Get
            Return _GTD
        End Get
        Set(ByVal value As String)
            _GTD = value
        End Set
    End Property

    Public Property ByValue() As String
        Get
            Return _ByValue
        End Get
        Set(ByVal value As String)
            _ByValue = value
        End Set
    End Property

    Public Property AlgoID() As String
        Get
            Return _AlgoID
        End Get
        Set(ByVal value As String)
            _AlgoID = value
        End Set
    End Property

    Public Property InstructionID() As String
        Get
            Return _InstructionID
        End Get
        Set(ByVal value As String)
            _InstructionID = value
        End Set
    End Property

    Public Property Notes() As String
        Get
            Return _Notes
        End Get
        Set(ByVal value As String)
            _Notes = value
        End Set
    End Property

    Public Property LockedByBrokerID() As String
        Get
            Return _LockedByBrokerID
        End Get
        Set(ByVal value As String)
            _LockedByBrokerID = value
        End Set
    End Property

    Public Property AllowManualFill() As String
        Get
            Return _AllowManualFill
        End Get
        Set(ByVal value As String)
            _AllowManualFill = value
        End Set
    End Property

    Public Property CancelRequest() As String
        Get
            Return _CancelRequest
        End Get
        Set(ByVal value As String)
            _CancelRequest = value
        End Set
    End Property

    Public Property ForceSendToIntegrationBridge() As String
        Get
            Return _ForceSendToIntegrationBridge
        End Get
        Set(ByVal value As String)
            _ForceSendToIntegrationBridge = value
        End Set
    End Property

    Public Property CompletedQuantity() As String
        Get
            Return _CompletedQuantity
        End Get
        Set(ByVal value As String)
            _CompletedQuantity = value
        End Set
    End Property

    Public Property CompletedValue() As String
        Get
            Return _CompletedValue
        End Get
        Set(ByVal value As String)
            _CompletedValue = value
        End Set
    End Property

    ''' <summary>
    ''' CBool gives False for Nothing but throws InvalidCastException for DBNull.Value, so a stored
    ''' DBNull must be tested with IsDBNull before conversion.
    ''' </summary>
    Public Property SentToOtherSystem() As Object
        Get
            Return _SentToOtherSystem
        End Get
        Set(ByVal value As Object)
            _SentToOtherSystem = value
        End Set
    End Property

    Public Property IsSentToOtherSystem() As String
        Get
            Return _IsSentToOtherSystem
        End Get
        Set(ByVal value As String)
            _IsSentToOtherSystem = value
        End Set
    End Property

    Public Property RemainValue() As String
        Get
            Return _RemainValue
        End Get
        Set(ByVal value As String)
            _RemainValue = value
        End Set
    End Property

    Public Property PendingQuantity() As String
        Get
            Return _PendingQuantity
        End Get
        Set(ByVal value As String)
            _PendingQuantity = value
        End Set
    End Property

    Public Property OrderValue() As String
        Get
            Return _OrderValue
        End Get
        Set(ByVal value As String)
            _OrderValue = value
        End Set
    End Property

    Public Property SecurityTypeId() As String
        Get
            Return _SecurityTypeId
        End Get
        Set(ByVal value As String)
            _SecurityTypeId = value
        End Set
    End Property

    Public Property UserID() As String
        Get
            Return _UserID
        End Get
        Set(ByVal value As String)
            _UserID = value
        End Set
    End Property

    Public Property PercentFromArrival() As String
        Get
            Return _PercentFromArrival
        End Get
        Set(ByVal value As String)
            _PercentFromArrival = value
        End Set
    End Property

    Public Property ConcealedExpired() As String
        Get
            Return _ConcealedExpired
        End Get
        Set(ByVal value As String)
            _ConcealedExpired = value
        End Set
    End Property

    Public Property StopPrice() As String
        Get
            Return _StopPrice
        End Get
        Set(ByVal value As String)
            _StopPrice = value
        End Set
    End Property

    ''' <summary>
    ''' Because Chk is a Boolean, assigning Nothing from VB code stores False, so an unset Chk and a
    ''' cleared Chk look the same.
    ''' </summary>
    Public Property Chk() As Boolean
        Get
            Return _Chk
        End Get
        Set(ByVal value As Boolean)
            _Chk = value
        End Set
    End Property

    Public Property CounterPartyID() As String
        Get
            Return _CounterPartyID
        End Get
        Set(ByVal value As String)
            _CounterPartyID = value
        End Set
    End Property

    Public Property RemainingToFill() As String
        Get
            Return _RemainingToFill
        End Get
        Set(ByVal value As String)
            _RemainingToFill = value
        End Set
    End Property

    Public Property NoOfChilds() As String
        Get
            Return _NoOfChilds
        End Get
        Set(ByVal value As String)
            _NoOfChilds = value
        End Set
    End Property

    Public Property SecurityCode() As String
        Get
            Return _SecurityCode
        End Get
        Set(ByVal value As String)
            _SecurityCode = value
        End Set
    End Property

    ''' <summary>
    ''' Setting ModifyRequestQuantity or ModifyRequestPrice leaves OverallQty and Price unchanged,
    ''' so the requested values and the current values sit side by side.
    ''' </summary>
    Public Property ModifyRequestQuantity() As String
        Get
            Return _ModifyRequestQuantity
        End Get
        Set(ByVal value As String)
            _ModifyRequestQuantity = value
        End Set
    End Property

    Public Property ModifyRequestPrice() As String
        Get
            Return _ModifyRequestPrice
        End Get
        Set(ByVal value As String)
            _ModifyRequestPrice = value
        End Set
    End Property

    ''' <summary>
    ''' The public name is NinNo, but the value is kept in _MKTTradeNo. Binding, reflection and
    ''' serialization see the name NinNo.
    ''' </summary>
    Public Property NinNo() As String
        Get
            ' The getter and the setter both use _MKTTradeNo, so a value set through NinNo reads
            ' back unchanged through NinNo and through no other property.
            Return _MKTTradeNo
        End Get
        Set(ByVal value As String)
            _MKTTradeNo = value
        End Set
    End Property
End Class
End Namespace
