' Turns one user's balance and portfolio reply, an XML text, into a cash table and a portfolio
' table, and passes them to cashIscoming and portHandler. Along the way it refreshes shared form
' state: the per-currency precision map, the market-symbol map, the ticker cache through
' DataManager, and the console totals. For each position it also works out quantity-weighted
' average prices from LastTriggersList, read under a lock. Parsing and cleanup must finish before
' any table is built, and the polling interval TimerLength is set last. Option Compare Text makes
' the = comparisons on strings here case-insensitive, so UserType "Broker" matches "broker". It
' does not change StartsWith, Replace or DataTable.Select.
Option Compare Text

Imports System.ComponentModel
Imports System.IO
Imports System.Xml
Imports ZalriVio.ModAll
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Documents.Excel

Imports System.Security.AccessControl
Imports System.Security.Permissions
Imports System.Data.SqlClient
Imports Tools
Imports ZalriVio
Imports CYBENIX

Imports System.Drawing.Drawing2D
Imports CookComputing.XmlRpc
Imports Newtonsoft.Json
Imports System.Math

Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits Form

    ''' <summary>
    ''' Works on ar.Portfoilio, which holds the XML reply, and ignores ar.Balnce beyond splitting
    ''' it. A reply that parses is written into the form-level maps and the TotalsAndEquity_Console
    ''' object before the handlers run. A reply that fails XML parsing only evicts url from the
    ''' cache.
    ''' </summary>
    Private Sub ApplyBalanceReply(ByVal ar As userData, Optional ByVal forec As Boolean = True, Optional ByVal url As String = "")
        ' Removes one exact server notice fragment that can appear ahead of the XML. The fragment
        ' contains a vbLf, so this has to run before the vbLf removal further down, or the text
        ' would no longer match.
        ar.Portfoilio = ar.Portfoilio.Replace("<br />" & vbLf & "<b>Notice</b>: " & ChrW(160) & "Undefined variable: userId in <b>C:" & ChrW(92) & "inetpub" & ChrW(92) & "brokerage_app" & ChrW(92) & "wwwroot" & ChrW(92) & "API" & ChrW(92) & "UserBalancesPortfolioAPI.php</b> on line <b>88</b><br />", "")

        Dim ud As userData

        ud = ar

        ' dt gets one row per position and dc one row per currency balance. Both are filled below
        ' and handed to portHandler and cashIscoming at the end.
        Dim dt As New DsObjects.DtNewPortfDataTable
        Dim dc As New DsObjects.DtCashNewDataTable

        ' "-1" in place of XML means no data. Returning here leaves FullUserInfo and
        ' CurrencyDecimals exactly as the previous reply left them.
        If ud.Portfoilio = "-1" Then Exit Sub

        Dim arr() As String
        If Not IsNothing(ar.Balnce) Then arr = ud.Balnce.Split(vbCrLf)

        ' The currency precision map is rebuilt from every reply that gets this far. If the reply
        ' later fails to parse, or takes the three-table path, the map stays empty.
        CurrencyDecimals.Clear()

        ' FullUserInfo is set before parsing, so it holds this reply even when ReadXml fails
        ' below.
        FullUserInfo = ud
        ' The spaces and slash make this tag an invalid XML name, so ReadXml would throw on it.
        ' Only the tag text is removed; its content stays in place.
        ud.Portfoilio = ud.Portfoilio.Replace("</OTC / CFD>", "")
        ud.Portfoilio = ud.Portfoilio.Replace("<OTC / CFD>", "")

        ' Removing every comma turns numbers such as "1,234.5" into "1234.5", but also removes
        ' commas inside descriptions. Line feeds are dropped as well.
        Dim cstmsStr As New StringReader(ud.Portfoilio.ToString.Replace(",", "").Replace(vbLf, ""))
        Dim ds As New DataSet

        Try
            ds.ReadXml(cstmsStr)

        Catch ex As XmlException
            ' Only an XmlException is caught here. The cached reply for url is removed, presumably
            ' so a fresh one is fetched, and nothing else changes. Any other exception from
            ' ReadXml propagates to the caller.
            RemoveItemFromCache(url)
            Exit Sub
        End Try

        ' Exactly three tables selects the short layout: table index 2 holds the balance rows and
        ' no positions are processed. Any other count is read by table name ("Balance",
        ' "position").
        If ds.Tables.Count <> 3 Then
            ' ''//-----------------here I calculate my cash on hand and Availble to Withdraw---------------//
            If ds.Tables.Contains("Balance") Then
                For Each row As DataRow In ds.Tables("Balance").Rows
                    If Not IsNothing(row) Then
                        Dim cur As String = ""
                        Dim curSusp As String = ""
                        Dim curId As String = ""
                        Dim overdraft As String = "0"
                        Dim marginExp As String = "0"
                        Try
                            ' Each optional column has its own Try, so a missing column leaves
                            ' only its own default ("" here) and does not affect the others.
                            cur = row("currencyDesc").ToString()
                        Catch ex As Exception
                        End Try
                        Try
                            curSusp = row("suspendedCurrency").ToString()
                        Catch ex As Exception
                        End Try
                        Try
                            curId = row("currencyId").ToString()
                        Catch ex As Exception
                        End Try

                        ' Both values share one Try. If "overdraft" is missing, both keep "0". If
                        ' only "MarginExposure" is missing, overdraft is already set. CStr on a
                        ' DBNull throws, so a null overdraft also stays "0".
                        Try
                            overdraft = CStr(row("overdraft"))
                            marginExp = CStr(row("MarginExposure"))

                        Catch ex As Exception
                        End Try
                        ' These columns are not guarded. A balance row lacking any of them throws
                        ' out of ApplyBalanceReply.
                        dc.AddDtCashNewRow(ud.UserId, row("currencySymbol").ToString(), row("cashBalance").ToString, row("availableForTrading").ToString(), row("availableForWithdrawal").ToString(), row("reserved").ToString(), cur, curSusp, curId, overdraft, marginExp)
                        Try
                            ' The first precision seen for a currency symbol wins. A missing or
                            ' non-numeric "precision" just leaves that symbol unmapped.
                            If Not CurrencyDecimals.ContainsKey(CStr(row("currencySymbol"))) Then CurrencyDecimals.Add(CStr(row("currencySymbol")), CInt(row("precision")))
                        Catch ex As Exception
                        End Try
                    End If

                Next

            Else
                ' With no "Balance" table, dc is replaced by a fresh empty table, so cashIscoming
                ' still receives a table with no rows.
                dc = New DsObjects.DtCashNewDataTable
            End If

            ' This Try wraps the whole position loop. An exception from any unguarded column read
            ' in a row (subUserId, dr(10), the AddDtNewPortfRow arguments) ends the loop, so later
            ' positions are skipped. Rows already added to dt are still passed on.
            Try
                ' decInt carries over from row to row. If a row's ticker block throws before
                ' priceDecimal is read, that row is formatted with the previous row's decimals, or
                ' with 0 for the first row.
                Dim decInt As Integer = 0
                If ds.Tables.Contains("position") Then
                    For Each dr As DataRow In ds.Tables("position").Rows
                        If Not IsNothing(dr) Then

                            Try
                                Try
                                    If Not MktIdVsMktSymbol.ContainsKey(CInt(dr("marketId"))) Then MktIdVsMktSymbol.Add(CInt(dr("marketId")), dr("marketSymbol").ToString)
                                Catch ex As Exception

                                End Try

                                Dim tkrObj As New Tickers
                                ' These reads are unguarded inside the inner Try. Any missing
                                ' column abandons this ticker, and UpdateTicker is skipped for it,
                                ' but the row itself is still processed below.
                                tkrObj.TickerID = CInt(dr("tickerId"))
                                tkrObj.SymbolAlias = CStr(dr("symbol"))
                                tkrObj.Symbol = CStr(dr("symbolId"))
                                tkrObj.ContractSize = CDbl(dr("contractSize"))

                                tkrObj.MarketSymbol = CStr(dr("marketSymbol"))

                                tkrObj.Price = CStr(dr("lastPrice"))
                                tkrObj.MarketID = CInt(dr("marketId"))
                                tkrObj.RALMETECSymbol = CStr(dr("ralmetecSymbol"))
                                tkrObj.IDCMKT = CStr(dr("feedMarketSymbol"))
                                tkrObj.ISIN = CStr(dr("isin"))
                                ' priceDecimal sets the decimal count used by every FormatNumber
                                ' call for this position. For example, priceDecimal 3 turns a
                                ' LastBid of 12.5 into "12.500".
                                tkrObj.Prescion = CInt(dr("priceDecimal"))
                                decInt = CInt(Val(tkrObj.Prescion))
                                tkrObj.MarketSymbol = MktIdVsMktSymbol(tkrObj.MarketID)


                                tkrObj.Description = CStr(dr("DescriptionEN"))
                                tkrObj.ArabicDescription = CStr(dr("DescriptionAR"))
                                tkrObj.Bloomberg = CStr(dr("BloombergSymbol"))
                                tkrObj.RALMETECSymbol = CStr(dr("ralmetecSymbol"))

                                Try
                                    tkrObj.initialMargin = CStr(dr("initialMargin"))
                                Catch ex As Exception
                                End Try

                                Try
                                    Dim SecurityType As String = CStr(dr("securityType"))
                                    Dim Rows() As DataRow
                                    ' Single quotes are doubled so the security type can be used
                                    ' inside the DataTable.Select filter string. If nothing
                                    ' matches, Rows(0) throws and SecurityID keeps its default
                                    ' value.
                                    Rows = ObjDsAll.DtSecurity_Types.Select("Sec_Type_Desc = '" & SecurityType.Replace(vbLf, "").Replace("'", "''") & "'")
                                    tkrObj.SecurityID = CInt(Val(Rows(0)("Sec_Type_id")))

                                Catch ex As Exception
                                End Try
                                ' Runs only when every unguarded ticker column above was read.
                                DataManager.UpdateTicker(tkrObj)
                            Catch ex As Exception

                            End Try

                            Dim tbid As String
                            Dim task_ As String
                            Dim vlm_ As String
                            Dim mrPd As String
                            Dim LAC As String ' LAC = Last accumulated cost
                            Dim UPL As String
                            Dim UPLP As String
                            Dim DesSecurityEN As String
                            ' These share one Try. If a column is missing, the assignments stop
                            ' there, and the remaining strings stay Nothing when they are passed
                            ' to AddDtNewPortfRow.
                            Try
                                ' Val reads only the leading number and gives 0 for text. The last
                                ' FormatNumber argument groups digits, so 1234.5 with decInt 2
                                ' becomes "1,234.50" under the current culture.
                                tbid = FormatNumber(Val(StripCommas(dr("LastBid").ToString())), decInt, TriState.UseDefault, TriState.UseDefault, TriState.True)
                                task_ = FormatNumber(Val(StripCommas(dr("LastAsk").ToString())), decInt, TriState.UseDefault, TriState.UseDefault, TriState.True)
                                ' Volume is always shown without decimals: 1234567 gives
                                ' "1,234,567" and 0 gives "0".
                                vlm_ = Format(Val(StripCommas(dr("LastVolume").ToString())), "###,###,##0")
                                mrPd = FormatNumber(Val(StripCommas(dr("MarginPaid").ToString())), decInt, TriState.UseDefault, TriState.UseDefault, TriState.True)
                                LAC = FormatNumber(Val(StripCommas(dr("totalCost").ToString())), decInt, TriState.UseDefault, TriState.UseDefault, TriState.True)
                                UPL = CStr(dr("UnrealizedPL"))
                                UPLP = FormatNumber(Val(StripCommas(dr("UnrealizedPLPercent").ToString())), decInt, TriState.UseDefault, TriState.UseDefault, TriState.True)
                                DesSecurityEN = CStr(dr("DescriptionEN"))
                            Catch ex As Exception
                            End Try
                            Dim subUserId As String = CStr(dr("subUserId"))
                            ' Column 3 is the same value that is written below with the quantity
                            ' format. A positive value selects the buy trigger sums, and zero or
                            ' negative selects the sell sums.
                            Dim Lst_Price As Double = Val(dr(3))
                            Dim TBUYPR As Object = 0
                            Dim BTBUYPRH As Object = 0
                            Dim TBUYSUM As Object = 0
                            Dim TBUYSUMNUM As Object = 0
                            Dim TOTreServedSUM As Object = 0
                            Dim BTBUYPRLast As Object = 0
                            ' Columns 10, 15 and 19 are read by position, so the reply's column
                            ' order must not change. Column 19 is the ticker id matched against
                            ' triggers. The shorter layouts below lack 15 or 19, which then read as "".
                            Dim PrevTickerID As String = If(dr.ItemArray.Length > 15, CStr(dr(15)), "")
                            Dim PrevCustodian As String = CStr(dr(10))
                            Dim bukTkr As String 'Bucket Trigger for future overRide 
                            bukTkr = If(dr.ItemArray.Length > 19, dr.Item(19).ToString, "")

