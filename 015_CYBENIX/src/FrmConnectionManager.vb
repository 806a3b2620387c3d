' Option Compare Text makes every string comparison in this file case-insensitive, so the "client"
' user-type check and the "Chart" control-name match ignore letter case. The form acts as a hub
' for market data: it declares events that other code subscribes to, opens streaming TCP socket
' controls hosted inside arr, and polls the price quote API over HTTP. Quote responses go to
' ProcessHttpData. The code shares state through reference-count tables: HtPortfolioSymbols for
' streamed symbols and HtHTTPConnection for polled tickers. Master.PricesURLhash2 holds the keys
' of quote requests that are still in flight.
Option Compare Text

Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmConnectionManager
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'FrmConnectionManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(634, 239)
        Me.ForeColor = System.Drawing.SystemColors.Control
        Me.Icon = My.Resources.Resources.CybenixTrader_64
        Me.Name = "FrmConnectionManager"
        Me.ShowInTaskbar = False
        Me.Text = "frmNewConnectionManager"
        Me.ResumeLayout(False)

    End Sub

#Region "New Stream"
    ''' <summary>
    ''' VB backs this event with the hidden WatchlistDataEvent delegate field, which
    ''' GetWLDataEventCount reads.
    ''' </summary>
    Public Event WatchlistData As WatchlistDataEventHandler

#End Region

#Region "Event changing App Image"
    Public Event connectionStatus As connectionStatusEventHandler
    Public Event watchlistMsg As watchlistMsgEventHandler

    Public Event ServerStatus As ServerStatusEventHandler

    Public Refresh As Boolean

    Public Event IDConnStatus As IDConnStatusEventHandler
    Public StreamAvailable As Boolean

    ''' <summary>
    ''' In the code here, StreamAvailable is set only through this method.
    ''' </summary>
    Public Sub SreamState(status As Boolean)
        StreamAvailable = status
    End Sub



    Public Sub PlayImage(dir As Boolean)

    End Sub

    Private TimerItemidc As Threading.Timer

    ''' <summary>
    ''' Counts the handlers on the form instance held by Master.objfrmConnectionManager, which may
    ''' not be Me. With no subscribers the delegate is Nothing, so GetInvocationList throws, the
    ''' exception is swallowed and the function returns its default of 0.
    ''' </summary>
    Public Function GetWLDataEventCount() As Integer
        Try
            Dim sscount As Integer = 0
            sscount = Master.objfrmConnectionManager.WatchlistDataEvent.GetInvocationList.Length
            Return sscount
        Catch ex As Exception

        End Try
    End Function

#End Region

#Region "Get Watchlist from pricequotet.php"


    ''' <summary>
    ''' Posts tstamp, tickerId and marketIndexOnly as form fields to the quote API and passes the
    ''' raw reply straight to ProcessHttpData. Any failure is silently ignored.
    ''' </summary>
    Public Sub GetWatchlist2(tickers As String)
        Try
            Dim referenceData As String = Master.ServerPath.ToString & "/api/pricequoteapi.php?tstamp=" & _
                Me.TstampOfpriceQuoteAPI & "&tickerId=" & tickers & "&marketIndexOnly=0"

            Dim server As String = Master.ServerPath.ToString & "/api/pricequoteapi.php"

            Dim items As New Dictionary(Of String, String)
            items.Add("tstamp", Me.TstampOfpriceQuoteAPI)
            items.Add("tickerId", tickers)
            items.Add("marketIndexOnly", "0")
            Dim xfgt As String = Master.PostSKPage(server, items)
            ProcessHttpData(xfgt)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sends the same request as GetWatchlist2 but returns the raw reply to the caller without
    ''' processing it. After an exception is logged, the function returns Nothing.
    ''' </summary>
    Public Function GetTickerWatchlistforMDP(tickers As String) As String
        Try
            Dim mdp As String = ""
            Dim referenceData As String = Master.ServerPath.ToString & "/api/pricequoteapi.php?tstamp=" & _
                Me.TstampOfpriceQuoteAPI & "&tickerId=" & tickers & "&marketIndexOnly=0"

            Dim server As String = Master.ServerPath.ToString & "/api/pricequoteapi.php"

            Dim items As New Dictionary(Of String, String)
            items.Add("tstamp", Me.TstampOfpriceQuoteAPI)
            items.Add("tickerId", tickers)
            items.Add("marketIndexOnly", "0")
            Dim xfgt As String = Master.PostSKPage(server, items)

            Return xfgt
        Catch ex As Exception
            Master.Logger("GetTickerWatchlistforMDP() ", Now, ex.ToString)
        End Try

    End Function

