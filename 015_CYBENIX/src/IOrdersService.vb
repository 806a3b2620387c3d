' Defines the orders WCF service contract. Read calls return serialized byte arrays, Trade and
' TradeExt submit orders, and two calls report whether and when data last changed. ZalriVio is
' imported for the Orders type that Add takes.
Imports System.ServiceModel
Imports ZalriVio

Namespace CYBENIX

    <ServiceContract()>
    Public Interface IOrdersService

        <OperationContract()>
        Function GetData(ByVal Symbol As String, ByVal userid As String) As Byte()

        <OperationContract()>
        Function GetSymbols() As Byte()
        <OperationContract()>
        Function GetMarkets() As Byte()
        <OperationContract()>
        Function GetTickers() As Byte()
        <OperationContract()>
        Function GetCurrencies() As Byte()
        <OperationContract()>
        Function Add(ByVal value As Orders) As Object

        <OperationContract()>
        Sub Trade(ByVal Symbol As String, ByVal TickerID As String, ByVal UserID As String, ByVal BuySell As String)

        ''' <summary>
        ''' Takes the same arguments as Trade, plus an explicit price and volume.
        ''' </summary>
        <OperationContract()>
        Sub TradeExt(ByVal Symbol As String, ByVal TickerID As String, ByVal UserID As String, ByVal BuySell As String, ByVal Price As Double, ByVal Volume As Double)

        <OperationContract()>
        Function IIsDataUpdated() As Boolean

        <OperationContract()>
        Function IGetLastTimeUpdated() As DateTime

        <OperationContract()>
        Function GetLastDictionariesCounts() As Byte()

    End Interface

End Namespace
