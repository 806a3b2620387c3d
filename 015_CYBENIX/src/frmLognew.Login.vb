Option Compare Text
Imports System.IO

Namespace CYBENIX
Partial Public Class frmLognew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The language the main window saved on its way out (WASAR) is the one the login opens in, unless the
    ''' language switch (Chang Lang) wrote another one to Language_setting.txt for this start.
    ''' </summary>
    Sub ReadAndApplyLanguageSettings()
        Master.Lang = Val(GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "WASAR", CStr(Master.Lang)))
        If File.Exists(Master.MyDataPath & "Language_setting.txt") Then Master.Lang = Val(File.ReadAllText(Master.MyDataPath & "Language_setting.txt"))
        If Master.Lang = 1 Then
            Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Else
            Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        End If
    End Sub

    Private Sub frmLognew_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Clients pick a server from the list; brokers type theirs.
        If Master.UserType = "client" Then
            cboClientServer.Visible = True
            txtServerIP.Visible = False
        Else
            cboClientServer.Visible = False
            txtServerIP.Visible = True
        End If
        ' The TradeOptions flags (auto login among them) are read before frmLog_Shown needs them.
        LoadExtraSettings()
    End Sub

    Private Sub frmLognew_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.Enter Then cmdok_Click(sender, e)
    End Sub

    Private Sub frmLognew_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ApplicationIsClosing = True
        cancellogin = True
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

