Public Class AlertSettingsTests
    ' Job: in the desktop alert settings (frmAlertSettings) the delay of completed-order alerts can be edited only
    ' while their auto-close is on, also after the "don't show" box is ticked and cleared again.
    <Xunit.Fact>
    Public Sub CompletedAlertDelayStaysLockedWhileAutoCloseIsOff()
        ClientSession.RunInCybenix(GetType(AlertSettingsTests), "CompletedAlertDelayStaysLockedWhileAutoCloseIsOffBody")
    End Sub

    Private Shared Sub CompletedAlertDelayStaysLockedWhileAutoCloseIsOffBody()
        Dim settings As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmAlertSettings"))
        settings.Show()
        ClientSession.Member(settings, "ChkAlertComplete").Checked = False
        ClientSession.Member(settings, "ChkDontShowAlert").Checked = True
        ClientSession.Member(settings, "ChkDontShowAlert").Checked = False
        Xunit.Assert.False(ClientSession.Member(settings, "txtSecAlertComplete").Enabled)
        settings.Dispose()
    End Sub
End Class
