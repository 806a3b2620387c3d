' Option Compare Text makes the string tests below case-insensitive, such as the order status and
' type checks. The code fills the sell-side depth grid with the user's own resting orders at
' prices that no market level shows, and sizes the columns of both grids. It also gives both grids
' a shared sort comparer and subscribes once to the watchlist quote stream for the selected
' ticker, passing updates to the UI thread. It colours price cells as they change. The gap fill
' uses Master.myorder and OfferDT2, and the subscription is guarded by ConncectedForThisTicker.
Option Compare Text

Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Win.CalcEngine
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolTip
Imports Infragistics.Win.UltraWinToolbars
Imports ZalriVio
Imports Infragistics.Win.UltraWinEditors
Imports Newtonsoft.Json.Linq

Namespace CYBENIX
Partial Public Class SuperMDP
    Inherits System.Windows.Forms.UserControl

#Region "GapFill Code..To Show Orders In GridBook "
    ''' <summary>
    ''' Adds a placeholder ask row for each price where the user has active or pending sell orders
    ''' but OfferDT2 has no level. For example, sell orders at 10.5 with 100 and 50 remaining form
    ''' one group with Total 150. If no row has Ask 10.5, a row with QTY 0, Shares "--" and MyQTY
    ''' 150 is appended, then sortAsk2 reorders the ask side.
    ''' </summary>
    Public Sub DoGapSellSide2()
        Try
            Dim Tosort
            ' Master.Lang picks between English and Arabic literals for status and type, so orders
            ' are matched in the language the order data was loaded in.
            If Master.Lang = 0 Then
                ' The query is deferred until the For Each below. It keeps only the current user
                ' and sub-user, skips non-numeric prices, sums Val(Remaining) per price and orders
                ' the groups by price.
                Tosort = From items In Master.myorder Where items.Symbol = mysymbol And (items.Status = "Active" Or items.Status = "Pending") And items.Type = "Sell" And items.InvNum = Master.mappedUserId And items.SubUserID = Master.mappedsubId And IsNumeric(items.Price) Group By key0 = items.Price Into Group Order By key0 Select key0, Total = Group.Sum(Function(x) Val(x.Remaining))
            Else
                Tosort = From items In Master.myorder Where items.Symbol = mysymbol And (items.Status = "فعّال" Or items.Status = "قيد التنفيذ") And items.Type = "بيع" And items.InvNum = Master.mappedUserId And items.SubUserID = Master.mappedsubId And IsNumeric(items.Price) Group By key0 = items.Price Into Group Order By key0 Select key0, Total = Group.Sum(Function(x) Val(x.Remaining))
            End If
            For Each X In Tosort
                ' A failure on one price group is swallowed so that the remaining groups are still
                ' processed.
                Try
                    Dim i As Integer
                    Dim flagerror As Boolean = False
                    ' The scan looks for an existing level with the same price, which stops
                    ' duplicate rows being added when this method runs again.
                    For i = 0 To OfferDT2.Count - 1
                        If OfferDT2.Item(i).Ask = X.key0 Then
                            flagerror = True
                        End If
                    Next
                    If flagerror = False Then
                        Dim M0c As New MO()
                        M0c.Ask = X.key0
                        M0c.QTY = 0
                        M0c.Shares = "--"
                        M0c.Broker = 0
                        M0c.MyQTY = X.total
                        OfferDT2.Add(M0c)
                    End If
                Catch ex As Exception

                End Try
            Next
            ' The rows added above go at the end of OfferDT2, so this sort restores price order.
            sortAsk2()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The inprocess flag is set on every entry, even when a guard exits early; neither of these
    ''' methods clears it. Gap filling is skipped when GrpByOpt is 1, when there is no order list,
    ''' or when column 4 of UltraGrid1 is hidden.
    ''' </summary>
    Public Sub doGapfills2()
        inprocess = True
        Try
            If Not GrpByOpt = 1 Then
                If IsNothing(Master.myorder) Then Exit Sub
                If UltraGrid1.DisplayLayout.Bands(0).Columns(4).Hidden = True Then Exit Sub
                DoGapSellSide2()
                DogapBuySide2()
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' This follows the same guards as doGapfills2, but calls the first-generation sell and buy gap
    ''' routines.
    ''' </summary>
    Public Sub doGapfills()
        inprocess = True
        Try
            If Not GrpByOpt = 1 Then
                If IsNothing(Master.myorder) Then Exit Sub
                If UltraGrid1.DisplayLayout.Bands(0).Columns(4).Hidden = True Then Exit Sub
                DoGapSellSide()
                DogapBuySide()
            End If
        Catch ex As Exception

        End Try

    End Sub
#End Region
#Region "Grid Book"
    ''' <summary>
    ''' The / operator divides as floating point, and assigning to Integer rounds to nearest with
    ''' ties to even. For a width of 600, newWidth is 300, CW is 50 and then 100, so the columns get
    ''' 115, Shares 210, MyQTY 190, and Actions a fixed 85.
    ''' </summary>
    Private Sub UltraGrid1_Resize(sender As Object, e As EventArgs) Handles UltraGrid1.Resize
        Try
            Dim newWidth As Integer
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
    ''' <summary>
    ''' Replaces the default comparer on every column of both grids, so that clicking a header sorts
    ''' through NORVARELCompare.
    ''' </summary>
    Public Sub implementOurSort()
        Try
            For AA = 0 To UltraGrid1.DisplayLayout.Bands(0).Columns.Count - 1
                ' Every column of both grids gets its own NORVARELCompare instance.
                UltraGrid1.DisplayLayout.Bands(0).Columns(AA).SortComparer = New NORVARELCompare
            Next
            For AA = 0 To UltraGrid2.DisplayLayout.Bands(0).Columns.Count - 1
                UltraGrid2.DisplayLayout.Bands(0).Columns(AA).SortComparer = New NORVARELCompare
            Next
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' This uses the same width rule as UltraGrid1_Resize, so the two depth grids keep matching
    ''' column proportions.
    ''' </summary>
    Private Sub UltraGrid2_Resize(sender As Object, e As EventArgs) Handles UltraGrid2.Resize
        Try
            Dim newWidth As Integer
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

