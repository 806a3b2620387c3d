Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' The main window's dock layout: View > Reset Layout, and Options > Layout's choice when the program ends.
Public Class LayoutTests
    Private Shared Sub Click(frm As Object, handler As String, item As String)
        frm.GetType().GetMethod(handler, ClientSession.Flags).Invoke(frm, New Object() {ClientSession.Member(frm, item), EventArgs.Empty})
    End Sub

    ' Job: after panes are moved (closed from the View menu, an area resized), View > Reset Layout > Layout 1
    ' (RestDefualteLayout) loads the default layout shipped with the program and puts the panes back as designed.
    <Fact>
    Public Sub ResetLayoutPutsThePanesBackAsDesigned()
        ClientSession.RunInCybenix(GetType(LayoutTests), "ResetLayoutPutsThePanesBackAsDesignedBody")
    End Sub

    Private Shared Sub ResetLayoutPutsThePanesBackAsDesignedBody()
        ' The tests' folder holds the shipped default layouts, as the sign-in's copy puts them in the data folder.
        ClientSession.Master.GetField("SetFolder", ClientSession.Flags).SetValue(Nothing, Path.GetDirectoryName(GetType(LayoutTests).Assembly.Location) & "\")
        Dim main As Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3"))
        Dim dock As Object = ClientSession.Member(main, "UltraDockManager1")
        Dim designedWidth As Integer = dock.DockAreas(0).Size.Width
        Click(main, "PosToolStrip_Click", "PosToolStrip")
        Click(main, "MessagesToosStrip_Click", "MessagesToosStrip")
        dock.DockAreas(0).Size = New Drawing.Size(designedWidth + 200, 600)
        Assert.True(dock.ControlPanes("Panel2").Closed)

        Dim answer As New Timer With {.Interval = 100} ' the dialog's Layout 1
        AddHandler answer.Tick, Sub()
                                    For Each f In Application.OpenForms.Cast(Of Form).ToArray
                                        If f.Modal Then f.DialogResult = DialogResult.OK
                                    Next
                                End Sub
        answer.Start()
        main.GetType().GetMethod("RestDefualteLayout").Invoke(main, Nothing)
        answer.Stop()
        Assert.False(dock.ControlPanes("Panel2").Closed)
        Assert.False(dock.ControlPanes("MSG").Closed)
        Assert.Equal(designedWidth, CInt(dock.DockAreas(0).Size.Width))
    End Sub

    ' Job: Options > Layout (SaveLayoutOption) decides whether the program's end (GoingOut) saves the layout
    ' for the next sign-in: with Never it is not written, with Always it is.
    <Fact>
    Public Sub TheLayoutOptionDecidesWhetherTheLayoutIsSaved()
        ClientSession.RunInCybenix(GetType(LayoutTests), "TheLayoutOptionDecidesWhetherTheLayoutIsSavedBody")
    End Sub

    Private Shared Sub TheLayoutOptionDecidesWhetherTheLayoutIsSavedBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            Dim field = Function(name As String) ClientSession.Master.GetField(name, ClientSession.Flags)
            field("newServer").SetValue(Nothing, False) ' signed in again to the same server: its layout is kept
            Dim main As Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3"))
            Dim layout As String = CStr(field("SetFolder").GetValue(Nothing)) & If(CInt(field("Lang").GetValue(Nothing)) = 1, "interfaceAR.EX1.norvarel", "interfaceEN.EX2.norvarel")
            Dim choose = Sub(choice As String)
                             Dim options As Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.SaveLayoutOption"))
                             options.Show()
                             ClientSession.Member(options, choice).Checked = True
                             Click(options, "ok_Click", "ok")
                         End Sub
            File.Delete(layout)
            Click(main, "InfoPanelToolStripMenuItem_Click", "CashToolStrip") ' a pane moved

            choose("NeverSave")
            main.GetType().GetMethod("GoingOut").Invoke(main, Nothing)
            Assert.False(File.Exists(layout))

            choose("saveit")
            main.GetType().GetMethod("GoingOut").Invoke(main, Nothing)
            Assert.True(File.Exists(layout))
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: an English layout that the program's end (GoingOut) saved, Options > Layout on always save, is applied
    ' when the main window is made at the next sign-in: the panes closed before stay closed.
    <Fact>
    Public Sub TheSavedEnglishLayoutIsAppliedAtTheNextSignIn()
        ClientSession.RunInCybenix(GetType(LayoutTests), "TheSavedEnglishLayoutIsAppliedAtTheNextSignInBody")
    End Sub

    Private Shared Sub TheSavedEnglishLayoutIsAppliedAtTheNextSignInBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim lang = ClientSession.Master.GetField("Lang", ClientSession.Flags)
        Dim before As Object = lang.GetValue(Nothing)
        Dim layout As String = Nothing
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            ClientSession.Master.GetField("newServer", ClientSession.Flags).SetValue(Nothing, False)
            lang.SetValue(Nothing, 0) ' English
            SaveSetting("NORVAREL", "Setting", "AlwaysSaveLayout", "1")
            layout = CStr(ClientSession.Master.GetField("SetFolder", ClientSession.Flags).GetValue(Nothing)) & "interfaceEN.EX2.norvarel"
            File.Delete(layout)
            Dim main As Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3"))
            Click(main, "PosToolStrip_Click", "PosToolStrip")
            Click(main, "MessagesToosStrip_Click", "MessagesToosStrip")
            main.GetType().GetMethod("GoingOut").Invoke(main, Nothing)

            Dim dock As Object = ClientSession.Member(Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3")), "UltraDockManager1")
            Assert.True(dock.ControlPanes("Panel2").Closed)
            Assert.True(dock.ControlPanes("MSG").Closed)
        Finally
            lang.SetValue(Nothing, before)
            If layout IsNot Nothing Then File.Delete(layout) ' later main windows open as designed
            server.Kill()
        End Try
    End Sub

    ' Job: a grouped orders grid that has no layout file of its own takes the default layout (saved, without a
    ' control's name, by the first grid that found none) and keeps it as its own.
    <Fact>
    Public Sub AGridWithoutItsOwnLayoutTakesTheDefault()
        ClientSession.RunInCybenix(GetType(LayoutTests), "AGridWithoutItsOwnLayoutTakesTheDefaultBody")
    End Sub

    Private Shared Sub AGridWithoutItsOwnLayoutTakesTheDefaultBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim master = ClientSession.Master
        Dim lang = master.GetField("Lang", ClientSession.Flags)
        Dim before As Object = lang.GetValue(Nothing)
        Dim files As String() = Nothing
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            lang.SetValue(Nothing, 0) ' English
            Dim folder = CStr(master.GetField("SetFolder", ClientSession.Flags).GetValue(Nothing))
            Dim own = Function(name As String) folder & CStr(master.GetField("LayoutIgroupedFileName").GetValue(Nothing)) & name & "En"
            files = {folder & CStr(master.GetField("LayoutIgrouoed_Def_FileName").GetValue(Nothing)) & "En", own("LayoutTestA"), own("LayoutTestB")}
            For Each f In files
                File.Delete(f)
            Next
            For Each name In {"LayoutTestA", "LayoutTestB"}
                Dim grid As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.Igroup"))
                grid.Name = name
                master.GetMethod("getIgroupedLayOut").Invoke(Nothing, New Object() {grid})
            Next
            Assert.True(File.Exists(files(0)))  ' the first grid saved the default
            Assert.True(File.Exists(files(2)))  ' the second took it and saved it as its own
        Finally
            If files IsNot Nothing Then
                For Each f In files
                    File.Delete(f)
                Next
            End If
            lang.SetValue(Nothing, before)
            server.Kill()
        End Try
    End Sub
End Class
