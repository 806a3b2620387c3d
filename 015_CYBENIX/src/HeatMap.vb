' Hosts a heat map control from the HMap namespace inside this Windows Forms form through an
' ElementHost, and relays the control's requests to the rest of the application. When the form is
' shown, it subscribes to the control's events, copies the default market id, and docks the host
' to fill the form. After the control reports that it has loaded, it receives the shared market
' data string. Data update requests are answered on a new background thread that queries the
' server API and passes the response back to the control. Menu-style requests are turned into this
' form's Calling events.
Imports System.Windows.Forms.Integration

Namespace CYBENIX
Public Class HeatMap

    Public Event MapDataUpdated()
    Dim host As New ElementHost
    Private HMap As New HMap.HeatMap
    ''' <summary>
    ''' Copied to the control only in HeatMap_Shown, so a caller must set it before the form is
    ''' shown.
    ''' </summary>
    Public DefaultMktID As Integer = 2
    Private Sub HeatMap_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Detaches the update handler so the control cannot start new server fetches after the
        ' form closes.
        RemoveHandler HMap.CallForDataUpdate, AddressOf UpdateMapData
    End Sub

    Private Sub HeatMap_Load(sender As Object, e As EventArgs) Handles Me.Load
        SetWindowStartPositionToCenterScreen(Me)
    End Sub

    Public Sub GetMapMKTs()
        Try
            ' Exceptions are swallowed here, so a failure leaves the map without market data and
            ' logs nothing.
            HMap.AfterMktsReady(AllMktDataStr)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Argument order differs between these events: Buy, Sell, MktDepth, Trades and SymbolInfo send
    ''' (Symbol, TickerId), while the Chart, News, TechEvents, ValueAnalysis and Discuss events send
    ''' (TickerID, Symbol). Subscribers must match each signature.
    ''' </summary>
    Event CallingBuy(Symbol As String, TickerId As String)
    Event CallingSell(Symbol As String, TickerId As String)
    Event CallingTriggers()
    Event CallingMktDepth(Symbol As String, TIckerId As String)
    Event CallingTrades(Symbol As String, TickerID As String)
    Event CallingChart(TickerID As String, Symbol As String)
    Event CallingSymbolInfo(Symbol As String, TickerID As String)
    Event CallingSymbolNews(TickerID As String, Symbol As String)
    Event CallingTechEvents(TickerID As String, Symbol As String)
    Event CallingValueAnalysis(TickerID As String, Symbol As String)
    Event CallingSymbolDiscuss(TickerID As String, Symbol As String)
    Event CallingLiveChat(TickerID As String)

    Sub CallBuy(TickerID As String)

        ' Each relay resolves the symbol from the ticker id with TIDVSSymbol before raising its
        ' event.
        Dim Symbol As String = TIDVSSymbol(TickerID)

        RaiseEvent CallingBuy(Symbol, TickerID)

    End Sub
    Sub CallSell(TickerID As String)
        Dim Symbol As String = TIDVSSymbol(TickerID)
        RaiseEvent CallingSell(Symbol, TickerID)
    End Sub

    Sub CallTriggers()
        RaiseEvent CallingTriggers()
    End Sub
    Sub CallMktDepth(TickerID As String)
        Dim Symbol As String = TIDVSSymbol(TickerID)
        RaiseEvent CallingMktDepth(Symbol, TickerID)
    End Sub
    Sub CallTrades(TickerID As String)
        Dim Symbol As String = TIDVSSymbol(TickerID)
        RaiseEvent CallingTrades(Symbol, TickerID)
    End Sub

    Sub CallChart(TickerID As String)
        Dim Symbol As String = TIDVSSymbol(TickerID)
        RaiseEvent CallingChart(TickerID, Symbol)
    End Sub

    Sub CallSymbolInfo(TickerID As String)
        Dim Symbol As String = TIDVSSymbol(TickerID)
        RaiseEvent CallingSymbolInfo(Symbol, TickerID)
    End Sub
    Sub CallSymbolNews(TickerID As String)
        Dim Symbol As String = TIDVSSymbol(TickerID)
        RaiseEvent CallingSymbolNews(TickerID, Symbol)
    End Sub
    Sub CallTechEvents(TickerID As String)
        Dim Symbol As String = TIDVSSymbol(TickerID)
        RaiseEvent CallingTechEvents(TickerID, Symbol)
    End Sub
    Sub CallValueAnalysis(TickerID As String)
        Dim Symbol As String = TIDVSSymbol(TickerID)
        RaiseEvent CallingValueAnalysis(TickerID, Symbol)
    End Sub
    Sub CallSymbolDiscuss(TickerID As String)
        Dim Symbol As String = TIDVSSymbol(TickerID)
        RaiseEvent CallingSymbolDiscuss(TickerID, Symbol)
    End Sub
    ''' <summary>
    ''' Live chat forwards only the ticker id and does no symbol lookup.
    ''' </summary>
    Sub CallLiveChat(TickerID As String)
        RaiseEvent CallingLiveChat(TickerID)
    End Sub

    ''' <summary>
    ''' Runs on the thread started by UpdateMapData. txt is appended as the query string of the heat
    ''' map API under ServerPath.
    ''' </summary>
    Public Sub inCall(txt As String)
        Try
            Dim url As String = ServerPath & "/api/heatmapapi.php?" & txt
            Dim s As String = Master.GetSKPage(url, False, "", 0, "", "", "", 10000, False, False)
            ' Clears the control's busy flag before handing over the response. If the fetch
            ' throws, the flag is left unchanged and only a log entry is written.
            HMap.UpdateIsWorking = False
            HMap.AfterDataUpdates(s)

        Catch ex As Exception
            Logger("HeatMap , inCall : ", Now, ex.Message)
        End Try
    End Sub
    Public Sub UpdateMapData(par As String)
        Try

            ' The thread uses a parameterized start, so par arrives in inCall as the object passed
            ' to Start. Each update request starts its own thread and does not block the form.
            Dim t As New System.Threading.Thread(AddressOf inCall)
            t.Start(par)

        Catch ex As Exception
            Logger("HeatMap , update : ", Now, ex.Message)
        End Try
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub HeatMap_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ' Subscriptions are made in Shown, so no control event reaches this form before it is
            ' first displayed.
            AddHandler HMap.CallForDataUpdate, AddressOf UpdateMapData
            AddHandler HMap.MapBuy, AddressOf CallBuy
            AddHandler HMap.MapSell, AddressOf CallSell
            AddHandler HMap.MapTriggers, AddressOf CallTriggers
            AddHandler HMap.MapMktDepth, AddressOf CallMktDepth
            AddHandler HMap.MapChart, AddressOf CallChart
            AddHandler HMap.MapLiveChat, AddressOf CallLiveChat
            AddHandler HMap.MapSymbolDiscuss, AddressOf CallSymbolDiscuss
            AddHandler HMap.MapSymbolInfo, AddressOf CallSymbolInfo
            AddHandler HMap.MapSymbolNews, AddressOf CallSymbolNews
            AddHandler HMap.MapTechEvents, AddressOf CallTechEvents
            AddHandler HMap.MapTrades, AddressOf CallTrades
            AddHandler HMap.MapValueAnalysis, AddressOf CallValueAnalysis
            ' MapControlsLoaded is the control's signal to receive market data through GetMapMKTs.
            AddHandler HMap.MapControlsLoaded, AddressOf GetMapMKTs
            HMap.DefaultMarketId = DefaultMktID
            ' The market id is set before the control is attached to the host and the host is
            ' added to the form.
            host.Child = HMap
            host.Dock = DockStyle.Fill
            Me.Controls.Add(host)
        Catch ex As Exception
            Logger("HeatMap , Loading : ", Now, ex.Message)
        End Try

    End Sub


End Class
End Namespace
