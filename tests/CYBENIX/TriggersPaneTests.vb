Imports Xunit

''' <summary>The main window's Triggers pane (TriggersCntrl), signed in to the stand-in as the client demo (1001).</summary>
Partial Public Class TradingPaneTests
    ' Job: Delete on a conditional order in the main window's Triggers pane (TriggersCntrl) deletes that trigger on the
    ' server by the serial in the row's first cell, and the next triggers list no longer holds it.
    <Fact>
    Public Sub ConditionalOrderIsDeletedFromTheTriggersPane()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "ConditionalOrderIsDeletedFromTheTriggersPaneBody")
    End Sub

    Private Shared Sub ConditionalOrderIsDeletedFromTheTriggersPaneBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim frm = OpenMainWindow(httpPort)
            Dim conn As Object = ClientSession.Master.GetField("objMasterAPIConnection").GetValue(Nothing)
            Dim pane = ClientSession.Member(frm, "TriggersCntrl1")
            Dim held = Function() CType(ClientSession.Member(conn, "TriggersOfOrdrsList"), IEnumerable).Cast(Of ZalriVio.Triggers).Any(Function(t) t.SerialNumber = "9001")
            Invoke(conn, "GetTriggers")
            Assert.True(held())   ' the seed's take profit on Emaar
            Invoke(pane, "CatchTriggersData", ClientSession.Member(conn, "TriggersOfOrdrsList"))   ' as Master's TriggersOrdrsData does
            Dim row = CType(ClientSession.Member(pane, "TriggersGrid").Rows, IEnumerable).Cast(Of Object).First(Function(r) r.Cells("SerialNumber").Value.ToString = "9001")
            SetMember(pane, "Selected_Row", row)   ' as the pane's right click on the row
            ClientSession.Member(pane, "TriggerMenuStrip1").Tag = "9001"
            ClientSession.AnsweringYes(Sub() Invoke(pane, "DeleteTriggerToolStripMenuItem_Click", Nothing, EventArgs.Empty))
            Invoke(conn, "GetTriggers")
            Assert.False(held())
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: a poll of the Triggers pane (CatchTriggersData binds the new list) keeps the columns that the pane's Load
    ' and template set on the grid: Sub User ID hidden, the check-box column shown.
    <Fact>
    Public Sub TriggersPaneKeepsItsColumnsAcrossAPoll()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "TriggersPaneKeepsItsColumnsAcrossAPollBody")
    End Sub

    Private Shared Sub TriggersPaneKeepsItsColumnsAcrossAPollBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim pane As Object = Nothing
        Try
            Dim frm = OpenMainWindow(httpPort)
            Dim conn As Object = ClientSession.Master.GetField("objMasterAPIConnection").GetValue(Nothing)
            pane = ClientSession.Member(frm, "TriggersCntrl1")
            Invoke(pane, "OnLoad", EventArgs.Empty)   ' as the pane's first showing
            Invoke(conn, "GetTriggers")
            Invoke(pane, "CatchTriggersData", ClientSession.Member(conn, "TriggersOfOrdrsList"))
            Dim grid = ClientSession.Member(pane, "TriggersGrid")
            Assert.False(grid.Columns("SubUserID").Visible)
            Assert.True(grid.Columns("Chk").Visible)
        Finally
            If pane IsNot Nothing Then pane.Dispose()   ' its Load's handlers of Master's events go with it
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: Edit on a conditional order while no user is mapped (mappedUserId empty) opens the edit form on that trigger.
    <Fact>
    Public Sub ConditionalOrderOpensForEditWithNoMappedUser()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "ConditionalOrderOpensForEditWithNoMappedUserBody")
    End Sub

    Private Shared Sub ConditionalOrderOpensForEditWithNoMappedUserBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim mapped = ClientSession.Master.GetField("mappedUserId")
        Dim was = mapped.GetValue(Nothing)
        Try
            Dim frm = OpenMainWindow(httpPort)
            Dim conn As Object = ClientSession.Master.GetField("objMasterAPIConnection").GetValue(Nothing)
            Dim pane = ClientSession.Member(frm, "TriggersCntrl1")
            Invoke(conn, "GetTriggers")
            Invoke(pane, "CatchTriggersData", ClientSession.Member(conn, "TriggersOfOrdrsList"))
            Dim row = CType(ClientSession.Member(pane, "TriggersGrid").Rows, IEnumerable).Cast(Of Object).First(Function(r) r.Cells("SerialNumber").Value.ToString = "9001")
            row.Cells(10).Value = Now.AddDays(10).ToString("dd MMM yyyy", Globalization.CultureInfo.InvariantCulture)   ' the expiry as the server shows it
            SetMember(pane, "Selected_Row", row)
            mapped.SetValue(Nothing, "")
            Invoke(pane, "EditTriggerToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            Dim editor As Windows.Forms.Form = Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).LastOrDefault(Function(f) f.GetType().Name = "AddTrigger")
            Assert.NotNull(editor)
            Assert.Equal("9001", ClientSession.Member(editor, "Serial").ToString)
            editor.Close()
        Finally
            mapped.SetValue(Nothing, was)
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub
End Class
