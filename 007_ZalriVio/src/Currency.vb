' Holds one currency as a bindable, serializable record. Each setter stores its value in a private
' field and then calls onPropertyChanged with the property's own name, so a bound list or grid
' refreshes just that cell.
Imports System.ComponentModel

''' <summary>
''' A currency line of the currencies API: id, symbol, Arabic name and decimals.
''' </summary>
<Serializable>
Public Class Currency
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' NonSerialized keeps the event's handler list out of the stored form. Serializing a Currency
    ''' therefore does not carry along the controls that subscribed, and a deserialized copy starts
    ''' with no handlers.
    ''' </summary>
    <NonSerialized>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Private Sub onPropertyChanged(sender As Object, propertyName As String)
        RaiseEvent PropertyChanged(sender, New PropertyChangedEventArgs(propertyName))
    End Sub
    Private _CurrencyID As Integer
    Public Property CurrencyID As Integer
        Get
            Return _CurrencyID
        End Get
        Set(value As Integer)
            _CurrencyID = value
            ' The name string must match the property exactly. There is no equality check, so
            ' assigning the value already held still raises the event.
            onPropertyChanged(Me, "CurrencyID")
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
    Private _CurrencyNameAr As String
    Public Property CurrencyNameAr As String
        Get
            Return _CurrencyNameAr
        End Get
        Set(value As String)
            _CurrencyNameAr = value
            onPropertyChanged(Me, "CurrencyNameAr")
        End Set
    End Property
    Private _CurrencyDecimals As Integer
    Public Property CurrencyDecimals As Integer
        Get
            Return _CurrencyDecimals
        End Get
        Set(value As Integer)
            _CurrencyDecimals = value
            onPropertyChanged(Me, "CurrencyDecimals")
        End Set
    End Property
End Class
