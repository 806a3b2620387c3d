' Declares a WCF service contract in generated client style with two operations: GetData takes a
' symbol and a user ID and returns raw bytes, and OpenFullQ sends one string. Each operation
' appears twice, once blocking and once returning a Task, and both forms share one Action so they
' reach the same service operation.
Option Strict On
Option Explicit On

Imports System.CodeDom.Compiler
Imports System.ServiceModel

Namespace CYBENIX.FullQService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="FullQService.IOrdersService2")>  _
    Public Interface IOrdersService2
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IOrdersService2/GetData", ReplyAction:="http://tempuri.org/IOrdersService2/GetDataResponse")>  _
        Function GetData(ByVal Symbol As String, ByVal userid As String) As Byte()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IOrdersService2/GetData", ReplyAction:="http://tempuri.org/IOrdersService2/GetDataResponse")>  _
        Function GetDataAsync(ByVal Symbol As String, ByVal userid As String) As System.Threading.Tasks.Task(Of Byte())
        
        ''' <summary>
        ''' Although this is a Sub, it has a ReplyAction and is not marked one-way, so the caller
        ''' waits for the service's reply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IOrdersService2/OpenFullQ", ReplyAction:="http://tempuri.org/IOrdersService2/OpenFullQResponse")>  _
        Sub OpenFullQ(ByVal str As String)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IOrdersService2/OpenFullQ", ReplyAction:="http://tempuri.org/IOrdersService2/OpenFullQResponse")>  _
        Function OpenFullQAsync(ByVal str As String) As System.Threading.Tasks.Task
    End Interface
End Namespace
