' These tests drive the CYBENIX client by reflection: each Fact hands a private Body method by
' name to ClientSession.RunInCybenix, and each body starts a server, builds forms or the API
' connection from the app's type names, fills their controls, invokes their handlers and then
' checks the lists or raw server replies. SignedIn puts a fresh MasterAPIConnection into Master's
' shared objMasterAPIConnection, so the bodies that need it call SignedIn before making any form.
' The shared Alerts field is filled only when Master raises TriggersAlrtsData into CatchAlerts.
' Each body stops its server in Finally, and the announcement test also puts back the Master
' fields it replaced.
Imports System.ComponentModel
Imports Xunit

Public Class TriggerTests
    ''' <summary>
    ''' Calls a handler found with ClientSession.Flags, passing sender Nothing and EventArgs.Empty,
    ''' so non-public click handlers run as if the control had raised them.
    ''' </summary>
    Private Shared Sub Run(o As Object, handler As String)
        o.GetType().GetMethod(handler, ClientSession.Flags).Invoke(o, New Object() {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' The server process goes back through ByRef because the return value is the connection; it is
    ''' set before sign-in, so the caller holds it as soon as StartServer returns.
    ''' </summary>
    Private Shared Function SignedIn(ByRef server As Process) As Object
        Dim httpPort As Integer
        server = ClientSession.StartServer(httpPort)
        ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
        Dim conn As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.MasterAPIConnection"))
        ' SetValue with Nothing as target writes Master's shared field, so later form code reaches
        ' this connection.
        ClientSession.Master.GetField("objMasterAPIConnection", ClientSession.Flags).SetValue(Nothing, conn)
        Return conn
    End Function

    ''' <summary>
    ''' Stays Nothing until TriggersAlrtsData fires, which the first test checks with
    ''' Assert.NotNull.
    ''' </summary>
    Private Shared Alerts As BindingList(Of ZalriVio.Triggers)
    ''' <summary>
    ''' The parameter type must match the event's delegate, because CreateDelegate binds this shared
    ''' method to evt.EventHandlerType and throws on a mismatch.
    ''' </summary>
    Private Shared Sub CatchAlerts(list As BindingList(Of ZalriVio.Triggers))
        Alerts = list
    End Sub

    ' Job: a client fills in New Alert (AddTrigger) and submits it; the triggers list then raises the
    ' alerts pane's event (TriggersAlrtsData) with the new alert, and holds its email address as typed,
    ' a "+" included (the trigger list's email field).
    <Fact>
    Public Sub NewAlertIsSentAndFillsTheAlertsPane()
        ClientSession.RunInCybenix(GetType(TriggerTests), "NewAlertIsSentAndFillsTheAlertsPaneBody")
    End Sub

    Private Shared Sub NewAlertIsSentAndFillsTheAlertsPaneBody()
        Dim server As Process = Nothing
        Dim conn = SignedIn(server)
        Try
            Dim form As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.AddTrigger"))
            Dim symbols As Object = ClientSession.Member(form, "cbSymbols")
            symbols.DataSource = ClientSession.Master.GetField("DtSymbols", ClientSession.Flags).GetValue(Nothing)
            ' Selects the symbol row whose first cell reads "101"; if no row matches, SelectedRow
            ' keeps its bound value.
            For Each r In symbols.Rows
                If CStr(r.Cells(0).Value) = "101" Then symbols.SelectedRow = r
            Next
            ClientSession.Member(form, "RBAlert").Checked = True
            ClientSession.Member(form, "txtUName").Text = "1001"
            ClientSession.Member(form, "txtOpAmount").Text = "9.50"
            ClientSession.Member(form, "txtEmail").Text = "demo+alerts@example.invalid"
            ClientSession.Member(form, "CBOperator").SelectedIndex = 0
            ClientSession.Member(form, "CBOCondition").SelectedIndex = 0
            ClientSession.Member(form, "CBOTriggExp").SelectedIndex = 5

            Dim evt = ClientSession.Master.GetEvent("TriggersAlrtsData")
            ' Subscribes before the submit and the fetch so that the list raised afterwards
            ' reaches CatchAlerts.
            evt.AddEventHandler(Nothing, [Delegate].CreateDelegate(evt.EventHandlerType, GetType(TriggerTests).GetMethod("CatchAlerts", ClientSession.Flags)))
            ' AnsweringYes wraps the submit so that the form's question box gets its answer.
            ClientSession.AnsweringYes(Sub() Run(form, "BtnSubmit_Click"))
            conn.GetTriggers()

            Assert.NotNull(Alerts)
            ' Val compares numerically, so an OpAmount of "9.50" or "9.5" both equal 9.5.
            Assert.Contains(Alerts, Function(t) t.TickerId = "101" AndAlso t.TriggerType = "ALRT" AndAlso Val(t.OpAmount) = 9.5)
            Dim path As String = ClientSession.Master.GetField("ServerPath", ClientSession.Flags).GetValue(Nothing).ToString
            ' The raw list reply is read with tstamp=0, and the email must sit between "|*|"
            ' separators with its "+" intact, not encoded.
            Dim list As String = ClientSession.Master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {path & "/api/triggerslistapi.php?tstamp=0", False, "", 0, "", "", "", 10000, False, False})
            Assert.Contains("|*|demo+alerts@example.invalid|*|", list)
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: Manage Conditional Orders lists a trigger; its Delete removes it on the server and the
    ' next incremental list takes it out of the window's list (ToRemoveTrigIDs).
    <Fact>
    Public Sub DeletedTriggerLeavesManageConditionalOrders()
        ClientSession.RunInCybenix(GetType(TriggerTests), "DeletedTriggerLeavesManageConditionalOrdersBody")
    End Sub

    Private Shared Sub DeletedTriggerLeavesManageConditionalOrdersBody()
        Dim server As Process = Nothing
        SignedIn(server)
        Try
            Dim path As String = ClientSession.Master.GetField("ServerPath", ClientSession.Flags).GetValue(Nothing).ToString
            Dim added As String = ClientSession.Master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {path & "/api/triggeractionapi.php?userId=1001&triggerType=ORDR&tickerId=102&operator=GT&opamount=7&condition=LAST&tradeMode=1&quantity=10&limitAmount=0&triggerAction=add&email=demo@example.invalid&expire=365", False, "", 0, "", "", "", 10000, False, False})
            ' The serial is the second space-separated word of the add reply, e.g. "X 123" gives
            ' "123"; a reply with no space throws here.
            Dim serial As String = added.Split(" "c)(1)

            Dim manage As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmManageTriggers"))
            ' A lambda rather than a value, so each call reads TriggersList again after the latest
            ' GetTriggersData.
            Dim listed = Function() CType(ClientSession.Member(manage, "TriggersList"), IEnumerable).Cast(Of ZalriVio.Triggers).Any(Function(t) t.SerialNumber = serial)
            manage.GetType().GetMethod("GetTriggersData", ClientSession.Flags).Invoke(manage, Nothing)
            Assert.True(listed())

            Dim grid As Object = ClientSession.Member(manage, "igridTriggersManage")
            ' The row selection and the menu's Tag both carry the serial, as a right click on that
            ' row would set them.
            For Each r In grid.Rows
                If CStr(r.Cells("SerialNumber").Value) = serial Then manage.Selected_Row = r
            Next
            ClientSession.Member(manage, "ContextMenuStrip1").Tag = serial
            ClientSession.AnsweringYes(Sub() Run(manage, "DeleteConditioanlOrderToolStripMenuItem_Click"))
            manage.GetType().GetMethod("GetTriggersData", ClientSession.Flags).Invoke(manage, Nothing)
            Assert.False(listed())
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: Mass Placing Conditional Orders sends its ticked rows, naming the ticker SYMBOL@MARKET;
    ' each row shows the server's answer and the trigger is placed.
    <Fact>
    Public Sub MassPlacedConditionalOrderIsPlaced()
        ClientSession.RunInCybenix(GetType(TriggerTests), "MassPlacedConditionalOrderIsPlacedBody")
    End Sub

    Private Shared Sub MassPlacedConditionalOrderIsPlacedBody()
        Dim server As Process = Nothing
        Dim conn = SignedIn(server)
        Try
            Dim mass As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmMassPlacingTriggers"))
            Dim row As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.MassTriggers"))
            ' Each "Name=Value" pair is split on "=", and CallByName sets the named property
            ' late-bound; none of these values contains "=", so index 1 is the whole value.
            For Each kv In {"CustomerNo=1001", "Type=BUY", "Symbol=DIB", "MarketSymbol=DFM", "Quantity=10", "T_Operator=LT", "Compare_Price=5.50", "Stop_Limit=0", "Email=demo@example.invalid", "HasError=0"}
                CallByName(row, kv.Split("="c)(0), CallType.Set, kv.Split("="c)(1))
            Next
            row.Status = True
            mass.MassTriggersDS.Add(row)
            Run(mass, "frmMassPlacingTriggers_Shown")
            ' The extra argument is a condition that becomes true once the form's
            ' IsSendingTriggers reads False.
            ClientSession.AnsweringYes(Sub() Run(mass, "UltraButton3_Click"), Function() Not CBool(ClientSession.Member(mass, "IsSendingTriggers")))

            Assert.Contains("successfully", CStr(row.Message))
            conn.GetTriggers()
            ' The sent row is looked for among the order triggers by ticker id "102" and a compare
            ' price of 5.5.
            Assert.Contains(CType(conn.TriggersOfOrdrsList, IEnumerable).Cast(Of ZalriVio.Triggers), Function(t) t.TickerId = "102" AndAlso Val(t.OpAmount) = 5.5)
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: the system alerts poll (once a minute) keeps the announcements as the server lists them: when the server's
    ' list is empty again (the one announcement withdrawn), the poll drops it and announces nothing as new.
    <Fact>
    Public Sub WithdrawnAnnouncementLeavesTheList()
        ClientSession.RunInCybenix(GetType(TriggerTests), "WithdrawnAnnouncementLeavesTheListBody")
    End Sub

    Private Shared Sub WithdrawnAnnouncementLeavesTheListBody()
        Dim address As String = Nothing
        ' The one announcement line, with "|"-separated fields, sits between two empty page
        ' bodies.
        Dim server = ClientSession.ServePages(address, "", "Markets open at 10:00 local time.|1|2024-01-01 09:30|1", "")
        Dim names = {"ServerPath", "AnnounceList", "NewIDsList", "RemoveIDsList"}
        ' The originals are captured before anything is overwritten, so Finally can put every one
        ' back.
        Dim saved = names.Select(Function(n) ClientSession.Master.GetField(n, ClientSession.Flags).GetValue(Nothing)).ToArray
        Try
            ClientSession.Master.GetField("ServerPath", ClientSession.Flags).SetValue(Nothing, address)
            ' Skip(1) leaves ServerPath alone; each list gets a new empty instance of its saved
            ' value's type, so the polls start from nothing.
            For Each n In names.Skip(1)
                ClientSession.Master.GetField(n, ClientSession.Flags).SetValue(Nothing, Activator.CreateInstance(saved(Array.IndexOf(names, n)).GetType()))
            Next
            Dim conn As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.MasterAPIConnection"))
            Dim poll = conn.GetType().GetMethod("GetAnnouncements", ClientSession.Flags)
            ' Two polls: the first can take the announcement in, and the second must drop it once
            ' the list is empty again.
            poll.Invoke(conn, Nothing)
            poll.Invoke(conn, Nothing)
            Assert.Equal(0, ClientSession.Master.GetField("AnnounceList", ClientSession.Flags).GetValue(Nothing).Count)
            Assert.Empty(ClientSession.Master.GetField("NewIDsList", ClientSession.Flags).GetValue(Nothing))
        Finally
            ' Restores by index into names, which matches the order of saved.
            For i = 0 To names.Length - 1
                ClientSession.Master.GetField(names(i), ClientSession.Flags).SetValue(Nothing, saved(i))
            Next
            server.Stop()
        End Try
    End Sub
End Class