#Region "Buy/Sell Avg.Price Lvl1"

                            ' Each block below computes a quantity-weighted average: the sum of
                            ' OpAmount×Quantity, divided by the sum of Quantity. For example, 100
                            ' at 10 and 300 at 12 give 4600/400 = 11.5, with a total quantity of
                            ' 400. With no matching triggers, the average and the quantity both
                            ' stay 0.
                            Try

                                Dim selector As Func(Of Triggers, Boolean)
                                ' Without a trigger list, all four results keep 0.
                                If IsNothing(LastTriggersList) Then Exit Try
                                ' The LINQ queries are deferred and enumerated inside this lock,
                                ' so the list is only read while the lock is held.
                                SyncLock LastTriggersList
                                    If Lang = 0 Then
                                        If Lst_Price > 0 Then
                                            ' Matches the condition exactly (case-insensitive
                                            ' under Option Compare Text) against column 19. If the
                                            ' row has 20 columns or fewer, dr.Item(19) throws, the
                                            ' outer Catch swallows it, and all results stay 0.
                                            selector = Function(item As Triggers) (item.Condition = "Buy price" And item.tickerId = dr.Item(19))
                                            Dim objtrg = From item In LastTriggersList Where selector(item) Select item
                                            For Each des As Triggers In objtrg
                                                TBUYSUM += des.Quantity
                                                TBUYSUMNUM += (des.OpAmount * des.Quantity)
                                            Next

                                            ' The guard keeps a zero total quantity from dividing.
                                            ' Negative quantities would also skip the division and
                                            ' leave the raw sum.
                                            If TBUYSUM > 0 Then
                                                TBUYSUMNUM = TBUYSUMNUM / TBUYSUM
                                            End If
                                            ' In the buy case, BTBUYPRLast and TOTreServedSUM come
                                            ' from "Buy price" triggers, and BTBUYPRH and TBUYPR
                                            ' come from triggers whose condition starts with "Buy
                                            ' Fill". The accumulators are reset before each new
                                            ' query.
                                            BTBUYPRLast = TBUYSUMNUM
                                            TOTreServedSUM = TBUYSUM
                                            TBUYSUMNUM = 0
                                            TBUYSUM = 0
                                            selector = Function(item As Triggers) (item.Condition.StartsWith("Buy Fill") And item.tickerId = dr.Item(19))
                                            Dim objtrg2 = From item In LastTriggersList Where selector(item) Select item
                                            For Each dsp As Triggers In objtrg2
                                                TBUYSUM += dsp.Quantity
                                                TBUYSUMNUM += (dsp.OpAmount * dsp.Quantity)
                                            Next

                                            If TBUYSUM > 0 Then
                                                TBUYSUMNUM = TBUYSUMNUM / TBUYSUM
                                            End If
                                            BTBUYPRH = TBUYSUMNUM
                                            TBUYPR = TBUYSUM
                                            TBUYSUMNUM = 0
                                            TBUYSUM = 0
                                        Else
                                            ' In the sell case, the same four outputs come from
                                            ' "Sell Fill…" triggers (BTBUYPRH, TBUYPR) and from
                                            ' "Sell price…" triggers (BTBUYPRLast,
                                            ' TOTreServedSUM). Here the price condition is a
                                            ' prefix match, whereas the buy case matches it
                                            ' exactly.
                                            selector = Function(item As Triggers) (item.Condition.StartsWith("Sell Fill") And item.tickerId = dr.Item(19))
                                            Dim objtrg = From item In LastTriggersList Where selector(item) Select item
                                            For Each dsp As Triggers In objtrg
                                                TBUYSUM += dsp.Quantity
                                                TBUYSUMNUM += (dsp.OpAmount * dsp.Quantity)
                                            Next

                                            If TBUYSUM > 0 Then
                                                TBUYSUMNUM = TBUYSUMNUM / TBUYSUM
                                            End If
                                            BTBUYPRH = TBUYSUMNUM
                                            TBUYPR = TBUYSUM
                                            TBUYSUMNUM = 0
                                            TBUYSUM = 0

                                            selector = Function(item As Triggers) (item.Condition.StartsWith("Sell price") And item.tickerId = dr.Item(19))
                                            Dim objtrgs = From item In LastTriggersList Where selector(item) Select item
                                            For Each dsp As Triggers In objtrgs
                                                TBUYSUM += dsp.Quantity
                                                TBUYSUMNUM += (dsp.OpAmount * dsp.Quantity)
                                            Next

                                            If TBUYSUM > 0 Then
                                                TBUYSUMNUM = TBUYSUMNUM / TBUYSUM
                                            End If
                                            BTBUYPRLast = TBUYSUMNUM
                                            TOTreServedSUM = TBUYSUM
                                            TBUYSUMNUM = 0
                                            TBUYSUM = 0
                                        End If

                                    Else

                                        If Lst_Price > 0 Then
                                            ' For Lang other than 0, the same structure runs with
                                            ' the localized condition labels. The trigger
                                            ' conditions must therefore be stored in the language
                                            ' the console currently uses.
                                            selector = Function(item As Triggers) (item.Condition = "سعر شراء" And item.tickerId = dr.Item(19))
                                            Dim objtrg = From item In LastTriggersList Where selector(item) Select item
                                            For Each des As Triggers In objtrg
                                                TBUYSUM += des.Quantity
                                                TBUYSUMNUM += (des.OpAmount * des.Quantity)
                                            Next
                                            If TBUYSUM > 0 Then
                                                TBUYSUMNUM = TBUYSUMNUM / TBUYSUM
                                            End If
                                            BTBUYPRLast = TBUYSUMNUM
                                            TOTreServedSUM = TBUYSUM
                                            TBUYSUMNUM = 0
                                            TBUYSUM = 0

                                            selector = Function(item As Triggers) (item.Condition.StartsWith("تنفيذ شراء") And item.tickerId = dr.Item(19))
                                            Dim objtrg2 = From item In LastTriggersList Where selector(item) Select item
                                            For Each dsp As Triggers In objtrg2
                                                TBUYSUM += dsp.Quantity
                                                TBUYSUMNUM += (dsp.OpAmount * dsp.Quantity)
                                            Next
                                            If TBUYSUM > 0 Then
                                                TBUYSUMNUM = TBUYSUMNUM / TBUYSUM
                                            End If
                                            BTBUYPRH = TBUYSUMNUM
                                            TBUYPR = TBUYSUM
                                            TBUYSUMNUM = 0
                                            TBUYSUM = 0
                                        Else
                                            selector = Function(item As Triggers) (item.Condition.StartsWith("تنفيذ بيع") And item.tickerId = dr.Item(19))
                                            Dim objtrg = From item In LastTriggersList Where selector(item) Select item
                                            For Each dsp As Triggers In objtrg
                                                TBUYSUM += dsp.Quantity
                                                TBUYSUMNUM += (dsp.OpAmount * dsp.Quantity)
                                            Next
                                            If TBUYSUM > 0 Then
                                                TBUYSUMNUM = TBUYSUMNUM / TBUYSUM
                                            End If
                                            BTBUYPRH = TBUYSUMNUM
                                            TBUYPR = TBUYSUM
                                            TBUYSUMNUM = 0
                                            TBUYSUM = 0

                                            selector = Function(item As Triggers) (item.Condition.StartsWith("سعر بيع") And item.tickerId = dr.Item(19))
                                            Dim objtrgs = From item In LastTriggersList Where selector(item) Select item
                                            For Each dsp As Triggers In objtrgs
                                                TBUYSUM += dsp.Quantity
                                                TBUYSUMNUM += (dsp.OpAmount * dsp.Quantity)
                                            Next

                                            If TBUYSUM > 0 Then
                                                TBUYSUMNUM = TBUYSUMNUM / TBUYSUM
                                            End If
                                            BTBUYPRLast = TBUYSUMNUM
                                            TOTreServedSUM = TBUYSUM
                                            TBUYSUMNUM = 0
                                            TBUYSUM = 0
                                        End If

                                    End If
                                End SyncLock

                            Catch ex As Exception
                            End Try

