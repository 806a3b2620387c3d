' Wraps a Tcp socket component with a saved connection session and client security settings, and
' runs a connect-then-read loop. The session is loaded from TcpSession.dat beside the executable
' at construction and written back at the start of each ConnectAndRead. Received data and any
' caught exception both leave through the component's Marshal method.
Imports System.Security.Cryptography.X509Certificates
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Runtime.Serialization.Formatters.Binary

Imports System.ComponentModel
Imports System.IO
Imports Dart.Sockets

<Serializable>
Public Class TcpModel
    Inherits ModelBase

    Sub New(ByVal tcp As Tcp)
        _Tcp = tcp
        _Session = New TcpSession()
        _security = New ClientSecurity()

        ' Runs after the defaults are set, so a missing or unreadable file leaves the fresh
        ' TcpSession in place.
        DeserializeSession()

        _useCrLf = True
        _localEcho = False
    End Sub
#Region "Private Members"


    ''' <summary>
    ''' Excluded from serialization; the live component is supplied through the constructor instead.
    ''' </summary>
    <NonSerialized>
    Public _Tcp As Tcp

    Private _Session As TcpSession

    Private _security As ClientSecurity

    Private _useCrLf As Boolean

    Private _localEcho As Boolean

#End Region

#Region "Private Methods"

    Private Overloads Sub DeserializeSession()
        Try
            ' TryCast yields Nothing when the file holds another type, and that replaces the
            ' session. I/O and format errors are swallowed and keep the previous value.
            _Session = TryCast(DeserializeSession(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TcpSession.dat")), TcpSession)
        Catch
        End Try
    End Sub

    Private Overloads Sub SerializeSession()
        SerializeSession(_Session, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TcpSession.dat"))
    End Sub

#End Region

#Region "Public Properties"

    Public ReadOnly Property Session() As TcpSession
        Get
            Return _Session
        End Get
    End Property

    Public ReadOnly Property Security() As ClientSecurity
        Get
            Return _security
        End Get
    End Property


    Public Property UseCrLf() As Boolean
        Get
            Return _useCrLf
        End Get
        Set(ByVal value As Boolean)
            _useCrLf = value
        End Set
    End Property

    Public Property LocalEcho() As Boolean
        Get
            Return _localEcho
        End Get
        Set(ByVal value As Boolean)
            _localEcho = value
        End Set
    End Property

#End Region

#Region "Public Methods"

    Public Sub ConnectAndRead(state As Object)

        Try
            SerializeSession()
            If IsNothing(_Tcp) Then Console.WriteLine("Control Is Nothing ")
            If IsNothing(_Session) Then Console.WriteLine("Session is nothing ")
            ' Connects only when State is 0, so a call on an already open connection goes straight
            ' to authentication and reading.
            If _Tcp.State = 0 Then
                _Tcp.Connect(_Session)
            End If


            ' TLS is negotiated only when some protocol is selected; SecurityProtocol.None keeps a
            ' plain connection.
            If _security.Protocols = SecurityProtocol.None Then
            Else
                _Tcp.AuthenticateAsClient(_security)
            End If

        Catch ex As Exception
            ' A failure while connecting or during the handshake closes the socket and is reported
            ' through Marshal instead of being thrown.
            _Tcp.Close()
            _Tcp.Marshal(ex)
            Return
        End Try

        ' New Byte(102300) holds 102301 bytes because VB bounds are inclusive. Each read gets a
        ' fresh array, so the previous one is never overwritten.
        Dim buffer As Byte() = New Byte(102300) {}
        Try


            Dim received As Data = _Tcp.Read(buffer)
            While Not (received Is Nothing)
                _Tcp.Marshal(received)

                buffer = New Byte(102300) {}
                received = _Tcp.Read(buffer)
            End While
        Catch ex As Exception
            _Tcp.Close()
            _Tcp.Marshal(ex)
        End Try

    End Sub

    Public Sub Close()
        _Tcp.Close()
    End Sub

    Public Sub Write(ByVal data As String)
        _Tcp.Write(data)
    End Sub

    Public ReadOnly Property State() As ConnectionState
        Get
            Return _Tcp.State
        End Get
    End Property

    Public ReadOnly Property RemoteEndPoint() As System.Net.IPEndPoint
        Get
            Return _Tcp.RemoteEndPoint
        End Get
    End Property

#End Region

End Class