#End Region

    ''' <summary>
    ''' The callback expects the asynchronous state object to be the TcpClient being connected; any
    ''' other type makes the CType cast throw.
    ''' </summary>
    Public Sub connected(ar As IAsyncResult)
        Dim client As System.Net.Sockets.TcpClient = CType(ar.AsyncState, System.Net.Sockets.TcpClient)
        If client.Connected = True Then
            Me.youCanConnect = True
        Else
            Me.youCanConnect = True
        End If
    End Sub

#Region "When new Data is Arriving From Server Web"

    ''' <summary>
    ''' Relays the message to watchlistMsg subscribers with the same argument order.
    ''' </summary>
    Public Sub watchlistMsgHandler(ByVal TickerId As String, ByVal Msg As String, ByVal Mkt As String)
        RaiseEvent watchlistMsg(TickerId, Msg, Mkt)
    End Sub
#End Region

#Region "RegisteryNewMechanizim"


    Public Sub ReadingPorfoilio(ID As String, Ds As DsObjects.DtNewPortfDataTable)
        Try
        Catch ex As Exception

        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Users of type "client" get no order stream. For everyone else, the order socket is hosted in
    ''' arr and all of its handlers are attached before Connect, so no early event is missed.
    ''' </summary>
    Public Sub ConnectToOrderCOnnection()
        If (Master.UserType = "client") Then
            Exit Sub
        End If
        Try
            Dim sock As New ZallaRex.SocketTCP
            Master.IsRealTimeWatchlist = True
            sock.IsRealTimeWatchlist = True
            sock.MKT = "Order"
            sock.Name = "Order"
            sock.Height2 = 1
            sock.IsOrderConnection = True
            ' Adding the socket to arr.Controls keeps it alive, and code that walks arr by control
            ' name can find it.
            arr.Controls.Add(sock)
            AddHandler sock.OnConnect, AddressOf sock_OnConnect
            AddHandler sock.OnSendComplete, AddressOf Done
            AddHandler sock.Disc, AddressOf Disc
            AddHandler sock.Authnticated, AddressOf Authnticated 'When a Symbol Connect--
            AddHandler sock.AuthnticatedRefresh, AddressOf AuthnticatedRefresh
            AddHandler sock.connected, AddressOf con
            AddHandler sock.OnClose, AddressOf sock_OnClose
            AddHandler sock.OnError, AddressOf onError
            ' Only the order socket routes incoming order text to OrderData; the chart socket
            ' below has no such handler.
            AddHandler sock.OrderData, AddressOf OrderData
            sock.Connect(Master.StreamOrderServer, Master.StreamOrderPort)

        Catch ex As Exception
            Master.Logger("Socket ", Now, ex.Source & vbCrLf & ex.StackTrace)
        End Try
    End Sub

#Region "Functions"

    Private Sub KillObject(Sock2 As ZallaRex.SocketTCP)
        Sock2.AppIsClosing()
    End Sub

    ''' <summary>
    ''' Any exception from the master API processing is swallowed here, so it never reaches the
    ''' socket that raised the event.
    ''' </summary>
    Public Sub OrderData(str As String)
        Try
            Master.objMasterAPIConnection.OrderFromSOLVOVIAProcess(str)

        Catch ex As Exception
        End Try
    End Sub

    Private IDCavilable As Boolean
#End Region

    ''' <summary>
    ''' The key is the trimmed upper-case symbol plus "@" plus the market. For example, " abc " with
    ''' MKT "M1" becomes "ABC@M1". A repeated call only raises the count (1 to 2) and touches no
    ''' socket; only the first registration of a key reaches the network.
    ''' </summary>
    Public Sub AddPortfolio(symbol As String, MKT As String)
        Dim s As String = symbol.ToString()
        s = s.ToUpper()
        s = s.Trim()
        s = s & "@" & MKT
        If HtPortfolioSymbols.ContainsKey(s) Then
            HtPortfolioSymbols(s) += 1

        Else
            HtPortfolioSymbols.Add(s, 1)
            Try
                Try
                    ' Reuses an existing "Chart" socket by re-running AuthnticatedRefresh on it.
                    ' Exit Sub then stops a second chart socket from being created.
                    For Each cnt In arr.Controls

                        If Trim(cnt.name).ToString = "Chart" Then
                            Dim sock As ZallaRex.SocketTCP
                            sock = CType(cnt, ZallaRex.SocketTCP)
                            Try
                                AuthnticatedRefresh(sock, True)
                            Catch ex As Exception
                            End Try
                            Exit Sub
                        End If
                    Next
                Catch ex As Exception
                    Master.Logger("Socket 1  ", Now, ex.Message)
                End Try

                ' This is reached only when no chart socket exists. It opens one to StreamServer
                ' and StreamPort, not to the order server.
                Try
                    Dim sock As New ZallaRex.SocketTCP
                    Master.IsRealTimeWatchlist = True
                    sock.IsRealTimeWatchlist = True
                    sock.MKT = "Chart"
                    sock.Name = "Chart"
                    sock.Height2 = 1
                    arr.Controls.Add(sock)
                    AddHandler sock.OnConnect, AddressOf sock_OnConnect
                    AddHandler sock.OnSendComplete, AddressOf Done
                    AddHandler sock.Disc, AddressOf Disc
                    AddHandler sock.Authnticated, AddressOf Authnticated 'When a Symbol Connect--
                    AddHandler sock.AuthnticatedRefresh, AddressOf AuthnticatedRefresh
                    AddHandler sock.connected, AddressOf con
                    AddHandler sock.OnClose, AddressOf sock_OnClose
                    AddHandler sock.OnError, AddressOf onError
                    sock.Connect(Master.StreamServer, Master.StreamPort)
                Catch ex As Exception
                    Master.Logger("Socket ", Now, ex.Source & vbCrLf & ex.StackTrace)
                End Try
            Catch ex As Exception
                Master.Logger("Connection Manager ", Now, ex.Message & vbCrLf & ex.InnerException.StackTrace)
            End Try
        End If
    End Sub

