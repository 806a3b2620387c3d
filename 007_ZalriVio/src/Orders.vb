' Holds one order as a bindable, serializable record. Most properties are full properties whose
' setters write a private field and then raise PropertyChanged with the property's own name, which
' lets a bound order grid repaint a single cell. The auto-properties Chk, Origin, MKTTicket,
' TickerSerial, Rejected, FullName and Suspended raise nothing, so a grid shows their new values
' only when refreshed some other way. ExchOrdID reads the same field as MKTOrdID, so both always
' agree.
Imports System.ComponentModel

''' <summary>
''' One order of the order list. Binding lists of it feed the order grids, and Serializer sends it
''' to MeldeTo and through remoting, so the private fields make up the stored form. The properties
''' stand in the order of the order grids' designed columns (Chk to IDMASession), which the
''' one-order and Manage Orders windows read by position.
''' </summary>
<Serializable>
Public Class Orders
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' Kept out of serialization so the grid controls subscribed to it are not sent with the order.
    ''' A deserialized copy starts with no handlers.
    ''' </summary>
    <NonSerialized>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Every setter passes Me as sender. There is no equality check, so assigning a value the field
    ''' already holds still raises the event and a bound grid repaints.
    ''' </summary>
    Private Sub onPropertyChanged(sender As Object, propertyName As String)
        RaiseEvent PropertyChanged(sender, New PropertyChangedEventArgs(propertyName))
    End Sub
    ''' <summary>
    ''' Chk's hidden backing field is serialized like the others. Ticking it from code raises no
    ''' PropertyChanged, so a bound checkbox column does not follow such a change until the grid is
    ''' refreshed.
    ''' </summary>
    Public Property Chk As Boolean
    Private _oDate As String
    ''' <summary>
    ''' oDate is kept as text, so sorting or comparing orders by it follows string order, not date
    ''' order, unless the caller parses it.
    ''' </summary>
    Public Property oDate As String
        Get
            Return _oDate
        End Get
        Set(value As String)
            _oDate = value
            onPropertyChanged(Me, "oDate")
        End Set
    End Property
    Private _InvNum As String
    Public Property InvNum As String
        Get
            Return _InvNum
        End Get
        Set(value As String)
            _InvNum = value
            onPropertyChanged(Me, "InvNum")
        End Set
    End Property
    Private _OrderID As Integer
    Public Property OrderID As Integer
        Get
            Return _OrderID
        End Get
        Set(value As Integer)
            _OrderID = value
            onPropertyChanged(Me, "OrderID")
        End Set
    End Property
    Private _OrderExt As Integer
    Public Property OrderExt As Integer
        Get
            Return _OrderExt
        End Get
        Set(value As Integer)
            _OrderExt = value
            onPropertyChanged(Me, "OrderExt")
        End Set
    End Property
    Private _Type As String
    Public Property Type As String
        Get
            Return _Type
        End Get
        Set(value As String)
            _Type = value
            onPropertyChanged(Me, "Type")
        End Set
    End Property
    Private _Symbol As String
    Public Property Symbol As String
        Get
            Return _Symbol
        End Get
        Set(value As String)
            _Symbol = value
            onPropertyChanged(Me, "Symbol")
        End Set
    End Property
    ''' <summary>
    ''' Quantity, Price and OrginQty are Strings, while Filled and Remaining are Long. The class
    ''' does no arithmetic between them, so code that records fills must convert the text itself.
    ''' </summary>
    Private _Quantity As String
    Public Property Quantity As String
        Get
            Return _Quantity
        End Get
        Set(value As String)
            _Quantity = value
            onPropertyChanged(Me, "Quantity")
        End Set
    End Property
    Private _Price As String
    Public Property Price As String
        Get
            Return _Price
        End Get
        Set(value As String)
            _Price = value
            onPropertyChanged(Me, "Price")
        End Set
    End Property
    Private _MKT As String
    Public Property MKT As String
        Get
            Return _MKT
        End Get
        Set(value As String)
            _MKT = value
            onPropertyChanged(Me, "MKT")
        End Set
    End Property
    Private _OrginQty As String
    Public Property OrginQty As String
        Get
            Return _OrginQty
        End Get
        Set(value As String)
            _OrginQty = value
            onPropertyChanged(Me, "OrginQty")
        End Set
    End Property
    ''' <summary>
    ''' Filled and Remaining are set independently, and nothing here keeps their sum equal to the
    ''' original quantity. For an order of 100 with 30 filled, the caller must write 30 and 70
    ''' separately.
    ''' </summary>
    Private _Filled As Long
    Public Property Filled As Long
        Get
            Return _Filled
        End Get
        Set(value As Long)
            _Filled = value
            onPropertyChanged(Me, "Filled")
        End Set
    End Property
    Private _Remaining As Long
    Public Property Remaining As Long
        Get
            Return _Remaining
        End Get
        Set(value As Long)
            _Remaining = value
            onPropertyChanged(Me, "Remaining")
        End Set
    End Property
    Public Property Origin As String
    Private _MKTOrdID As String
    Public Property MKTOrdID As String
        Get
            Return _MKTOrdID
        End Get
        Set(value As String)
            _MKTOrdID = value
            onPropertyChanged(Me, "MKTOrdID")
        End Set
    End Property
    ''' <summary>The market order number under the name that the order feed's matching reads; no column of the grids.</summary>
    <Browsable(False)>
    Public ReadOnly Property ExchOrdID As String
        Get
            ' No PropertyChanged named ExchOrdID is raised, since onPropertyChanged is private and
            ' never called with it. A binding on this name learns of a change only through a full
            ' refresh.
            Return _MKTOrdID
        End Get
    End Property
    Public Property MKTTicket As String
    Private _Status As String
    Public Property Status As String
        Get
            Return _Status
        End Get
        Set(value As String)
            _Status = value
            onPropertyChanged(Me, "Status")
        End Set
    End Property
    Private _OrderType As String
    Public Property OrderType As String
        Get
            Return _OrderType
        End Get
        Set(value As String)
            _OrderType = value
            onPropertyChanged(Me, "OrderType")
        End Set
    End Property
    ''' <summary>
    ''' Cancellable and Resumittable are Strings rather than Booleans, so tests on them compare
    ''' text.
    ''' </summary>
    Private _Cancellable As String
    Public Property Cancellable As String
        Get
            Return _Cancellable
        End Get
        Set(value As String)
            _Cancellable = value
            onPropertyChanged(Me, "Cancellable")
        End Set
    End Property
    Private _Resumittable As String
    Public Property Resumittable As String
        Get
            Return _Resumittable
        End Get
        Set(value As String)
            _Resumittable = value
            onPropertyChanged(Me, "Resumittable")
        End Set
    End Property
    ''' <summary>
    ''' TickerID is a String here, while DtSymbols.TickerID is an Integer, so matching an order to
    ''' its symbol row needs a conversion.
    ''' </summary>
    Private _TickerID As String
    Public Property TickerID As String
        Get
            Return _TickerID
        End Get
        Set(value As String)
            _TickerID = value
            onPropertyChanged(Me, "TickerID")
        End Set
    End Property
    Public Property TickerSerial As String
    Private _EditHistory As String
    Public Property EditHistory As String
        Get
            Return _EditHistory
        End Get
        Set(value As String)
            _EditHistory = value
            onPropertyChanged(Me, "EditHistory")
        End Set
    End Property
    Public Property Rejected As String
    Private _Buysell As String
    Public Property Buysell As String
        Get
            Return _Buysell
        End Get
        Set(value As String)
            _Buysell = value
            onPropertyChanged(Me, "Buysell")
        End Set
    End Property
    Public Property FullName As String
    Private _SubUserID As String
    Public Property SubUserID As String
        Get
            Return _SubUserID
        End Get
        Set(value As String)
            _SubUserID = value
            onPropertyChanged(Me, "SubUserID")
        End Set
    End Property
    Public Property Suspended As String
    ''' <summary>
    ''' The field is _custodian in lower case, unlike its property. Serialization stores field
    ''' names, so renaming it would break reading orders stored or sent under the old name.
    ''' </summary>
    Private _custodian As String
    Public Property Custodian As String
        Get
            Return _custodian
        End Get
        Set(value As String)
            _custodian = value
            onPropertyChanged(Me, "Custodian")
        End Set
    End Property
    Private _IDMASession As String
    Public Property IDMASession As String
        Get
            Return _IDMASession
        End Get
        Set(value As String)
            _IDMASession = value
            onPropertyChanged(Me, "IDMASession")
        End Set
    End Property
    ''' <summary>
    ''' ContractSize and each property after it lie past IDMASession, outside the designed grid
    ''' columns. They can be extended without shifting any position the order windows read.
    ''' </summary>
    Private _ContractSize As Double
    Public Property ContractSize As Double
        Get
            Return _ContractSize
        End Get
        Set(value As Double)
            _ContractSize = value
            onPropertyChanged(Me, "ContractSize")
        End Set
    End Property
    Private _BatchNo As String
    Public Property BatchNo As String
        Get
            Return _BatchNo
        End Get
        Set(value As String)
            _BatchNo = value
            onPropertyChanged(Me, "BatchNo")
        End Set
    End Property
    Private _ParentRemoteOrderID As String
    Public Property ParentRemoteOrderID As String
        Get
            Return _ParentRemoteOrderID
        End Get
        Set(value As String)
            _ParentRemoteOrderID = value
            onPropertyChanged(Me, "ParentRemoteOrderID")
        End Set
    End Property
    ''' <summary>
    ''' SubAccountID is an Integer while SubUserID and BrokerUserID are Strings, so an unset
    ''' SubAccountID reads 0 rather than Nothing.
    ''' </summary>
    Private _SubAccountID As Integer
    Public Property SubAccountID As Integer
        Get
            Return _SubAccountID
        End Get
        Set(value As Integer)
            _SubAccountID = value
            onPropertyChanged(Me, "SubAccountID")
        End Set
    End Property
    Private _BrokerUserID As String
    Public Property BrokerUserID As String
        Get
            Return _BrokerUserID
        End Get
        Set(value As String)
            _BrokerUserID = value
            onPropertyChanged(Me, "BrokerUserID")
        End Set
    End Property
    Private _Broker As String
    Public Property Broker As String
        Get
            Return _Broker
        End Get
        Set(value As String)
            _Broker = value
            onPropertyChanged(Me, "Broker")
        End Set
    End Property
    Private _Side As String
    Public Property Side As String
        Get
            Return _Side
        End Get
        Set(value As String)
            _Side = value
            onPropertyChanged(Me, "Side")
        End Set
    End Property
    Private _TraderType As String
    Public Property TraderType As String
        Get
            Return _TraderType
        End Get
        Set(value As String)
            _TraderType = value
            onPropertyChanged(Me, "TraderType")
        End Set
    End Property
    Private _Mode As String
    Public Property Mode As String
        Get
            Return _Mode
        End Get
        Set(value As String)
            _Mode = value
            onPropertyChanged(Me, "Mode")
        End Set
    End Property
    ''' <summary>
    ''' Mode and mode1 are separate fields with separate notifications; setting one leaves the other
    ''' untouched.
    ''' </summary>
    Private _mode1 As String
    Public Property mode1 As String
        Get
            Return _mode1
        End Get
        Set(value As String)
            _mode1 = value
            onPropertyChanged(Me, "mode1")
        End Set
    End Property
    ''' <summary>
    ''' OrderState starts at 0 for a new order. Nothing here ties it to the Status text, so the two
    ''' can disagree unless the caller sets both.
    ''' </summary>
    Private _OrderState As Integer
    Public Property OrderState As Integer
        Get
            Return _OrderState
        End Get
        Set(value As Integer)
            _OrderState = value
            onPropertyChanged(Me, "OrderState")
        End Set
    End Property
    ''' <summary>
    ''' IsUnderModifications and IsUnderCancelations start False and are set independently; nothing
    ''' here stops both from being True at once.
    ''' </summary>
    Private _IsUnderModifications As Boolean
    Public Property IsUnderModifications As Boolean
        Get
            Return _IsUnderModifications
        End Get
        Set(value As Boolean)
            _IsUnderModifications = value
            onPropertyChanged(Me, "IsUnderModifications")
        End Set
    End Property
    Private _IsUnderCancelations As Boolean
    Public Property IsUnderCancelations As Boolean
        Get
            Return _IsUnderCancelations
        End Get
        Set(value As Boolean)
            _IsUnderCancelations = value
            onPropertyChanged(Me, "IsUnderCancelations")
        End Set
    End Property
End Class
