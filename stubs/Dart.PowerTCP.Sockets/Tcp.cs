// Stand-in for Dart PowerTCP Sockets (namespace Dart.Sockets): a TCP client component over
// System.Net.Sockets. It connects, reads, writes, and raises Data, Error, StateChanged and
// UserState, on the SynchronizingObject's thread when one is set and has a handle.
using System;
using System.ComponentModel;
using System.IO;
using System.Net.Security;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace Dart.Sockets
{
    public enum ConnectionState
    {
        Closed = 0,
        Disconnected = 0,
        Connecting = 1,
        Connected = 2,
        Streaming = 2
    }

    public class Tcp : Component
    {
        private TcpClient client;
        private Stream stream;
        private volatile ConnectionState state = ConnectionState.Closed;
        private readonly SocketOptions socketOption = new SocketOptions();

        public Tcp() { }

        public Tcp(IContainer container)
        {
            container.Add(this);
        }

        public event EventHandler<DataEventArgs> Data;
        public event EventHandler<ErrorEventArgs> Error;
        public event EventHandler StateChanged;
        public event EventHandler<UserStateEventArgs> UserState;

        public ISynchronizeInvoke SynchronizingObject { get; set; }

        public ConnectionState State { get { return state; } }

        public SocketOptions SocketOption { get { return socketOption; } }

        public System.Net.IPEndPoint RemoteEndPoint
        {
            get
            {
                TcpClient c = client;
                return c == null || c.Client == null ? null : (System.Net.IPEndPoint)c.Client.RemoteEndPoint;
            }
        }

        /// <summary>Connects to the session's remote end point; throws when that fails.</summary>
        public void Connect(TcpSession session)
        {
            SetState(ConnectionState.Connecting);
            try
            {
                TcpClient c = new TcpClient(session.RemoteEndPoint.AddressFamily);
                if (socketOption.ReceiveBufferSize > 0) c.ReceiveBufferSize = socketOption.ReceiveBufferSize;
                c.Connect(session.RemoteEndPoint);
                client = c;
                stream = c.GetStream();
            }
            catch
            {
                SetState(ConnectionState.Closed);
                throw;
            }
            SetState(ConnectionState.Connected);
        }

        /// <summary>Wraps the connection in TLS with the protocols of the given security settings.</summary>
        public void AuthenticateAsClient(ClientSecurity security)
        {
            SslStream ssl = new SslStream(stream, false);
            ssl.AuthenticateAsClient(RemoteEndPoint.Address.ToString(), null, security.Protocols, false);
            stream = ssl;
        }

        /// <summary>Blocks until data arrives; returns Nothing once the connection has ended.</summary>
        public Data Read(byte[] buffer)
        {
            Stream s = stream;
            if (s == null) return null;
            int count;
            try
            {
                count = s.Read(buffer, 0, buffer.Length);
            }
            catch (Exception)
            {
                count = 0;
            }
            if (count <= 0)
            {
                if (state != ConnectionState.Closed) Close();
                return null;
            }
            byte[] received = new byte[count];
            Buffer.BlockCopy(buffer, 0, received, 0, count);
            return new Data(received, DataDirection.Receive);
        }

        public void Write(string text)
        {
            Stream s = stream;
            if (s == null || state != ConnectionState.Connected) throw new InvalidOperationException("The connection is not open.");
            byte[] bytes = Encoding.UTF8.GetBytes(text);
            s.Write(bytes, 0, bytes.Length);
            s.Flush();
        }

        public void Close()
        {
            TcpClient c = client;
            client = null;
            stream = null;
            if (c != null) c.Close();
            if (state != ConnectionState.Closed) SetState(ConnectionState.Closed);
        }

        /// <summary>Runs work on a worker thread, as the reading loops expect.</summary>
        public void Start(WaitCallback worker, object state)
        {
            Thread t = new Thread(() => worker(state));
            t.IsBackground = true;
            t.Start();
        }

        /// <summary>Raises Data for a block read on a worker thread.</summary>
        public void Marshal(Data data)
        {
            Raise(() => { EventHandler<DataEventArgs> h = Data; if (h != null) h(this, new DataEventArgs(data)); });
        }

        /// <summary>Raises Data for the block, then UserState when a user state is given.</summary>
        public void Marshal(Data data, string message, object userState)
        {
            Marshal(data);
            if (userState != null)
                Raise(() => { EventHandler<UserStateEventArgs> h = UserState; if (h != null) h(this, new UserStateEventArgs(userState)); });
        }

        /// <summary>Raises Error for an exception caught on a worker thread.</summary>
        public void Marshal(Exception ex)
        {
            Raise(() => { EventHandler<ErrorEventArgs> h = Error; if (h != null) h(this, new ErrorEventArgs()); });
        }

        private void SetState(ConnectionState value)
        {
            state = value;
            Raise(() => { EventHandler h = StateChanged; if (h != null) h(this, EventArgs.Empty); });
        }

        private void Raise(Action raise)
        {
            ISynchronizeInvoke sync = SynchronizingObject;
            if (sync != null && sync.InvokeRequired)
                sync.BeginInvoke(raise, null);
            else
                raise();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) Close();
            base.Dispose(disposing);
        }
    }

    public class SocketOptions
    {
        public int ReceiveBufferSize { get; set; }
    }
}
