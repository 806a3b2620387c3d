' Defines bindable data holders for user groups: members with their cash holding, and a quantity
' held per user in a group. GroupMember and GroupTickerHolding each keep a private backing field
' per property. After storing a value, they raise PropertyChanged with that property's name, so
' listeners such as bound views can react. All their values, including cash and quantity, are
' strings, so callers must parse them before doing arithmetic. UserGroups only pairs an Id with a
' Name.
Imports System.Net.Sockets
Imports CYBENIX.CybenixTypes
Imports CYBENIX.Master
Namespace CYBENIX
Public Class GroupMember
    Implements System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' Taking sender as a parameter lets each setter report Me as the source. The event is raised
    ''' on every set, even when the new value equals the old one.
    ''' </summary>
    Private Sub onPropertyChanged(ByVal sender As Object, ByVal propertyName As String)
        RaiseEvent PropertyChanged(sender, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub

    ''' <summary>
    ''' Declared with Implements so the class satisfies INotifyPropertyChanged; when there are no
    ''' subscribers, RaiseEvent does nothing.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Private _UserID As String


    Public Property UserID() As String
        Get
            Return Me._UserID
        End Get
        Set(ByVal value As String)
            Me._UserID = value
            ' The name passed must match the property name exactly, or listeners watching UserID
            ' will not see the change.
            onPropertyChanged(Me, "UserID")
        End Set
    End Property

    Private _GroupID As String


    Public Property GroupID() As String
        Get
            Return Me._GroupID
        End Get
        Set(ByVal value As String)
            Me._GroupID = value
            onPropertyChanged(Me, "GroupID")
        End Set
    End Property

    Private _FullName As String

    Public Property FullName() As String
        Get
            Return Me._FullName
        End Get
        Set(ByVal value As String)
            Me._FullName = value
            onPropertyChanged(Me, "FullName")
        End Set
    End Property
    Private _CashHolding As String

    ''' <summary>
    ''' Held as text rather than a number, so an empty or non-numeric value is stored exactly as
    ''' given.
    ''' </summary>
    Public Property CashHolding() As String
        Get
            Return Me._CashHolding
        End Get
        Set(ByVal value As String)
            Me._CashHolding = value
            onPropertyChanged(Me, "CashHolding")
        End Set
    End Property

End Class
''' <summary>
''' Uses the same notification pattern as GroupMember, with Quantity in place of CashHolding.
''' </summary>
Public Class GroupTickerHolding
    Implements System.ComponentModel.INotifyPropertyChanged

    Private Sub onPropertyChanged(ByVal sender As Object, ByVal propertyName As String)
        RaiseEvent PropertyChanged(sender, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Private _UserID As String


    Public Property UserID() As String
        Get
            Return Me._UserID
        End Get
        Set(ByVal value As String)
            Me._UserID = value
            onPropertyChanged(Me, "UserID")
        End Set
    End Property

    Private _GroupID As String


    Public Property GroupID() As String
        Get
            Return Me._GroupID
        End Get
        Set(ByVal value As String)
            Me._GroupID = value
            onPropertyChanged(Me, "GroupID")
        End Set
    End Property

    Private _FullName As String

    Public Property FullName() As String
        Get
            Return Me._FullName
        End Get
        Set(ByVal value As String)
            Me._FullName = value
            onPropertyChanged(Me, "FullName")
        End Set
    End Property
    Private _Quantity As String

    Public Property Quantity() As String
        Get
            Return Me._Quantity
        End Get
        Set(ByVal value As String)
            ' The field is assigned before the event is raised, so handlers that read Quantity see
            ' the new value.
            Me._Quantity = value
            onPropertyChanged(Me, "Quantity")
        End Set
    End Property

End Class

Public Class UserGroups
    Implements System.ComponentModel.INotifyPropertyChanged

    Private Sub onPropertyChanged(ByVal sender As Object, ByVal propertyName As String)
        RaiseEvent PropertyChanged(sender, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Id and Name are auto-properties, so setting them raises no PropertyChanged even though the
    ''' class implements the interface.
    ''' </summary>
    Public Property Id As String

    Public Property Name As String
End Class
End Namespace
