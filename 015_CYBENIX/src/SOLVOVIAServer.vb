' Hosts a SuperSocket TCP server and records which client sessions have sent at least one request.
' SolvoviaServerMasterCOnnection configures and starts the server, handles its request and close
' events, and at shutdown sends "Bye" to each open session before stopping. Each received request
' adds its session to a shared hashtable. Closing a session removes it and, unless the application
' is closing, calls Master.start_MDP_Cached when that session never sent a request. Both handlers
' use the table only under one lock.
Imports SuperSocket.SocketBase
Imports SuperSocket.SocketBase.Protocol
Imports SuperSocket.SocketBase.Config
Imports System.Runtime.Remoting
Imports RemotingEvents
Imports RemotingInterface

Namespace CYBENIX
#Region "Session"
Public Class MDPSession
    Inherits AppSession(Of MDPSession)

    Protected Overrides Sub OnSessionStarted()
    End Sub
End Class
#End Region

#Region "Sever"
Public Class SOLVOVIAServer
    Inherits AppServer(Of MDPSession)

    Protected Overrides Sub OnStarted()
        MyBase.OnStarted()
    End Sub
End Class
#End Region

#Region "SOLVOVIAServer"

Public Class SolvoviaServerMasterCOnnection

    Public WithEvents Server As New SOLVOVIAServer()
    Dim SessionsHT As New Hashtable()
    Sub StartSolvoviaServer()

        Dim config As New ServerConfig()
        config.Port = 3333
        ' 2097152 is 2 × 1024 × 1024, so one request can be up to 2 MiB.
        config.MaxRequestLength = 2097152 'maybe big message will be large

        config.SendBufferSize = 1024
        config.ReceiveBufferSize = 1024
        config.LogCommand = True
        ' A failed setup returns before Start is reached, so the server is never started.
        If Server.Setup(config) = False Then
            Master.Logger("Client Session Server :", Now, "Server setup failed")
            Return
        End If
        If Server.Start = False Then
            Master.Logger("Client Session Server :", Now, "Server start failed")
        End If

    End Sub
    Sub StopServer()
        Try
            ' ToList takes a snapshot, so the loop walks a fixed list even if sessions close while
            ' "Bye" is being sent.
            Dim SessionsList As List(Of MDPSession) = Master.MasterServer.Server.GetAllSessions().ToList

            For Each session As MDPSession In SessionsList

                ' Each send has its own Try, so a failing session is logged and the remaining
                ' sessions still get "Bye".
                Try
                    session.Send("Bye")
                Catch sendEx As Exception
                    Master.Logger("Client Session Server :", Now, sendEx.Message)
                End Try


            Next

            Server.Stop()

        Catch ex As Exception

        End Try
    End Sub
    Private Sub Server_NewRequestReceived(session As MDPSession, requestInfo As StringRequestInfo) Handles Server.NewRequestReceived

        Master.Logger("Client Session Server :", Now, requestInfo.Body)
        SyncLock SessionsHT
            If Not SessionsHT.ContainsKey(session) Then
                SessionsHT.Add(session, 0)
            End If
            ' SessionClosed reads only whether the key is present, not the stored value.
            SessionsHT(session) = 1
        End SyncLock
    End Sub


    Private Sub Server_NewSessionConnected(session As MDPSession) Handles Server.NewSessionConnected
    End Sub
    Private Sub Server_SessionClosed(session As MDPSession, value As CloseReason) Handles Server.SessionClosed

        Dim hadRequest As Boolean
        SyncLock SessionsHT
            hadRequest = SessionsHT.ContainsKey(session)
            SessionsHT.Remove(session)
        End SyncLock

        If Master.appinclose = True Then
            Return
        End If

            ' A client that connects and disconnects without sending a line leaves no entry, so
            ' hadRequest is False and start_MDP_Cached runs.
            If hadRequest Then
                Return
                Else
                Master.start_MDP_Cached()
            End If

    End Sub
End Class
#End Region


End Namespace
