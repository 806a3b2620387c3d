Imports Xunit

''' <summary>The older Manage Orders window (Trade > Manage, frmManageOrdr2009), signed in to the stand-in as the client demo (1001).</summary>
Partial Public Class TradingPaneTests
    ' Job: Modify on an order in Trade > Manage, in the English culture, opens the old console on the order with the
    ' date that the orders list writes (dd/MM/yy).
    <Fact>
    Public Sub ModifyFromManageOrdersTakesTheOrdersDate()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "ModifyFromManageOrdersTakesTheOrdersDateBody")
    End Sub

    Private Shared Sub ModifyFromManageOrdersTakesTheOrdersDateBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Dim lang = ClientSession.Master.GetField("Lang").GetValue(Nothing)
        Try
            OpenMainWindow(httpPort)
            ClientSession.Master.GetField("Lang").SetValue(Nothing, 0)   ' the English interface
            PollOrders()
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
            Dim form As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmManageOrdr2009"))
            form.Show()
            ClientSession.Pump(1)
            Dim grid As Windows.Forms.DataGridView = ClientSession.Member(form, "iGrid1")
            Dim row = grid.Rows.Cast(Of Windows.Forms.DataGridViewRow).First(Function(r) CInt(r.Cells("OrderID").Value) = 5001)   ' the seed's pending order
            Dim place = grid.GetRowDisplayRectangle(row.Index, False)
            Invoke(form, "iGrid1_MouseClick", grid, New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Right, 1, place.Width \ 2, place.Y + 5, 0))
            ClientSession.Member(form, "ContextMenuStrip1").Close()
            Invoke(form, "ModifyOrderToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            Dim console = OpenForm("frmConsol")
            Assert.Equal(CStr(row.Cells("oDate").Value), CDate(ClientSession.Member(console, "myorderDate")).ToString("dd/MM/yy HH:mm:ss", Globalization.CultureInfo.InvariantCulture))
            console.Dispose()
            form.Dispose()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
            ClientSession.Master.GetField("Lang").SetValue(Nothing, lang)
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub
End Class
