' Holds one parent order row for Windows Forms data binding. Each property keeps a private backing
' field, and its setter calls the shared onPropertyChanged helper with the property's own name
' only when the new value differs from the stored one. Because Option Compare Text is in effect,
' every String property compares case-insensitively, so a change of letter case alone is neither
' stored nor announced. The constructor gives each instance an empty BindingList of OrdersBand1
' child rows in OrderExtentions. Changes inside those child rows are reported by that list's own
' ListChanged event, not by this class, which only announces when the whole list is replaced.
Option Compare Text
Imports System.Windows.Forms
Imports System.ComponentModel
Namespace CYBENIX

''' <summary>
''' Implementing INotifyPropertyChanged lets a BindingList or BindingSource that holds these objects
''' refresh the one changed value instead of resetting the whole list.
''' </summary>
Public Class GroupedOrders
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' No handler is attached until a binding or caller subscribes, and RaiseEvent does nothing
    ''' without handlers, so setters also work on objects that are not bound to anything.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' Every setter passes Me as the sender. The name string must match the property's name,
    ''' because binding uses it to find the column or control to refresh. Renaming a property
    ''' without updating its string leaves bound views stale.
    ''' </summary>
    Private Sub onPropertyChanged(ByVal sender As Object, _
                                  ByVal propertyName As String)
        RaiseEvent PropertyChanged _
            (sender, New PropertyChangedEventArgs(PropertyName))
    End Sub
    ''' <summary>
    ''' A new instance starts with False, so assigning False first raises no event; only a real flip
    ''' does.
    ''' </summary>
    Private _Chk As Boolean
    Property Chk() As Boolean
        Get
            Return _Chk
        End Get
        Set(ByVal value As Boolean)
            ' The equality guard stops feedback loops: a bound control that writes back the value
            ' it just displayed finds it unchanged and triggers no further notification.
            If value <> _Chk Then
                _Chk = value
                onPropertyChanged(Me, "Chk")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The value is kept as plain text, so no date parsing or validation happens here. Two
    ''' different spellings of the same day count as different values and raise a change.
    ''' </summary>
    Private _Date As String
    Property [Date]() As String
        Get
            Return _Date
        End Get
        Set(ByVal value As String)
            ' Visual Basic string comparison treats Nothing as equal to an empty string. Assigning
            ' "" to a property that was never set therefore leaves the field Nothing and raises no
            ' event.
            If value <> _Date Then
                _Date = value
                onPropertyChanged(Me, "Date")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Integers compare numerically, unlike the string properties. A new instance holds 0, so a
    ''' first assignment of 0 is silent.
    ''' </summary>
    Private _InvNo As Integer
    Property InvNo() As Integer
        Get
            Return _InvNo
        End Get
        Set(ByVal value As Integer)
            If value <> _InvNo Then
                _InvNo = value
                onPropertyChanged(Me, "InvNo")
            End If
        End Set
    End Property

    Private _OrderId As Integer
    Property OrderId() As Integer
        Get
            Return _OrderId
        End Get
        Set(ByVal value As Integer)
            If value <> _OrderId Then
                _OrderId = value
                onPropertyChanged(Me, "OrderId")
            End If
        End Set
    End Property

    Private _Type As String
    Property Type() As String
        Get
            Return _Type
        End Get
        Set(ByVal value As String)
            ' With Option Compare Text, changing Type from "limit" to "LIMIT" compares equal.
            ' _Type keeps "limit", and bound views keep showing the lower-case text.
            If value <> _Type Then
                _Type = value
                onPropertyChanged(Me, "Type")
            End If
        End Set
    End Property

    Private _Symbol As String
    Property Symbol() As String
        Get
            Return _Symbol
        End Get
        Set(ByVal value As String)
            If value <> _Symbol Then
                _Symbol = value
                onPropertyChanged(Me, "Symbol")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The event string is "MKT", the property's name, not the backing field's spelling, because
    ''' binding only sees property names.
    ''' </summary>
    Private _Mkt As String
    Property MKT() As String
        Get
            Return _Mkt
        End Get
        Set(ByVal value As String)
            If value <> _Mkt Then
                _Mkt = value
                onPropertyChanged(Me, "MKT")
            End If
        End Set
    End Property
    Private _orign As String
    Property Orign() As String
        Get
            Return _orign
        End Get
        Set(ByVal value As String)
            If value <> _orign Then
                _orign = value
                onPropertyChanged(Me, "Orign")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The backing field is spelled _MkhOrdID while the property is MktOrdID. The event string
    ''' follows the property name, which is the one binding matches.
    ''' </summary>
    Private _MkhOrdID As String
    Property MktOrdID() As String
        Get
            Return _MkhOrdID
        End Get
        Set(ByVal value As String)
            If value <> _MkhOrdID Then
                _MkhOrdID = value
                onPropertyChanged(Me, "MktOrdID")
            End If
        End Set
    End Property

    Private _MktTicket As String
    Property MktTicket() As String
        Get
            Return _MktTicket
        End Get
        Set(ByVal value As String)
            If value <> _MktTicket Then
                _MktTicket = value
                onPropertyChanged(Me, "MktTicket")
            End If
        End Set
    End Property

    Private _OrdType As String
    Property OrdType() As String
        Get
            Return _OrdType
        End Get
        Set(ByVal value As String)
            If value <> _OrdType Then
                _OrdType = value
                onPropertyChanged(Me, "OrdType")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This is a numeric identifier, compared as an Integer. TickerSerial below is a separate text
    ''' value, and nothing here keeps the two consistent.
    ''' </summary>
    Private _TickerID As Integer
    Property TickerID() As Integer
        Get
            Return _TickerID
        End Get
        Set(ByVal value As Integer)
            If value <> _TickerID Then
                _TickerID = value
                onPropertyChanged(Me, "TickerID")
            End If
        End Set
    End Property

    Private _TickerSerial As String
    Property TickerSerial() As String
        Get
            Return _TickerSerial
        End Get
        Set(ByVal value As String)
            If value <> _TickerSerial Then
                _TickerSerial = value
                onPropertyChanged(Me, "TickerSerial")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Any text is accepted. Because the comparison ignores case, "Buy" replacing "BUY" is treated
    ''' as no change.
    ''' </summary>
    Private _BuySell As String
    Property BuySell() As String
        Get
            Return _BuySell
        End Get
        Set(ByVal value As String)
            If value <> _BuySell Then
                _BuySell = value
                onPropertyChanged(Me, "BuySell")
            End If
        End Set
    End Property

    Private _FullName As String
    Property FullName() As String
        Get
            Return _FullName
        End Get
        Set(ByVal value As String)
            If value <> _FullName Then
                _FullName = value
                onPropertyChanged(Me, "FullName")
            End If
        End Set
    End Property

    Private _SubUserID As String
    Property SubUserID() As String
        Get
            Return _SubUserID
        End Get
        Set(ByVal value As String)
            If value <> _SubUserID Then
                _SubUserID = value
                onPropertyChanged(Me, "SubUserID")
            End If
        End Set
    End Property

    Private _wait As String
    Property Wait() As String
        Get
            Return _wait
        End Get
        Set(ByVal value As String)
            If value <> _wait Then
                _wait = value
                onPropertyChanged(Me, "Wait")
            End If
        End Set
    End Property

    Private _Status As String
    Property Status() As String
        Get
            Return _Status
        End Get
        Set(ByVal value As String)
            If value <> _Status Then
                _Status = value
                onPropertyChanged(Me, "Status")
            End If
        End Set
    End Property

    Private _Avg As String
    Property Avg() As String
        Get
            Return _Avg
        End Get
        Set(ByVal value As String)
            If value <> _Avg Then
                _Avg = value
                onPropertyChanged(Me, "Avg")
            End If
        End Set
    End Property

    Private _Qty As String
    Property Qty() As String
        Get
            Return _Qty
        End Get
        Set(ByVal value As String)
            ' Quantities are compared as text, not numbers. Changing Qty from "100" to "100.0"
            ' counts as a change and raises an event even though the amount is the same. No
            ' arithmetic or parsing happens in this class.
            If value <> _Qty Then
                _Qty = value
                onPropertyChanged(Me, "Qty")
            End If
        End Set
    End Property

    Private _Custodian As String
    Property Custodian() As String
        Get
            Return _Custodian
        End Get
        Set(ByVal value As String)
            If value <> _Custodian Then
                _Custodian = value
                onPropertyChanged(Me, "Custodian")
            End If
        End Set
    End Property

    Private _Price As String
    Property Price() As String
        Get
            Return _Price
        End Get
        Set(ByVal value As String)
            ' Price, Avg, StopPX and the other amount fields use the same textual comparison, so
            ' formatting differences alone cause refreshes of bound cells.
            If value <> _Price Then
                _Price = value
                onPropertyChanged(Me, "Price")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nothing here keeps FullQty, Filled and Remaining consistent: each is set on its own and
    ''' raises its own event. A caller updating all three produces three separate notifications, and
    ''' bound views may briefly show mixed values between them.
    ''' </summary>
    Private _Remaining As String
    Property Remaining() As String
        Get
            Return _Remaining
        End Get
        Set(ByVal value As String)
            If value <> _Remaining Then
                _Remaining = value
                onPropertyChanged(Me, "Remaining")
            End If
        End Set
    End Property

    Private _FullQty As String
    Property FullQty() As String
        Get
            Return _FullQty
        End Get
        Set(ByVal value As String)
            If value <> _FullQty Then
                _FullQty = value
                onPropertyChanged(Me, "FullQty")
            End If
        End Set
    End Property

    Private _Filled As String
    Property Filled() As String
        Get
            Return _Filled
        End Get
        Set(ByVal value As String)
            If value <> _Filled Then
                _Filled = value
                onPropertyChanged(Me, "Filled")
            End If
        End Set
    End Property

    ''' <summary>
    ''' PFill is stored as text like Filled, and no ratio or percentage is computed from the other
    ''' quantity fields here.
    ''' </summary>
    Private _PFill As String
    Property PFill() As String
        Get
            Return _PFill
        End Get
        Set(ByVal value As String)
            If value <> _PFill Then
                _PFill = value
                onPropertyChanged(Me, "PFill")
            End If
        End Set
    End Property

    Private _Expiry As String
    Property Expiry() As String
        Get
            Return _Expiry
        End Get
        Set(ByVal value As String)
            If value <> _Expiry Then
                _Expiry = value
                onPropertyChanged(Me, "Expiry")
            End If
        End Set
    End Property

    ''' <summary>
    ''' OrderSize is independent of Qty and FullQty; setting one never changes the others.
    ''' </summary>
    Private _OrderSize As String
    Property OrderSize() As String
        Get
            Return _OrderSize
        End Get
        Set(ByVal value As String)
            If value <> _OrderSize Then
                _OrderSize = value
                onPropertyChanged(Me, "OrderSize")
            End If
        End Set
    End Property

    Private _Description As String
    Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            If value <> _Description Then
                _Description = value
                onPropertyChanged(Me, "Description")
            End If
        End Set
    End Property

    Private _ISIN As String
    Property ISIN() As String
        Get
            Return _ISIN
        End Get
        Set(ByVal value As String)
            If value <> _ISIN Then
                _ISIN = value
                onPropertyChanged(Me, "ISIN")
            End If
        End Set
    End Property

    Private _BloomBerg As String
    Property BloomBerg() As String
        Get
            Return _BloomBerg
        End Get
        Set(ByVal value As String)
            If value <> _BloomBerg Then
                _BloomBerg = value
                onPropertyChanged(Me, "BloomBerg")
            End If
        End Set
    End Property

    Private _CustodianName As String
    Property CustodianName() As String
        Get
            Return _CustodianName
        End Get
        Set(ByVal value As String)
            If value <> _CustodianName Then
                _CustodianName = value
                onPropertyChanged(Me, "CustodianName")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Though named like flags, IsClose, IsBasket and IsModified are strings. "True", "true" and
    ''' "TRUE" compare equal under Option Compare Text, but "1" and "True" do not.
    ''' </summary>
    Private _IsClose As String
    Property IsClose() As String
        Get
            Return _IsClose
        End Get
        Set(ByVal value As String)
            If value <> _IsClose Then
                _IsClose = value
                onPropertyChanged(Me, "IsClose")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Expiry and ExpiryDate are separate fields, so updating one never updates the other.
    ''' </summary>
    Private _ExpiryDate As String
    Property ExpiryDate() As String
        Get
            Return _ExpiryDate
        End Get
        Set(ByVal value As String)
            If value <> _ExpiryDate Then
                _ExpiryDate = value
                onPropertyChanged(Me, "ExpiryDate")
            End If
        End Set
    End Property

    Private _StopPX As String
    Property StopPX() As String
        Get
            Return _StopPX
        End Get
        Set(ByVal value As String)
            If value <> _StopPX Then
                _StopPX = value
                onPropertyChanged(Me, "StopPX")
            End If
        End Set
    End Property

    Private _IsBasket As String
    Property IsBasket() As String
        Get
            Return _IsBasket
        End Get
        Set(ByVal value As String)
            If value <> _IsBasket Then
                _IsBasket = value
                onPropertyChanged(Me, "IsBasket")
            End If
        End Set
    End Property

    Private _IsModified As String
    Property IsModified() As String
        Get
            Return _IsModified
        End Get
        Set(ByVal value As String)
            If value <> _IsModified Then
                _IsModified = value
                onPropertyChanged(Me, "IsModified")
            End If
        End Set
    End Property

    Private _Batch As String
    Property Batch() As String
        Get
            Return _Batch
        End Get
        Set(ByVal value As String)
            If value <> _Batch Then
                _Batch = value
                onPropertyChanged(Me, "Batch")
            End If
        End Set
    End Property
    ''' <summary>
    ''' This field is separate from CustodianName, and nothing here keeps the two in step.
    ''' </summary>
    Private _CustodianName2 As String
    Property CustodianName2() As String
        Get
            Return _CustodianName2
        End Get
        Set(ByVal value As String)
            If value <> _CustodianName2 Then
                _CustodianName2 = value
                onPropertyChanged(Me, "CustodianName2")
            End If
        End Set
    End Property


    Private _MktTraderNum As String
    Property MktTraderNum() As String
        Get
            Return _MktTraderNum
        End Get
        Set(ByVal value As String)
            If value <> _MktTraderNum Then
                _MktTraderNum = value
                onPropertyChanged(Me, "MktTraderNum")
            End If
        End Set
    End Property

    Private _IDMA As String
    Property IDMA() As String
        Get
            Return _IDMA
        End Get
        Set(ByVal value As String)
            If value <> _IDMA Then
                _IDMA = value
                onPropertyChanged(Me, "IDMA")
            End If
        End Set
    End Property

    Private _Action As String
    Property Action() As String
        Get
            Return _Action
        End Get
        Set(ByVal value As String)
            If value <> _Action Then
                _Action = value
                onPropertyChanged(Me, "Action")
            End If
        End Set
    End Property

    ''' <summary>
    ''' SubmitDate is text like Date and is compared the same way, with no conversion to a date
    ''' value.
    ''' </summary>
    Private _SubmitDate As String
    Property SubmitDate() As String
        Get
            Return _SubmitDate
        End Get
        Set(ByVal value As String)
            If value <> _SubmitDate Then
                _SubmitDate = value
                onPropertyChanged(Me, "SubmitDate")
            End If
        End Set
    End Property

    Private _BasketName As String
    Property BasketName() As String
        Get
            Return _BasketName
        End Get
        Set(ByVal value As String)
            If value <> _BasketName Then
                _BasketName = value
                onPropertyChanged(Me, "BasketName")
            End If
        End Set
    End Property

    Private _BrokerFullName As String
    Property BrokerFullName() As String
        Get
            Return _BrokerFullName
        End Get
        Set(ByVal value As String)
            If value <> _BrokerFullName Then
                _BrokerFullName = value
                onPropertyChanged(Me, "BrokerFullName")
            End If
        End Set
    End Property
    Private _DayFills As String
    ''' <summary>
    ''' Public is written out here, but the other properties are already Public by default in a
    ''' class, so access is the same.
    ''' </summary>
    Public Property DayFills As String
        Get
            Return _DayFills
        End Get
        Set(ByVal value As String)
            If value <> _DayFills Then
                _DayFills = value
                onPropertyChanged(Me, "DayFills")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Holds this order's child rows. A BindingList raises its own ListChanged events when items
    ''' are added or removed, or when a child's property changes, so the parent needs no extra code
    ''' for those cases.
    ''' </summary>
    Private _OrderExtentions As BindingList(Of OrdersBand1)
    Property OrderExtentions As BindingList(Of OrdersBand1)
        Get
            Return _OrderExtentions
        End Get

        Set(ByVal value As BindingList(Of OrdersBand1))
            ' This setter has no equality guard, so assigning the same list again still raises
            ' PropertyChanged. Assigning Nothing is accepted and leaves the parent without a child
            ' list, so code that Adds to it afterwards would fail.
            _OrderExtentions = value
            onPropertyChanged(Me, "OrderExtentions")
        End Set
    End Property
    ''' <summary>
    ''' The constructor assigns through the property rather than the field. PropertyChanged fires
    ''' here, but no handler can be attached yet, so it reaches nobody. The result is that
    ''' OrderExtentions is never Nothing on a new instance, and callers can Add child rows straight
    ''' away.
    ''' </summary>
    Sub New()
        OrderExtentions = New BindingList(Of OrdersBand1)

    End Sub
End Class
End Namespace
