''' <summary>
''' Time and sales window of one symbol (CallFullQoute mode 2): the quote row and every trade seen on
''' the feed for that ticker.
''' </summary>
Public Class TimeAndSales2
    Inherits QuoteWindow

    Public isTimenSalse2Call As Boolean
    Friend WithEvents Trades As New TimeAndSalesList

    Public Sub New()
        SaveMode = 2
        SuperMDP1.Visible = False
        Trades.Dock = DockStyle.Fill
        Controls.Add(Trades)
        Trades.BringToFront()
    End Sub

    Public Overrides Sub ShowSymbol()
        MyBase.ShowSymbol()
        Trades.Follow(SelectedTicker)
    End Sub
End Class

''' <summary>
''' Trades list of one ticker: a row (time, price, quantity) each time the feed's trade count for it
''' goes up; the quantity is the rise of the traded volume. Newest first, 200 rows at most.
''' </summary>
Public Class TimeAndSalesList
    Inherits System.Windows.Forms.DataGridView

    Public ReadOnly Table As New DataTable("TimeAndSales")
    Private ticker As Integer
    Private lastTrades As Double = -1
    Private lastVolume As Double
    Private WithEvents feed As frmConnectionManager

    Public Sub New()
        Table.Columns.Add("Time", GetType(String))
        Table.Columns.Add("Price", GetType(String))
        Table.Columns.Add("Qty", GetType(String))
        Me.ReadOnly = True
        AllowUserToAddRows = False
        RowHeadersVisible = False
        AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        DataSource = Table
    End Sub

    Public Sub Follow(ByVal tickerId As String)
        ticker = CInt(Val(tickerId))
        lastTrades = -1
        Table.Rows.Clear()
        feed = Definitions.objfrmConnectionManager
    End Sub

    Public Sub AddTrade(ByVal Trades As String, ByVal cPrice As String, ByVal mVolume As String)
        Dim t As Double = Val(Trades.Replace(",", ""))
        Dim v As Double = Val(mVolume.Replace(",", ""))
        If lastTrades >= 0 AndAlso t > lastTrades Then
            Dim r As DataRow = Table.NewRow()
            r("Time") = Now.ToString("HH:mm:ss")
            r("Price") = cPrice
            r("Qty") = Format(v - lastVolume, "#,#0")
            Table.Rows.InsertAt(r, 0)
            If Table.Rows.Count > 200 Then Table.Rows.RemoveAt(200)
        End If
        lastTrades = t
        lastVolume = v
    End Sub

    Private Sub feed_WatchlistData(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As Double, ByVal TickerID As Integer, ByVal AvgPrice As String, ByVal mkt As String, ByVal Shares As String, ByVal AvgCost As String, ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String) Handles feed.WatchlistData
        If TickerID <> ticker OrElse Not IsHandleCreated Then Return
        BeginInvoke(New Action(Of String, String, String)(AddressOf AddTrade), Trades, cPrice, mVolume)
    End Sub
End Class
