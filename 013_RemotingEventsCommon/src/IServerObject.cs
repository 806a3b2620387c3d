/*
 * Declares the message and order delegate signatures and a server contract for subscribing to both
 * notifications and publishing them.
 */
using System;
using System.ComponentModel;
using ZalriVio;
namespace RemotingEvents.Common
{
    public delegate void MessageArrivedEvent(string Message);
    public delegate void OrdersArrivedEvent(BindingList<Orders> Orderdata);
    public interface IServerObject
    {
        event MessageArrivedEvent MessageArrived;
        event OrdersArrivedEvent OrdersArrived;
        void PublishMessage(String Message);
        void PublishOrders(BindingList<Orders> Orderdata);
    }
}
