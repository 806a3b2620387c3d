' Each method hands its arguments unchanged to the typed channel that ClientBase opens, and
' returns the service's reply as it comes. This class keeps no state of its own beyond what
' ClientBase holds. The data calls return raw byte arrays for callers to decode, while Trade and
' TradeExt return nothing. A constructor picks how the endpoint is found, and that choice applies
' to every later call.
Namespace CybenixService

    ''' <summary>
    ''' WCF client of 015's data service (wcfserver.vb, net.tcp://localhost:9658/OrdersService); the endpoint
    ''' "CybenixService.IOrdersService" is in App.config.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>
    Partial Public Class OrdersServiceClient
        Inherits System.ServiceModel.ClientBase(Of IOrdersService)
        Implements IOrdersService

        ''' <summary>
        ''' With no arguments, ClientBase takes the single endpoint for this contract from
        ''' configuration and fails if none or several match.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' The endpoint is looked up by its configuration name, such as
        ''' "CybenixService.IOrdersService".
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub

        ''' <summary>
        ''' Configuration is bypassed: binding and address come from the caller.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' Nothing is caught here, so faults and communication errors reach the caller as
        ''' exceptions.
        ''' </summary>
        Public Function GetData(ByVal Symbol As String, ByVal userid As String) As Byte() Implements IOrdersService.GetData
            Return MyBase.Channel.GetData(Symbol, userid)
        End Function

        Public Function GetSymbols() As Byte() Implements IOrdersService.GetSymbols
            Return MyBase.Channel.GetSymbols()
        End Function

        Public Function GetMarkets() As Byte() Implements IOrdersService.GetMarkets
            Return MyBase.Channel.GetMarkets()
        End Function

        Public Function GetTickers() As Byte() Implements IOrdersService.GetTickers
            Return MyBase.Channel.GetTickers()
        End Function

        Public Function GetCurrencies() As Byte() Implements IOrdersService.GetCurrencies
            Return MyBase.Channel.GetCurrencies()
        End Function

        Public Function Add(ByVal value As ZalriVio.Orders) As Object Implements IOrdersService.Add
            Return MyBase.Channel.Add(value)
        End Function

        Public Sub Trade(ByVal Symbol As String, ByVal TickerID As String, ByVal UserID As String, ByVal BuySell As String) Implements IOrdersService.Trade
            MyBase.Channel.Trade(Symbol, TickerID, UserID, BuySell)
        End Sub

        ''' <summary>
        ''' Like Trade, but also passes an explicit price and volume through to the service.
        ''' </summary>
        Public Sub TradeExt(ByVal Symbol As String, ByVal TickerID As String, ByVal UserID As String, ByVal BuySell As String, ByVal Price As Double, ByVal Volume As Double) Implements IOrdersService.TradeExt
            MyBase.Channel.TradeExt(Symbol, TickerID, UserID, BuySell, Price, Volume)
        End Sub

        Public Function IIsDataUpdated() As Boolean Implements IOrdersService.IIsDataUpdated
            Return MyBase.Channel.IIsDataUpdated()
        End Function

        Public Function IGetLastTimeUpdated() As Date Implements IOrdersService.IGetLastTimeUpdated
            Return MyBase.Channel.IGetLastTimeUpdated()
        End Function

        Public Function GetLastDictionariesCounts() As Byte() Implements IOrdersService.GetLastDictionariesCounts
            Return MyBase.Channel.GetLastDictionariesCounts()
        End Function
    End Class
End Namespace