#End Region

                            Dim Task_aaa As String = ""
                            Dim uQTY As String = "#,#0"
                            Try
                                ' The quantity format comes from the ticker's quantity decimals.
                                ' If that lookup fails, "#,#0" gives grouped whole numbers.
                                uQTY = Master.GetQtyDecimalFormatString(CInt(dr("tickerId")))
                            Catch ex As Exception
                                uQTY = "#,#0"
                            End Try
                            Try
                                ' PendingQuantity is formatted with the ticker's quantity format.
                                ' If the column is missing, Task_aaa stays "".
                                Task_aaa = Format(CDec(Val(StripCommas(dr("PendingQuantity").ToString()))), uQTY)
                            Catch ex As Exception
                            End Try

                            Dim AvgCost As String = ""
                            Try
                                ' The third argument keeps a leading zero, so with decInt 2 the
                                ' value 0.5 is shown as "0.50".
                                AvgCost = FormatNumber(Val(dr("actualCost").ToString().Replace(",", "")), decInt, TriState.True, TriState.False, TriState.True)


                            Catch ex As Exception
                            End Try
                            Dim NewBuy As String = "0"
                            Dim NewSell As String = "0"
                            Dim AvgCostComm As String = "0"
                            Try
                                ' Both values share one Try. If "PendingQuantityBuy" is missing,
                                ' both stay "0".
                                NewBuy = Format(Val(dr("PendingQuantityBuy").ToString().Replace(",", "")), uQTY)
                                NewSell = Format(Val(dr("PendingQuantitySell").ToString().Replace(",", "")), uQTY)
                            Catch ex As Exception
                            End Try

                            Try
                                ' Here the leading zero is dropped, so with decInt 2 the value 0.5
                                ' is shown as ".50".
                                AvgCostComm = FormatNumber(Val(dr("AverageCostComm").ToString().Replace(",", "")), decInt, TriState.False, TriState.False, TriState.True)
                            Catch ex As Exception
                            End Try

                            ' The column count picks the layout. Under 16 columns: contract size
                            ' "1", reserved and available "0", and blank trigger fields. 16 or 17
                            ' columns: contractSize and tickerId are read by name, and dr(10) also
                            ' fills the custodian. 18 or more: reserved, available, custodianName
                            ' and the trigger averages are added. dr(10) must exist in every
                            ' layout.
                            If dr.ItemArray.Length < 16 Then
                                dt.AddDtNewPortfRow(ud.UserId, dr(0), dr(1), dr(2), Format(Val(StripCommas(dr(3).ToString())), uQTY), dr(4), dr(5), dr(6), dr(7), dr(8), dr(10), subUserId, "1", "0", "0", "", "", "", "", "", "", "", tbid, task_, vlm_, mrPd, UPL, UPLP, LAC, DesSecurityEN, Task_aaa, AvgCost, NewBuy, NewSell, AvgCostComm)
                            ElseIf dr.ItemArray.Length < 18 Then
                                dt.AddDtNewPortfRow(ud.UserId, dr(0), dr(1), dr(2), Format(Val(StripCommas(dr(3).ToString())), uQTY), dr(4), dr(5), dr(6), dr(7), dr(8), dr(10), subUserId, dr("contractSize"), "0", "0", dr(10), dr("tickerId"), "", "", "", "", "", tbid, task_, vlm_, mrPd, UPL, UPLP, LAC, DesSecurityEN, Task_aaa, AvgCost, NewBuy, NewSell, AvgCostComm)
                            Else
                                dt.AddDtNewPortfRow(ud.UserId, dr(0), dr(1), dr(2), Format(Val(StripCommas(dr(3).ToString())), uQTY), dr(4), dr(5), dr(6), dr(7), dr(8), dr(10), subUserId, dr("contractSize"), dr("reserved"), dr("available"), dr("custodianName"), dr("tickerId"), BTBUYPRH, TBUYPR, BTBUYPRLast, TOTreServedSUM, bukTkr, tbid, task_, vlm_, mrPd, UPL, UPLP, LAC, DesSecurityEN, Task_aaa, AvgCost, NewBuy, NewSell, AvgCostComm)
                            End If
                        End If
                    Next
                End If

            Catch ex As Exception

            End Try

        Else

            ' This loop has no Try around it, so a balance row missing one of the five required
            ' columns throws out of the method.
            For Each rw As DataRow In ds.Tables(2).Rows
                If Not IsNothing(rw) Then
                    Dim cur As String = ""
                    Dim curSusp As String = ""
                    Dim curId As String = ""
                    Dim overdraft As String = "0"
                    Dim marginExp As String = "0"
                    Try
                        cur = rw("currencyDesc").ToString()
                    Catch ex As Exception
                    End Try
                    Try
                        curSusp = rw("suspendedCurrency").ToString()
                    Catch ex As Exception
                    End Try
                    Try
                        curId = rw("currencyId").ToString()
                    Catch ex As Exception
                    End Try
                    Try
                        ' ToString turns a DBNull into "", whereas the named-table path keeps "0"
                        ' in that case.
                        overdraft = rw("overdraft").ToString()
                        marginExp = rw("MarginExposure").ToString()
                    Catch ex As Exception
                    End Try
                    ' The required columns are passed as objects without conversion, so the typed
                    ' row has to accept them as they are.
                    dc.AddDtCashNewRow(ud.UserId, rw("currencySymbol"), rw("cashBalance"), rw("availableForTrading"), rw("availableForWithdrawal"), rw("reserved"), cur, curSusp, curId, overdraft, marginExp)


                End If
            Next

        End If


        Try

            ' The DataTableCollection indexer returns Nothing for an absent table, and the .Rows
            ' access then throws. So a missing "TotalRow" also skips the equity values and the
            ' UserID below. When several rows are present, the last one wins.
            For Each row As DataRow In ds.Tables("TotalRow").Rows
                If Not IsNothing(row) Then
                    TotalsAndEquity_Console.TotalCost = Val(row("TotalCost"))
                    TotalsAndEquity_Console.TotalMarketValue = Val(row("TotalMarketValue"))
                    TotalsAndEquity_Console.TotalGainLoss = Val(row("TotalGainLoss"))
                    TotalsAndEquity_Console.CurrencySymbol = row("CurrencySymbol")
                End If
            Next

            For Each row As DataRow In ds.Tables("EquityRow").Rows
                If Not IsNothing(row) Then

                    TotalsAndEquity_Console.EquityValue = Val(row("EquityValue"))
                    ' MarginRatio is assigned as the raw column value. The other totals go through
                    ' Val, which turns text into 0.
                    TotalsAndEquity_Console.MarginRatio = row("MarginRatio")

                End If
            Next
            TotalsAndEquity_Console.UserID = ud.UserId
            ' The same shared totals object is re-attached to the console tag after every reply.
            MyConsoleInfoTag.TotalsAndEquity_Console = TotalsAndEquity_Console

        Catch ex As Exception

        End Try

        ' Rows.Count is never negative, so both handlers receive their tables after every parsed
        ' reply, empty tables included.
        If Not dc.Rows.Count < 0 Then cashIscoming(ud.UserId, ud.Username, dc)
        If Not dt.Rows.Count < 0 Then portHandler(ud.UserId, dt)

        ' The filter handler is called directly with Nothing as event args, to reapply the symbol
        ' filter to the refreshed data. It is skipped while isModifying is set.
        If (Not IgroupConsol2 Is Nothing) And (Not isModifying) Then ChkLblSymbolFilter_CheckedChanged(ChkLblSymbolFilter, Nothing)
        ' The polling interval is 10 only when no orders are pending, no order was placed, and the
        ' user is not a broker. Each of those conditions drops it to 5.
        If Active_Pending_count = 0 Then
            TimerLength = 10
        Else
            TimerLength = 5
        End If
        If OrderPlaced Then
            TimerLength = 5
        End If
        If UserType = "broker" Then TimerLength = 5

    End Sub

End Class
End Namespace
