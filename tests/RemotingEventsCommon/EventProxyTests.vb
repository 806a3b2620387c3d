' Checks that EventProxy re-raises calls made on it, as a remoting server would make them, as its
' local MessageArrived and OrderArrived events, and that its remoting lease starts at five hours.
Imports System.ComponentModel
Imports System.Runtime.Remoting.Lifetime
Imports RemotingEvents.Common
Imports Xunit
Imports ZalriVio

Public Class EventProxyTests
    <Fact>
    Public Sub ServerCallsBecomeLocalEvents()
        Dim proxy As New EventProxy
        Dim message As String = Nothing
        Dim got As BindingList(Of Orders) = Nothing
        AddHandler proxy.MessageArrived, Sub(m) message = m
        AddHandler proxy.OrderArrived, Sub(o) got = o
        Dim sent As New BindingList(Of Orders) From {New Orders With {.OrderID = 3}}
        proxy.LocallyHandleMessageArrived("ReLoadALLX")
        proxy.LocallyHandleOrderArrived(sent)
        Assert.Equal("ReLoadALLX", message)
        ' Assert.Same requires the very list instance that was passed in, not an equal copy.
        Assert.Same(sent, got)
    End Sub

    <Fact>
    Public Sub LeaseLastsFiveHours()
        Dim lease As ILease = CType(New EventProxy().InitializeLifetimeService(), ILease)
        Assert.Equal(TimeSpan.FromHours(5), lease.InitialLeaseTime)
    End Sub
End Class