#Region "Server list"
    ''' <summary>
    ''' The servers signed in to before (name = address, saved by cmdok_Click) fill the server box.
    ''' </summary>
    Sub getServerList()
        GetFreashServerList(True)
        ServerListLoadedFormCache = serverList.Count > 0
    End Sub

    Sub GetFreashServerList(ByVal FirstLoad As Boolean)
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of Boolean)(AddressOf GetFreashServerList), FirstLoad)
            Exit Sub
        End If
        Try
            Dim saved(,) As String = GetAllSettings(Master.AppName & Master.UserType, "ServerList")
            If saved Is Nothing Then Exit Sub
            serverList.Clear()
            If FirstLoad Then cboClientServer.Items.Clear()
            For i As Integer = 0 To saved.GetUpperBound(0)
                serverList(saved(i, 0)) = saved(i, 1)
                If Not cboClientServer.Items.Contains(saved(i, 0)) Then cboClientServer.Items.Add(saved(i, 0))
            Next
        Catch ex As Exception
            Master.Logger("GetFreashServerList", Now, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' After an upgrade (a version other than the one last signed in with), the what's-new page of
    ''' Help > Options opens once. A fresh install has no saved version and shows nothing.
    ''' </summary>
    Sub CheckWebForWhatsNew()
        Try
            Dim lastVer As String = GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Ver", "0")
            If lastVer <> "0" And lastVer <> PublicDiff.AppVersion Then
                Dim WhatsNewpage As String = "http://www.desktop-updates.example/desktop/whatsnew.php?key=" + Master.GetMD5Hash("ZT" & Now.ToString("yyyyMMdd"))
                Task.Run(Sub()
                             Try
                                 Process.Start(WhatsNewpage)
                             Catch ex As Exception
                             End Try
                         End Sub)
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Login"
    ''' <summary>
    ''' Signs in with the typed user, password, server and port, then loads the reference data and
    ''' opens the main window. The login form stays hidden behind it.
    ''' </summary>
    Private Async Sub cmdok_Click(sender As Object, e As EventArgs) Handles cmdok.Click
        If logStarted Then Exit Sub
        Dim server As String
        If Master.UserType = "client" Then
            server = Trim(cboClientServer.Text)
        Else
            server = Trim(txtServerIP.Text)
        End If
        If Trim(txtUserName.Text) = "" Or txtPassword.Text = "" Or server = "" Or Val(txtPort.Text) <= 0 Then
            MessageBox.Show("Please enter the user name, the password, the server and its port.", "Login", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        logStarted = True
        cancellogin = False
        loged = False
        cmdok.Enabled = False
        lblStatus.Text = "Connecting..."
        Application.DoEvents()
        Try
            ' A listed server name stands for its address; a white-label site for its host.
            Dim host As String = server
            If IsWhiteLabel And server = WhiteLabelSite Then
                host = WhiteLabelHost
            ElseIf serverList(server) IsNot Nothing Then
                host = serverList(server)
            End If
            Master.ServerIP = host
            ' The server's reference data (and the data server's lists) are kept in a folder named after it.
            Master.DataPath = host & "\"
            Directory.CreateDirectory(Master.SetFolder & Master.DataPath)
            Master.ServerPort = CInt(Val(txtPort.Text))
            If Master.ServerPort = 443 Then
                Master.ServerPath = "https://" & host
            Else
                Master.ServerPath = "http://" & host & ":" & Master.ServerPort
            End If
            Master.UserName = Trim(txtUserName.Text)
            PublicDiff.pass = txtPassword.Text

            Dim loginLang As Integer = Master.Lang + 1
            Dim res As String
            If Master.UserType = "broker" Then
                res = RPCmethods.Auth(Master.UserName, "", "B", "0", loginLang.ToString, "", Master.Appver, PublicDiff.pass, Master.appver2, "")
            Else
                res = RPCmethods.Auth(Master.UserName, "", "C", "0", loginLang.ToString, "", Master.Appver, PublicDiff.pass, Master.appver2, "")
            End If

            ' The replies are handled as Master.Relogin handles them.
            Dim failed As Boolean = False
            If InStr(res, "0|Your subscription has expired. You can only use the web portal", CompareMethod.Text) > 0 Then
                MessageBox.Show("Your subscription has expired. You can only use the web portal", "CybenixTrader")
                failed = True
            ElseIf InStr(res, "0|Desktop login is disabled for this user", CompareMethod.Text) > 0 Then
                playSounds.PlaySound2("Sounds\BadPassword.wav", 0, 1)
                MessageBox.Show("Desktop login is disabled for this user", "CybenixTrader")
                failed = True
            ElseIf InStr(res, "0|ASK_SEC_QUESTION", CompareMethod.Text) > 0 Then
                Dim sf As New SecurityForm
                If sf.ShowDialog = DialogResult.OK Then
                    res = Master.qUid
                Else
                    playSounds.PlaySound2("Sounds\BadPassword.wav", 0, 1)
                    MessageBox.Show("The answer you have supplied is not as per our records. Please try again.", "CybenixTrader", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    failed = True
                End If
            End If
            If Not failed Then
                If Not Strings.Left(res, 1) = "0" Then
                    Master.tmpUserID = Val(res)
                Else
                    Master.tmpUserID = 0
                    Dim i As Integer = InStr(1, res, "|", CompareMethod.Text)
                    If i > 0 Then res = Mid(res, i + 1)
                End If
                If Master.tmpUserID <= 0 Then
                    playSounds.PlaySound2("Sounds\BadPassword.wav", 0, 1)
                    If res <> "" Then
                        MessageBox.Show("Login Failed, Reason:" & vbCrLf & res, "Login", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("Login Failed, possible causes:" & vbCrLf &
                                        "- Invalid User Name or Password." & vbCrLf &
                                        "- Connection Error.", "Login", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    failed = True
                End If
            End If
            If failed Then
                lblStatus.Text = ""
                Exit Sub
            End If
            loged = True
            Master.isLogedToCybenix = True
            ' A client trades for himself: the consoles and triggers take him as the mapped user.
            If Master.UserType = "client" Then Master.mappedUserId = Master.tmpUserID.ToString
            ' The signed-in user is the broker user that the market making window's request names (BrokerNameVsID, by user name).
            Master.BrokerNameVsID(Master.UserName.ToLower) = CInt(Master.tmpUserID)

            ' What frmLog_Shown reads back next time.
            SaveSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Server", server)
            SaveSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Port", txtPort.Text)
            SaveSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "User", Trim(txtUserName.Text))
            SaveSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Ver", PublicDiff.AppVersion)
            SaveSetting(Master.AppName & Master.UserType, "Login", "UserName", Trim(txtUserName.Text))
            If chkSave.Checked Then
                SaveSetting(Master.AppName & Master.UserType, "Login", "Pass", encrypt(txtPassword.Text, "ENCRYPTION_KEY_PLACEHOLDER"))
                SaveSetting(Master.AppName & Master.UserType, "Login", "Refresh", "1")
            Else
                SaveSetting(Master.AppName & Master.UserType, "Login", "Pass", "0")
                SaveSetting(Master.AppName & Master.UserType, "Login", "Refresh", "0")
            End If
            SaveSetting(Master.AppName & Master.UserType, "Login", "LastServer", server)
            If Master.UserType = "client" And Not IsWhiteLabel Then SaveSetting(Master.AppName & Master.UserType, "ServerList", server, host)

            lblStatus.Text = "Loading..."
            Application.DoEvents()
            GetFeedOptions()
            Await Task.Factory.StartNew(Sub() DataManager.LoadMarketSettings())
            ReadMktSettings()
            ReadingMktValidities()
            ReadMktInsructions()
            ReadSecurityTypes()
            ReadMktOrderSource()
            GetWebVersion()
            If Master.UserType = "broker" Then
                ReadBrokerUsers()
            Else
                ReadUserGroupList()
            End If
            ' The data server's start (in ReadDATAFromNORVAREL) writes the connection manager's settings into "in".
            Master.objfrmConnectionManager = New FrmConnectionManager
            ' Its Invoke calls need a window handle, though the form is never shown.
            Dim cmHandle As IntPtr = Master.objfrmConnectionManager.Handle
            Await ReadDATAFromNORVAREL()
            ReadMktCustodian()
            LoadExtraSettings()
            Await getWatchLists()
            Await LoadSetupFiles()
            ' The user's default watchlist template (Set as Default, the Templates menus), looked up in the lists just
            ' read, before the watchlists load and apply it.
            Master.WLUserTemplate = GetSetting("NORVAREL", "WLDefault", Master.tmpUserID.ToString, "Black")
            If cancellogin Then Exit Sub

            Master.objMasterAPIConnection = New MasterAPIConnection
            Master.frm = New frmNewMaster3
            Master.frm.Show()
            lblStatus.Text = ""
            Me.Hide()
        Catch ex As Exception
            Master.Logger("frmLognew.cmdok_Click", Now, ex.ToString)
            lblStatus.Text = ""
            MessageBox.Show("Login Failed, Reason:" & vbCrLf & ex.Message, "Login", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            If Not loged Or cancellogin Then
                logStarted = False
                cmdok.Enabled = True
                txtUserName.Enabled = True
                txtPassword.Enabled = True
            End If
        End Try
    End Sub
#End Region

#Region "Reference data"
    ''' <summary>
    ''' Markets, tickers, currencies and groups (DataManager.LoadData), awaited by the login.
    ''' </summary>
    Public Function ReadDATAFromNORVAREL() As Task
        Return DataManager.LoadData()
    End Function

    ''' <summary>
    ''' The feed's address and port come with the general system settings, as name/value rows.
    ''' Without them the feed is taken to be on the web server's host.
    ''' </summary>
    Public Sub GetFeedOptions()
        Try
            Dim gs As String = RPCmethods.getGenral()
            Master.GenralDs = New DataSet
            Master.GenralDs.ReadXml(New StringReader(gs))
        Catch ex As Exception
            Master.Logger("GetFeedOptions", Now, ex.ToString)
        End Try
        Master.StreamServer = Master.ServerIP
        Master.StreamOrderServer = Master.ServerIP
        Try
            If Master.GenralDs.Tables.Contains("Setting") Then
                For Each dr As DataRow In Master.GenralDs.Tables("Setting").Rows
                    Select Case dr("name").ToString
                        Case "StreamServer" : Master.StreamServer = dr("value").ToString
                        Case "StreamPort" : Master.StreamPort = CInt(Val(dr("value")))
                        Case "StreamOrderServer" : Master.StreamOrderServer = dr("value").ToString
                        Case "StreamOrderPort" : Master.StreamOrderPort = CInt(Val(dr("value")))
                    End Select
                Next
            End If
        Catch ex As Exception
            Master.Logger("GetFeedOptions", Now, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Each line of the reply is one comma-separated row, in the table's column order.
    ''' </summary>
    Private Sub FillFromLines(ByVal table As DataTable, ByVal reply As String)
        table.Clear()
        If reply Is Nothing Then Exit Sub
        For Each line As String In reply.Split(New String() {vbCrLf, vbLf, vbCr}, StringSplitOptions.RemoveEmptyEntries)
            Try
                table.Rows.Add(line.Split(","c))
            Catch ex As Exception
                Master.Logger("frmLognew.FillFromLines " & table.TableName, Now, ex.Message)
            End Try
        Next
    End Sub

    Public Sub ReadingMktValidities()
        FillFromLines(Master.ObjDsAll.DtExp, Master.AllMktExpiriesStr)
    End Sub

    Public Sub ReadMktInsructions()
        FillFromLines(Master.ObjDsAll.DtMarketInstruction, Master.AllOrderInstructionsStr)
    End Sub

    Public Sub ReadSecurityTypes()
        FillFromLines(Master.ObjDsAll.DtSecurity_Types, Master.AllSecurityTypesStr)
    End Sub

    Public Sub ReadMktOrderSource()
        FillFromLines(Master.ObjDsAll.Dtordersource, Master.AllOrderSourcesStr)
    End Sub

    Public Sub ReadUserGroupList()
        FillFromLines(Master.ObjDsAll.DtUserGroup, Master.AllAuthorizedGroupMembersStr)
    End Sub

    ''' <summary>
    ''' The signed-in broker is the broker user the manual fill looks up by name.
    ''' </summary>
    Public Sub ReadBrokerUsers()
        Master.ObjDsAll.DtBrokerUsers.Clear()
        Master.ObjDsAll.DtBrokerUsers.Rows.Add(Master.tmpUserID.ToString, Master.UserName)
    End Sub

    ''' <summary>
    ''' The custodians come with the user's record (UserNameAPI, table custodian).
    ''' </summary>
    Public Sub ReadMktCustodian()
        Try
            If Master.UserType <> "client" Then Exit Sub
            Dim st As String = Master.GetSKPage(Master.ServerPath & "/API/UserNameAPI.php?userId=" & Master.tmpUserID & "&outputType=xml", False, "", 0, "", "", "", 10000, False, False)
            Dim ds As New DataSet
            ds.ReadXml(New StringReader(st))
            Master.ObjDsAll.DtCustodians.Clear()
            If ds.Tables.Contains("custodian") Then
                For Each dr As DataRow In ds.Tables("custodian").Rows
                    DataManager.UpdateCustodians(dr("custodianId").ToString, dr("name").ToString)
                    Master.ObjDsAll.DtCustodians.Rows.Add(dr("name").ToString, dr("marketId").ToString)
                Next
            End If
        Catch ex As Exception
            Master.Logger("frmLognew.ReadMktCustodian", Now, ex.ToString)
        End Try
    End Sub
#End Region

End Class
End Namespace
