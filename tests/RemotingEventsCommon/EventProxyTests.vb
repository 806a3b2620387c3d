Imports System.Runtime.Remoting.Lifetime
Imports RemotingEvents.Common
Imports Xunit

Public Class EventProxyTests
    <Fact>
    Public Sub LeaseLastsFiveHours()
        Dim lease As ILease = CType(New EventProxy().InitializeLifetimeService(), ILease)
        Assert.Equal(TimeSpan.FromHours(5), lease.InitialLeaseTime)
    End Sub
End Class
