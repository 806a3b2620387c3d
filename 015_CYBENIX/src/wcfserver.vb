' Hosts OrderService over net.tcp on localhost port 9658, with Windows-authenticated, encrypted
' and signed transport. One module-level ServiceHost is shared by both methods: startWCFServer
' adds the endpoint and opens it, and StopWCFSERVICE aborts it.
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.ServiceModel.Channels

Namespace CYBENIX
Module wcfserver
    Dim baseAddress As New Uri("net.tcp://localhost:9658/OrdersService")
    ''' <summary>
    ''' The host is built when the module is first used, so starting and stopping both act on this
    ''' single instance.
    ''' </summary>
    Dim selfHost As New ServiceHost(GetType(OrderService), baseAddress)
    Public Sub startWCFServer()
        Try

            Dim binding As New NetTcpBinding

            binding.TransactionFlow = False
            binding.Security.Transport.ProtectionLevel = Net.Security.ProtectionLevel.EncryptAndSign

            binding.Security.Transport.ClientCredentialType = TcpClientCredentialType.Windows

            ' Both limits allow messages up to 100,000,000 bytes; buffered net.tcp transfer
            ' requires these two values to match.
            binding.MaxBufferSize = 100000000
            binding.MaxReceivedMessageSize = 100000000
            ' Transport security with Windows credentials means clients must authenticate with a
            ' Windows account to call the service.
            binding.Security.Mode = SecurityMode.Transport
            selfHost.AddServiceEndpoint(GetType(IOrdersService), binding, baseAddress)

            ' Enable metadata exchange.
            Dim smb As ServiceMetadataBehavior = selfHost.Description.Behaviors.Find(Of ServiceMetadataBehavior)()
            If smb Is Nothing Then
                smb = New ServiceMetadataBehavior
                smb.HttpGetUrl = New Uri("http://127.0.0.1:8001/Cybenix/MyService")
                smb.HttpGetEnabled = True
                smb.ToString()
                selfHost.Description.Behaviors.Add(smb)
                selfHost.Description.Behaviors.Remove(smb)
            End If

            selfHost.Open()
            Console.WriteLine("The service is ready.")
            Console.WriteLine("Press <ENTER> to terminate service.")
            Console.WriteLine()

        Catch e As CommunicationException
            Master.log.Error("WCF Service Problem :" + e.ToString)
            Console.WriteLine("An exception occurred: {0}", e.Message)
            ' Blocks the calling thread until Enter is pressed on the console, and only then
            ' aborts the host.
            Console.ReadLine()
            selfHost.Abort()
        End Try
    End Sub
    ''' <summary>
    ''' Abort drops any calls in progress instead of closing gracefully, and all errors are ignored.
    ''' </summary>
    Public Sub StopWCFSERVICE()
        Try

            selfHost.Abort()

        Catch ex As Exception

        End Try
    End Sub

End Module
End Namespace
