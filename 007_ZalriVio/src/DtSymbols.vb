' Holds one symbol row as a bindable, serializable record. Each setter writes its private field,
' which is what serialization stores, and then raises PropertyChanged with the property's name so
' bound views update.
Imports System.ComponentModel

''' <summary>
''' A symbol row (ticker id, symbol alias, market) as kept in the symbols files.
''' </summary>
<Serializable>
Public Class DtSymbols
    Implements INotifyPropertyChanged

    <NonSerialized>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Private Sub onPropertyChanged(sender As Object, propertyName As String)
        RaiseEvent PropertyChanged(sender, New PropertyChangedEventArgs(propertyName))
    End Sub
    ''' <summary>
    ''' Integer fields start at 0 and String fields at Nothing, so a row whose TickerID or MarketID
    ''' was never set reads as 0 rather than failing.
    ''' </summary>
    Private _TickerID As Integer
    Public Property TickerID As Integer
        Get
            Return _TickerID
        End Get
        Set(value As Integer)
            _TickerID = value
            onPropertyChanged(Me, "TickerID")
        End Set
    End Property
    Private _SymbolAlias As String
    Public Property SymbolAlias As String
        Get
            Return _SymbolAlias
        End Get
        Set(value As String)
            _SymbolAlias = value
            onPropertyChanged(Me, "SymbolAlias")
        End Set
    End Property
    ''' <summary>
    ''' MarketID and MarketSymbol have the same names and types as the Markets properties, so a row
    ''' can be joined to its market on MarketID.
    ''' </summary>
    Private _MarketID As Integer
    Public Property MarketID As Integer
        Get
            Return _MarketID
        End Get
        Set(value As Integer)
            _MarketID = value
            onPropertyChanged(Me, "MarketID")
        End Set
    End Property
    Private _MarketSymbol As String
    Public Property MarketSymbol As String
        Get
            Return _MarketSymbol
        End Get
        Set(value As String)
            _MarketSymbol = value
            onPropertyChanged(Me, "MarketSymbol")
        End Set
    End Property
End Class
