' Describes one child row of the kind GroupedOrders keeps in its OrderExtentions BindingList. It
' follows the same pattern: each setter compares against the stored value and calls
' onPropertyChanged with the property's name only when they differ. Because BindingList listens to
' INotifyPropertyChanged on its items, a change here reaches bound views as an item-changed
' ListChanged on the parent's list.
Option Compare Text
Imports System.ComponentModel
Namespace CYBENIX

Public Class OrdersBand1

    Implements INotifyPropertyChanged

    ''' <summary>
    ''' The BindingList that holds this row subscribes to this event, so a raised change is relayed
    ''' to anything bound to that list.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    Private Sub onPropertyChanged(ByVal sender As Object, _
                                  ByVal propertyName As String)
        RaiseEvent PropertyChanged _
            (sender, New PropertyChangedEventArgs(PropertyName))
    End Sub



    ''' <summary>
    ''' OrderExt is the only Integer here. It compares numerically and holds 0 on a new instance, so
    ''' assigning 0 first raises nothing.
    ''' </summary>
    Private _OrderExt As Integer
    Property OrderExt() As Integer
        Get
            Return _OrderExt
        End Get
        Set(ByVal value As Integer)
            If value <> _OrderExt Then
                _OrderExt = value
                onPropertyChanged(Me, "OrderExt")
            End If
        End Set
    End Property

    Private _Quantity As String
    Property Quantity() As String
        Get
            Return _Quantity
        End Get
        Set(ByVal value As String)
            If value <> _Quantity Then
                _Quantity = value
                onPropertyChanged(Me, "Quantity")
            End If
        End Set
    End Property

    Private _Price As String
    Property Price() As String
        Get
            Return _Price
        End Get
        Set(ByVal value As String)
            If value <> _Price Then
                _Price = value
                onPropertyChanged(Me, "Price")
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

    ''' <summary>
    ''' Cancellable, Resumittable, Rejected and Suspendable are strings rather than Booleans, and
    ''' any text is accepted. Differences of letter case alone count as no change.
    ''' </summary>
    Private _Cancellable As String
    Property Cancellable() As String
        Get
            Return _Cancellable
        End Get
        Set(ByVal value As String)
            If value <> _Cancellable Then
                _Cancellable = value
                onPropertyChanged(Me, "Cancellable")
            End If
        End Set
    End Property

    Private _Resumittable As String
    Property Resumittable() As String
        Get
            Return _Resumittable
        End Get
        Set(ByVal value As String)
            If value <> _Resumittable Then
                _Resumittable = value
                onPropertyChanged(Me, "Resumittable")
            End If
        End Set
    End Property

    ''' <summary>
    ''' EditHistory is replaced as a whole string. Appending to it means reading, concatenating and
    ''' reassigning, and the change check then compares the full text.
    ''' </summary>
    Private _EditHistory As String
    Property EditHistory() As String
        Get
            Return _EditHistory
        End Get
        Set(ByVal value As String)
            If value <> _EditHistory Then
                _EditHistory = value
                onPropertyChanged(Me, "EditHistory")
            End If
        End Set
    End Property

    Private _Rejected As String
    Property Rejected() As String
        Get
            Return _Rejected
        End Get
        Set(ByVal value As String)
            If value <> _Rejected Then
                _Rejected = value
                onPropertyChanged(Me, "Rejected")
            End If
        End Set
    End Property

    Private _Suspendable As String
    Property Suspendable() As String
        Get
            Return _Suspendable
        End Get
        Set(ByVal value As String)
            If value <> _Suspendable Then
                _Suspendable = value
                onPropertyChanged(Me, "Suspendable")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This Filled is not linked to the parent's Filled, so updating a child row does not change
    ''' the parent's values.
    ''' </summary>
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

    Private _Date As String
    Property [Date]() As String
        Get
            Return _Date
        End Get
        Set(ByVal value As String)
            If value <> _Date Then
                _Date = value
                onPropertyChanged(Me, "Date")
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

    ''' <summary>
    ''' Limit is kept apart from Price, and nothing links the two or checks one against the other.
    ''' </summary>
    Private _limit As String
    Property Limit() As String
        Get
            Return _limit
        End Get
        Set(ByVal value As String)
            If value <> _limit Then
                _limit = value
                onPropertyChanged(Me, "Limit")
            End If
        End Set
    End Property
End Class
End Namespace
