' Provides a WCF client proxy for the orders service contract, generated by the ServiceModel
' tooling. Each constructor passes its arguments straight to ClientBase, which builds the channel
' from a named endpoint in configuration or from an explicit binding and address. Every operation,
' synchronous or task-based, only forwards its arguments to the same call on the channel and
' returns its result, so errors and timeouts come from WCF itself.
Option Strict On
Option Explicit On


Namespace CYBENIX.FullQService
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class OrdersService2Client
        Inherits System.ServiceModel.ClientBase(Of CYBENIX.FullQService.IOrdersService2)
        Implements CYBENIX.FullQService.IOrdersService2
        
        ''' <summary>
        ''' With no name, ClientBase needs exactly one endpoint for this contract in configuration.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The given address replaces the address stored in the named configuration endpoint.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the channel from code alone, with no configuration file lookup.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        Public Function GetData(ByVal Symbol As String, ByVal userid As String) As Byte() Implements CYBENIX.FullQService.IOrdersService2.GetData
            Return MyBase.Channel.GetData(Symbol, userid)
        End Function
        
        Public Function GetDataAsync(ByVal Symbol As String, ByVal userid As String) As System.Threading.Tasks.Task(Of Byte()) Implements CYBENIX.FullQService.IOrdersService2.GetDataAsync
            Return MyBase.Channel.GetDataAsync(Symbol, userid)
        End Function
        
        Public Sub OpenFullQ(ByVal str As String) Implements CYBENIX.FullQService.IOrdersService2.OpenFullQ
            MyBase.Channel.OpenFullQ(str)
        End Sub
        
        Public Function OpenFullQAsync(ByVal str As String) As System.Threading.Tasks.Task Implements CYBENIX.FullQService.IOrdersService2.OpenFullQAsync
            Return MyBase.Channel.OpenFullQAsync(str)
        End Function
    End Class
End Namespace
