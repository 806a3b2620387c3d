Imports System.IO
Imports Xunit

Public Class WatchlistOptionsTests
    ' Job: in the watchlist's display options (frmWLOptions) a colour picked for the bid label goes
    ' into the template, Save writes the template, and picking it again reads the colour back.
    <Fact>
    Public Sub PickedBidColourIsSavedInTheTemplate()
        ClientSession.RunInCybenix(GetType(WatchlistOptionsTests), "PickedBidColourIsSavedInTheTemplateBody")
    End Sub

    Private Shared Sub PickedBidColourIsSavedInTheTemplateBody()
        Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmLognew")).Dispose() ' the data folder (Master.SetFolder)
        Dim folder As String = CStr(ClientSession.Master.GetField("SetFolder").GetValue(Nothing))
        File.Delete(folder & "WLTemplates\TestBlue.WLX")
        Dim options As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmWLOptions"))
        options.Show()
        Dim blue As Drawing.Color = Drawing.Color.FromArgb(255, 1, 2, 200)
        ClientSession.Member(options, "lblBidBackColor").Appearance.BackColor = blue ' as the colour dialog's pick

        ' The name dialog and the "saved" box are answered with OK, as the user would.
        Dim answer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler answer.Tick, Sub()
                                    For Each f In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToArray
                                        If f.Modal Then f.DialogResult = Windows.Forms.DialogResult.OK
                                    Next
                                End Sub
        answer.Start()
        ClientSession.Member(options, "ComboBox1").Text = "TestBlue"
        options.GetType().GetMethod("BtnSave_Click", ClientSession.Flags).Invoke(options, New Object() {Nothing, EventArgs.Empty})
        answer.Stop()
        Assert.True(File.Exists(folder & "WLTemplates\TestBlue.WLX"))

        ' Back to the built-in template, then the saved one is picked again.
        options.GetType().GetMethod("BtnCybenixTemplate_Click", ClientSession.Flags).Invoke(options, New Object() {Nothing, EventArgs.Empty})
        ClientSession.Member(options, "ComboBox1").Text = "TestBlue"
        options.GetType().GetMethod("ComboBox1_SelectedIndexChanged", ClientSession.Flags).Invoke(options, New Object() {ClientSession.Member(options, "ComboBox1"), EventArgs.Empty})
        Assert.Equal(blue.ToArgb, CType(ClientSession.Member(options, "CurrentTemplate").PBidBackColor, Drawing.Color).ToArgb)
        options.Dispose()
    End Sub

    ' Job: a template set as default in the display options (Set As default) is the docked list's look at the next
    ' sign-in: the login reads the stored name before the docked list (its Load) and the main window (IntilizeDs)
    ' apply it, and neither writes its fallback over it.
    <Fact>
    Public Sub DefaultTemplateIsReadBackAtTheNextSignIn()
        ClientSession.RunInCybenix(GetType(WatchlistOptionsTests), "DefaultTemplateIsReadBackAtTheNextSignInBody")
    End Sub

    Private Shared Sub DefaultTemplateIsReadBackAtTheNextSignInBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim field = Function(name As String) ClientSession.Master.GetField(name, ClientSession.Flags)
        Dim startUp = Sub()
                          ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
                          Dim main As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3"))
                          ClientSession.Member(main, "WatchList1").LoadWLTemplates()
                          main.LoadSystemTemplates()
                      End Sub
        Dim stored As String = Nothing
        Try
            startUp()
            stored = GetSetting("NORVAREL", "WLDefault", field("tmpUserID").GetValue(Nothing).ToString, "Black")
            Dim options As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmWLOptions"))
            options.Show()
            ClientSession.Member(options, "ComboBox1").Text = "Twilight"
            ClientSession.AnsweringYes(Sub() options.GetType().GetMethod("BtnSetAsDefault_Click", ClientSession.Flags).Invoke(options, New Object() {Nothing, EventArgs.Empty}))
            options.Dispose()

            field("WLUserTemplate").SetValue(Nothing, Nothing) ' a new start holds no name yet
            startUp()
            Assert.Equal("Twilight", field("WLtemplateDefault").GetValue(Nothing).PTemplateName)
            Assert.Equal("Twilight", GetSetting("NORVAREL", "WLDefault", field("tmpUserID").GetValue(Nothing).ToString, "Black"))
        Finally
            If stored IsNot Nothing Then SaveSetting("NORVAREL", "WLDefault", field("tmpUserID").GetValue(Nothing).ToString, stored)
            server.Kill()
        End Try
    End Sub
    ' Job: with unsaved edits, picking another template from the list first saves the edits under the edited
    ' template's name (the name dialog offers it), then shows the picked template as it was saved.
    <Fact>
    Public Sub PickingAnotherTemplateSavesTheEditsUnderTheirOwnName()
        ClientSession.RunInCybenix(GetType(WatchlistOptionsTests), "PickingAnotherTemplateSavesTheEditsUnderTheirOwnNameBody")
    End Sub

    Private Shared Sub PickingAnotherTemplateSavesTheEditsUnderTheirOwnNameBody()
        Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmLognew")).Dispose() ' the data folder (Master.SetFolder)
        Dim folder As String = CStr(ClientSession.Master.GetField("SetFolder").GetValue(Nothing))
        File.Delete(folder & "WLTemplates\TestPicked.WLX")
        File.Delete(folder & "WLTemplates\TestEdited.WLX")
        Dim options As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmWLOptions"))
        options.Show()
        Dim combo = ClientSession.Member(options, "ComboBox1")
        Dim bid = ClientSession.Member(options, "lblBidBackColor")
        Dim save = Sub() options.GetType().GetMethod("BtnSave_Click", ClientSession.Flags).Invoke(options, New Object() {Nothing, EventArgs.Empty})
        Dim red As Drawing.Color = Drawing.Color.FromArgb(255, 200, 2, 1)
        Dim green As Drawing.Color = Drawing.Color.FromArgb(255, 1, 200, 2)

        ' The name dialog, the overwrite question and the "saved" box are answered with OK, as the user would.
        Dim answer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler answer.Tick, Sub()
                                    For Each f In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToArray
                                        If f.Modal Then f.DialogResult = Windows.Forms.DialogResult.OK
                                    Next
                                End Sub
        answer.Start()
        Try
            bid.Appearance.BackColor = red
            combo.Text = "TestPicked"
            save()
            combo.Text = "TestEdited"
            save()
            Assert.True(File.Exists(folder & "WLTemplates\TestPicked.WLX") AndAlso File.Exists(folder & "WLTemplates\TestEdited.WLX"))

            bid.Appearance.BackColor = green ' as the colour dialog's pick, which marks the template changed
            options.GetType().GetField("Changed").SetValue(options, True)
            combo.SelectedIndex = combo.Items.IndexOf("TestPicked")
            options.GetType().GetMethod("ComboBox1_SelectedIndexChanged", ClientSession.Flags).Invoke(options, New Object() {combo, EventArgs.Empty})
        Finally
            answer.Stop()
        End Try
        Assert.Equal("TestPicked", combo.Text)
        Assert.Equal(red.ToArgb, CType(ClientSession.Member(options, "CurrentTemplate").PBidBackColor, Drawing.Color).ToArgb)

        ' The edits went to the edited template.
        combo.SelectedIndex = combo.Items.IndexOf("TestEdited")
        options.GetType().GetMethod("ComboBox1_SelectedIndexChanged", ClientSession.Flags).Invoke(options, New Object() {combo, EventArgs.Empty})
        Assert.Equal(green.ToArgb, CType(ClientSession.Member(options, "CurrentTemplate").PBidBackColor, Drawing.Color).ToArgb)
        options.Dispose()
    End Sub
End Class
