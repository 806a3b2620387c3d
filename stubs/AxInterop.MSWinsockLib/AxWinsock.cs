// Stand-in for the ActiveX Winsock control's .NET wrapper (assembly AxInterop.MSWinsockLib, namespace
// AxMSWinsockLib), which needs COM and is not to be had. 015's FrmNewsLive and frmWebConsol connect it
// to the price stream, send command lines with SendData, take what arrives with GetData (a byte array)
// in DataArrival, and reconnect on CloseEvent and Error. This one is a TcpClient: it connects, sends,
// and raises ConnectEvent, DataArrival, CloseEvent and Error on the thread that called Connect (the
// form's), from what really happens on the socket. Like the control, it is invisible at run time.
using System;
using System.ComponentModel;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Windows.Forms;

namespace AxMSWinsockLib
{
    /// <summary>The arguments of DataArrival and Error: their handlers read none of the control's fields.</summary>
    public class DMSWinsockControlEvents_DataArrivalEvent
    {
    }

    public class DMSWinsockControlEvents_ErrorEvent
    {
    }

    public delegate void DMSWinsockControlEvents_DataArrivalEventHandler(object sender, DMSWinsockControlEvents_DataArrivalEvent e);
    public delegate void DMSWinsockControlEvents_ErrorEventHandler(object sender, DMSWinsockControlEvents_ErrorEvent e);

    public class AxWinsock : Control, ISupportInitialize
    {
        // The control's StateConstants: sckClosed 0, sckConnecting 6, sckConnected 7, sckClosing 8, sckError 9.
        private const short sckClosed = 0, sckConnecting = 6, sckConnected = 7, sckClosing = 8, sckError = 9;

        private readonly object _lock = new object();
        private TcpClient _client;
        private NetworkStream _stream;
        private readonly System.IO.MemoryStream _received = new System.IO.MemoryStream();
        private SynchronizationContext _context;
        private short _state = sckClosed;

        public event EventHandler ConnectEvent;
        public event EventHandler CloseEvent;
        public event DMSWinsockControlEvents_DataArrivalEventHandler DataArrival;
        public event DMSWinsockControlEvents_ErrorEventHandler Error;

        public AxWinsock()
        {
            Visible = false;
        }

        // The designer brackets the control's set-up with these, as for any ActiveX wrapper; nothing to defer.
        public void BeginInit() { }
        public void EndInit() { }

        /// <summary>The ActiveX control's saved state; there is none to apply here.</summary>
        [Browsable(false)]
        public AxHost.State OcxState { get; set; }

        public string RemoteHost { get; set; } = "";
        public int RemotePort { get; set; }
        public short CtlState => _state;

        /// <summary>Opens a connection to host:port (or RemoteHost:RemotePort), dropping any earlier one.</summary>
        public void Connect(object remoteHost = null, object remotePort = null)
        {
            if (remoteHost != null) RemoteHost = Convert.ToString(remoteHost);
            if (remotePort != null) RemotePort = Convert.ToInt32(remotePort);
            _context = SynchronizationContext.Current;
            Drop();
            var client = new TcpClient();
            lock (_lock)
            {
                _client = client;
                _state = sckConnecting;
            }
            try
            {
                client.BeginConnect(RemoteHost, RemotePort, Connected, client);
            }
            catch (Exception ex)
            {
                Fail(client, ex);
            }
        }

        private void Connected(IAsyncResult ar)
        {
            var client = (TcpClient)ar.AsyncState;
            try
            {
                client.EndConnect(ar);
                lock (_lock)
                {
                    if (client != _client) { client.Close(); return; }
                    _stream = client.GetStream();
                    _state = sckConnected;
                }
                Raise(() => ConnectEvent?.Invoke(this, EventArgs.Empty));
                Read(client, new byte[8192]);
            }
            catch (Exception ex)
            {
                Fail(client, ex);
            }
        }

        private void Read(TcpClient client, byte[] buffer)
        {
            NetworkStream stream = client.GetStream();
            stream.BeginRead(buffer, 0, buffer.Length, ar =>
            {
                int n;
                try { n = stream.EndRead(ar); }
                catch (Exception ex) { Fail(client, ex); return; }
                lock (_lock)
                {
                    if (client != _client) return;
                    if (n == 0) _state = sckClosing;
                    else _received.Write(buffer, 0, n);
                }
                if (n == 0)
                {
                    Raise(() => CloseEvent?.Invoke(this, EventArgs.Empty));
                    return;
                }
                Raise(() =>
                {
                    int total;
                    lock (_lock) total = (int)_received.Length;
                    if (total > 0) DataArrival?.Invoke(this, new DMSWinsockControlEvents_DataArrivalEvent());
                });
                Read(client, buffer);
            }, null);
        }

        private void Fail(TcpClient client, Exception ex)
        {
            lock (_lock)
            {
                if (client != _client) return;
                _state = sckError;
            }
            Raise(() => Error?.Invoke(this, new DMSWinsockControlEvents_ErrorEvent()));
        }

        /// <summary>Hands over all that has arrived so far, as a byte array, and empties the buffer.</summary>
        public void GetData(ref object data, object type = null, object maxLen = null)
        {
            lock (_lock)
            {
                data = _received.ToArray();
                _received.SetLength(0);
            }
        }

        /// <summary>Sends a string (in the system's ANSI encoding, as the control does) or a byte array.</summary>
        public void SendData(object data)
        {
            byte[] bytes = data as byte[] ?? Encoding.Default.GetBytes(Convert.ToString(data));
            NetworkStream stream;
            lock (_lock) stream = _stream;
            if (stream == null || _state != sckConnected)
                throw new InvalidOperationException("Wrong protocol or connection state for the requested transaction or request");
            stream.Write(bytes, 0, bytes.Length);
        }

        public void Close()
        {
            Drop();
        }

        private void Drop()
        {
            lock (_lock)
            {
                _client?.Close();
                _client = null;
                _stream = null;
                _received.SetLength(0);
                _state = sckClosed;
            }
        }

        private void Raise(Action a)
        {
            if (_context != null) _context.Post(_ => a(), null);
            else a();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) Drop();
            base.Dispose(disposing);
        }
    }
}
