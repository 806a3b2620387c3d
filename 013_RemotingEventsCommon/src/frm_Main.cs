// The .NET Remoting server that the programs share (004 ZalriVioServer shows it on port 15000). It
// publishes one IServerObject under the name "ServerObject" over TCP and relays every message and
// order batch that one client publishes to all clients that subscribed (the sender included).
using System;
using System.ComponentModel;
using System.Collections;
using System.Runtime.Remoting;
using System.Runtime.Remoting.Channels;
using System.Runtime.Remoting.Channels.Tcp;
using System.Runtime.Serialization.Formatters;
using System.Windows.Forms;
using RemotingEvents.Common;
using ZalriVio;

namespace RemotingEvents.Server
{
    public class ServerObject : MarshalByRefObject, IServerObject
    {
        public event MessageArrivedEvent MessageArrived;
        public event OrdersArrivedEvent OrdersArrived;

        // Lives as long as the server form.
        public override object InitializeLifetimeService()
        {
            return null;
        }

        public void PublishMessage(string Message)
        {
            MessageArrivedEvent subscribers = MessageArrived;
            if (subscribers == null) return;
            foreach (MessageArrivedEvent client in subscribers.GetInvocationList())
            {
                // A client that has gone away without unsubscribing is dropped.
                try { client(Message); }
                catch (Exception) { MessageArrived -= client; }
            }
        }

        public void PublishOrders(BindingList<Orders> Orderdata)
        {
            OrdersArrivedEvent subscribers = OrdersArrived;
            if (subscribers == null) return;
            foreach (OrdersArrivedEvent client in subscribers.GetInvocationList())
            {
                try { client(Orderdata); }
                catch (Exception) { OrdersArrived -= client; }
            }
        }
    }

    public class frm_Main : Form
    {
        public const string ObjectUri = "ServerObject";
        private readonly ServerObject server = new ServerObject();
        private readonly TcpChannel channel;

        public frm_Main(int port)
        {
            Text = "RemotingEvents server :" + port;
            ShowInTaskbar = false;
            WindowState = FormWindowState.Minimized;
            channel = Channels.Create("RemotingEvents.Server:" + port, port);
            ChannelServices.RegisterChannel(channel, false);
            RemotingServices.Marshal(server, ObjectUri);
        }

        protected override void OnFormClosed(FormClosedEventArgs e)
        {
            RemotingServices.Disconnect(server);
            ChannelServices.UnregisterChannel(channel);
            base.OnFormClosed(e);
        }
    }

    internal static class Channels
    {
        // Both ends pass objects (the client's EventProxy, its delegates) by reference, so the
        // formatters accept full type information; the channels therefore listen on this machine only.
        internal static TcpChannel Create(string name, int port)
        {
            IDictionary props = new Hashtable();
            props["name"] = name;
            props["port"] = port;
            props["bindTo"] = System.Net.IPAddress.Loopback.ToString();
            props["machineName"] = "localhost";
            return new TcpChannel(props, new BinaryClientFormatterSinkProvider(),
                new BinaryServerFormatterSinkProvider { TypeFilterLevel = TypeFilterLevel.Full });
        }
    }
}
