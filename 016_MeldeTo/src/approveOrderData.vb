' Holds the values of one order as bindable properties. The eleven properties from OrderDate
' through Actions raise PropertyChanged after storing their value, so a bound control refreshes.
' FullName, SecurityID, Custodian, TickerID, SelectedCustodian and RequestId only store their
' value and raise nothing. Quantity and price are kept as text, with no parsing or validation.
Imports Infragistics.Win
<Serializable>
Public Class approveOrderData
    Implements ComponentModel.INotifyPropertyChanged


    ''' <summary>
    ''' Every caller passes Me as sender. The propertyName must match the property's name exactly,
    ''' or bound controls will not pick up the change.
    ''' </summary>
    Private Sub onPropertyChanged(sender As Object, propertyName As String)
        RaiseEvent PropertyChanged(sender, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub

    Public Property OrderDate As Date
        Get
            Return _OrderDate
        End Get
        Set(ByVal value As Date)
            _OrderDate = value
            onPropertyChanged(Me, "OrderDate")
        End Set
    End Property

    ''' <summary>
    ''' Backed by _QrderID, but the name sent in the event is still OrderID.
    ''' </summary>
    Public Property OrderID As Integer
        Get
            Return _QrderID
        End Get
        Set(ByVal value As Integer)
            _QrderID = value
            onPropertyChanged(Me, "OrderID")
        End Set
    End Property

    Public Property UserID As String
        Get
            Return _UserID
        End Get
        Set(ByVal value As String)
            _UserID = value
            onPropertyChanged(Me, "UserID")
        End Set
    End Property
    Public Property Type As String
        Get
            Return _Type
        End Get

        Set(ByVal value As String)
            _Type = value
            onPropertyChanged(Me, "Type")
        End Set
    End Property

    ''' <summary>
    ''' Stored as a String, so any text, including empty or non-numeric text, is accepted as is.
    ''' </summary>
    Public Property QTY As String
        Get
            Return _Qty
        End Get
        Set(ByVal value As String)
            _Qty = value
            onPropertyChanged(Me, "QTY")
        End Set
    End Property

    Public Property Symbol As String
        Get
            Return _Symbol
        End Get
        Set(ByVal value As String)
            _Symbol = value
            onPropertyChanged(Me, "Symbol")
        End Set
    End Property

    Public Property MKT As String
        Get
            Return _MKT
        End Get
        Set(ByVal value As String)
            _MKT = value
            onPropertyChanged(Me, "MKT")
        End Set
    End Property


    ''' <summary>
    ''' Kept as text like QTY, with no numeric check or formatting here.
    ''' </summary>
    Public Property Price As String
        Get
            Return _Price
        End Get
        Set(ByVal value As String)
            _Price = value
            onPropertyChanged(Me, "Price")
        End Set
    End Property

    Public Property Broker As String
        Get
            Return _Broker
        End Get
        Set(ByVal value As String)
            _Broker = value
            onPropertyChanged(Me, "Broker")
        End Set
    End Property

    Public Property Mode As String
        Get
            Return _Mode
        End Get
        Set(ByVal value As String)
            _Mode = value
            onPropertyChanged(Me, "Mode")
        End Set
    End Property

    Public Property Actions As String
        Get
            Return _Actions
        End Get
        Set(ByVal value As String)
            _Actions = value
            onPropertyChanged(Me, "Actions")
        End Set
    End Property
    ''' <summary>
    ''' From here on the setters raise no PropertyChanged, so a bound control shows a change only
    ''' when it reads the value again.
    ''' </summary>
    Public Property FullName() As String
        Get
            Return _FullName
        End Get
        Set(value As String)
            _FullName = value
        End Set
    End Property

    Public Property SecurityID() As Integer
        Get
            Return _securtyID
        End Get
        Set(value As Integer)
            _securtyID = value
        End Set
    End Property
    ''' <summary>
    ''' Holds a list of custodian choices separately from SelectedCustodian, which stores the chosen
    ''' value as a string; setting one does not update the other.
    ''' </summary>
    Public Property Custodian As ValueList
        Get
            Return _custodianItems
        End Get
        Set(value As ValueList)
            _custodianItems = value
        End Set
    End Property

    Public Property TickerID() As String
        Get
            Return _tickerID
        End Get
        Set(value As String)
            _tickerID = value
        End Set
    End Property


    Public Property SelectedCustodian() As String
        Get
            Return _custodian
        End Get
        Set(value As String)
            _custodian = value
        End Set
    End Property
    Public Property RequestId() As String
        Get
            Return _requestID
        End Get
        Set(value As String)
            _requestID = value
        End Set
    End Property

    Private _OrderDate As Date
    Private _QrderID As Integer
    Private _UserID As String
    Private _Type As String
    Private _Qty As String
    Private _Symbol As String
    Private _MKT As String
    Private _Price As String
    Private _Broker As String
    Private _Mode As String
    Private _Actions As String

    Private _FullName As String

    Private _securtyID As Integer
    Private _custodian As String
    Private _tickerID As String
    Private _custodianItems As ValueList
    Private _requestID As String
    ''' <summary>
    ''' Raised by onPropertyChanged. With no subscriber attached, RaiseEvent does nothing.
    ''' </summary>
    Public Event PropertyChanged As ComponentModel.PropertyChangedEventHandler Implements ComponentModel.INotifyPropertyChanged.PropertyChanged
End Class
