Imports System.Windows.Forms
Imports Xunit

Public Class PopUpOrderSettingTests
    ' Job: a client's Options > Pop Up Order After Accept, once ticked, is ticked again in the next main window
    ' (its LoadDesktopSettings reads the key that the item saves).
    <Fact>
    Public Sub ClientKeepsPopUpOrderAfterRestart()
        ClientSession.RunInCybenix(GetType(PopUpOrderSettingTests), "ClientKeepsPopUpOrderAfterRestartBody")
    End Sub

    Private Shared Sub ClientKeepsPopUpOrderAfterRestartBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort)) ' demo, a client
            Dim item = Function(f As Form) CType(ClientSession.Member(f, "PopUpOrderAfterAcceptToolStripMenuItem"), ToolStripMenuItem)
            Dim main As Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3"))
            Dim click = main.GetType().GetMethod("PopUpOrderAfterAcceptToolStripMenuItem_Click", ClientSession.Flags)
            If item(main).Checked Then click.Invoke(main, New Object() {item(main), EventArgs.Empty})
            click.Invoke(main, New Object() {item(main), EventArgs.Empty})

            Dim restarted As Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3"))
            restarted.GetType().GetMethod("LoadDesktopSettings", ClientSession.Flags).Invoke(restarted, Nothing)
            Assert.True(item(restarted).Checked)
            click.Invoke(restarted, New Object() {item(restarted), EventArgs.Empty}) ' off again, as before the test
        Finally
            server.Kill()
        End Try
    End Sub
End Class
