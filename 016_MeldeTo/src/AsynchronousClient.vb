Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' Client of 015's depth-window server (SOLVOVIAServer, port 3333 on this machine). A pre-started
''' MeldeTo connects and waits; the server sends one command string, in the same "@" format as the
''' command line, or "Bye". Start blocks until that string has come (or the connection fails) and
''' raises DataRecived with it on the calling thread.
''' </summary>
Public Class AsynchronousClient
    Public Event DataRecived(ByVal data As String)

    Public Host As String = "127.0.0.1"
    Public Port As Integer = 3333

    Private client As Socket
    Private ReadOnly connectDone As New ManualResetEvent(False)
    Private ReadOnly receiveDone As New ManualResetEvent(False)
    Private ReadOnly buffer(1023) As Byte
    Private response As New StringBuilder
    Private failed As Boolean

    Public Sub Start()
        Try
            connectDone.Reset()
            receiveDone.Reset()
            response = New StringBuilder
            failed = False
            client = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            client.BeginConnect(New IPEndPoint(IPAddress.Parse(Host), Port), AddressOf ConnectCallback, client)
            connectDone.WaitOne()
            If failed Then Return
            client.BeginReceive(buffer, 0, buffer.Length, SocketFlags.None, AddressOf ReceiveCallback, client)
            receiveDone.WaitOne()
            If response.Length > 0 Then RaiseEvent DataRecived(response.ToString())
        Catch e As Exception
            Console.WriteLine(e.ToString())
        End Try
    End Sub

    Private Sub ConnectCallback(ByVal ar As IAsyncResult)
        Try
            client.EndConnect(ar)
        Catch e As Exception
            failed = True
            Console.WriteLine(e.ToString())
        End Try
        connectDone.Set()
    End Sub

    ' One Send of the server arrives as one command; the read ends with the first data that comes.
    Private Sub ReceiveCallback(ByVal ar As IAsyncResult)
        Try
            Dim n As Integer = client.EndReceive(ar)
            If n > 0 Then response.Append(Encoding.UTF8.GetString(buffer, 0, n))
        Catch e As Exception
            Console.WriteLine(e.ToString())
        End Try
        receiveDone.Set()
    End Sub

    Public Sub stopall()
        Try
            If client IsNot Nothing Then
                If client.Connected Then client.Shutdown(SocketShutdown.Both)
                client.Close()
            End If
        Catch e As Exception
            Console.WriteLine(e.ToString())
        End Try
        connectDone.Set()
        receiveDone.Set()
    End Sub
End Class
