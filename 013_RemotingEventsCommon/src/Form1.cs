// The .NET Remoting client of the server in frm_Main.cs, as 004, 015 and 016 use it: Connect to
// MyserverPort on this machine, SendData publishes a text to every connected client, and each text
// that arrives (this client's own included) is raised as CodeWrapping, on a remoting thread;
// PublishOrders and OrdersArrived do the same for a batch of orders.
using System;
using System.ComponentModel;
using System.Linq;
using System.Runtime.Remoting.Channels;
using System.Runtime.Remoting.Channels.Tcp;
using System.Windows.Forms;
using RemotingEvents.Common;
using RemotingEvents.Server;
using ZalriVio;

namespace RemotingEvents.Client
{
    public delegate void CodeWrappingEventHandler(string name);

    public class Form1 : Form
    {
        public int MyserverPort;
        public event CodeWrappingEventHandler CodeWrapping;
        public event OrdersArrivedEvent OrdersArrived;

        private static readonly object ChannelLock = new object();
        private IServerObject server;
        private EventProxy proxy;

        public void Connect()
        {
            // The server calls back into this process, so it needs a channel that listens; one
            // channel (any free port, or the server's own in its process) serves every client here.
            lock (ChannelLock)
            {
                if (!ChannelServices.RegisteredChannels.OfType<TcpChannel>().Any())
                    ChannelServices.RegisterChannel(Channels.Create("RemotingEvents.Client", 0), false);
            }
            server = (IServerObject)Activator.GetObject(typeof(IServerObject),
                "tcp://localhost:" + MyserverPort + "/" + frm_Main.ObjectUri);
            proxy = new EventProxy();
            proxy.MessageArrived += Proxy_MessageArrived;
            server.MessageArrived += proxy.LocallyHandleMessageArrived;
            proxy.OrderArrived += Proxy_OrderArrived;
            server.OrdersArrived += proxy.LocallyHandleOrderArrived;
        }

        public void SendData(string str)
        {
            server.PublishMessage(str);
        }

        public void PublishOrders(BindingList<Orders> orders)
        {
            server.PublishOrders(orders);
        }

        private void Proxy_MessageArrived(string Message)
        {
            CodeWrappingEventHandler handler = CodeWrapping;
            if (handler != null) handler(Message);
        }

        private void Proxy_OrderArrived(BindingList<Orders> orders)
        {
            OrdersArrivedEvent handler = OrdersArrived;
            if (handler != null) handler(orders);
        }

        public new void Close()
        {
            try
            {
                if (server != null) server.MessageArrived -= proxy.LocallyHandleMessageArrived;
                if (server != null) server.OrdersArrived -= proxy.LocallyHandleOrderArrived;
            }
            catch (Exception) { }
            server = null;
            base.Close();
        }
    }
}
