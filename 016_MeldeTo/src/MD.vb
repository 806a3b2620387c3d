' A serializable, bindable row holding a bid, a quantity and several text fields. Each setter
' stores its value and raises PropertyChanged with the property's name. Setting Bid or QTY also
' recomputes calc as their product, and setting calc raises its own change notification.
Imports System.ComponentModel

<Serializable()>
Public Class MD
    Implements INotifyPropertyChanged

    Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' Any exception thrown by a subscriber is swallowed here, so a failing handler never aborts
    ''' the setter that raised the event.
    ''' </summary>
    Private Sub onPropertyChanged(sender As Object, propertyName As String)
        Try
            RaiseEvent PropertyChanged(sender, New PropertyChangedEventArgs(propertyName))
        Catch ex As Exception

        End Try

    End Sub
    Private _BID As Double
    Private _QTY As Double
    Private _Broker As String
    ''' <summary>
    ''' Shares, MyQTY and the other text fields are only stored and announced; none of them feeds
    ''' into calc.
    ''' </summary>
    Private _Shares As String
    Private _MyQTY As String
    Private _Actions As String
    Private _Calc As Double
    Public Property Bid() As Double
        Get
            Return _BID
        End Get
        Set(ByVal value As Double)
            _BID = value
            onPropertyChanged(Me, "Bid")

            ' IsNothing on a Double returns False, so this branch runs on every set, even when QTY
            ' is 0.
            If IsNothing(QTY) = False Or QTY <> 0 Then
                ' For example, Bid 2.5 with QTY 4 gives calc 10, while Bid 99999 forces calc to 0.
                If Bid <> 99999 Then
                    calc = Bid * QTY
                Else
                    calc = 0
                End If


            End If
        End Set
    End Property
    Public Property QTY() As Double
        Get
            Return _QTY
        End Get
        Set(ByVal value As Double)
            _QTY = value
            onPropertyChanged(Me, "QTY")
            ' The "QTY" notification fires before calc is recomputed, so listeners see it ahead of
            ' the "calc" notification.
            If IsNothing(Bid) = False Or Bid <> 0 Then
                If Bid <> 99999 Then
                    calc = Bid * QTY
                Else
                    calc = 0
                End If

            End If
        End Set
    End Property
    Public Property Broker() As String
        Get
            Return _Broker
        End Get
        Set(ByVal value As String)
            _Broker = value
            onPropertyChanged(Me, "Broker")
        End Set
    End Property
    Public Property Shares() As String
        Get
            Return _Shares
        End Get
        Set(ByVal value As String)
            _Shares = value
            onPropertyChanged(Me, "Shares")
        End Set
    End Property

    Public Property MyQTY() As String
        Get
            Return _MyQTY
        End Get
        Set(ByVal value As String)
            _MyQTY = value
            onPropertyChanged(Me, "MyQTY")
        End Set
    End Property

    Public Property Actions() As String
        Get
            Return _Actions
        End Get
        Set(ByVal value As String)
            _Actions = value
            onPropertyChanged(Me, "Actions")

        End Set
    End Property
    ''' <summary>
    ''' A value written here directly is overwritten the next time Bid or QTY is set.
    ''' </summary>
    Public Property calc() As Double
        Get
            Return _Calc
        End Get
        Set(ByVal value As Double)
            _Calc = value
            onPropertyChanged(Me, "calc")
        End Set
    End Property


End Class
