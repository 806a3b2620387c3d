' Shows a live list of trade events from a streaming server. On load it copies connection settings
' into shared variables and opens a Winsock connection. On connect it sends an authentication
' line, and an accepted reply triggers a trade-events subscription. Incoming bytes build up in
' WinsockMessageQ until a null, CR or LF ends a line, and each complete line goes to
' ProcessMessage. Row lines become grid entries with the highest Seq shown first, and a close or
' error makes the form reconnect at once.
Option Compare Text

Imports CookComputing.XmlRpc
Imports System.Data.OleDb
Imports WIE
Imports CybenixNewVB
Imports MrdDataStruct

Namespace CYBENIX
Public Class FrmNewsLive
    Public LastTrades As Long
    Public LastOverallQty As Long
    ''' <summary>
    ''' Holds the unfinished part of a line between DataArrival events, so a message split across
    ''' two packets is still processed whole.
    ''' </summary>
    Dim WinsockMessageQ As String

    Dim ds As New MpTrades
    Dim LastSelectedRow As Integer
    ''' <summary>
    ''' Screen Y coordinate where the form's bottom edge is placed on load.
    ''' </summary>
    Public pos As Double
    Private LookupTickerID As Integer
    Public Delegate Sub FileListDelegat()
    Private Sub frmPrevTrade_Load1(sender As Object, e As EventArgs) Handles Me.Load
        ' Splits the grid width 1:4 between time and description, so a 500-pixel grid gives
        ' columns of 100 and 400.
        IGrid1.Columns(0).Width = IGrid1.Width / 5
        IGrid1.Columns(1).Width = IGrid1.Width / 5 * 4
        Me.Top = pos - Me.Height
        setServer(StreamServer)
        setPort(StreamPort)
        setUserName(UserName)
        setUserType(UserType)
        ConnectSocket()
        If Lang = 1 Then
            ChangeLanguage(1)
        End If
    End Sub

    ''' <summary>
    ''' Language 1 uses the alternate header and title texts, and any other value uses the English
    ''' ones.
    ''' </summary>
    Private Sub ChangeLanguage(ByVal LangId As Integer)
        If LangId = 1 Then
            Me.Text = "öÔÇÔÉ ÇáÊÏÇæáÇÊ\ÇáÃÍÏÇË"
            Me.ToolStripStatusLabel1.Text = "ÇáÍÇáÉ"
            IGrid1.Columns(0).HeaderText = "ÇáæÞÊ\ÇáÊÇÑíÎ"
            IGrid1.Columns(1).HeaderText = "ÇáæÕÝ"
        Else
            Me.Text = "öTrading System Event Viewer"
            Me.ToolStripStatusLabel1.Text = "Status"
            IGrid1.Columns(0).HeaderText = "Date\Time"
            IGrid1.Columns(1).HeaderText = "Description"
        End If
    End Sub


    Private Sub FrmNewsLive_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        IsTradeEventOpened = False
    End Sub

    Private Sub frmPrevTrade_Load(sender As Object, e As EventArgs) Handles Me.Load
        IGrid1.Columns(0).Width = IGrid1.Width / 5
        IGrid1.Columns(1).Width = IGrid1.Width / 5 * 4
        Me.Top = pos - Me.Height
        setServer(StreamServer)
        setPort(StreamPort)
        setUserName(UserName)
        setUserType(UserType)
        ConnectSocket()
    End Sub


    ''' <summary>
    ''' These setters store their untyped arguments in shared variables that ConnectSocket and the
    ''' Winsock handlers read later.
    ''' </summary>
    Sub setUserName(ByVal txtUserName)
        UserName = txtUserName
    End Sub

    Sub setUserType(ByVal txtUserType)
        UserType = txtUserType
    End Sub

    Sub setServer(ByVal txtServer)
        StreamServer = txtServer
    End Sub

    Sub setPort(ByVal intPort)
        StreamPort = intPort
    End Sub


    ''' <summary>
    ''' Reconnects as soon as the server closes the socket and shows the orange status until
    ''' ConnectEvent turns it green.
    ''' </summary>
    Private Sub Winsock1_CloseEvent(sender As Object, e As EventArgs) Handles Winsock1.CloseEvent
        Winsock1.Close()
        Winsock1.Connect(StreamServer, StreamPort)
        Label3.Text = "Resoving Host"
        Label3.BackColor = Color.Orange
    End Sub

    Private Sub Winsock1_ConnectEvent(sender As Object, e As EventArgs) Handles Winsock1.ConnectEvent
        ' Escaping keeps quotes or ampersands in the credentials from breaking the attribute
        ' values, and no login is sent when UserName is empty.
        If UserName <> "" Then SendData("<Authentication UserName=""" & System.Security.SecurityElement.Escape(CStr(UserName)) & """ Password=""" & System.Security.SecurityElement.Escape(CStr(pass)) & """ UserType=""" & System.Security.SecurityElement.Escape(CStr(UserType)) & """ />")
        Label3.Text = "Connected"
        Label3.BackColor = Color.FromArgb(255, 97, 192, 80)
    End Sub


    ''' <summary>
    ''' Exceptions are swallowed here, so a failed first connect simply leaves the status unchanged.
    ''' </summary>
    Sub ConnectSocket()
        Try
            Winsock1.RemoteHost = StreamServer
            Winsock1.RemotePort = StreamPort
            Winsock1.Connect(StreamServer, StreamPort)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Winsock1_DataArrival(sender As Object, e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles Winsock1.DataArrival
        Dim txt As Object
        Winsock1.GetData(txt)

        Dim Data As String
        ' Chr maps each byte through the system ANSI code page, one character per byte.
        For Each chr4 As Byte In txt
            Data &= Chr(chr4)
        Next
        Dim message As String = Data

        Dim CharCounter As Long
        ' Each terminator flushes the queue, so "AB" CR LF "C" processes "AB", flushes an empty
        ' queue on LF (ignored), and keeps "C" for the next event.
        For CharCounter = 1 To Len(message)
            If Mid(message, CharCounter, 1) <> vbNullChar And Mid(message, CharCounter, 1) <> vbCr And Mid(message, CharCounter, 1) <> vbLf Then
                WinsockMessageQ = WinsockMessageQ & Mid(message, CharCounter, 1)
            Else
                Dim WinsockMessage As String = WinsockMessageQ
                WinsockMessageQ = ""
                ProcessMessage(WinsockMessage)
            End If
        Next
        Label3.Text = "Connected"
        Label3.BackColor = Color.FromArgb(255, 97, 192, 80)
    End Sub

    Sub SendData(ByVal strMessage As String)
        ' The trailing CR matches the line framing that DataArrival uses for incoming data.
        Winsock1.SendData(strMessage & vbCr)
    End Sub

    Private Sub ProcessMessage(Optional ByVal strProcess As String = "")
        If strProcess = "" Then strProcess = WinsockMessageQ

        If strProcess = "" Then Exit Sub

        Dim a, b As Integer
        Dim Desc1, DateStr As String
        ' The literal is exactly 30 characters long, so only a reply starting with Value="1"
        ' triggers the subscription.
        If LCase(Strings.Left(strProcess, 30)) = LCase("<AuthenticationReply Value=""1""") Then
            Dim msg As String = "<TradeEventsSubscribeRequest />"
            SendData(msg)
        Else
            ' Values are read up to the next single quote, so "<row DateTime='10:01'
            ' Description='Halt' />" gives DateStr "10:01" and Desc1 "Halt".
            If LCase(Strings.Left(strProcess, 5)) = "<row " Then
                Dim StrMeta1 As String = "DateTime='"
                a = InStr(1, strProcess, StrMeta1, vbTextCompare)
                If a > 0 Then
                    a = a + Len(StrMeta1)
                    b = InStr(a, strProcess, "'", vbTextCompare)
                    DateStr = Mid(strProcess, a, b - a)
                End If

                Dim StrMeta2 As String = "Description='"
                a = InStr(1, strProcess, StrMeta2, vbTextCompare)
                If a > 0 Then
                    a = a + Len(StrMeta2)
                    b = InStr(a, strProcess, "'", vbTextCompare)
                    Desc1 = Mid(strProcess, a, b - a)
                End If
            End If
            ' Any line without a DateTime value, including non-row lines, adds nothing to the
            ' grid.
            If DateStr = "" Then
                Exit Sub
            End If
            DsNews.DtNews.AddDtNewsRow(DateStr, Desc1)
            Dim myView As New DataView
            myView.Table = DsNews.DtNews
            ' A fresh view sorted by Seq descending is rebound after each insert, which keeps
            ' higher Seq values at the top.
            myView.Sort = "Seq DESC"
            IGrid1.DataSource = myView
        End If
    End Sub

    Private Sub Winsock1_Error(sender As Object, e As AxMSWinsockLib.DMSWinsockControlEvents_ErrorEvent) Handles Winsock1.Error
        ' Same reconnect path as CloseEvent, so socket errors retry without waiting.
        Winsock1.Close()
        Winsock1.Connect(StreamServer, StreamPort)
        Label3.Text = "Resovling Host"
        Label3.BackColor = Color.Orange
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub frmMarketTrades_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Keeps the 1:4 column split when the form is resized.
        IGrid1.Columns(0).Width = IGrid1.Width / 5
        IGrid1.Columns(1).Width = IGrid1.Width / 5 * 4
    End Sub

    Private Sub frmPrevTrade_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub

    Private Sub IGrid1_CellClick(sender As Object, e As DataGridViewCellEventArgs)
        ' RowIndex is -1 when a header cell is clicked.
        LastSelectedRow = e.RowIndex
    End Sub

End Class
End Namespace
