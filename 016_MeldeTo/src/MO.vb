' Holds one row of quote data (an ask price, a quantity and several text fields) and raises
' PropertyChanged each time any property is set, even to the same value. Setting Ask or QTY also
' recomputes calc from the two, so a listener first gets the changed field's notification and then
' a "calc" notification.
Imports System.ComponentModel
<Serializable()>
Public Class MO
    Implements INotifyPropertyChanged
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' Every setter passes Me and a literal name, which must match the property name exactly for
    ''' bound views to refresh.
    ''' </summary>
    Private Sub onPropertyChanged(ByVal sender As Object, ByVal propertyName As String)
        RaiseEvent PropertyChanged(sender, New PropertyChangedEventArgs(propertyName))
    End Sub

    Private _Ask As Double
    Public Property Ask As Double
        Get
            Return _Ask
        End Get
        Set(ByVal Value As Double)
            _Ask = Value
            onPropertyChanged(Me, "Ask")
            ' calc becomes Ask times QTY when Ask is above zero, otherwise 0; for example Ask 2.5
            ' with QTY 4 gives 10, and Ask -1 gives 0.
            If Not IsNothing(QTY) Or QTY <> 0 Then
                If Ask > 0 Then
                    calc = Ask * QTY
                Else
                    calc = 0
                End If
            End If
        End Set
    End Property
    Private _QTY As Double
    Public Property QTY As Double
        Get
            Return _QTY
        End Get
        Set(ByVal Value As Double)
            _QTY = Value
            onPropertyChanged(Me, "QTY")
            ' Same rule from the QTY side, so while Ask is still 0 any QTY leaves calc at 0.
            If Not IsNothing(Ask) Or Ask <> 0 Then
                If Ask > 0 Then
                    calc = Ask * QTY
                Else
                    calc = 0
                End If
            End If
        End Set
    End Property
    Private _Broker As String
    Public Property Broker As String
        Get
            Return _Broker
        End Get
        Set(ByVal Value As String)
            _Broker = Value
            onPropertyChanged(Me, "Broker")
        End Set
    End Property
    Private _Shares As String
    Public Property Shares As String
        Get
            Return _Shares
        End Get
        Set(ByVal Value As String)
            _Shares = Value
            onPropertyChanged(Me, "Shares")
        End Set
    End Property

    ''' <summary>
    ''' Text, separate from the numeric QTY and never used in calc.
    ''' </summary>
    Private _MyQTY As String
    Public Property MyQTY As String
        Get
            Return _MyQTY
        End Get
        Set(ByVal Value As String)
            _MyQTY = Value
            onPropertyChanged(Me, "MyQTY")
        End Set
    End Property
    Private _Actions As String
    Public Property Actions As String
        Get
            Return _Actions
        End Get
        Set(ByVal Value As String)
            _Actions = Value
            onPropertyChanged(Me, "Actions")
        End Set
    End Property
    Private _Calc As Double
    ''' <summary>
    ''' A value assigned directly here lasts only until Ask or QTY is next set.
    ''' </summary>
    Public Property calc As Double
        Get
            Return _Calc
        End Get
        Set(ByVal Value As Double)
            _Calc = Value
            onPropertyChanged(Me, "calc")
        End Set
    End Property

End Class
