Imports System.Windows.Forms
Imports Xunit

Public Class ManageOrdersRefreshTests
    ' Job: the grouped Manage Orders window's Refresh reads the orders again and, once they are in,
    ' hides its waiting ring and lets the button be pressed again, also when pressed during the poll's read.
    <Fact>
    Public Sub GroupedRefreshEndsItsWait()
        ClientSession.RunInCybenix(GetType(ManageOrdersRefreshTests), "GroupedRefreshEndsItsWaitBody")
    End Sub

    Private Shared Sub GroupedRefreshEndsItsWaitBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            Dim main As Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3"))
            ClientSession.Master.GetField("frm", ClientSession.Flags).SetValue(Nothing, main)
            ClientSession.Master.GetField("objMasterAPIConnection", ClientSession.Flags).SetValue(Nothing, Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.MasterAPIConnection")))
            main.Show()
            Dim manage As Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmManagorderGrouped"))
            manage.MdiParent = main
            manage.Show()
            Application.DoEvents()
            Dim refresh As Control = ClientSession.Member(manage, "cmdRefresh")
            ClientSession.Master.GetField("OrdersURLHash").GetValue(Nothing)("orders poll in flight") = 1 ' pressed while the 5 s poll reads the orders
            manage.GetType().GetMethod("cmdRefresh_Click", ClientSession.Flags).Invoke(manage, New Object() {refresh, EventArgs.Empty})
            ClientSession.Pump(2)
            Assert.True(refresh.Enabled)
            Assert.False(ClientSession.Member(manage, "isShowing"))
            manage.Close()
        Finally
            ClientSession.StopServerAndForgetMainWindow(server)
        End Try
    End Sub
End Class
