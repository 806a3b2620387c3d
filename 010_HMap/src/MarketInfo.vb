' Describes one selectable market, with a name, icon, id and position index. Only IsSelected
' announces changes, through the overridable OnPropertyChanged, so bindings to the other
' properties are not refreshed when those are set later.
Imports System.ComponentModel
Public Class MarketInfo
    Implements INotifyPropertyChanged

    Public Property MarketName As String
    Public Property MarketIcon As Uri
    Dim issSelected As Boolean
    Public Property MarketId As Integer
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Subclasses can override this to act on each change notice, or to suppress it.
    ''' </summary>
    Protected Overridable Sub OnPropertyChanged(ByVal properyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(properyName))
    End Sub
    Public Property IsSelected As Boolean
        Get
            Return issSelected
        End Get
        Set(ByVal value As Boolean)
            issSelected = value
            OnPropertyChanged("IsSelected")
        End Set
    End Property
    Dim _Indx As Integer
    Public Property Indx As Integer
        Get
            Return _Indx
        End Get
        Set(ByVal value As Integer)
            _Indx = value
        End Set
    End Property
End Class
