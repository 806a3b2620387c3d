' Tests three items of the main window, each running a private body through
' ClientSession.RunInCybenix. The bodies that need data start the server and sign in first. Each
' body then makes frmNewMaster3 by reflection, fires a handler through Click, and reads the window
' or dialog it opened. The Finally blocks end the server or put shared state back.
Imports System.Windows.Forms
Imports Xunit

Public Class MainWindowItemsTests
    ''' <summary>
    ''' Invokes the named handler by reflection, passing the item found by ClientSession.Member as
    ''' sender and EventArgs.Empty, as a real click on that item would.
    ''' </summary>
    Private Shared Sub Click(frm As Object, handler As String, item As String)
        frm.GetType().GetMethod(handler, ClientSession.Flags).Invoke(frm, New Object() {ClientSession.Member(frm, item), EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Polls Application.OpenForms for a form whose type name matches, pumping messages each round
    ''' so a window still being opened can appear. The loop runs at least once, and after about 15
    ''' seconds it returns Nothing, which callers check with Assert.NotNull.
    ''' </summary>
    Private Shared Function OpenForm(typeName As String) As Form
        Dim until As DateTime = Now.AddSeconds(15)
        Do
            Application.DoEvents()
            For Each f As Form In Application.OpenForms
                If f.GetType().Name = typeName Then Return f
            Next
            Threading.Thread.Sleep(20)
        Loop While Now < until
        Return Nothing
    End Function

    ' Job: a report item of the main window opens its server page in a window titled with the item.
    <Fact>
    Public Sub ReportItemOpensItsPage()
        ClientSession.RunInCybenix(GetType(MainWindowItemsTests), "ReportItemOpensItsPageBody")
    End Sub

    Private Shared Sub ReportItemOpensItsPageBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            Dim main As Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3"))
            ' The page opens as a dialog (OpenSimpleWebPageInFullQ): read it, then close it as the user would.
            Dim title As String = Nothing, url As String = Nothing
            ' The dialog's ShowDialog blocks the Click below until the dialog closes. This timer
            ' ticks inside that modal loop, records the dialog's title and myurl, and closes it so
            ' Click can return.
            Dim answer As New Timer With {.Interval = 100}
            AddHandler answer.Tick, Sub()
                                        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                                            If f.Modal AndAlso f.GetType().Name = "FrmOutofMDI" Then
                                                title = f.Text
                                                url = CStr(ClientSession.Member(f, "myurl"))
                                                f.Close()
                                            End If
                                        Next
                                    End Sub
            answer.Start()
            Click(main, "GainLossReportToolStripMenuItem_Click", "GainLossReportToolStripMenuItem")
            answer.Stop()
            ' The window's title must equal the menu item's own Text.
            Assert.Equal(CStr(ClientSession.Member(ClientSession.Member(main, "GainLossReportToolStripMenuItem"), "Text")), title)
            ' Only the address up to the query mark is checked, so the query's parameters may
            ' vary.
            Assert.StartsWith("http://127.0.0.1:" & httpPort & "/clients/gain_loss_report.php?", url)
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: Trade > Manage Orders opens the Manage Orders window with the signed-in user's orders.
    <Fact>
    Public Sub ManageOrdersOpensWithTheUsersOrders()
        ClientSession.RunInCybenix(GetType(MainWindowItemsTests), "ManageOrdersOpensWithTheUsersOrdersBody")
    End Sub

    Private Shared Sub ManageOrdersOpensWithTheUsersOrdersBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            Dim main As Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3"))
            ' Master.frm and objMasterAPIConnection are replaced with fresh objects so this test's
            ' orders are loaded into a known window and connection.
            ClientSession.Master.GetField("frm", ClientSession.Flags).SetValue(Nothing, main)
            Dim conn As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.MasterAPIConnection"))
            ClientSession.Master.GetField("objMasterAPIConnection", ClientSession.Flags).SetValue(Nothing, conn)
            conn.ClearTimeStamp() ' all orders, not those since an earlier test's call
            ' GetSKPage fetches the orders API page and OrderResults takes the reply, so the
            ' orders are in place before Manage Orders opens.
            conn.OrderResults(ClientSession.Master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {conn.CallURLOrderApi2(), False, "", 0, "", "", "", 10000, False, False}))

            main.Show() ' the Manage Orders window opens inside it (an MDI child)
            Click(main, "ManageOrdersToolStripMenuItem_Click", "ManageOrdersToolStripMenuItem")
            ' The window may only appear after messages are pumped, so OpenForm waits for it
            ' rather than looking once.
            Dim manage As Form = OpenForm("frmManagorderGrouped")
            Assert.NotNull(manage)
            Dim grid As Object = ClientSession.Member(ClientSession.Member(manage, "IgroupMaster"), "iGridgrouped")
            Dim ids As New List(Of String)
            For Each r In grid.Rows
                ids.Add(CStr(r.Cells("OrderID").Value))
            Next
            Assert.Contains("5001", ids) ' demo's pending order in the stand-in's seed
            manage.Close()
        Finally
            ' This body replaced Master.frm, so it ends through StopServerAndForgetMainWindow
            ' instead of a plain Kill.
            ClientSession.StopServerAndForgetMainWindow(server)
        End Try
    End Sub
    ' Job: the toolbar's reset button (StandardItems) clears the symbol filter, also while no watchlist window is active.
    <Fact>
    Public Sub ResetButtonClearsTheFilterWithNoWatchlistWindow()
        ClientSession.RunInCybenix(GetType(MainWindowItemsTests), "ResetButtonClearsTheFilterWithNoWatchlistWindowBody")
    End Sub

    Private Shared Sub ResetButtonClearsTheFilterWithNoWatchlistWindowBody()
        ' Master.frm is shared by every test in the domain, so its value is saved here and put
        ' back in Finally.
        Dim frm = ClientSession.Master.GetField("frm", ClientSession.Flags)
        Dim before As Object = frm.GetValue(Nothing)
        Try
            Dim main As Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3"))
            frm.SetValue(Nothing, main)
            ClientSession.Member(main, "ttfilter").Text = "ARB"
            ' The handler and the button are looked up on the StandardItems1 control, not on the
            ' form.
            Click(ClientSession.Member(main, "StandardItems1"), "Button3_Click", "Button3")
            Assert.Equal("", CStr(ClientSession.Member(main, "ttfilter").Text))
        Finally
            frm.SetValue(Nothing, before)
        End Try
    End Sub
End Class
