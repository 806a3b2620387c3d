' Holds a ticker identifier string and raises PropertyChanged each time it is assigned, so
' data-bound listeners pick up the new value.
Imports System.ComponentModel

Namespace CYBENIX
Friend Class ConsoleData
    Implements INotifyPropertyChanged


#Region "property changed"
    'declaration as an event, being of type PropertyChangedEventHandler 
    Public Event PropertyChanged As PropertyChangedEventHandler _
    Implements INotifyPropertyChanged.PropertyChanged

    Private Sub onPropertyChanged(ByVal sender As Object, ByVal propertyName As String)
        RaiseEvent PropertyChanged _
        (sender, New PropertyChangedEventArgs(propertyName))
    End Sub
#End Region

    Private _TickerIDProp As String
    Public Property TickerIDProp() As String
        Get
            Return Me._TickerIDProp
        End Get
        Set(ByVal Value As String)
            Me._TickerIDProp = Value
            ' The event fires on every set, even when the value is unchanged, and the name passed
            ' must match the property name exactly or bindings will not refresh.
            Me.onPropertyChanged(Me, "TickerIDProp")
        End Set
    End Property

End Class
End Namespace
