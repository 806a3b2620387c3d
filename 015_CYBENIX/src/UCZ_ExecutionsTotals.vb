' Builds executed-order totals for one account, symbol and market, and loads them into two typed
' tables shown in an Infragistics grid. One table covers all completed orders and the other covers
' only orders dated today. DoCalcs moves itself onto the grid's UI thread, locks the grid,
' suspends its updates and clears both tables. For broker users it then runs a series of LINQ
' groupings over the shared order list: rows per side, a net buy-minus-sell figure, and one
' "Total"/"All" summary row. The largest ticker precision found in the per-side pass sets the
' number formats of the later rows, so the passes must run in that order. Option Compare Text
' makes every = string comparison here case-insensitive, including the status and "Buy" checks.
Option Compare Text

Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
Public Class UCZ_ExecutionsTotals
    Dim MyDsTotals As DsTotals = New DsTotals
#Region "Functions"
    ''' <summary>
    ''' Rebuilds both tables from scratch on each call and returns nothing; results exist only as
    ''' rows added to the DsTotals tables.
    ''' </summary>
    Public Sub DoCalcs(ByVal UserID As String, ByVal Symbol As String, ByVal MarketSymbol As String)
        ' When called from another thread, it re-invokes itself on the thread that owns the grid
        ' and then exits. All table and grid changes below therefore happen on the UI thread.
        If UltraGrid1.InvokeRequired Then
            UltraGrid1.Invoke(New Action(Of String, String, String)(AddressOf DoCalcs), UserID, Symbol, MarketSymbol)
            Exit Sub
        End If
        ' Locking on the grid object serializes overlapping calls, so one clear-and-refill cannot
        ' interleave with another.
        SyncLock UltraGrid1
            Try
                Try
                    ' Suspending layout, row synchronization and summaries stops the grid from
                    ' redrawing on every cleared or added row. The Finally block resumes all three
                    ' even when an exception escapes.
                    UltraGrid1.SuspendLayout()
                    UltraGrid1.SuspendRowSynchronization()
                    UltraGrid1.SuspendSummaryUpdates()

                    ' Both tables are emptied before the user-type check, so for any non-broker
                    ' user the call ends with empty tables.
                    DsTotals.DtTotals.Rows.Clear()
                    DsTotals.DtDailyTotals.Rows.Clear()
                    Dim AllStocks As List(Of ZalriVio.Orders) = New List(Of ZalriVio.Orders)
                    ' Filters the shared order list once, by trimmed account, either of two
                    ' completed status values, symbol and market. Every later query re-applies the
                    ' same conditions to this list.
                    AllStocks = (From items As ZalriVio.Orders In Master.objMasterAPIConnection.OrderList Where items.InvNum = Trim(UserID) And (items.Status = "Completed" Or items.Status = "منجز") And (items.Symbol = Symbol And items.MKT = MarketSymbol)).ToList
                    Dim s As Object
                    ' rowIndex starts at 1 and grows to the largest ticker precision seen in the
                    ' per-side loops. It later drives the formats of the net and total rows. For
                    ' example, precisions 2 and 4 leave it at 4, giving FormatSmartly(4) for
                    ' values and FormatSmartly(6) for averages.
                    Dim rowIndex As Integer = 1
                    ' Fallback formats used until a ticker's own precision is found.
                    Dim GFormat As String = "#,#0.0"
                    Dim VFormat As String = "#,#0.0#"
                    Dim QtFormat As String = "#,#"
                    Dim TDec As Integer = 0
                    Dim QDecFormat As String = "#,#"
                    If Master.UserType = "broker" Then

                        ' Groups by symbol, market and side, summing price times quantity times
                        ' contract size, price times quantity, and quantity. Commas are stripped
                        ' before Val because Val stops at the first non-numeric character:
                        ' "1,250.5" reads as 1, while "1250.5" reads as 1250.5.
                        Dim Totals As Object = (From items As ZalriVio.Orders In AllStocks Where items.InvNum = Trim(UserID) And (items.Status = "Completed" Or items.Status = "منجز") And items.Symbol = Symbol And items.MKT = MarketSymbol
                                                Group By key0 = items.Symbol, keyMKT = items.MKT, key1 = items.Type Into Group
                                                Order By key0, key1, keyMKT
                                                Select key0, key1, keyMKT,
                                                    ValueWithContractSize = Group.Sum(Function(ord) Val(ord.Price.Replace(",", "")) * Val(ord.Quantity.ToString.Replace(",", "")) * Val(ord.ContractSize)),
                                                    Total = Group.Sum(Function(ord) Val(ord.Price.Replace(",", "")) * Val(ord.Quantity.ToString.Replace(",", ""))),
                                                    TotalQ = Group.Sum(Function(ord) Val(ord.Quantity.ToString.Replace(",", "")))).ToArray

                        For Each s In Totals

                            Try
                                Dim TickerID As String
                                ' Overwrites the Symbol parameter with the group key, which
                                ' matched Symbol under text comparison. The later queries filter
                                ' on this reassigned value.
                                Symbol = s.key0
                                Dim MKT As String = s.keymkt
                                ' Looks up the ticker for this symbol and market so its precision
                                ' can set the formats. If the lookup or the CInt conversion
                                ' throws, the outer Catch skips this row.
                                TickerID = Master.GetTickerIDFromMyTickers(s.key0.ToString, s.keymkt.ToString).ToString

                                Dim objtickers As ZalriVio.Tickers

                                objtickers = (From items As ZalriVio.Tickers In Master.MyTickers Where items.TickerID = CInt(TickerID)).FirstOrDefault()

                                ' Formats are reset on each iteration, so a ticker missing from
                                ' MyTickers does not inherit the previous ticker's formats.
                                GFormat = "#,#0.0"
                                VFormat = "#,#0.0#"
                                QtFormat = "#,#"
                                If Not IsNothing(objtickers) Then

                                    GFormat = Master.FormatSmartly(objtickers.Prescion)
                                    VFormat = Master.FormatSmartly(objtickers.Prescion + 2)
                                    QtFormat = Master.GetQtyDecimalFormatString(TickerID)
                                    If objtickers.Prescion > rowIndex Then
                                        rowIndex = objtickers.Prescion
                                    End If
                                End If

                                ' If the quantity-decimals lookup throws, QDecFormat keeps its
                                ' previous value, either from the last iteration or the initial
                                ' "#,#".
                                Try
                                    TDec = Master.GetQtyDecimal(TickerID)
                                    QDecFormat = Master.FormatSmartly(TDec)
                                Catch ex As Exception

                                End Try
                                Dim Type As String = s.key1
                                Dim TotalValue As String = Format(s.Total, GFormat)
                                Dim TotalVolume As String = Format(s.TotalQ, QDecFormat)
                                ' The average price is Total / TotalQ and ignores contract size.
                                ' For example, buys of 100 at 10 and 50 at 13 give 1650 / 150 =
                                ' 11. A zero quantity makes the Decimal division throw, and the
                                ' surrounding Catch skips the row.
                                Dim Avg As String = Format(CDec(s.Total) / CDec(s.TotalQ), VFormat)
                                Dim ValueWithComm As String = ""
                                Dim Commission As String = ""
                                Dim strMulti As String = ""
                                ' Only a key equal to "Buy" counts as a buy; every other type
                                ' value is treated as a sell.
                                If s.key1.ToString = "Buy" Then strMulti = "1" Else strMulti = "-1"
                                ' Commission is added to the contract-size value for buys and
                                ' subtracted for sells. If a conversion throws, ValueWithComm
                                ' stays an empty string.
                                Try
                                    If strMulti = "1" Then
                                        ValueWithComm = Format(Master.CDEC_FIXED(Val(s.ValueWithContractSize)) + Master.CDEC_FIXED(Commission.Replace(",", "")), GFormat)
                                    Else
                                        ValueWithComm = Format(Master.CDEC_FIXED(Val(s.ValueWithContractSize)) - Master.CDEC_FIXED(Commission.Replace(",", "")), GFormat)
                                    End If
                                    Commission = Format(Master.CDEC_FIXED(Commission.Replace(",", "")), GFormat)
                                Catch ex As Exception

                                End Try

                                ' Row columns are symbol, side, contract-size value, volume,
                                ' average, commission, value with commission, and that value
                                ' divided by volume. Commas are stripped from the formatted
                                ' strings before they are turned back into numbers.
                                DsTotals.DtTotals.AddDtTotalsRow(Symbol, Type, Format(Val(s.ValueWithContractSize), GFormat), TotalVolume, Avg, Commission, Format(Master.CDEC_FIXED(ValueWithComm), GFormat), Format(Master.CDEC_FIXED(ValueWithComm.Replace(",", "")) / Master.CDEC_FIXED(TotalVolume.Replace(",", "")), GFormat))

                            Catch ex As Exception

                            End Try

                        Next

                        ' The second pass groups only by side, giving at most one row per distinct
                        ' type value; these feed the net figures rather than the table.
                        Totals = (From items As ZalriVio.Orders In AllStocks Where items.InvNum = Trim(UserID) And (items.Status = "Completed" Or items.Status = "منجز") And items.Symbol = Symbol And items.MKT = MarketSymbol
                                  Group By key1 = items.Type Into Group
                                  Order By key1
                                  Select key1,
                                      ValueWithContractSize = Group.Sum(Function(ord) Val(ord.Price.Replace(",", "")) * Val(ord.Quantity.ToString.Replace(",", "")) * Val(ord.ContractSize)),
                                      Total = Group.Sum(Function(ord) Val(ord.Price.Replace(",", "")) * Val(ord.Quantity.ToString.Replace(",", ""))),
                                      TotalQ = Group.Sum(Function(ord) Val(ord.Quantity.ToString.Replace(",", "")))).ToArray

                        ' Sell sums accumulate as negatives, so adding them to the buy sums yields
                        ' buy minus sell. For example, buys worth 1000 and sells worth 600 give
                        ' NetValue 400, and 30 bought against 10 sold give NetValueQ 20.
                        Dim TBuyValue As Decimal = New Decimal
                        Dim TSellValue As Decimal = New Decimal
                        Dim TBuyQ As Decimal = New Decimal
                        Dim TSellQ As Decimal = New Decimal
                        Dim NetValue As Decimal = New Decimal
                        Dim NetValueQ As Decimal = New Decimal

                        GFormat = "#,#0.0"
                        VFormat = "#,#0.0#"

                        ' Replaces the per-ticker formats with ones based on the largest precision
                        ' from the first loop. The total row's quantity uses FormatSmartly(10)
                        ' whatever the ticker.
                        GFormat = Master.FormatSmartly(rowIndex)
                        VFormat = Master.FormatSmartly(rowIndex + 2)
                        QDecFormat = Master.FormatSmartly(10)

                        For Each ss As Object In Totals
                            Try
                                If ss.key1 = "Buy" Then
                                    TBuyValue = TBuyValue + CDec(ss.ValueWithContractSize)
                                    TBuyQ = TBuyQ + CDec(ss.TotalQ)
                                Else
                                    TSellValue = TSellValue - CDec(ss.ValueWithContractSize)
                                    TSellQ = TSellQ - CDec(ss.TotalQ)
                                End If
                            Catch ex As Exception

                            End Try
                        Next
                        NetValue = TBuyValue + TSellValue
                        NetValueQ = TBuyQ + TSellQ

                        ' The third pass groups by account number. Every order already matched the
                        ' trimmed UserID, so this yields one summary row per InvNum value, with
                        ' both sides combined.
                        Totals = (From items As ZalriVio.Orders In AllStocks Where items.InvNum = Trim(UserID) And (items.Status = "Completed" Or items.Status = "منجز") And items.Symbol = Symbol And items.MKT = MarketSymbol
                                  Group By key1 = items.InvNum Into Group
                                  Order By key1
                                  Select key1,
                                      ValueWithContractSize = Group.Sum(Function(ord) Val(ord.Price.Replace(",", "")) * Val(ord.Quantity.ToString.Replace(",", "")) * Val(ord.ContractSize)),
                                      Total = Group.Sum(Function(ord) Val(ord.Price.Replace(",", "")) * Val(ord.Quantity.ToString.Replace(",", ""))),
                                      TotalQ = Group.Sum(Function(ord) Val(ord.Quantity.ToString.Replace(",", "")))).ToArray

                        For Each tot As Object In Totals
                            Try
                                ' In the summary row, the commission and later columns hold net
                                ' value, net quantity, and net quantity divided by gross quantity.
                                ' For example, 30 bought and 10 sold give 20 / 40 = 0.5.
                                DsTotals.DtTotals.AddDtTotalsRow("Total", "All", Format(Val(tot.ValueWithContractSize), GFormat), Format(tot.TotalQ, QDecFormat), Format(Master.CDEC_FIXED(CDec(tot.Total) / CDec(tot.TotalQ)), VFormat), Format(NetValue, GFormat), Format(NetValueQ, GFormat), Format(NetValueQ / CDec(tot.TotalQ), GFormat))
                            Catch ex As Exception

                            End Try
                        Next

                        ' The daily passes repeat the same three steps, adding a filter that oDate
                        ' must contain today's date formatted as dd/MM/yy. They also group on the
                        ' first seven characters of oDate, which are selected as DDate but never
                        ' written to the table.
                        Dim DailyTotals As Object = (From items As ZalriVio.Orders In AllStocks Where items.InvNum = Trim(UserID) And (items.Status = "Completed" Or items.Status = "منجز") And items.oDate.Contains(Now.Date.ToString("dd/MM/yy")) And items.Symbol = Symbol And items.MKT = MarketSymbol
                                                     Group By key0 = items.Symbol, keyMKT = items.MKT, key1 = items.Type, DDate = items.oDate.Substring(0, 7) Into Group
                                                     Order By key0, key1, keyMKT
                                                     Select key0, key1, keyMKT, DDate,
                                                         ValueWithContractSize = Group.Sum(Function(ord) Val(ord.Price.Replace(",", "")) * Val(ord.Quantity.ToString.Replace(",", "")) * Val(ord.ContractSize)),
                                                         Total = Group.Sum(Function(ord) Val(ord.Price.Replace(",", "")) * Val(ord.Quantity.ToString.Replace(",", ""))),
                                                         TotalQ = Group.Sum(Function(ord) Val(ord.Quantity.ToString.Replace(",", "")))).ToArray

                        ' Uses the same per-ticker format logic as the all-orders loop. rowIndex
                        ' can grow further here before the daily net and total formats read it
                        ' below.
                        For Each daily As Object In DailyTotals
                            Try
                                Dim TickerID As String
                                TickerID = Master.GetTickerIDFromMyTickers(daily.key0.ToString, daily.keymkt.ToString).ToString

                                Dim objtickers As ZalriVio.Tickers

                                objtickers = (From items As ZalriVio.Tickers In Master.MyTickers Where items.TickerID = CInt(TickerID)).FirstOrDefault()

                                GFormat = "#,#0.0"
                                VFormat = "#,#0.0#"
                                QtFormat = "#,#"
                                If Not IsNothing(objtickers) Then

                                    GFormat = Master.FormatSmartly(objtickers.Prescion)
                                    VFormat = Master.FormatSmartly(objtickers.Prescion + 2)
                                    QtFormat = Master.GetQtyDecimalFormatString(TickerID)
                                    If objtickers.Prescion > rowIndex Then
                                        rowIndex = objtickers.Prescion
                                    End If
                                End If

                                Try
                                    TDec = Master.GetQtyDecimal(TickerID)
                                    QDecFormat = Master.FormatSmartly(TDec)
                                Catch ex As Exception

                                End Try
                                Symbol = daily.key0
                                Dim Type As String = daily.key1
                                ' Unlike the all-orders row, this value comes from
                                ' ValueWithContractSize via Val. The value-with-commission string
                                ' is stored as formatted, without being converted again.
                                Dim TotalValue As String = Format(Val(daily.ValueWithContractSize), GFormat)
                                Dim TotalVolume As String = Format(daily.TotalQ, QDecFormat)
                                Dim Avg As String = Format(CDec(daily.Total) / CDec(daily.TotalQ), VFormat)
                                Dim ValueWithComm As String = ""
                                Dim Commission As String = ""
                                Dim strMulti As String = ""
                                If daily.key1.ToString = "Buy" Then strMulti = "1" Else strMulti = "-1"
                                Try
                                    If strMulti = "1" Then
                                        ValueWithComm = Format(Master.CDEC_FIXED(daily.ValueWithContractSize) + Master.CDEC_FIXED(Commission.Replace(",", "")), GFormat)
                                    Else
                                        ValueWithComm = Format(Master.CDEC_FIXED(daily.ValueWithContractSize) - Master.CDEC_FIXED(Commission.Replace(",", "")), GFormat)
                                    End If
                                    Commission = Format(Master.CDEC_FIXED(Commission.Replace(",", "")), GFormat)
                                Catch ex As Exception

                                End Try

                                ' The last column re-parses the formatted value-with-commission
                                ' and volume strings after removing their group separators.
                                DsTotals.DtDailyTotals.AddDtDailyTotalsRow(Symbol, Type, TotalValue, TotalVolume, Avg, Commission, ValueWithComm, Format(Master.CDEC_FIXED(ValueWithComm.Replace(",", "")) / Master.CDEC_FIXED(TotalVolume.Replace(",", "")), GFormat))

                            Catch ex As Exception

                            End Try
                        Next

                        ' Today's per-side sums, used only for the daily net value and quantity.
                        DailyTotals = (From items As ZalriVio.Orders In AllStocks Where items.InvNum = Trim(UserID) And (items.Status = "Completed" Or items.Status = "منجز") And items.oDate.Contains(Now.Date.ToString("dd/MM/yy")) And items.Symbol = Symbol And items.MKT = MarketSymbol
                                       Group By key1 = items.Type Into Group
                                       Order By key1
                                       Select key1,
                                           ValueWithContractSize = Group.Sum(Function(ord) Val(ord.Price.Replace(",", "")) * Val(ord.Quantity.ToString.Replace(",", "")) * Val(ord.ContractSize)),
                                           Total = Group.Sum(Function(ord) Val(ord.Price.Replace(",", "")) * Val(ord.Quantity.ToString.Replace(",", ""))),
                                           TotalQ = Group.Sum(Function(ord) Val(ord.Quantity.ToString.Replace(",", "")))).ToArray

                        Dim DailyBuyValue As Decimal = New Decimal
                        Dim DailySellValue As Decimal = New Decimal
                        Dim DailyBuyQ As Decimal = New Decimal
                        Dim DailySellQ As Decimal = New Decimal
                        Dim DailyNetValue As Decimal = New Decimal
                        Dim DailyNetValueQ As Decimal = New Decimal

                        GFormat = "#,#0.0"
                        VFormat = "#,#0.0#"

                        ' Formats for the daily net and total rows come from rowIndex as it stands
                        ' after both per-ticker loops.
                        GFormat = Master.FormatSmartly(rowIndex)
                        VFormat = Master.FormatSmartly(rowIndex + 2)
                        QDecFormat = Master.FormatSmartly(10)

                        For Each dailyType As Object In DailyTotals
                            Try
                                If dailyType.key1 = "Buy" Then
                                    DailyBuyValue = DailyBuyValue + CDec(dailyType.ValueWithContractSize)
                                    DailyBuyQ = DailyBuyQ + CDec(dailyType.TotalQ)
                                Else
                                    DailySellValue = DailySellValue - CDec(dailyType.ValueWithContractSize)
                                    DailySellQ = DailySellQ - CDec(dailyType.TotalQ)
                                End If
                            Catch ex As Exception

                            End Try
                        Next
                        DailyNetValue = DailyBuyValue + DailySellValue
                        DailyNetValueQ = DailyBuyQ + DailySellQ

                        ' One daily summary row per InvNum value, combining both sides of today's
                        ' orders.
                        DailyTotals = (From items As ZalriVio.Orders In AllStocks Where items.InvNum = Trim(UserID) And (items.Status = "Completed" Or items.Status = "منجز") And items.oDate.Contains(Now.Date.ToString("dd/MM/yy")) And items.Symbol = Symbol And items.MKT = MarketSymbol
                                       Group By key1 = items.InvNum Into Group
                                       Order By key1
                                       Select key1,
                                           ValueWithContractSize = Group.Sum(Function(ord) Val(ord.Price.Replace(",", "")) * Val(ord.Quantity.ToString.Replace(",", "")) * Val(ord.ContractSize)),
                                           Total = Group.Sum(Function(ord) Val(ord.Price.Replace(",", "")) * Val(ord.Quantity.ToString.Replace(",", ""))),
                                           TotalQ = Group.Sum(Function(ord) Val(ord.Quantity.ToString.Replace(",", "")))).ToArray

                        For Each dailyTot As Object In DailyTotals
                            Try
                                DsTotals.DtDailyTotals.AddDtDailyTotalsRow("Total", "All", Format(Val(dailyTot.ValueWithContractSize), GFormat), Format(dailyTot.TotalQ, QDecFormat), Format(Master.CDEC_FIXED(CDec(dailyTot.Total) / CDec(dailyTot.TotalQ)), VFormat), Format(DailyNetValue, GFormat), Format(DailyNetValueQ, GFormat), Format(DailyNetValueQ / CDec(dailyTot.TotalQ), GFormat))
                            Catch ex As Exception

                            End Try
                        Next
                    End If
                Catch ex As Exception
                    ' Any exception outside the per-row Try blocks is logged with the control name
                    ' and current time. Rows added before it stay in the tables.
                    Master.Logger("UCZ_ExecutionsTotals Control", Now, ex.ToString)
                End Try
            Finally
                ' Runs in Finally so the grid is never left with layout, row synchronization or
                ' summaries suspended.
                UltraGrid1.ResumeLayout()
                UltraGrid1.ResumeRowSynchronization()
                UltraGrid1.ResumeSummaryUpdates(True)
            End Try
        End SyncLock
    End Sub
