' Keeps a positions grid bound to the shared Master.CurrentPostions list, merges incoming
' portfolio tables into that list and applies live watchlist quotes to the matching grid rows. On
' load the grid is bound and two handlers are subscribed. PositionDatahandler moves each portfolio
' table onto the grid's thread and hands it to doPrort2, which updates or appends positions and
' then calls searchForSymbolInMyWatchlist. ExtraWL packs each quote into a RowData and queues
' ActionProcessRow on the UI thread, which recolours the price, sets the direction image and
' percent, and recomputes value and profit cells by column index.
Option Compare Text
Imports ZalriVio
Imports Infragistics.Win.UltraWinGrid
Namespace CYBENIX
Public Class PostionsCtl
    Public ActiveID As String
    ''' <summary>
    ''' Once set, searchForSymbolInMyWatchlist returns at once on every later call; nothing shown
    ''' here sets it back to False.
    ''' </summary>
    Public portFolioCalled As Boolean = False
    Public ImageUpi As Bitmap = New Bitmap(My.Resources.ImageUpI)
    Public ImageDowni As Bitmap = New Bitmap(My.Resources.ImageDownI)
    ''' <summary>
    ''' ActionProcessRow shows this image when the change percent is exactly zero.
    ''' </summary>
    Public ImageEqual As Bitmap = New Bitmap(My.Resources.Equal2)

    ''' <summary>
    ''' Expects a frmNewMaster3.portfolio. If the cast fails, the outer Catch swallows the error and
    ''' the watchlist step at the end still runs.
    ''' </summary>
    Public Sub doPrort2(obj As Object)

        Try
            Dim port = CType(obj, frmNewMaster3.portfolio)
            If Master.UserType = "broker" Then
            End If

            Dim index As Integer = 0


            index = 0
            If UltraGrid2.Selected.Rows.Count > 0 Then
                index = UltraGrid2.Selected.Rows(0).Index
            End If

            Dim tkrId As Integer = CInt(port.id)
            Dim i As Integer

            ' A failing row is logged and skipped, later rows are still merged, and the watchlist
            ' step below still runs.
            For i = 0 To port.dt.Rows.Count - 1

                Try

                    ' A position matches on ticker id, symbol, market and custodian together.
                    ' Under Option Compare Text the string comparisons ignore case, so "abc" and
                    ' "ABC" count as the same symbol.
                    Dim array = From itemx As Positions In Master.CurrentPostions
                                Where itemx.TickerID = CInt(port.id) And (itemx.Symbol = port.dt.Rows(i).Item("Symbol")) And ((itemx.MKT) = port.dt.Rows(i).Item("Market")) And itemx.Custodian = port.dt.Rows(i).Item("CustodianID")
                                Select itemx

                    Dim isExist As Boolean = False
                    ' Updates every matching position, so duplicates are all overwritten.
                    ' Sub_user_id and Custodian are left as they were.
                    For Each Item In array
                        isExist = True
                        Item.ContractSize = port.dt.Rows(i).Item("contractsize")
                        Item.Shares = port.dt.Rows(i).Item("Qty")
                        Item.Avg_Cost = port.dt.Rows(i).Item("AvgCost")
                        Item.Price = port.dt.Rows(i).Item("LastPrice")

                    Next


                    ' An unmatched row becomes a new position that carries every field, including
                    ' sub-user and custodian.
                    If Not isExist Then
                        Dim p = New Positions
                        p.TickerID = CInt(port.id)
                        p.Symbol = port.dt.Rows(i).Item("Symbol")
                        p.ContractSize = port.dt.Rows(i).Item("contractSize")
                        p.MKT = port.dt.Rows(i).Item("Market")
                        p.Shares = port.dt.Rows(i).Item("Qty")
                        p.Avg_Cost = port.dt.Rows(i).Item("AvgCost")
                        p.Price = port.dt.Rows(i).Item("LastPrice")
                        p.Sub_user_id = port.dt.Rows(i).Item("subuserid")
                        p.Custodian = port.dt.Rows(i).Item("CustodianID")
                        Master.CurrentPostions.Add(p)
                    End If

                Catch ex As Exception
                    Master.Logger("Portfolio merge row " & i, Now(), ex.Message)
                End Try
            Next
        Catch ex As Exception
        End Try
        ' Sits outside both Try blocks, so it runs after any merge failure.
        searchForSymbolInMyWatchlist()
    End Sub
    Public Sub searchForSymbolInMyWatchlist()
        If portFolioCalled Then Exit Sub
        portFolioCalled = True

        Dim a As Boolean = False
        Dim strSymbols As String = ""

        Try
            For Each item In Master.CurrentPostions
                ' For example, positions AAA on market X and BBB on market Y give "AAA@X,BBB@Y,",
                ' which ends with a comma.
                strSymbols += item.Symbol & "@" & item.MKT & ","
            Next

        Catch ex As Exception

        End Try


    End Sub

    Private Sub PostionsCtl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' The grid shows the same list that doPrort2 mutates, so merged positions feed the
            ' rows that ActionProcessRow updates.
            Me.UltraGrid2.DataSource = Master.CurrentPostions
            UltraGrid2.DataBind()
            ' These events may be raised off the UI thread, which is why both handlers marshal
            ' before touching the grid.
            AddHandler Master.objMasterAPIConnection.PortfolioReady, AddressOf Me.PositionDatahandler
            AddHandler Master.objfrmConnectionManager.WatchlistData, AddressOf ExtraWL

        Catch ex As Exception
        End Try
    End Sub
    Public Sub PositionDatahandler(ByVal userid As String, ByVal dt As DsObjects.DtNewPortfDataTable)
        ' Invoke is synchronous, so the raising thread waits until the whole merge has finished.
        If UltraGrid2.InvokeRequired Then
            Dim port As frmNewMaster3.portfolio
            port.id = userid
            port.dt = dt
            Me.UltraGrid2.Invoke(New Definitions.GeneralDelegate3(AddressOf doPrort2), New Object() {port})
        Else
            Dim port As frmNewMaster3.portfolio
            port.id = userid
            port.dt = dt
            doPrort2(port)
        End If
    End Sub
    ''' <summary>
    ''' Only some of the quote fields are copied into RowData. The market, limits, 52-week, open and
    ''' indicative values are dropped.
    ''' </summary>
    Public Sub ExtraWL(strSymbol As String, strSymbolAlias As String, strDesc As String, pClose As String, High As String, Low As String, Bid As String, BidVol As String, Offer As String, OfferVol As String, cPrice As String, Trades As String, Percent As String, mVolume As String, mValue As String, vChange As Double, TickerID As Integer, AvgPrice As String, mkt As String, shares As String, avgcost As String, max As String, min As String, l52 As String, h52 As String, open As String, DCH As String, DCL As String, IndicativeOpenPrice As String, IndicativeOpenVolume As String, IndicativeClosePrice As String, IndicativeCloseVolume As String)

        Dim Rw As frmNewMaster3.RowData
        Rw.avgCost = avgcost
        Rw.AvgPrice = AvgPrice
        Rw.Bid = Bid
        Rw.BidVol = BidVol
        Rw.cPrice = cPrice
        Rw.desc = strDesc
        Rw.High = High
        Rw.Low = Low
        Rw.mValue = mValue
        Rw.mVolume = mVolume
        Rw.Offer = Offer
        Rw.OfferVol = OfferVol
        Rw.pClose = pClose
        Rw.Percent = Percent
        Rw.Shares = shares
        Rw.symbol = strSymbol
        Rw.SymbolAlias = strSymbolAlias
        Rw.TickerId = TickerID
        Rw.Trades = Trades
        Rw.vChange = vChange

        Try
            ' BeginInvoke queues the update and returns at once, so the event source is never
            ' blocked by grid work. An exception from queuing is swallowed.
            BeginInvoke(New Action(Of frmNewMaster3.RowData)(AddressOf ActionProcessRow), Rw)

        Catch ex As Exception

        End Try


    End Sub
    Public Sub ActionProcessRow(Rw As frmNewMaster3.RowData)
        Try


            Dim tid As String = Rw.TickerId
            ' A negative Low skips the update entirely. An empty Low gives Val 0 and still
            ' proceeds.
            If Val(Rw.Low) >= 0 Then
                Dim sym As String = Master.TIDVSSymbol(tid)
                If sym Is Nothing Then
                    sym = Master.TIDVSSymbol(tid)

                End If

                Dim nd As Boolean = False
                Dim idx As Integer = 0
                ' Every grid row whose Symbol equals sym is updated, not just the first one.
                For idx = 0 To UltraGrid2.Rows.Count - 1
                    If sym = UltraGrid2.Rows(idx).Cells("Symbol").Value.ToString Then
                        Dim row As UltraGridRow = UltraGrid2.Rows(idx)
                        ' Commas are stripped because Val stops at the first comma: "1,250.5"
                        ' would read as 1. If the old and new prices are equal, the background
                        ' colour is left unchanged.
                        If Val(Rw.cPrice) > Val(row.Cells(4).Value.ToString.Replace(",", "")) Then
                            row.Cells(4).Appearance.BackColor = Master.WLtemplateDefault.PBlinkingUpBackColor
                        ElseIf Val(Rw.cPrice) < Val(row.Cells(4).Value.ToString.Replace(",", "")) Then
                            row.Cells(4).Appearance.BackColor = Master.WLtemplateDefault.PBlinkingDownBackColor
                        End If
                        row.Cells("Price").Value = Rw.cPrice
                        Dim shares As String = row.Cells("shares").Value.ToString.Replace(",", "")
                        ' When the percent is zero, the Down image is set first and then replaced
                        ' by ImageEqual below.
                        If Val(Rw.Percent) > 0 Then
                            row.Cells("dir").Appearance.Image = Definitions.ImageUp
                        Else
                            row.Cells("dir").Appearance.Image = Definitions.ImageDown
                        End If
                        If Val(Rw.Percent) = 0 Then
                            row.Cells("dir").Appearance.Image = ImageEqual

                        End If
                        ' For example, a percent of 1.23456 is shown as "1.235".
                        row.Cells("Per").Value = Format(Val(Rw.Percent), "##0.000")
                        row.Cells("Symbol").ToolTipText = Rw.desc


                        ' Cell 5 holds the initial value, cell 7 the market value, cell 8 the
                        ' profit and cell 14 the profit ratio.
                        Dim initv As String = row.Cells(5).Value.ToString.Replace(",", "")
                        Dim lpv As String = Val(Rw.cPrice.Replace(",", "")).ToString
                        ' Market value is shares times the last price. For example, 100 × 12.5
                        ' gives "1,250.00", with grouping, which is why the next line strips
                        ' commas.
                        row.Cells(7).Value = FormatNumber((Val(shares) * Val(lpv)), 2, TriState.True, TriState.False, TriState.True)
                        Dim NewMV As String = row.Cells(7).Value.ToString.Replace(",", "")
                        Dim Profit As Double = Val(NewMV) - Val(initv)

                        row.Cells(8).Value = Val(NewMV) - Val(initv)
                        If Val(NewMV) > 0 Then
                            ' With an initial value of 1000 and a market value of 1250, cell 14
                            ' becomes 250 / 1000 = 0.25.
                            row.Cells(14).Value = Profit / Val(initv)
                        End If
                        row = Nothing
                    End If
                Next
            End If
        Catch ex As Exception
            ' An exception stops the loop, so the remaining grid rows miss this quote.
            Master.Logger("Process  Row  in  Master ", Now(), ex.Message)
        End Try
    End Sub

End Class
End Namespace
