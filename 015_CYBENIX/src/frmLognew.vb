' Runs the login window of the client. When the form is first shown, it starts local services and
' restores the saved server, port, user and password settings. It chooses which server entry to
' preselect, and it can submit the login itself when automatic login is set up. ReadMktSettings
' turns the market XML held in Master.AllMktDataStr into shared Master lookup tables keyed by
' symbol, and uses GetWeekDays to find each market's last business day. Session cookies from the
' embedded browsers are copied into Master.PHP. Most steps swallow their own exceptions so that
' one failure does not stop the steps after it.
Option Compare Text
Imports System.IO
Imports Charting
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports CookComputing.XmlRpc
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Xml.Serialization
Imports System.Security.Cryptography
Imports Telerik.WinControls
Imports ZalriVio
Imports Telerik.WinControls.UI
Imports System.Net
Imports Newtonsoft.Json
Imports CYBENIX.MainEntry
Imports System.Windows.Forms.Integration
Imports CYBENIX
Imports SuperSocket.SocketBase
Namespace CYBENIX
Partial Public Class frmLognew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the saved Login/Refresh setting read in frmLog_Shown; a value of 1 keeps chkSave
    ''' checked, but only while the user name and password are both filled in.
    ''' </summary>
    Dim Refresh1 As Integer
    ''' <summary>
    ''' Set to True by WebBrowser2_DocumentCompleted when it finds a cookie segment containing PHP.
    ''' </summary>
    Public loged As Boolean
    ''' <summary>
    ''' Read in frmLog_Shown. When it is True for a client that is not white-label, a background
    ''' thread calls GetFreashServerList to refresh the server list.
    ''' </summary>
    Private ServerListLoadedFormCache As Boolean

    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtServerIP As System.Windows.Forms.TextBox
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents WebBrowser2 As System.Windows.Forms.WebBrowser
    Friend WithEvents chkSave As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboClientServer As System.Windows.Forms.ComboBox

#Region "Functions"

    ''' <summary>
    ''' Parses Master.AllMktDataStr as XML into a DataSet and reads its second table, one row per
    ''' market. It fills several Master dictionaries keyed by symbol, and the first row seen for a
    ''' symbol wins. It also works out each market's last business day from its businessDays mask.
    ''' </summary>
    Sub ReadMktSettings()
        Try
            Dim objStrReaderMKT As New System.IO.StringReader(Master.AllMktDataStr)
            Dim objDSMkt As New Data.DataSet
            objDSMkt.ReadXml(objStrReaderMKT)
            ' Each row has its own Try, so a bad row is logged and the loop goes on with the next
            ' market.
            For Each drMKT As Data.DataRow In objDSMkt.Tables(1).Rows
                Try
                    ' This key is not trimmed, unlike the keys of the other maps, so a symbol with
                    ' surrounding spaces gets a different key here than elsewhere.
                    If Not Master.MKTVsPersc.ContainsKey(drMKT("symbol").ToString) Then
                        Master.MKTVsPersc.Add(drMKT("symbol").ToString, drMKT("decimalPrecision"))


                    End If
                    If Not Master.MktsVsMKTFullName.ContainsKey(drMKT("symbol").ToString.Trim) Then

                        Master.MktsVsMKTFullName.Add(drMKT("symbol").ToString.Trim, drMKT("description"))

                    End If
                    ' Each map below is filled in its own Try, so a missing or bad column skips
                    ' only that map for this row.
                    Try
                        If Not Master.CuIDVsPers.ContainsKey(drMKT("currencyId").ToString.Trim) Then
                            Master.CuIDVsPers.Add(drMKT("currencyId").ToString.Trim, drMKT("decimalPrecision").ToString.Trim)
                        End If
                    Catch ex As Exception
                        Master.Logger("Currency    ", Now, ex.Message)
                    End Try
                    Try
                        If Not Master.MKTvsAllowManualFill.ContainsKey(drMKT("symbol").ToString.Trim) Then
                            Master.MKTvsAllowManualFill.Add(drMKT("symbol").ToString.Trim, drMKT("allowManualFill").ToString.Trim)
                        End If
                    Catch ex As Exception
                    End Try
                    Try
                        If Not Master.MKTvsEnableOrderSuspension.ContainsKey(drMKT("symbol").ToString.Trim) Then
                            Master.MKTvsEnableOrderSuspension.Add(drMKT("symbol").ToString.Trim, drMKT("EnableOrderSuspension").ToString.Trim)
                        End If
                    Catch ex As Exception
                    End Try
                    Try

                        If Not Master.MKTvsRegion.ContainsKey(drMKT("symbol").ToString.Trim) Then

                            ' A blank region is stored as "Other". NumberOfRegions collects each
                            ' distinct region name once, in first-seen order.
                            If drMKT("region").ToString.Trim <> "" Then
                                Master.MKTvsRegion.Add(drMKT("symbol").ToString.Trim, drMKT("region").ToString.Trim)
                                If Not Master.NumberOfRegions.Contains(drMKT("region").ToString.Trim) Then
                                    Master.NumberOfRegions.Add(drMKT("region").ToString.Trim)

                                End If
                            Else
                                Master.MKTvsRegion.Add(drMKT("symbol").ToString.Trim, "Other")
                                If Not Master.NumberOfRegions.Contains("Other") Then
                                    Master.NumberOfRegions.Add("Other")
                                End If

                            End If
                        End If

                    Catch ex As Exception
                    End Try

                    ' Stays "-1" when the mask is not exactly seven characters long or has no
                    ' working day.
                    Dim LastWordkingDay As String = "-1"
                    Try
                        Dim dic As Generic.Dictionary(Of String, String) = GetWeekDays(drMKT("businessDays").ToString.Trim)
                        If dic IsNot Nothing Then
                            If dic.Count = 7 Then
                                Dim Temp As Integer = -1
                                Dim valid As Boolean = False
                                Dim cur As Boolean = False
                                ' Index 0 is treated as Saturday, as the Select Case below shows.
                                ' valid means the previous day was a working day.
                                If dic(0) = 1 Then
                                    cur = True
                                    valid = True
                                End If

                                Dim i As Integer
                                ' Stops at the first working day that is followed by a non-working
                                ' day, so the result is the end of the first run of working days.
                                For i = 1 To dic.Count - 1
                                    If dic(i) = 1 Then
                                        cur = True
                                    Else
                                        cur = False
                                    End If
                                    ' Example "1111100": days 0 to 4 are on, and at i=5 the
                                    ' previous day was on but the current one is off, so Temp=4,
                                    ' which is Wednesday. Example "0111110" gives Temp=5, which is
                                    ' Thursday.
                                    If valid And Not cur Then
                                        Temp = i - 1
                                        Exit For
                                    End If
                                    valid = cur

                                Next
                                ' If the loop ends without an early exit, i is 7, so a mask ending
                                ' in a working day gives Temp=6, which is Friday. For example,
                                ' "1111111" gives Friday.
                                If Temp = -1 And cur Then
                                    Temp = i - 1
                                End If
                                Select Case Temp.ToString
                                    Case "0"
                                        LastWordkingDay = "Saturday"
                                    Case "1"
                                        LastWordkingDay = "Sunday"
                                    Case "2"
                                        LastWordkingDay = "Monday"
                                    Case "3"
                                        LastWordkingDay = "Tuesday"
                                    Case "4"
                                        LastWordkingDay = "Wednesday"
                                    Case "5"
                                        LastWordkingDay = "Thursday"
                                    Case "6"
                                        LastWordkingDay = "Friday"

                                    Case Else
                                        LastWordkingDay = "-1"
                                End Select
                            Else
                                LastWordkingDay = "-1"
                            End If


                        End If

                        ' A mask character other than 0 or 1 makes the numeric comparison above
                        ' throw, so no last-working-day entry is added for that symbol.
                        If Not Master.MKTLastWorkingDay.ContainsKey(drMKT("symbol").ToString.Trim) Then

                            Master.MKTLastWorkingDay.Add(drMKT("symbol").ToString.Trim, LastWordkingDay)

                        End If


                    Catch ex As Exception
                    End Try

                Catch ex As Exception
                    Master.Logger("MKTIDvsAllowManualFill filling ", Now, ex.ToString)
                End Try
            Next
        Catch ex As Exception
            Master.Logger("Market Setting   ", Now, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Splits a seven-character day mask into entries keyed "0" to "6", one character each. Any
    ''' other length returns an empty dictionary, not Nothing.
    ''' </summary>
    Function GetWeekDays(WDs As String) As Generic.Dictionary(Of String, String)
        Dim dic As New Generic.Dictionary(Of String, String)
        If WDs.Length = 7 Then
            dic.Add("0", WDs.Substring(0, 1))
            dic.Add("1", WDs.Substring(1, 1))
            dic.Add("2", WDs.Substring(2, 1))
            dic.Add("3", WDs.Substring(3, 1))
            dic.Add("4", WDs.Substring(4, 1))
            dic.Add("5", WDs.Substring(5, 1))
            dic.Add("6", WDs.Substring(6, 1))


        End If
        Return dic
    End Function

    Private Sub TestME()

    End Sub

#Region "ExtraFunctions"
#End Region
#Region "Forms Events"
    Private Sub frmLognew_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
    End Sub
    Private Sub frmLog_LostFocus(sender As Object, e As System.EventArgs) Handles Me.LostFocus
        Me.BringToFront()
    End Sub
#End Region
#Region "Extra Functions"


    ''' <summary>
    ''' Deletes every file and subfolder under path, depth first, then removes path itself.
    ''' </summary>
    Sub DelFiles(ByVal path As String)

        Dim filename

        filename = 0

        ' Dir keeps one shared listing state, and the attributes make hidden, system and directory
        ' entries appear too.
        filename = Dir(path & "\*.*", FileAttribute.Hidden + FileAttribute.System + FileAttribute.Directory)

        Do While filename <> ""

            If filename <> "." And filename <> ".." Then

                ' A zero Directory bit means the entry is a file. Its attributes are reset to
                ' normal first so that read-only or hidden files can be killed.
                If (GetAttr(path & "\" & filename) And FileAttribute.Directory) = 0 Then

                    SetAttr(path & "\" & filename, vbNormal)

                    Kill(path & "\" & filename)

                Else

                    ' The recursive call reuses Dir and so destroys this level's listing. Dir is
                    ' therefore called again with the pattern to restart the listing of path.
                    Call DelFiles(path & "\" & filename)

                    filename = Dir(path & "\*.*", FileAttribute.Hidden + FileAttribute.System + FileAttribute.Directory)

                End If

            End If

            filename = Dir()

        Loop

        ' RmDir only succeeds on an empty folder, which is why it runs after the loop has cleared
        ' the contents.
        RmDir(path) 'remove the folder

    End Sub

    ''' <summary>
    ''' The sender is used late-bound, so this works for any of the three text boxes and selects
    ''' their whole text on focus.
    ''' </summary>
    Private Sub alltxt_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
             Handles txtUserName.GotFocus, txtPassword.GotFocus, txtServerIP.GotFocus
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub txtServerIP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtServerIP.KeyPress

    End Sub
    Private Sub txtServerIP_TextChanged(sender As Object, e As EventArgs) Handles txtServerIP.TextChanged

    End Sub
    Public WithEvents web As New exBrowser
    ''' <summary>
    ''' Copies the whole cookie string of the exBrowser page into Master.PHP. Any failure is
    ''' ignored.
    ''' </summary>
    Private Sub web_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles web.DocumentCompleted
        Try
            Dim cokies() As String = web.Document.Cookie.ToString.Split("=")
            Master.PHP = web.Document.Cookie.ToString
        Catch exx As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Looks through the ';'-separated cookies for any segment containing PHP, ignoring case, and
    ''' stores the part after '=' in Master.PHP. If several segments match, the last one wins. A
    ''' segment with no '=' throws, and the error is swallowed.
    ''' </summary>
    Private Sub WebBrowser2_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) 'reads cokie from browser
        Try
            Dim cokies() As String = WebBrowser2.Document.Cookie.ToString.Split(";")
            Dim Cnt As Integer
            For Cnt = 0 To cokies.Length - 1
                If InStr(cokies(Cnt), "PHP", CompareMethod.Text) <> 0 Then
                    Dim cok() As String
                    cok = cokies(Cnt).Split("=")
                    Master.PHP = cok(1)
                    loged = True
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Reads option flags from the TradeOptions section only when Master.CheckForExtraSetting is
    ''' set. Each flag is only ever set to True here, never cleared, so a flag already on stays on.
    ''' </summary>
    Sub LoadExtraSettings()
        If Master.CheckForExtraSetting = True Then
            ' GetSetting returns a string, which is compared numerically with 1. Only "1" turns a
            ' flag on, and the default "0" leaves it unchanged.
            If GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "TradeOptions", "isEnabled", "0") = 1 Then
                Master.IsExtraSettingsEnabled = True
            End If
            ' The sub-flags are read only when extra settings are enabled, whether by this call or
            ' earlier.
            If Master.IsExtraSettingsEnabled Then
                If GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "TradeOptions", "TradeDisabled", "0") = 1 Then
                    Master.IsTradingDisabled = True
                End If
                If GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "TradeOptions", "WebDisabled", "0") = 1 Then
                    Master.IsWebDisabled = True
                End If
                If GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "TradeOptions", "UpgradeDisabled", "0") = 1 Then
                    Master.IsUpgradeDisabled = True
                End If
                If GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "TradeOptions", "loginAuto", "0") = 1 Then
                    Master.IsloginAuto = True
                End If
                If GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "TradeOptions", "UserSwitching", "0") = 1 Then
                    Master.IsUserSwitchingEnabled = True
                End If
                If GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "TradeOptions", "ChartDisabled", "0") = 1 Then
                    Master.IsChartDisabled = True
                End If
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Runs the startup sequence in order: start services, restore connection fields, choose the
    ''' server, decide whether this is a new server, close the splash form, restore credentials,
    ''' load precision options, and finally auto-login.
    ''' </summary>
    Private Sub frmLog_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        CheckWebForWhatsNew()

        ' The WCF and MDP servers are started in separate Try blocks, so a failure in one does not
        ' stop the other or the login setup.
        Try
            wcfserver.startWCFServer()

        Catch ex As Exception
        End Try
        Try
            StartMDPServer()
        Catch ex As Exception
        End Try
        ' A failure anywhere in this block skips the rest of it, including closing the splash form
        ' and restoring credentials.
        Try
            Dim CServer, cPort, cUser, CVer As String

            CServer = GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Server", "0")
            cPort = GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Port", "80")
            cUser = GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "User", "0")

            CVer = GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Ver", "0")
            txtPort.Text = cPort

            If Master.UserType = "client" Then

                Dim lastserver As String = GetSetting(Master.AppName & Master.UserType, "Login", "LastServer", "CybenixTrader")

                ' A Host value of "0" means not white-label. Otherwise the white-label site and
                ' port replace the last server and the saved port.
                WhiteLabelHost = GetSetting("CybenixTrader", "IsWhiteLabel", "Host", "0")
                If WhiteLabelHost = "0" Then
                    IsWhiteLabel = False
                Else
                    IsWhiteLabel = True
                    WhiteLabelSite = GetSetting("CybenixTrader", "IsWhiteLabel", "Site", "0")
                    WhiteLabelPort = GetSetting("CybenixTrader", "IsWhiteLabel", "Port", "80")
                    lastserver = WhiteLabelSite
                    cPort = WhiteLabelPort
                    txtPort.Text = WhiteLabelPort
                    WhiteLabelSiteInfo = GetSetting("CybenixTrader", "IsWhiteLabel", "SiteAr", "0")


                End If

                getServerList()
                Application.DoEvents()
                If Not IsWhiteLabel Then
                    ' Refreshes the server list in the background only when the list came from a
                    ' cache and this is not a white-label setup.
                    If ServerListLoadedFormCache Then
                        Dim GetFreashListTHr As New System.Threading.Thread(Sub() GetFreashServerList(False))

                        GetFreashListTHr.Start()
                    End If
                End If
                ' Matches by substring, so the first item whose text contains lastserver is
                ' selected.
                For i As Integer = 0 To cboClientServer.Items.Count - 1
                    If cboClientServer.Items.Item(i).ToString.IndexOf(lastserver) >= 0 Then
                        cboClientServer.SelectedIndex = i
                        cboClientServer.Text = lastserver
                        Exit For
                    End If

                Next
                ' Clients pick their server in cboClientServer; the same-server check below reads
                ' txtServerIP.
                txtServerIP.Text = cboClientServer.Text
            Else

                If Master.IsZenratraHub Then
                    Me.Text = Master.WhiteCompanyName & " " & PublicDiff.AppVersion
                Else
                    Me.Text = "CybenixTrader " & PublicDiff.AppVersion

                End If
            End If

            ' The chart form is created only to read its curver, then disposed right away. The
            ' version is then saved as OLDCHVer below.
            Dim FChart As New Charting.frmMainChartWpf
            Dim CurChVer As String = FChart.curver
            FChart.Dispose()
            Dim LastChVer As String = GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "OLDCHVer", "-1")

            ' Brokers take their server from ComboBox2 instead of the client server list.
            If Master.UserType = "broker" Then
                txtServerIP.Text = ComboBox2.Text

                Master.ServerIP = txtServerIP.Text

            Else
            End If

            Try

                SaveSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "OLDCHVer", CurChVer)
            Catch ex As Exception
            End Try

            ' Option Compare Text makes these comparisons case-insensitive. The connection counts
            ' as the same server only when server, port, user and application version all match
            ' the saved values. Otherwise the server box is reset to the fixed host.
            ' The check reads the user name box, which the saved name fills further down.
            txtUserName.Text = GetSetting(Master.AppName & Master.UserType, "Login", "UserName", "")
            If Trim(CServer) = Trim(txtServerIP.Text) And Trim(cPort) = Trim(txtPort.Text) And Trim(cUser) = Trim(txtUserName.Text) And Trim(CVer) = Trim(PublicDiff.AppVersion) Then
                Master.newServer = False
            Else
                Master.newServer = True
                txtServerIP.Text = "www.zagtrader.com"
            End If

            ' Closes only the first open form named SplashScreen1.
            For Each FrmOpen As Form In My.Application.OpenForms
                If FrmOpen.Name = "SplashScreen1" Then
                    FrmOpen.Close()
                    Exit For
                End If
            Next
            ShowInTaskbar = True
            Activate()
            Dim tem As String
            ' The numeric default 0 becomes the string "0", which the checks below treat as
            ' "nothing saved".
            tem = GetSetting(Master.AppName & Master.UserType, "Login", "UserName", 0)

            Dim tem1 As String
            tem1 = GetSetting(Master.AppName & Master.UserType, "Login", "Pass", 0)
            tem1 = decrypt(tem1, "ENCRYPTION_KEY_PLACEHOLDER")
            Refresh1 = GetSetting(Master.AppName & Master.UserType, "Login", "Refresh", 0)
            If tem <> "0" Then
                txtUserName.Text = tem
            End If

            If tem1 <> "0" Then
                txtPassword.Text = tem1
            End If

            If Refresh1 = 1 Then
                chkSave.Checked = True

                ' Remember-me stays on only when both the user name and the password are at least
                ' two characters long.
                If txtUserName.TextLength > 1 And txtPassword.TextLength > 1 Then

                Else
                    chkSave.Checked = False
                End If
            Else
                ' Without the Refresh flag, a restored password is cleared and the user name is
                ' selected for retyping.
                txtPassword.Text = ""
                txtUserName.SelectAll()
            End If

        Catch ex As Exception
        End Try

        Application.DoEvents()

        Try

            ' Reads the average-price precision options: the default-precision flag defaults to
            ' True and the value defaults to 5.
            Master.UseDefaultAvgPrecision = GetSetting("CybenixTrader", "Options", "UseAveragePrecision", "True")
            Master.AvgPrecision = GetSetting("CybenixTrader", "Options", "AveragePrecisionVal", "5")
        Catch ex As Exception

        End Try
        Try
            ' Auto-login needs all four TradeOptions values to be set, not the default "0". The
            ' credential boxes are then locked and cmdok_Click is called with Nothing for both
            ' arguments.
            If Master.IsloginAuto Then
                Dim UserNameClient As String
                Dim UserPasswordClient As String
                Dim UserServerName As String
                Dim UserPort As String
                UserNameClient = GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "TradeOptions", "UserName", "0")
                UserPasswordClient = GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "TradeOptions", "password", "0")
                UserServerName = GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "TradeOptions", "server", "0")
                UserPort = GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "TradeOptions", "port", "0")
                If UserNameClient <> "0" And UserPasswordClient <> "0" And UserServerName <> "0" And UserPort <> "0" Then

                    txtUserName.Text = UserNameClient
                    txtPassword.Text = UserPasswordClient
                    cboClientServer.Text = UserServerName
                    txtPort.Text = UserPort

                    txtUserName.Enabled = False
                    txtPassword.Enabled = False
                    cmdok_Click(Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    Public Sub goout()

    End Sub

    Private Sub cmdExit_Leave(sender As Object, e As EventArgs) Handles cmdExit.Leave
        txtUserName.Focus()
    End Sub

    Private Sub cmdExit_LostFocus(sender As Object, e As EventArgs) Handles cmdExit.LostFocus
        txtUserName.Focus()
    End Sub

    ''' <summary>
    ''' Copies a folder tree recursively. Without Overwrite, only files missing at the destination
    ''' are copied. A missing source folder does nothing.
    ''' </summary>
    Public Sub CopyDirectory(ByVal SourcePath As String, ByVal DestPath As String, Optional ByVal Overwrite As Boolean = False)

        Try

            Dim SourceDir As New DirectoryInfo(SourcePath)

            Dim DestDir As New DirectoryInfo(DestPath)

            If SourceDir.Exists Then
                If Not DestDir.Parent.Exists Then
                End If
                ' DirectoryInfo.Create also creates any missing parent folders of the destination.
                If Not DestDir.Exists Then DestDir.Create()

                Dim fileSystemInfo As FileInfo
                For Each fileSystemInfo In SourceDir.GetFiles

                    ' Per-file errors are swallowed so that one locked file does not stop the rest
                    ' of the copy. Other errors reach the outer Catch and are shown in a message
                    ' box.
                    Try
                        If Overwrite Then

                            fileSystemInfo.CopyTo(Path.Combine(DestDir.FullName, fileSystemInfo.Name), True)

                        Else

                            If Not System.IO.File.Exists(Path.Combine(DestDir.FullName, fileSystemInfo.Name)) Then fileSystemInfo.CopyTo(Path.Combine(DestDir.FullName, fileSystemInfo.Name), False)

                        End If
                    Catch ex As Exception

                    End Try

                Next
                fileSystemInfo = Nothing

                ' Copy each subDirectory using recursion

                Dim subdir As DirectoryInfo

                ' Each subfolder is copied into a folder of the same name under the destination,
                ' with the same Overwrite choice.
                For Each subdir In SourceDir.GetDirectories

                    CopyDirectory(subdir.FullName, Path.Combine(DestDir.FullName, subdir.Name), Overwrite)

                Next

            Else

            End If

            SourceDir = Nothing

            DestDir = Nothing

        Catch ex As Exception

            MsgBox(ex.ToString)

        End Try

    End Sub
    ''' <summary>
    ''' Returns the last mini watchlist name saved under MiniWatchlist/LastWL, defaulting to "My Web
    ''' Watchlist".
    ''' </summary>
    Public Function GetLastMiniWL() As String
        Dim ext As String = ""
        ext = GetSetting("CYBENIX", "MiniWatchlist", "LastWL", "My Web Watchlist")

        Return ext
    End Function
#End Region

#Region "Tab Buttons"

#End Region
End Class

End Namespace