#End Region

    ''' <summary>
    ''' Sets the header font of the grid's first band to 8 points; any failure, such as the band
    ''' being absent, is ignored.
    ''' </summary>
    Public Sub FixSize()
        Try
            UltraGrid1.DisplayLayout.Bands(0).Header.Appearance.FontData.SizeInPoints = 8.0
        Catch ex As Exception

        End Try
    End Sub
    Private Sub UltraGrid1_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid1.InitializeLayout
        ' Turns off the grid's scrollbars each time its layout is initialized.
        e.Layout.Scrollbars = Infragistics.Win.UltraWinGrid.Scrollbars.None
    End Sub

    Public Sub ReflictTemplate()
        Try


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' When a child control is added, copies another grid's value-based appearance for its "type"
    ''' column onto this grid's "Currncy" column, so values are styled the same way. It then
    ''' unsubscribes ReflictTemplate from the shared Master event, and any error is ignored.
    ''' </summary>
    Private Sub UCZ_ExecutionsTotals_ControlAdded(sender As Object, e As ControlEventArgs) Handles Me.ControlAdded
        Try
            UltraGrid1.DisplayLayout.Bands(0).Columns("Currncy").ValueBasedAppearance = Master.frm.Igroup1.iGridgrouped.DisplayLayout.Bands(0).Columns("type").ValueBasedAppearance

            RemoveHandler Master.ReflictTemplateToTabs, AddressOf ReflictTemplate

        Catch ex As Exception

        End Try
    End Sub

    Private Sub UCZ_ExecutionsTotals_ControlRemoved(sender As Object, e As ControlEventArgs) Handles Me.ControlRemoved
        ' Unsubscribes ReflictTemplate from the shared Master event when a child control is
        ' removed, without a Try, so an exception here propagates to the caller.
        RemoveHandler Master.ReflictTemplateToTabs, AddressOf ReflictTemplate
    End Sub
End Class
End Namespace
