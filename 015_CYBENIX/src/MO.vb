' Holds an Ask price and QTY plus four string fields, keeping calc as Ask times QTY and raising
' PropertyChanged on every assignment. Setting Ask or QTY stores the value, notifies for it, then
' recomputes calc with no condition, which notifies again. The string fields only store and
' notify.
Imports System.ComponentModel
Namespace CYBENIX


    <Serializable()> Public Class MO
        Implements INotifyPropertyChanged
        Public Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Private Sub onPropertyChanged(ByVal sender As Object, ByVal propertyName As String)
            ' Unlike MD, there is no exception handling, so a handler that throws propagates out
            ' of whichever setter called this.
            RaiseEvent PropertyChanged(sender, New PropertyChangedEventArgs(propertyName))
        End Sub
        Private _Ask As Double
        Private _QTY As Double
        Private _Broker As String
        Private _Shares As String
        Private _MyQTY As String
        Private _Actions As String
        Private _Calc As Double
        Public Sub New()


        End Sub

        Public Property Ask As Double
            Get
                Return _Ask
            End Get
            Set(ByVal value As Double)
                _Ask = value
                onPropertyChanged(Me, "Ask")
                ' Recomputed with no zero check: Ask 3 with QTY 5 gives calc 15, while QTY still
                ' at its default 0 gives calc 0. If a handler threw during the Ask notification
                ' above, this line never runs and calc keeps the old product.
                Me.calc = Me.Ask * QTY
            End Set
        End Property

        Public Property QTY As Double
            Get
                Return _QTY
            End Get
            Set(ByVal value As Double)
                _QTY = value
                onPropertyChanged(Me, "QTY")
                ' Runs after the QTY notification, so handlers told of the QTY change still see
                ' the old calc until the following "calc" event.
                Me.calc = Me.Ask * QTY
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
            Get
                Return _Shares
            End Get
            Set(ByVal value As String)
                _Shares = value
                onPropertyChanged(Me, "Shares")
            End Set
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
        ''' Writable from outside, but any later Ask or QTY assignment replaces whatever was set
        ''' here.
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
