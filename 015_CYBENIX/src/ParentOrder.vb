' Models a parent order row for data binding: order identity, instrument, side, quantities,
' prices, custodian and status, plus a BindingList of OrderChild rows beneath it. Each setter
' writes its backing field and then raises PropertyChanged under the property's own name, so grids
' bound at either level refresh per column. Edits inside the child list reach binders through the
' BindingList's own change events rather than through this class. The event is excluded from
' serialization, so a serialized order carries its data and children but not its listeners, and a
' new instance starts with Status "Completed".
Imports Microsoft.VisualBasic.ApplicationServices

Namespace CYBENIX
<Serializable()> _
Public Class ParentOrder
    Implements System.ComponentModel.INotifyPropertyChanged
    ''' <summary>
    ''' NonSerialized on a Visual Basic event applies to its hidden delegate field. Subscribed forms
    ''' and controls are therefore left out when the order is serialized, and a deserialized copy
    ''' starts with no listeners.
    ''' </summary>
    <NonSerialized()> _
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler _
    Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged


    ''' <summary>
    ''' Notifies on every set, even when the new value equals the old one; with no handlers attached
    ''' the RaiseEvent is a no-op.
    ''' </summary>
    Private Sub onPropertyChanged(ByVal sender As Object, ByVal propertyName As String)
        RaiseEvent PropertyChanged(sender, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub

    ''' <summary>
    ''' The default goes through the Status property, so PropertyChanged is raised, but nothing has
    ''' subscribed yet at construction. Every new order reads "Completed" until a caller sets
    ''' another status.
    ''' </summary>
    Public Sub New()
        Status = "Completed"
    End Sub

    Private _OrginQty As Long
    Private _IDMASession As String

    Private _chk As Boolean
    ''' <summary>
    ''' Chk starts as False, like any Boolean field, and raises "Chk" when assigned.
    ''' </summary>
    Public Property Chk() As Boolean
        Get
            Return _chk
        End Get
        Set(ByVal value As Boolean)
            _chk = value
            onPropertyChanged(Me, "Chk")
        End Set
    End Property


    Private _Date As String
    Public Property OrderDate() As String
        Get
            Return _Date
        End Get
        Set(ByVal value As String)
            _Date = value
            onPropertyChanged(Me, "OrderDate")
        End Set
    End Property

    Private _invNum As Integer
    ''' <summary>
    ''' InvNum is exposed as text but stored as an Integer, and the setter converts the string with
    ''' Visual Basic's implicit conversion. So "42" is stored as 42 and read back as "42", Nothing
    ''' becomes 0, an unset value reads "0", and text that does not parse as a number throws
    ''' InvalidCastException before any notification is raised.
    ''' </summary>
    Public Property InvNum() As String
        Get
            Return _invNum
        End Get
        Set(ByVal value As String)
            _invNum = value
            onPropertyChanged(Me, "InvNum")
        End Set
    End Property

    Private _OrderID As Integer
    Public Property OrderID() As Integer
        Get
            Return _OrderID
        End Get
        Set(ByVal value As Integer)
            _OrderID = value
            onPropertyChanged(Me, "OrderID")
        End Set
    End Property

    Private _Type As String
    Public Property Type() As String
        Get
            Return _Type
        End Get
        Set(ByVal value As String)
            _Type = value
            onPropertyChanged(Me, "Type")
        End Set
    End Property

    Private _Symbol As String
    Public Property Symbol() As String
        Get
            Return _Symbol
        End Get
        Set(ByVal value As String)
            _Symbol = value
            onPropertyChanged(Me, "Symbol")
        End Set
    End Property

    Private _MKT As String
    Public Property MKT() As String
        Get
            Return _MKT
        End Get
        Set(ByVal value As String)
            _MKT = value
            onPropertyChanged(Me, "MKT")
        End Set
    End Property

    Private _Orgin As String
    Public Property Origin() As String
        Get
            Return _Orgin
        End Get
        Set(ByVal value As String)
            _Orgin = value
            onPropertyChanged(Me, "Origin")
        End Set
    End Property

    Private _MKTOrdID As String
    Public Property MKTOrdID() As String
        Get
            Return _MKTOrdID
        End Get
        Set(ByVal value As String)
            _MKTOrdID = value
            onPropertyChanged(Me, "MKTOrdID")
        End Set
    End Property
    Private _MKTTicket As String
    Public Property MKTTicket() As String
        Get
            Return _MKTTicket
        End Get
        Set(ByVal value As String)
            _MKTTicket = value
            onPropertyChanged(Me, "MKTTicket")
        End Set
    End Property
    ''' <summary>
    ''' _Status is declared here, but its property comes further down, after wait; the constructor's
    ''' "Completed" default lands in this field.
    ''' </summary>
    Private _Status As String
    Private _OrderType As String

    Public Property OrderType() As String
        Get
            Return _OrderType
        End Get
        Set(ByVal value As String)
            _OrderType = value
            onPropertyChanged(Me, "OrderType")
        End Set
    End Property

    Private _TickerID As String
    Public Property TickerID() As String
        Get
            Return _TickerID
        End Get
        Set(ByVal value As String)
            _TickerID = value
            onPropertyChanged(Me, "TickerID")
        End Set
    End Property

    Private _TickerSerial As String
    Public Property TickerSerial() As String
        Get
            Return _TickerSerial
        End Get
        Set(ByVal value As String)
            _TickerSerial = value
            onPropertyChanged(Me, "TickerSerial")
        End Set
    End Property

    Private _Buysell As String
    Public Property Buysell() As String
        Get
            Return _Buysell
        End Get
        Set(ByVal value As String)
            _Buysell = value
            onPropertyChanged(Me, "Buysell")
        End Set
    End Property

    Private _FullName As String
    Public Property FullName() As String
        Get
            Return _FullName
        End Get
        Set(ByVal value As String)
            _FullName = value
            onPropertyChanged(Me, "FullName")
        End Set
    End Property

    Private _SubUserID As String
    Public Property SubUserID() As String
        Get
            Return _SubUserID
        End Get
        Set(ByVal value As String)
            _SubUserID = value
            onPropertyChanged(Me, "SubUserID")
        End Set
    End Property
    Private _Wait As String
    ''' <summary>
    ''' The lowercase name is kept in the notification string as well, so "wait" matches the
    ''' property exactly as declared.
    ''' </summary>
    Public Property wait() As String
        Get
            Return _Wait
        End Get
        Set(ByVal value As String)
            _Wait = value
            onPropertyChanged(Me, "wait")
        End Set
    End Property

    Public Property Status() As String
        Get
            Return _Status
        End Get
        Set(ByVal value As String)
            _Status = value
            onPropertyChanged(Me, "Status")
        End Set
    End Property

    Private _Avg As Double
    ''' <summary>
    ''' Avg is a Double, so averages carry binary floating-point rounding, unlike Price, which is
    ''' kept as text.
    ''' </summary>
    Public Property Avg() As Double
        Get
            Return _Avg
        End Get
        Set(ByVal value As Double)
            _Avg = value
            onPropertyChanged(Me, "Avg")
        End Set
    End Property

    Private _Qty As Long
    Public Property Qty() As Long
        Get
            Return _Qty
        End Get
        Set(ByVal value As Long)
            _Qty = value
            onPropertyChanged(Me, "Qty")
        End Set
    End Property

    Private _Custodian As String
    Public Property Custodian() As String
        Get
            Return _Custodian
        End Get
        Set(ByVal value As String)
            _Custodian = value
            onPropertyChanged(Me, "Custodian")
        End Set
    End Property

    Private _Price As String
    Public Property Price() As String
        Get
            Return _Price
        End Get
        Set(ByVal value As String)
            _Price = value
            onPropertyChanged(Me, "Price")
        End Set
    End Property

    Private _Remaining As Long
    ''' <summary>
    ''' Qty, Remaining, FullQty and Filled are independent Long fields. Nothing here keeps Remaining
    ''' equal to FullQty minus Filled, so callers must set each one themselves.
    ''' </summary>
    Public Property Remaining() As Long
        Get
            Return _Remaining
        End Get
        Set(ByVal value As Long)
            _Remaining = value
            onPropertyChanged(Me, "Remaining")
        End Set
    End Property

    Private _FullQty As Long
    Public Property FullQty() As Long
        Get
            Return _FullQty
        End Get
        Set(ByVal value As Long)
            _FullQty = value
            onPropertyChanged(Me, "FullQty")
        End Set
    End Property

    Private _Filled As Long
    ''' <summary>
    ''' Filled is a Long here but a string on OrderChild, so values copied between the two levels
    ''' pass through a string-to-number conversion.
    ''' </summary>
    Public Property Filled() As Long
        Get
            Return _Filled
        End Get
        Set(ByVal value As Long)
            _Filled = value
            onPropertyChanged(Me, "Filled")
        End Set
    End Property

    Private _PFill As String
    ''' <summary>
    ''' PFill is stored as text next to the numeric Filled, and setting one does not update the
    ''' other.
    ''' </summary>
    Public Property PFill() As String
        Get
            Return _PFill
        End Get
        Set(ByVal value As String)
            _PFill = value
            onPropertyChanged(Me, "PFill")
        End Set
    End Property

    Private _Expiry As String
    Public Property Expiry() As String
        Get
            Return _Expiry
        End Get
        Set(ByVal value As String)
            _Expiry = value
            onPropertyChanged(Me, "Expiry")
        End Set
    End Property

    Private _OrderSize As String
    Public Property OrderSize() As String
        Get
            Return _OrderSize
        End Get
        Set(ByVal value As String)
            _OrderSize = value
            onPropertyChanged(Me, "OrderSize")
        End Set
    End Property

    Private _Description As String
    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            _Description = value
            onPropertyChanged(Me, "Description")
        End Set
    End Property

    Private _ISIN As String
    Public Property ISIN() As String
        Get
            Return _ISIN
        End Get
        Set(ByVal value As String)
            _ISIN = value
            onPropertyChanged(Me, "ISIN")
        End Set
    End Property

    Private _BloomBerg As String
    Public Property BloomBerg() As String
        Get
            Return _BloomBerg
        End Get
        Set(ByVal value As String)
            _BloomBerg = value
            onPropertyChanged(Me, "BloomBerg")
        End Set
    End Property

    ''' <summary>
    ''' Dim at class level declares a private field, the same access as the Private backing fields
    ''' above.
    ''' </summary>
    Dim _CustodianName As String
    Public Property CustodianName() As String
        Get
            Return _CustodianName
        End Get
        Set(ByVal value As String)
            _CustodianName = value
            onPropertyChanged(Me, "CustodianName")
        End Set
    End Property

    Dim _IsClose As String
    Public Property IsClose() As String
        Get
            Return _IsClose
        End Get
        Set(ByVal value As String)
            _IsClose = value
            onPropertyChanged(Me, "IsClose")
        End Set
    End Property

    Dim _ExpiryDate As String
    ''' <summary>
    ''' ExpiryDate and Expiry are separate string properties with separate notifications; setting
    ''' one leaves the other unchanged.
    ''' </summary>
    Public Property ExpiryDate() As String
        Get
            Return _ExpiryDate
        End Get
        Set(ByVal value As String)
            _ExpiryDate = value
            onPropertyChanged(Me, "ExpiryDate")
        End Set
    End Property

    Dim _StopPx As String
    Public Property StopPx() As String
        Get
            Return _StopPx
        End Get
        Set(ByVal value As String)
            _StopPx = value
            onPropertyChanged(Me, "StopPx")
        End Set
    End Property

    ''' <summary>
    ''' The list is created together with the order, so Childs is never Nothing unless a caller
    ''' assigns Nothing.
    ''' </summary>
    Dim _Childs As New System.ComponentModel.BindingList(Of OrderChild)
    Public Property Childs() As System.ComponentModel.BindingList(Of OrderChild)
        Get
            Return _Childs
        End Get
        Set(ByVal value As System.ComponentModel.BindingList(Of OrderChild))
            ' Replacing the list raises no PropertyChanged, unlike every other setter in this
            ' class, so a binding learns of the new list only when it reads Childs again. Adds and
            ' removes inside the list are still reported by the BindingList itself.
            _Childs = value
        End Set
    End Property
End Class
End Namespace
