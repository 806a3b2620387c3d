/*
 * Marshals by reference with a five-hour initial lease, and exposes message and order events that
 * its two public methods raise when a remote or local caller invokes them.
 */
using ZalriVio;
using System.Runtime.Remoting.Lifetime;
using System;
using System.ComponentModel;
namespace RemotingEvents.Common
{
  public class EventProxy : MarshalByRefObject
  {
      public override object InitializeLifetimeService()
      {
          ILease lease = (ILease)base.InitializeLifetimeService();

          // Lease settings can only be changed while the lease is still in its initial state.
          if (lease.CurrentState == LeaseState.Initial)
          {
              lease.InitialLeaseTime = TimeSpan.FromHours(5);
          }
  
          return lease;
      }


      public event MessageArrivedEvent MessageArrived;
      public event OrdersArrivedEvent OrderArrived;
      public void LocallyHandleMessageArrived(string Message)
      {
          // With no subscribers the event is null, and invoking it would throw.
          if (MessageArrived != null)
          {
              MessageArrived(Message);
          }
      }   
      public void LocallyHandleOrderArrived(BindingList<Orders> Orderdata)
      {
          if (OrderArrived != null)
          {
              OrderArrived(Orderdata);
          }
      }
  }
}
