' Declares the client-side WCF contract for the remote orders service, so a proxy can call it by
' SOAP action. Most read operations return raw byte arrays, and the caller has to decode them. Add
' sends a ZalriVio.Orders object and returns an untyped Object. Trade and TradeExt submit buy or
' sell requests. IIsDataUpdated and IGetLastTimeUpdated let a client check for fresh data before
' fetching it again.
Namespace CybenixService
    
    ''' <summary>
    ''' ConfigurationName is the key that client endpoint configuration uses to find this contract.
    ''' Renaming it without changing the config breaks proxy creation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="MeldeTo.CybenixService.IOrdersService, MeldeTo")>  _
    Public Interface IOrdersService
        
        ''' <summary>
        ''' Each Action and ReplyAction string must match the server's contract exactly, or the
        ''' service rejects the message.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IOrdersService/GetData", ReplyAction:="http://tempuri.org/IOrdersService/GetDataResponse")>  _
        Function GetData(ByVal Symbol As String, ByVal userid As String) As Byte()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IOrdersService/GetSymbols", ReplyAction:="http://tempuri.org/IOrdersService/GetSymbolsResponse")>  _
        Function GetSymbols() As Byte()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IOrdersService/GetMarkets", ReplyAction:="http://tempuri.org/IOrdersService/GetMarketsResponse")>  _
        Function GetMarkets() As Byte()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IOrdersService/GetTickers", ReplyAction:="http://tempuri.org/IOrdersService/GetTickersResponse")>  _
        Function GetTickers() As Byte()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IOrdersService/GetCurrencies", ReplyAction:="http://tempuri.org/IOrdersService/GetCurrenciesResponse")>  _
        Function GetCurrencies() As Byte()
        
        ''' <summary>
        ''' The known-type list lets the serializer accept these types when they appear inside the
        ''' Orders graph, including its property-changed handler and delegate base types.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IOrdersService/Add", ReplyAction:="http://tempuri.org/IOrdersService/AddResponse"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ZalriVio.Orders)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.ComponentModel.PropertyChangedEventHandler)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.MulticastDelegate)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Delegate))>  _
        Function Add(ByVal value As ZalriVio.Orders) As Object
        
        ''' <summary>
        ''' Trade and TradeExt are request-reply operations, not one-way, so the caller blocks until
        ''' the service replies. TradeExt also carries price and volume.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IOrdersService/Trade", ReplyAction:="http://tempuri.org/IOrdersService/TradeResponse")>  _
        Sub Trade(ByVal Symbol As String, ByVal TickerID As String, ByVal UserID As String, ByVal BuySell As String)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IOrdersService/TradeExt", ReplyAction:="http://tempuri.org/IOrdersService/TradeExtResponse")>  _
        Sub TradeExt(ByVal Symbol As String, ByVal TickerID As String, ByVal UserID As String, ByVal BuySell As String, ByVal Price As Double, ByVal Volume As Double)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IOrdersService/IIsDataUpdated", ReplyAction:="http://tempuri.org/IOrdersService/IIsDataUpdatedResponse")>  _
        Function IIsDataUpdated() As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IOrdersService/IGetLastTimeUpdated", ReplyAction:="http://tempuri.org/IOrdersService/IGetLastTimeUpdatedResponse")>  _
        Function IGetLastTimeUpdated() As Date
        
        ''' <summary>
        ''' The counts come back as bytes, like the other dictionary readers.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IOrdersService/GetLastDictionariesCounts", ReplyAction:="http://tempuri.org/IOrdersService/GetLastDictionariesCountsResponse")>  _
        Function GetLastDictionariesCounts() As Byte()
    End Interface
    
End Namespace