#Region "Http connect (push the price in the screen event)"

    ''' <summary>
    ''' The poll runs only when NeedHTTPToConnect is set. Each response is filtered by the server
    ''' timestamp kept in Master.HttpTimeStamp2.
    ''' </summary>
    Public Sub HttpConnectForHTTP()
        If Me.NeedHTTPToConnect = False Then Exit Sub
        Dim tickerS, Market As String
        Dim out() As String
        tickerS = ""
        Market = ""


        ' The first ticker in Master.MyTickers with a positive ID leads the list; if there is
        ' none, "0" is used instead.
        Dim tic As ZalriVio.Tickers = (From r In Master.MyTickers
                                            Where r.TickerID > 0).FirstOrDefault
        Try
            If HtHTTPConnection.Keys.Count > 0 Then
                If IsNothing(tic) Then
                    tickerS &= "0"
                Else
                    tickerS = tic.TickerID.ToString
                End If

                ' Only keys with a count of at least 1 are appended. For example, lead 15 with
                ' counts {3:1, 8:0, 9:2} gives "15,3,9". If the table is empty, tickerS stays
                ' empty.
                For Each i As Integer In Me.HtHTTPConnection.Keys
                    Try


                        If Me.HtHTTPConnection(i) >= 1 Then

                            tickerS &= "," & i

                        End If
                    Catch rr As Exception

                    End Try


                Next
            End If

        Catch ex As Exception

        End Try


        Try
            ' A negative stored timestamp is reset to "0" before it is sent.
            If Val(Master.HttpTimeStamp2) < 0 Then
                Master.HttpTimeStamp2 = "0"
            End If
            ' This URL string is never requested; it only serves as the key that marks an
            ' identical request as already in flight.
            Dim referenceData As String = Master.ServerPath.ToString & "/api/pricequoteapi.php?tstamp=" & _
                Master.HttpTimeStamp2 & "&tickerId=2" & tickerS & "&marketId=" & Market & "&marketIndexOnly=0"

            Dim server As String = Master.ServerPath.ToString & "/api/pricequoteapi.php"
            'if the url in queu reurn
            If Master.PricesURLhash2.ContainsKey(referenceData) Then
                Exit Sub
            End If
            'else
            Master.PricesURLhash2.Add(referenceData, 1)

            Dim items As New Dictionary(Of String, String)
            items.Add("tstamp", Master.HttpTimeStamp2)
            items.Add("tickerId", tickerS)
            items.Add("marketId", Market)
            items.Add("marketIndexOnly", "0")
            Dim xfgt As String = Master.PostSKPage(server, items)
            ' The key is removed as soon as the post returns, so the next poll with the same
            ' parameters may run.
            Master.PricesURLhash2.Remove(referenceData)
            ' Val reads only the leading number, so replies of exactly -1 or -2 are treated as
            ' error codes and dropped. A body that starts with a non-digit evaluates to 0 and goes
            ' on to processing.
            If Val(xfgt) = -2 Or Val(xfgt) = -1 Then

                Exit Sub
            End If

            ProcessHttpData(xfgt)

        Catch ex As Exception
            Master.PricesURLhash.Clear()
        End Try
    End Sub

#End Region


End Class

End Namespace
