' Holds one market as a bindable, serializable record with its names, currency, precision and
' dollar rate. Each setter stores the value in a private field and then raises PropertyChanged
' under the property's own name, so a grid bound to a collection of Markets refreshes the changed
' cell. Binary serialization writes the private fields, not the properties, and the event is kept
' out of that stored form.
Imports System.ComponentModel

''' <summary>
''' A market as the markets API gives it; stored in the markets files and shared with MeldeTo and the data server.
''' </summary>
<Serializable>
Public Class Markets
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' Excluded from serialization so subscribing controls are not written with the market. After
    ''' deserializing, the event has no handlers until bindings attach again.
    ''' </summary>
    <NonSerialized>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Private Sub onPropertyChanged(sender As Object, propertyName As String)
        RaiseEvent PropertyChanged(sender, New PropertyChangedEventArgs(propertyName))
    End Sub
    Private _MarketID As Integer
    Public Property MarketID As Integer
        Get
            Return _MarketID
        End Get
        Set(value As Integer)
            _MarketID = value
            onPropertyChanged(Me, "MarketID")
        End Set
    End Property
    Private _MarketSymbol As String
    Public Property MarketSymbol As String
        Get
            Return _MarketSymbol
        End Get
        Set(value As String)
            _MarketSymbol = value
            onPropertyChanged(Me, "MarketSymbol")
        End Set
    End Property
    Private _MarketName As String
    Public Property MarketName As String
        Get
            Return _MarketName
        End Get
        Set(value As String)
            _MarketName = value
            onPropertyChanged(Me, "MarketName")
        End Set
    End Property
    Private _Market_Name_E As String
    Public Property Market_Name_E As String
        Get
            Return _Market_Name_E
        End Get
        Set(value As String)
            _Market_Name_E = value
            onPropertyChanged(Me, "Market_Name_E")
        End Set
    End Property
    ''' <summary>
    ''' The notification string keeps the property's unusual casing. Binding matches the string to
    ''' the property, so changing one without the other would stop updates for this column.
    ''' </summary>
    Private _MArketArabicName As String
    Public Property MArketArabicName As String
        Get
            Return _MArketArabicName
        End Get
        Set(value As String)
            _MArketArabicName = value
            onPropertyChanged(Me, "MArketArabicName")
        End Set
    End Property
    Private _DataSource As String
    Public Property DataSource As String
        Get
            Return _DataSource
        End Get
        Set(value As String)
            _DataSource = value
            onPropertyChanged(Me, "DataSource")
        End Set
    End Property
    Private _RALMETECName As String
    Public Property RALMETECName As String
        Get
            Return _RALMETECName
        End Get
        Set(value As String)
            _RALMETECName = value
            onPropertyChanged(Me, "RALMETECName")
        End Set
    End Property
    Private _ImageURL As String
    Public Property ImageURL As String
        Get
            Return _ImageURL
        End Get
        Set(value As String)
            _ImageURL = value
            onPropertyChanged(Me, "ImageURL")
        End Set
    End Property
    Private _MKTPrec As Integer
    Public Property MKTPrec As Integer
        Get
            Return _MKTPrec
        End Get
        Set(value As Integer)
            _MKTPrec = value
            onPropertyChanged(Me, "MKTPrec")
        End Set
    End Property
    ''' <summary>
    ''' CurrncyID has the same Integer type as Currency.CurrencyID but a different spelling, so a
    ''' lookup between the two must map the names by hand.
    ''' </summary>
    Private _CurrncyID As Integer
    Public Property CurrncyID As Integer
        Get
            Return _CurrncyID
        End Get
        Set(value As Integer)
            _CurrncyID = value
            onPropertyChanged(Me, "CurrncyID")
        End Set
    End Property
    Private _CurrencySymbol As String
    Public Property CurrencySymbol As String
        Get
            Return _CurrencySymbol
        End Get
        Set(value As String)
            _CurrencySymbol = value
            onPropertyChanged(Me, "CurrencySymbol")
        End Set
    End Property
    ''' <summary>
    ''' A Double that stays 0 until set, so a price converted with it before the market is filled
    ''' comes out as 0; for example, 150 times an unset rate gives 0.
    ''' </summary>
    Private _DollarExchangeRate As Double
    Public Property DollarExchangeRate As Double
        Get
            Return _DollarExchangeRate
        End Get
        Set(value As Double)
            _DollarExchangeRate = value
            onPropertyChanged(Me, "DollarExchangeRate")
        End Set
    End Property
    ''' <summary>
    ''' MarketKey is a String kept apart from the Integer MarketID. Nothing here keeps the two in
    ''' step, so each must be set on its own.
    ''' </summary>
    Private _MarketKey As String
    Public Property MarketKey As String
        Get
            Return _MarketKey
        End Get
        Set(value As String)
            _MarketKey = value
            onPropertyChanged(Me, "MarketKey")
        End Set
    End Property
End Class