#Region "Fill Watchlist"
    ''' <summary>
    ''' Subscribes this control to live quotes for the selected ticker only once: the flag is set
    ''' before any work. If the snapshot has fewer than three lines, the outer catch exits before
    ''' subscribing, but the flag stays set.
    ''' </summary>
    Private Sub doFillFromWatchlist()
        Try
            If ConncectedForThisTicker Then
                Exit Sub
            End If
            ConncectedForThisTicker = True
            Dim Wltxt = Master.objfrmConnectionManager.GetTickerWatchlistforMDP(Master.SelectedTickerId)

            Dim P_Close As String
            Dim SymbolName As String
            Dim Bid_ As String
            Dim Offer_ As String
            Dim Last As String
            Dim NoOfTrades As String
            Dim OfferVol_ As String
            Dim BidVol_ As String

            Dim quantity As String
            Dim Mkt As String
            Dim OriginalSymbol As String
            Dim pLast As String
            Dim AvgPrice As String
            Dim WaveLine52_Max As String
            Dim WaveLine52_Min As String
            Dim WaveLine52_Last As String
            Dim WaveLine52_High As String

            ' The snapshot is split on carriage returns, and the third line holds the
            ' comma-separated fields. At least 16 fields are needed before any parsing is done.
            Dim structSymbol() As String = Wltxt.Split(vbCr)
            Dim tmpStr() As String = structSymbol(2).Split(",")
            If tmpStr.Length > 15 Then
                Try
                    ' Price fields are formatted to the ticker's decimal precision, while counts
                    ' such as trades use 0 decimals.
                    Dim precision = Master.TickerIdVsPrecision(tmpStr(0))
                    SymbolName = Master.TIDVSSymbol(tmpStr(0)) + "@" + Master.TidVsMKT(tmpStr(0))
                    OriginalSymbol = SymbolName
                    P_Close = FormatNumber(Val(tmpStr(5)), precision)
                    Offer_ = FormatNumber(Val(tmpStr(3)), precision)
                    Bid_ = FormatNumber(Val(tmpStr(4)), precision)
                    BidVol_ = FormatNumber(Val(tmpStr(7)), precision)
                    OfferVol_ = FormatNumber(Val(tmpStr(8)), 0)
                    Last = FormatNumber(Val(tmpStr(9)), precision)
                    NoOfTrades = FormatNumber(Val(tmpStr(10)), 0)
                    pLast = FormatNumber(Val(tmpStr(1)), precision)
                    quantity = CInt(tmpStr(11)).ToString
                    Mkt = tmpStr(15)
                    AvgPrice = Val(tmpStr(12)).ToString
                    AvgPrice = FormatNumber(CInt(tmpStr(12)), 0)
                    WaveLine52_Max = FormatNumber(tmpStr(13), 0)
                    WaveLine52_Min = FormatNumber(Val(tmpStr(6)), precision)
                    WaveLine52_Last = tmpStr(0)
                    WaveLine52_High = FormatNumber(Val(tmpStr(14)), precision)
                    Dim sym As String = Master.TidVsMKT(tmpStr(0))
                    Dim BidVolume = tmpStr(17)
                    Dim OfferVolume = tmpStr(16)
                    Dim dayLow2 As String = FormatNumber(Val(tmpStr(2)), precision)
                    Dim dhigh2 As String
                    Dim Dlow2 As String
                    ' Fields 18 and 19 are read only when present, and a failure there does not
                    ' stop the rest of the parse.
                    Try
                        If tmpStr.Length > 17 Then
                            dhigh2 = FormatNumber(Val(tmpStr(18)), precision)
                            Dlow2 = FormatNumber(Val(tmpStr(19)), precision)
                        End If
                    Catch ex As Exception

                    End Try

                    Try
                        BidVolume = tmpStr(17)
                        OfferVolume = tmpStr(16)
                    Catch ex As Exception

                    End Try

                    If BidVol_ Is Nothing And Last Is Nothing And pLast Is Nothing Then
                        Exit Sub
                    End If
                Catch ex As Exception

                End Try
            End If
            ' The handler is attached only after the guard above, so repeated calls do not raise
            ' WatchlistData more than once per update.
            AddHandler Master.objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
            Dim sMkt As String = Master.TidVsMKT(Master.SelectedTickerId)
            Console.WriteLine("NewFullQuote:: insilize(): Not Connected ..Connecting .. Adding " & Master.SelectedSymbol + "@" + sMkt)
            ' The feed key is the symbol and market joined by "@", the same form used when the
            ' snapshot symbol is built above.
            Master.objfrmConnectionManager.AddFlySymbol(Master.SelectedSymbol + "@" + sMkt)
            Master.objfrmConnectionManager.MostActiveTickers.Enabled = True
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Raised by the connection manager for every watched symbol. Updates for other tickers are
    ''' dropped, and so are updates with a negative Low; a non-numeric Low gives Val 0 and passes.
    ''' Only a subset of the fields is packed into RowData.
    ''' </summary>
    Private Sub WatchlistData(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As Double, ByVal TickerID As Integer, ByVal AvgPrice As String, ByVal mkt As String, ByVal Shares As String, ByVal AvgCost As String, ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String, ByVal DCH As String, ByVal DCL As String, ByVal IndicativeOpenPrice As String, ByVal IndicativeOpenVolume As String, ByVal IndicativeClosePrice As String, ByVal IndicativeCloseVolume As String)
        Try
            Dim ID As Double = Master.SelectedTickerId
            If Not Val(ID) = Val(TickerID) Then
                Exit Sub
            End If
            If Val(Low) < 0 Then
                Exit Sub
            End If
            Dim rr As RowData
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
            ' BeginInvoke queues the row onto the control's UI thread without blocking the thread
            ' that raised the event.
            BeginInvoke(New Action(Of RowData)(AddressOf ActionProcessRow), rr)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' This runs on the UI thread through the BeginInvoke in WatchlistData.
    ''' </summary>
    Public Sub ActionProcessRow(ByVal Rw As RowData)
        Try
            If noOrderinBid = True Then
            End If
            If noOrdersinAsk = True Then
            End If


        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "Highlight Cells"
    ''' <summary>
    ''' Only column 0 is handled. DBNull on either side counts as 0. When the value rises, for
    ''' example from 10.5 to 10.6, the cell turns light green; when it falls it turns light red. An
    ''' unchanged value keeps its current colour.
    ''' </summary>
    Private Sub UltraGrid1_BeforeCellUpdate(sender As Object, e As BeforeCellUpdateEventArgs)
        Dim c As Integer = e.Cell.Column.Index
        Dim o2, o3 As Object
        Select Case c
            Case 0
                If Not IsDBNull(e.NewValue) Then
                    If e.NewValue = 0 Then o3 = 0 Else o3 = e.NewValue
                Else
                    o3 = 0
                End If
                If Not IsDBNull(e.Cell.Value) Then
                    If e.Cell.Value = 0 Then o2 = 0 Else o2 = e.Cell.Value
                Else
                    o2 = 0
                End If

                ' o2 and o3 are Object, so this comparison is late-bound on whatever numeric type
                ' the cell holds.
                If o2 < o3 Then
                    e.Cell.Appearance.BackColor = Color.LightGreen
                ElseIf o2 > o3 Then
                    e.Cell.Appearance.BackColor = Color.FromArgb(255, 192, 192)
                End If
        End Select

    End Sub

    Private Sub UltraCalcManager1_FormulaCalculationError(ByVal sender As Object, ByVal e As Infragistics.Win.CalcEngine.FormulaCalculationErrorEventArgs) Handles UltraCalcManager1.FormulaCalculationError
        ' Calculation errors are only written to the console, and the grid keeps running.
        Console.WriteLine(e.ErrorDisplayText)
    End Sub

    ''' <summary>
    ''' This handler has no body, so circular formulas produce no output here.
    ''' </summary>
    Private Sub UltraCalcManager1_FormulaCircularityError(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinCalcManager.FormulaCircularityErrorEventArgs) Handles UltraCalcManager1.FormulaCircularityError

    End Sub

    Private Sub UltraCalcManager1_FormulaReferenceError(ByVal sender As Object, ByVal e As Infragistics.Win.CalcEngine.FormulaCalculationErrorEventArgs) Handles UltraCalcManager1.FormulaReferenceError

    End Sub
#End Region
    ''' <summary>
    ''' Opens a separate form with its grid bound directly to OfferDT so the raw ask data can be
    ''' viewed. The binding is set after Show, so the form appears first and then fills.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs)
        Dim frm = New Form1
        frm.Show()
        frm.UltraGrid1.DataSource = OfferDT
    End Sub

    ''' <summary>
    ''' This does the same as Button2_Click, but for the bid data in BidDT.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Dim frm = New Form1
        frm.Show()
        frm.UltraGrid1.DataSource = BidDT
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs)
        Try

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

End Class
End Namespace
