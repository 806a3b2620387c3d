// Stand-in for the SuperSocket 1.x server library (assembly SuperSocket.SocketBase), which no registry
// serves. 015's SOLVOVIAServer derives its server and session classes from AppServer and AppSession,
// sets the port and buffer sizes through ServerConfig, handles NewRequestReceived, NewSessionConnected
// and SessionClosed, and pushes text to every session from GetAllSessions. This one listens with a
// TcpListener, reads each client's lines (CR LF or LF ended) as StringRequestInfo (key, then body after
// the first space) and sends text back as lines.
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using SuperSocket.SocketBase.Config;
using SuperSocket.SocketBase.Protocol;

namespace SuperSocket.SocketBase.Config
{
    public class ServerConfig
    {
        public int Port { get; set; }
        public int MaxRequestLength { get; set; } = 1024;
        public int SendBufferSize { get; set; } = 2048;
        public int ReceiveBufferSize { get; set; } = 4096;
        /// <summary>
        /// LogCommand is stored here but never read, while SuperSocket writes each received command
        /// to its log when it is set.
        /// </summary>
        public bool LogCommand { get; set; }
    }
}

namespace SuperSocket.SocketBase.Protocol
{
    public interface IRequestInfo
    {
        string Key { get; }
    }

    /// <summary>One received line: the first word is the key, the rest the body.</summary>
    public class StringRequestInfo : IRequestInfo
    {
        public StringRequestInfo(string key, string body)
        {
            Key = key;
            Body = body;
        }
        public string Key { get; }
        public string Body { get; }

        internal static StringRequestInfo Parse(string line)
        {
            int space = line.IndexOf(' ');
            string key = space < 0 ? line : line.Substring(0, space);
            string body = space < 0 ? "" : line.Substring(space + 1);
            return new StringRequestInfo(key, body);
        }
    }
}

namespace SuperSocket.SocketBase
{
    public enum CloseReason
    {
        ServerShutdown = 1,
        ClientClosing = 2,
        SocketError = 5,
        ProtocolError = 7
    }

    public delegate void SessionHandler<TAppSession>(TAppSession session);
    public delegate void SessionHandler<TAppSession, TParam>(TAppSession session, TParam value);
    public delegate void RequestHandler<TAppSession, TRequestInfo>(TAppSession session, TRequestInfo requestInfo);

    public abstract class AppSession<TAppSession, TRequestInfo>
        where TAppSession : AppSession<TAppSession, TRequestInfo>, new()
        where TRequestInfo : IRequestInfo
    {
        private TcpClient _client;
        private Stream _stream;
        private readonly object _sendLock = new object();
        private int _closed;

        public string SessionID { get; private set; }

        internal void Initialize(TcpClient client)
        {
            _client = client;
            _stream = client.GetStream();
            SessionID = Guid.NewGuid().ToString();
        }

        internal Stream Stream => _stream;

        protected virtual void OnSessionStarted() { }

        internal void Started() => OnSessionStarted();

        /// <summary>Sends the text to the client as one line.</summary>
        public virtual void Send(string message)
        {
            // This stub appends CR LF to the text before sending it. SuperSocket's Send(string)
            // sends only the encoded text and adds no line end.
            byte[] data = Encoding.UTF8.GetBytes(message + "\r\n");
            lock (_sendLock)
                _stream.Write(data, 0, data.Length);
        }

        /// <returns>True the first time only.</returns>
        internal bool CloseCore()
        {
            if (Interlocked.Exchange(ref _closed, 1) != 0) return false;
            try { _client.Close(); } catch (Exception) { }
            return true;
        }
    }

    public abstract class AppSession<TAppSession> : AppSession<TAppSession, StringRequestInfo>
        where TAppSession : AppSession<TAppSession, StringRequestInfo>, new()
    {
    }

    public abstract class AppServer<TAppSession, TRequestInfo>
        where TAppSession : AppSession<TAppSession, TRequestInfo>, new()
        where TRequestInfo : class, IRequestInfo
    {
        private ServerConfig _config;
        private TcpListener _listener;
        private readonly ConcurrentDictionary<string, TAppSession> _sessions = new ConcurrentDictionary<string, TAppSession>();
        private volatile bool _running;

        public event RequestHandler<TAppSession, TRequestInfo> NewRequestReceived;
        public event SessionHandler<TAppSession> NewSessionConnected;
        public event SessionHandler<TAppSession, CloseReason> SessionClosed;

        public bool Setup(ServerConfig config)
        {
            if (config == null || config.Port <= 0 || config.Port > 65535) return false;
            _config = config;
            return true;
        }

        public bool Start()
        {
            if (_config == null || _running) return false;
            try
            {
                _listener = new TcpListener(IPAddress.Any, _config.Port);
                _listener.Start();
            }
            catch (SocketException)
            {
                return false;
            }
            _running = true;
            new Thread(AcceptLoop) { IsBackground = true, Name = "AppServer accept" }.Start();
            OnStarted();
            return true;
        }

        protected virtual void OnStarted() { }

        public void Stop()
        {
            if (!_running) return;
            _running = false;
            _listener.Stop();
            foreach (TAppSession s in _sessions.Values.ToList())
                CloseSession(s, CloseReason.ServerShutdown);
        }

        public IEnumerable<TAppSession> GetAllSessions() => _sessions.Values.ToList();


        private void AcceptLoop()
        {
            while (_running)
            {
                TcpClient client;
                try { client = _listener.AcceptTcpClient(); }
                catch (Exception) { break; }
                client.ReceiveBufferSize = _config.ReceiveBufferSize;
                client.SendBufferSize = _config.SendBufferSize;
                var session = new TAppSession();
                session.Initialize(client);
                _sessions[session.SessionID] = session;
                new Thread(() => ReceiveLoop(session)) { IsBackground = true, Name = "AppSession " + session.SessionID }.Start();
            }
        }

        private void ReceiveLoop(TAppSession session)
        {
            CloseReason reason = CloseReason.ClientClosing;
            try
            {
                session.Started();
                NewSessionConnected?.Invoke(session);
                var line = new StringBuilder();
                var reader = new StreamReader(session.Stream, Encoding.UTF8);
                int c;
                while ((c = reader.Read()) >= 0)
                {
                    if (c == '\n')
                    {
                        if (line.Length > 0 && line[line.Length - 1] == '\r') line.Length--;
                        string text = line.ToString();
                        line.Clear();
                        NewRequestReceived?.Invoke(session, (TRequestInfo)(IRequestInfo)StringRequestInfo.Parse(text));
                    }
                    else
                    {
                        line.Append((char)c);
                        if (line.Length > _config.MaxRequestLength)
                        {
                            reason = CloseReason.ProtocolError;
                            break;
                        }
                    }
                }
            }
            catch (IOException)
            {
                reason = _running ? CloseReason.SocketError : CloseReason.ServerShutdown;
            }
            catch (ObjectDisposedException)
            {
                reason = CloseReason.ServerShutdown;
            }
            CloseSession(session, reason);
        }

        private void CloseSession(TAppSession session, CloseReason reason)
        {
            if (!session.CloseCore()) return;
            _sessions.TryRemove(session.SessionID, out _);
            SessionClosed?.Invoke(session, reason);
        }
    }

    public abstract class AppServer<TAppSession> : AppServer<TAppSession, StringRequestInfo>
        where TAppSession : AppSession<TAppSession, StringRequestInfo>, new()
    {
    }
}
