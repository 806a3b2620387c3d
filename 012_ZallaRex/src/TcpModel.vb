' Wraps a Dart.Sockets.Tcp connection together with its session and client security settings. The
' constructor restores the session from TcpSession.dat in the application folder, and each
' ConnectAndRead call saves it back there first. ConnectAndRead connects only when the socket is
' closed and negotiates security on that new connection. It then reads in a loop, handing each
' chunk, or any exception, to the Tcp object's Marshal. Write, Close, State and RemoteEndPoint
' pass straight through to the same Tcp.
Imports System.Net

<Serializable()>
Partial Public Class TcpModel
	Inherits ModelBase


    Public Sub New(tcp As Dart.Sockets.Tcp)
		_Tcp = tcp
		_Session = New Dart.Sockets.TcpSession()
		_security = New Dart.Sockets.ClientSecurity()
        ' This runs after the fresh TcpSession is created, so if loading throws, that default
        ' session is kept.
        DeserializeSession()
        _useCrLf = True
        _localEcho = False
    End Sub

	Private Overloads Sub DeserializeSession()
        Try
            _Session = TryCast(DeserializeSession(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TcpSession.dat")), Dart.Sockets.TcpSession)
        Catch
        End Try

    End Sub

    Private Overloads Sub SerializeSession()
        SerializeSession(_Session, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TcpSession.dat"))
    End Sub

    ''' <summary>
    ''' Keeps the live socket out of serialization of the model.
    ''' </summary>
    <NonSerialized>
	Public _Tcp As Dart.Sockets.Tcp
    Private _Session As Dart.Sockets.TcpSession
    Public ReadOnly Property Session As Dart.Sockets.TcpSession
        Get
            Return _Session
        End Get
    End Property
    Private _security As Dart.Sockets.ClientSecurity

    Public ReadOnly Property Security As Dart.Sockets.ClientSecurity
        Get
            Return _security
        End Get
    End Property


    Private _useCrLf As Boolean
    Public Property UseCrLf As Boolean
        Get
            Return _useCrLf
        End Get
        Set(value As Boolean)
            _useCrLf = value
        End Set
    End Property

    Private _localEcho As Boolean
    Public Property LocalEcho As Boolean
        Get
            Return _localEcho
        End Get
        Set(value As Boolean)
            _localEcho = value
        End Set
    End Property

    ''' <summary>
    ''' Runs until Read returns Nothing; any exception closes the socket, is marshalled and ends the
    ''' method.
    ''' </summary>
    Public Sub ConnectAndRead(state As Object)
		Try
            SerializeSession()
            If IsNothing(_Tcp) Then
      
			End If
			If IsNothing(_Session) Then
     
			End If

			Dim connectedNow As Boolean = False
			If _Tcp.State = Dart.Sockets.ConnectionState.Closed Then

				_Tcp.Connect(_Session)
				connectedNow = True

			End If

			' Secure negotiation runs only on a new connection and when at least one protocol is set.
			If connectedNow AndAlso _security.Protocols <> System.Security.Authentication.SslProtocols.None Then
				_Tcp.AuthenticateAsClient(_security)
			End If
		Catch ex As Exception
			_Tcp.Close()
			_Tcp.Marshal(ex)
			Return
		End Try

		' An upper bound of 102300 gives a buffer of 102301 bytes.
		Dim data(102300) As Byte
		Try
			Dim result As Dart.Sockets.Data = _Tcp.Read(data)

			Do Until result Is Nothing
                _Tcp.Marshal(result, CStr(Nothing), CObj(Nothing))

                ' A new buffer is allocated for each further Read instead of reusing the one just
                ' passed to Marshal.
                data = New Byte(102300) {}
                result = _Tcp.Read(data)
            Loop
		Catch ex As Exception
			_Tcp.Close()
			_Tcp.Marshal(ex)
		End Try


	End Sub

    Public Sub Close()
        _Tcp.Close()
    End Sub

	Public Sub Write(data As String)
		_Tcp.Write(data)
	End Sub

	Public ReadOnly Property State As Dart.Sockets.ConnectionState
		Get
			Return _Tcp.State
		End Get
	End Property

	Public ReadOnly Property RemoteEndPoint As IPEndPoint
		Get
			Return _Tcp.RemoteEndPoint
		End Get
	End Property
End Class
