' Holds a numeric Bid price and QTY plus four free-text string fields, and keeps calc equal to Bid
' times QTY. Setting Bid or QTY stores the value, raises PropertyChanged for it, then assigns
' calc, whose own setter raises a second notification, so a bound view sees two change events per
' edit. The string fields only store and notify; nothing here parses or checks them.
Imports System.ComponentModel

Namespace CYBENIX

    <Serializable()> Public Class MD
        Implements INotifyPropertyChanged
        Public Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Any exception thrown by a subscribed handler is caught and discarded here, so a failing
        ''' handler does not abort a setter and the calc update that follows still runs.
        ''' </summary>
        Private Sub onPropertyChanged(ByVal sender As Object, ByVal propertyName As String)
            Try
                RaiseEvent PropertyChanged(sender, New PropertyChangedEventArgs(propertyName))
            Catch ex As Exception

            End Try

        End Sub
        Private _BID As Double
        Private _QTY As Double
        Private _Broker As String
        Private _Shares As String
        Private _MyQTY As String
        Private _Actions As String
        ''' <summary>
        ''' Overwritten on every Bid or QTY assignment, so a value a caller puts into calc lasts
        ''' only until the next change to either.
        ''' </summary>
        Private _Calc As Double
        Public Sub New()


        End Sub

        Public Property Bid As Double
            Get
                Return _BID
            End Get
            Set(ByVal value As Double)
                _BID = value
                ' The Bid notification goes out before calc is updated, so a handler reading calc
                ' during it sees the previous product.
                Me.onPropertyChanged(Me, "Bid")
                ' IsNothing on a Double is always False, so this test always passes and calc is
                ' recomputed on every assignment, including zero: Bid 2.5 with QTY 4 gives calc
                ' 10, and setting QTY to 0 then gives calc 0.
                If Not IsNothing(Me.QTY) Or Me.QTY <> 0 Then
                    Me.calc = Me.Bid * Me.QTY
                End If
            End Set
        End Property

        Public Property QTY As Double
            Get
                Return _QTY
            End Get
            Set(ByVal value As Double)
                _QTY = value
                onPropertyChanged(Me, "QTY")
                If Not IsNothing(Me.Bid) Or Me.Bid <> 0 Then
                    ' Reads both values back through the properties, so the product uses the QTY
                    ' just stored.
                    Me.calc = Me.Bid * Me.QTY
                End If

            End Set
        End Property

        Public Property Broker As String
            Get
                Return _Broker
            End Get
            Set(ByVal value As String)
                _Broker = value
                onPropertyChanged(Me, "Broker")
            End Set
        End Property

        Public Property Shares As String

            Set(ByVal value As String)
                _Shares = value
                onPropertyChanged(Me, "Shares")

            End Set
            Get
                Return _Shares
            End Get
        End Property
        Public Property MyQTY As String
            Get
                Return _MyQTY
            End Get
            Set(ByVal value As String)
                _MyQTY = value
                onPropertyChanged(Me, "MyQTY")
            End Set
        End Property
        Public Property Actions As String
            Get
                Return _Actions
            End Get
            Set(ByVal value As String)
                _Actions = value
                onPropertyChanged(Me, "Actions")
            End Set
        End Property
        ''' <summary>
        ''' The Bid and QTY setters write through this property rather than the field, so each
        ''' recomputation raises its own "calc" notification.
        ''' </summary>
        Public Property calc As Double
            Get
                Return _Calc
            End Get
            Set(ByVal value As Double)
                _Calc = value
                onPropertyChanged(Me, "calc")
            End Set
        End Property
    End Class

End Namespace
