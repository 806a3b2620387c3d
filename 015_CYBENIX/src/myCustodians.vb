' Defines a serializable holder for one custodian's ID and name that tells INotifyPropertyChanged
' listeners whenever either value is assigned. Each setter stores its value first and then calls
' onPropertyChanged, which raises the custom event. That event keeps its subscribers in the single
' delegate field, combining and removing them there.
Namespace CYBENIX
''' <summary>
''' When serialized, the PropertyChanged delegate is excluded, so subscribed handlers are not serialized
''' with the object.
''' </summary>
<Serializable()> Public Class MyCustodians
    Implements System.ComponentModel.INotifyPropertyChanged

    <NonSerialized()> Private _propertyChangedHandlers As System.ComponentModel.PropertyChangedEventHandler

    Public Custom Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        AddHandler(ByVal value As System.ComponentModel.PropertyChangedEventHandler)
            ' Delegate.Combine returns the new handler alone when the list is Nothing. Adding the
            ' same handler twice makes it run twice per change.
            _propertyChangedHandlers = CType(System.Delegate.Combine(_propertyChangedHandlers, value), System.ComponentModel.PropertyChangedEventHandler)
        End AddHandler
        RemoveHandler(ByVal value As System.ComponentModel.PropertyChangedEventHandler)
            ' Delegate.Remove drops the last matching entry and returns Nothing once the list is
            ' empty, which lets the check below skip the invoke.
            _propertyChangedHandlers = CType(System.Delegate.Remove(_propertyChangedHandlers, value), System.ComponentModel.PropertyChangedEventHandler)
        End RemoveHandler
        RaiseEvent(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
            If _propertyChangedHandlers IsNot Nothing Then
                _propertyChangedHandlers.Invoke(sender, e)
            End If
        End RaiseEvent
    End Event

    ''' <summary>
    ''' Callers pass the sender explicitly, so the event can report an object other than Me as its
    ''' source.
    ''' </summary>
    Private Sub onPropertyChanged(ByVal sender As Object, ByVal propertyName As String)
        RaiseEvent PropertyChanged(sender, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub

    Private _CustodianID As String
    Private _CustodianName As String

    Public Sub New()

    End Sub

    Public Property CustodianID() As String
        Get
            Return _CustodianID
        End Get
        Set(ByVal value As String)
            _CustodianID = value
            ' The event is raised after the value is stored, and it is raised even when the new
            ' value equals the old one, so assigning the same ID twice notifies listeners twice.
            onPropertyChanged(Me, "CustodianID")
        End Set
    End Property
    Public Property CustodianName() As String
        Get
            Return _CustodianName
        End Get
        Set(ByVal value As String)
            _CustodianName = value
            onPropertyChanged(Me, "CustodianName")
        End Set
    End Property

End Class
End Namespace
