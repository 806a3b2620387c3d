// Stand-in for Dart PowerTCP Sockets (namespace Dart.Sockets): session, end point, security
// settings, received data and the event arguments of Tcp.
using System;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Security.Authentication;
using System.Text;

namespace Dart.Sockets
{
    /// <summary>An end point given by host name or address text and port.</summary>
    public class IPEndPoint : System.Net.IPEndPoint
    {
        public IPEndPoint(string host, int port) : base(Resolve(host), port) { }

        private static IPAddress Resolve(string host)
        {
            IPAddress address;
            if (IPAddress.TryParse(host, out address)) return address;
            IPAddress[] all = Dns.GetHostAddresses(host);
            return all.FirstOrDefault(a => a.AddressFamily == AddressFamily.InterNetwork) ?? all[0];
        }
    }

    /// <summary>Where Tcp connects to; serializable so a model can keep it in a file.</summary>
    [Serializable]
    public class TcpSession
    {
        private string host;
        private int port;

        public TcpSession() { }

        public TcpSession(IPEndPoint remoteEndPoint)
        {
            RemoteEndPoint = remoteEndPoint;
        }

        public IPEndPoint RemoteEndPoint
        {
            get { return host == null ? null : new IPEndPoint(host, port); }
            set
            {
                host = value == null ? null : value.Address.ToString();
                port = value == null ? 0 : value.Port;
            }
        }
    }

    [Serializable]
    public class ClientSecurity
    {
        public SslProtocols Protocols { get; set; }
    }

    /// <summary>The "no secure protocol" value that MeldeTo's models compare Protocols with.</summary>
    public enum SecurityProtocol
    {
        None = 0
    }

    public enum DataDirection
    {
        Receive = 0,
        Read = 0,
        Inbound = 0,
        Incoming = 0
    }

    /// <summary>One block of bytes read from the connection.</summary>
    public class Data
    {
        internal Data(byte[] buffer, DataDirection direction)
        {
            Buffer = buffer;
            Direction = direction;
        }

        public byte[] Buffer { get; private set; }

        public DataDirection Direction { get; private set; }

        public override string ToString()
        {
            return Encoding.UTF8.GetString(Buffer);
        }
    }

    public class DataEventArgs : EventArgs
    {
        public DataEventArgs(Data data) { Data = data; }
        public Data Data { get; private set; }
    }

    /// <summary>The arguments of Error; no handler reads the exception, so they carry none.</summary>
    public class ErrorEventArgs : EventArgs
    {
    }

    public class UserStateEventArgs : EventArgs
    {
        public UserStateEventArgs(object userState) { UserState = userState; }
        public object UserState { get; private set; }
    }
}
