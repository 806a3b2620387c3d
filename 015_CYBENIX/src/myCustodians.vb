Namespace CYBENIX
''' <summary>
''' When serialized, the PropertyChanged delegate is included, so subscribed handlers are serialized
''' with the object.
''' </summary>
<Serializable()> Public Class MyCustodians
    Implements System.ComponentModel.INotifyPropertyChanged

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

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
        End Set
    End Property
    Public Property CustodianName() As String
        Get
            Return _CustodianName
        End Get
        Set(ByVal value As String)
            _CustodianName = value
        End Set
    End Property

End Class
End Namespace
