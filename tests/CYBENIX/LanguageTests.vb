Imports System.IO
Imports Xunit

''' <summary>The interface language: an Arabic session's order replies and the main window's language switch (Chang Lang).</summary>
Public Class LanguageTests
    ''' <summary>The registry key where the main window saves the language on its way out (WASAR).</summary>
    Private Shared Function SettingsKey() As String
        Return "NORVAREL" & CStr(ClientSession.Master.GetField("UserType").GetValue(Nothing)) & CStr(ClientSession.Master.GetField("IsOCLVersion").GetValue(Nothing))
    End Function

    ' Job: an Arabic session (the sign-in sends the language) gets its order replies in Arabic, so the old console
    ' (frmConsol) shows a placed order as placed, with its order number, not as an error.
    <Fact>
    Public Sub ArabicSessionShowsThePlacedOrderInTheOldConsole()
        ClientSession.RunInCybenix(GetType(LanguageTests), "ArabicSessionShowsThePlacedOrderInTheOldConsoleBody")
    End Sub

    Private Shared Sub ArabicSessionShowsThePlacedOrderInTheOldConsoleBody()
        Dim saved = GetSetting(SettingsKey(), "Settings", "WASAR", "")
        Dim lang = ClientSession.Master.GetField("Lang").GetValue(Nothing)
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            SaveSetting(SettingsKey(), "Settings", "WASAR", "1")   ' the Arabic interface
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            Dim console As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmConsol"))
            For Each kv In {"BuySell=1", "CustomerNumber=1001", "TickerId=101", "Expiry=1", "ExpireDay=0", "Instruction=0", "OrderSource=1", "custodian=0"}
                console.GetType().GetField(kv.Split("="c)(0), ClientSession.Flags).SetValue(console, kv.Split("="c)(1))
            Next
            ClientSession.Member(console, "txtqty").Text = "100"
            ClientSession.Member(console, "txtPrice").Text = "8.00"
            Dim lblmsg As Windows.Forms.Label = ClientSession.Member(console, "lblmsg")
            lblmsg.Text = ""
            ' ok_Click hands the reply to the form's thread, as on the program's UI thread.
            Threading.SynchronizationContext.SetSynchronizationContext(New Windows.Forms.WindowsFormsSynchronizationContext())
            ClientSession.AnsweringYes(Sub() console.GetType().GetMethod("ok_Click", ClientSession.Flags).Invoke(console, Nothing), Function() lblmsg.Text <> "")
            console.Dispose()
            Assert.Equal(Drawing.Color.Green, lblmsg.ForeColor)
            Assert.Matches("^تم وضع الطلب بنجاح - رقم الطلب: [1-9]", lblmsg.Text)
        Finally
            If saved = "" Then DeleteSetting(SettingsKey(), "Settings", "WASAR") Else SaveSetting(SettingsKey(), "Settings", "WASAR", saved)
            ClientSession.Master.GetField("Lang").SetValue(Nothing, lang)
            server.Kill()
        End Try
    End Sub

    ' Job: the main window's Chang Lang, answered Yes, ends the program with the other language saved for the next
    ' start; the next sign-in opens in that language, and doing it again comes back. It runs in this, the default,
    ' domain: its Application.Exit closes every window of the domain.
    <Fact>
    Public Sub ChangLangTakesEffectAtTheNextSignIn()
        Dim master = ClientSession.Master
        Dim saved = GetSetting(SettingsKey(), "Settings", "WASAR", "")
        Dim lang = master.GetField("Lang").GetValue(Nothing)
        Dim dataFile As String = Nothing
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            master.GetProperty("ZalriVioServerAliveTimer").GetValue(Nothing).Stop() ' the data server watch, as in LogoutTests
            dataFile = CStr(master.GetField("MyDataPath").GetValue(Nothing)) & "Language_setting.txt"   ' the login form sets the data folder
            Dim first = CInt(master.GetField("Lang").GetValue(Nothing))
            For Each expected In {1 - first, first}
                Dim main As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3"))
                ClientSession.AnsweringYes(Sub() main.GetType().GetMethod("btnChangLang_Click", ClientSession.Flags).Invoke(main, New Object() {Nothing, EventArgs.Empty}))
                Dim login = ClientSession.SignIn(httpPort)
                ClientSession.WaitLoginEnd(login)
                Assert.Equal(expected, CInt(master.GetField("Lang").GetValue(Nothing)))
                Assert.Equal(If(expected = 1, Windows.Forms.RightToLeft.Yes, Windows.Forms.RightToLeft.No), login.RightToLeft)
            Next
        Finally
            If dataFile IsNot Nothing Then File.Delete(dataFile)
            If saved = "" Then DeleteSetting(SettingsKey(), "Settings", "WASAR") Else SaveSetting(SettingsKey(), "Settings", "WASAR", saved)
            master.GetField("Lang").SetValue(Nothing, lang)
            ClientSession.App.GetType("CYBENIX.ModAll").GetField("restrating").SetValue(Nothing, False)
            master.GetField("isClosed").SetValue(Nothing, False)
            server.Kill()
        End Try
    End Sub
End Class
