' Holds one child entry of an order as bindable fields, with every value kept as text except
' OrderExt, which is an Integer. Each setter stores the value in its private backing field and
' then raises PropertyChanged under the property's own name, so a bound grid or control refreshes
' just that column. Instances are marked serializable.
Imports Microsoft.VisualBasic.ApplicationServices

Namespace CYBENIX
<Serializable()> _
Public Class OrderChild
    Implements System.ComponentModel.INotifyPropertyChanged
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler _
    Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Raises the event every time, with the given sender. Setting a property to the value it
    ''' already holds still sends a notification, and when no handler is attached RaiseEvent does
    ''' nothing.
    ''' </summary>
    Private Sub onPropertyChanged(ByVal sender As Object, ByVal propertyName As String)
        RaiseEvent PropertyChanged(sender, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub

    Private _OrderExt As Integer
    ''' <summary>
    ''' OrderExt is the only numeric property here. Quantity, Price and the status-like values below
    ''' are stored as plain strings, so any parsing or formatting is left to the caller.
    ''' </summary>
    Public Property OrderExt() As Integer
        Get
            Return _OrderExt
        End Get
        Set(ByVal value As Integer)
            _OrderExt = value
            ' The literal must match the property name exactly, because binding clients find the
            ' changed column by this string; renaming a property without changing its literal
            ' stops that column from refreshing.
            onPropertyChanged(Me, "OrderExt")
        End Set
    End Property

    Private _Quantity As String
    Public Property Quantity() As String
        Get
            Return _Quantity
        End Get
        Set(ByVal value As String)
            _Quantity = value
            onPropertyChanged(Me, "Quantity")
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

    Private _Status As String
    Public Property Status() As String
        Get
            Return _Status
        End Get
        Set(ByVal value As String)
            _Status = value
            onPropertyChanged(Me, "Status")
        End Set
    End Property

    Private _Cancellable As String
    Public Property Cancellable() As String
        Get
            Return _Cancellable
        End Get
        Set(ByVal value As String)
            _Cancellable = value
            onPropertyChanged(Me, "Cancellable")
        End Set
    End Property

    Private _Resumittable As String
    Public Property Resumittable() As String
        Get
            Return _Resumittable
        End Get
        Set(ByVal value As String)
            _Resumittable = value
            onPropertyChanged(Me, "Resumittable")
        End Set
    End Property

    Private _EditHistory As String
    Public Property EditHistory() As String
        Get
            Return _EditHistory
        End Get
        Set(ByVal value As String)
            _EditHistory = value
            onPropertyChanged(Me, "EditHistory")
        End Set
    End Property

    Private _Rejected As String
    Public Property Rejected() As String
        Get
            Return _Rejected
        End Get
        Set(ByVal value As String)
            _Rejected = value
            onPropertyChanged(Me, "Rejected")
        End Set
    End Property

    Private _suspendable As String
    ''' <summary>
    ''' Suspended is backed by a field named _suspendable, but the notification uses the public name
    ''' "Suspended", which is the name bindings see.
    ''' </summary>
    Public Property Suspended() As String
        Get
            Return _suspendable
        End Get
        Set(ByVal value As String)
            _suspendable = value
            onPropertyChanged(Me, "Suspended")
        End Set
    End Property

    Private _Filled As String
    Public Property Filled() As String
        Get
            Return _Filled
        End Get
        Set(ByVal value As String)
            _Filled = value
            onPropertyChanged(Me, "Filled")
        End Set
    End Property

    Private _Date As String
    ''' <summary>
    ''' OrderDate keeps its value in _Date as a string, so no date check or conversion happens on
    ''' set.
    ''' </summary>
    Public Property OrderDate() As String
        Get
            Return _Date
        End Get
        Set(ByVal value As String)
            _Date = value
            onPropertyChanged(Me, "OrderDate")
        End Set
    End Property
    Private _MktTicket As String
    Public Property MktTicket() As String
        Get
            Return _MktTicket
        End Get
        Set(ByVal value As String)
            _MktTicket = value
            onPropertyChanged(Me, "MktTicket")
        End Set
    End Property

    Private _limit As String
    ''' <summary>
    ''' Like every string property here, Limit accepts Nothing or an empty string without checks and
    ''' raises the notification anyway.
    ''' </summary>
    Public Property Limit() As String
        Get
            Return _limit
        End Get
        Set(ByVal value As String)
            _limit = value
            onPropertyChanged(Me, "Limit")
        End Set
    End Property
End Class
End Namespace
