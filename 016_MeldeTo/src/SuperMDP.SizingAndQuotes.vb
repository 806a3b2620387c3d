' Sizes the columns of the two book grids from their widths, turns quote-feed updates for the
' selected ticker into a TickerRow4.RowData handled on the control's thread, and asks the server
' again for the depth. WatchlistData is the handler that doFillFromWatchlist subscribes, and
' ResendRequest builds its request from DepthSymbol, tickerId and GrpByOpt.
Option Compare Text
Imports ZalriVio

' SuperMDP's grid sizing, quote-feed handler and depth re-request, joined from 015's copy of SuperMDP
' (grid sizing, WatchlistData) and from MDP (ResendRequest), which its other parts call.
Partial Public Class SuperMDP
    Inherits System.Windows.Forms.UserControl
#Region "Grid Book"
    Private Sub UltraGrid1_Resize(sender As Object, e As EventArgs)
        Try
            Dim newWidth As Integer
            ' Widths are a third of half the grid width, with each / rounded to Integer. A
            ' 600-pixel grid gives 300, then 50, so CW is 100: column 0 gets 115, Shares 210 and
            ' MyQTY 190, while Actions stays at 85.
            newWidth = UltraGrid1.Width / 2
            Dim CW As Integer = newWidth / 6
            CW = CW * 2
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Width = CW + 15
            UltraGrid1.DisplayLayout.Bands(0).Columns("Shares").Width = CW * 2 + 10
            UltraGrid1.DisplayLayout.Bands(0).Columns("MyQTY").Width = CW * 2 - 10
            UltraGrid1.DisplayLayout.Bands(0).Columns("Actions").MinWidth = 85
            UltraGrid1.DisplayLayout.Bands(0).Columns("Actions").Width = 85
        Catch ex As Exception

        End Try
    End Sub
    Private Sub UltraGrid2_Resize(sender As Object, e As EventArgs)
        Try
            Dim newWidth As Integer
            ' This uses the same formula as UltraGrid1, so both grids get equal columns when they
            ' have equal widths.
            newWidth = UltraGrid2.Width / 2
            Dim CW As Integer = newWidth / 6
            CW = CW * 2
            UltraGrid2.DisplayLayout.Bands(0).Columns(0).Width = CW + 15
            UltraGrid2.DisplayLayout.Bands(0).Columns("Shares").Width = CW * 2 + 10
            UltraGrid2.DisplayLayout.Bands(0).Columns("MyQTY").Width = CW * 2 - 10
            UltraGrid2.DisplayLayout.Bands(0).Columns("Actions").MinWidth = 85
            UltraGrid2.DisplayLayout.Bands(0).Columns("Actions").Width = 85
        Catch ex As Exception

        End Try
    End Sub
#End Region

    Private Sub WatchlistData(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As Double, ByVal TickerID As Integer, ByVal AvgPrice As String, ByVal mkt As String, ByVal Shares As String, ByVal AvgCost As String, ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String)
        Try
            Dim ID As Double = Definitions.SelectedTickerId
            ' Updates for any ticker other than Definitions.SelectedTickerId are dropped, as are
            ' rows whose Low reads below zero.
            If Not Val(ID) = Val(TickerID) Then
                Exit Sub
            End If
            If Val(Low) < 0 Then
                Exit Sub
            End If
            Dim rr As TickerRow4.RowData
            rr.avgCost = AvgCost
            rr.AvgPrice = AvgPrice
            rr.Bid = Bid
            rr.BidVol = BidVol
            rr.cPrice = cPrice
            rr.desc = strDesc
            rr.High = High
            rr.Low = Low
            rr.mValue = mValue
            rr.mVolume = mVolume
            rr.Offer = Offer
            rr.OfferVol = OfferVol
            rr.pClose = pClose
            rr.Percent = Percent
            rr.Shares = Shares
            rr.symbol = strSymbol
            rr.SymbolAlias = strSymbolAlias
            rr.TickerId = TickerID
            rr.Trades = Trades
            rr.vChange = vChange
            rr.open = open
            ' BeginInvoke runs ActionProcessRow with the filled row on the control's thread; this
            ' needs the control's handle to exist.
            BeginInvoke(New Action(Of TickerRow4.RowData)(AddressOf ActionProcessRow), rr)
        Catch ex As Exception

        End Try
    End Sub
    Public Sub ActionProcessRow(ByVal Rw As TickerRow4.RowData)
        Try
            If noOrderinBid = True Then
            End If
            If noOrdersinAsk = True Then
            End If


        Catch ex As Exception

        End Try
    End Sub

    Sub ResendRequest()

        Dim tosend As String = DepthSymbol

        If tickerId Is Nothing Then
            Exit Sub
        End If
        ' No request is sent without a ticker id, a market for it in TidVsMKT, and a non-blank
        ' DepthSymbol.
        If Not Definitions.TidVsMKT.ContainsKey(tickerId) Then Exit Sub
        Dim mktid As String = Definitions.TidVsMKT(tickerId)

        If String.IsNullOrWhiteSpace(tosend) Then Exit Sub
        tosend = tosend & "@" & mktid

        ' GrpByOpt 1 asks for MBO and any other value asks for MBP. The symbol is upper-cased
        ' together with its market, so "abc" on market 7 is sent as Symbol="ABC@7", while TickerID
        ' and Market stay empty.
        If GrpByOpt = 1 Then
            SendData("<MarketDepthRequest Type=""MBO"" TickerID="""" Symbol=""" & UCase(tosend) & """ Market="""" />")
        Else
            SendData("<MarketDepthRequest Type=""MBP"" TickerID="""" Symbol=""" & UCase(tosend) & """ Market="""" />")
        End If
    End Sub
End Class
