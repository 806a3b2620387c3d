' Loads a named custom watchlist from its saved XML file and fills WatchlistBindingSource with one
' zero-priced entry per saved row whose ticker can be found. The file's rows go into objTbl, and
' their tickers are requested from the server in two batches: one by TickerId, one by
' alias@market. Each row is then matched against MyTickers; if there is no match, the method
' fetches that single ticker and loads its market's ticker list once per market, using
' MarketIDsCalledForTickers. Missing ISIN, Bloomberg and ContractSize columns and stale codes are
' filled in, and the file is rewritten only if something changed. FormatMyWatchlist runs last.
Option Compare Text

Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports log4net
Imports ModulusFE.Client

Namespace CYBENIX
Partial Public Class LineWatchlist
    Inherits UserControl


#Region "Delegates"
    ''' <summary>
    ''' Quote snapshot in which every field, prices and volumes included, is held as a String.
    ''' </summary>
    Public Structure CurrentTicker

        Dim SymbolName, SymbolAlias, ask, bid, last, per, ch, vol, trades, TickerID As String

    End Structure



    ''' <summary>
    ''' Ports are kept as String like the other settings, so a caller must convert them before use.
    ''' </summary>
    Public Structure ConnectionSettings
        Dim StreamServer As String
        Dim StreamPort As String
        Dim ApplicationServer As String
        Dim ApplicaionServerPort As String
        Dim UserName As String
        Dim UserType As String
        Dim Password As String
    End Structure

    Public Delegate Sub GeneralDelegate()
    Public Delegate Sub GeneralDelegate1(ByVal obj As Object)

    ''' <summary>
    ''' The twenty quote fields for one watchlist row, all passed as strings in this fixed order.
    ''' </summary>
    Public Delegate Sub GeneralDelegateRows(ByVal Symbol As String, ByVal SymbolAlias As String, ByVal Desc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String,
ByVal Bid As String, ByVal BidVol As String, _
     ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, _
       ByVal vChange As String, ByVal TickerID As String, ByVal AvgPrice As String, ByVal shares As String, ByVal avgcost As String)


    ''' <summary>
    ''' Takes the same twenty parameters as GeneralDelegateRows, in the same order, then five more
    ''' (l52, h52, open, max, min) at the end.
    ''' </summary>
    Public Delegate Sub ProcRows(ByVal Symbol As String, ByVal SymbolAlias As String, ByVal Desc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String,
    ByVal Bid As String, ByVal BidVol As String, _
         ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, _
           ByVal vChange As String, ByVal TickerID As String, ByVal AvgPrice As String, ByVal shares As String, ByVal avgcost As String, _
        ByVal l52 As String, ByVal h52 As String, ByVal open As String, ByVal max As String, ByVal min As String)


    ''' <summary>
    ''' Handlers receive the whole batch of symbols as one ArrayList rather than one call per
    ''' symbol.
    ''' </summary>
    Public Delegate Sub AddToWatchListEventHandler(ByVal SymbolName As ArrayList)
    Public Delegate Sub RemoveFromWatchlistEventHandler(ByVal SymbolName As ArrayList)
    Public Delegate Sub ConnectionStatusEventHandler(ByVal Status As Boolean)

    Public Delegate Sub ChartEventEventHandler(ByVal SymbolName As String, ByVal TickerID As String)
    Public Delegate Sub PreTradesEventEventHandler(ByVal SymbolName As String, ByVal TickerID As String)
    Public Delegate Sub MarketDepthEventEventHandler(ByVal SymbolName As String, ByVal TickerID As String)
    Public Delegate Sub SuperMarketDepthEventEventHandler(ByVal SymbolName As String, ByVal TickerID As String)

    Public Delegate Sub SellEventEventHandler(ByVal SymbolName As String, ByVal TickerID As String)
    Public Delegate Sub BuyEventEventHandler(ByVal SymbolName As String, ByVal TickerID As String)


    Public Delegate Sub EditWatchListEventHandler()
    Public Delegate Sub FullQouteRequestEventHandler(ByVal SymbolName As String, ByVal TickerID As String)
    ''' <summary>
    ''' Unlike the other per-symbol handlers, this one takes the ticker id first and the symbol
    ''' second.
    ''' </summary>
    Public Delegate Sub NewsRequestEventHandler(ByVal tid As String, ByVal symbol As String)
    Public Delegate Sub ChangeDockedWatchListEventHandler(ByVal MktName As String)

    Public Delegate Sub PopupMeEventHandler()
    Public Delegate Sub FilterEventHandler(ByVal mykey As Integer)

    Public Delegate Sub IndicesFag3atEventHandler()
    Structure BestData
        Dim count As Integer
        Dim a, b, c, d As String
    End Structure
#End Region


#Region "Customized Watchlist"

    ''' <summary>
    ''' As an Async Sub it returns to the caller at the first Await, so callers cannot wait for the
    ''' list to be filled or see its errors; every failure is swallowed by the outer Catch.
    ''' </summary>
    Private Async Sub PopulateCustomeWatchlist(ByVal MyName As String)

        Try

            If WatchlistDocked Then
                ' Only a docked watchlist waits 98 ms before the table is built; an undocked one
                ' goes straight on.
                Await Task.Delay(98)
            End If
            Randomize()

            Dim iTableCount As Integer = 0

            ' WLDT is replaced by a fresh table on every call, so columns are never added twice.
            WLDT = New DataTable
            WLDT.Clear()

            WLDT.Columns.Add("Symbol ID")
            WLDT.Columns.Add("Symbol")
            WLDT.Columns.Add("Direction")
            WLDT.Columns.Add("Description")
            WLDT.Columns.Add("P.Close")
            WLDT.Columns.Add("High")
            WLDT.Columns.Add("Low")
            WLDT.Columns.Add("Bid")
            WLDT.Columns.Add("Bid Vol")
            WLDT.Columns.Add("Ask")
            WLDT.Columns.Add("Ask Vol")
            WLDT.Columns.Add("Last")
            WLDT.Columns.Add("Trades")
            WLDT.Columns.Add("%")
            WLDT.Columns.Add("Volume")
            WLDT.Columns.Add("Value")
            WLDT.Columns.Add("+/-")
            ' With Unique set, WLDT rejects a second row with the same TickerID by throwing.
            WLDT.Columns.Add("TickerID").Unique = True
            WLDT.Columns.Add("Avg.Price")
            WLDT.Columns.Add("52 High")
            WLDT.Columns.Add("52 Low")
            WLDT.Columns.Add("Open")
            WLDT.Columns.Add("Limit Up")
            WLDT.Columns.Add("Limit Down")
            WLDT.Columns.Add("Market")
            WLDT.Columns.Add("ISIN")
            WLDT.Columns.Add("Bloomberg")
            WLDT.Columns.Add("DCH")
            WLDT.Columns.Add("DCL")
            WLDT.Columns.Add("IMP")
            WLDT.Columns.Add("IMV")
            WLDT.Columns.Add("ICP")
            WLDT.Columns.Add("ICV")
            ' CMAP is the only typed column; every other column is added without a type and so
            ' holds strings.
            WLDT.Columns.Add("CMAP", GetType(Integer))
            WLDT.Columns.Add("Security Type")

            WLDT.TableName = "WL"
            Me.objTbl.Clear()

            ' ReadXml adds rows to objTbl, which is why it is cleared first. If the file is
            ' missing, the outer Catch ends the method before anything is shown or formatted.
            Me.objTbl.ReadXml(Master.SetFolder & "WLCustome\" & MyName & ".xml")

            ' Set whenever objTbl's columns or row values change, so the file is saved back once
            ' at the end.
            Dim ISIN_key As Boolean = False


            Dim TickersAdds As String = ""
            Dim TickersSymbols As String = ""
            Dim TickersAddscomma As String = ""
            Dim TickersSymbolscomma As String = ""

            ' These flags keep either server request from being made with an empty list.
            Dim serversymbolscall As Boolean = False
            Dim serversymbolsAlias As Boolean = False


            Try
                ' The separator starts empty and becomes a comma after the first item, so there is
                ' no leading comma. For example, ids 5 and 9 give "5,9", and a row with alias ABC
                ' and MktSym XYZ adds "ABC@XYZ".
                For Each objrow As DataRow In objTbl.Rows
                    ' Rows whose alias equals their market symbol (case-insensitive under Option
                    ' Compare Text) are requested by id; all others are requested by alias@market.
                    If objrow.Item("SymbolAlias").ToString = objrow.Item("MktSym").ToString Then
                        TickersAdds &= TickersAddscomma & objrow.Item("TickerId").ToString
                        TickersAddscomma = ","
                        serversymbolscall = True
                    Else
                        TickersSymbols &= TickersSymbolscomma & objrow.Item("SymbolAlias").ToString & "@" & objrow.Item("MktSym").ToString
                        TickersSymbolscomma = ","
                        serversymbolsAlias = True

                    End If
                Next
                If serversymbolscall Then
                    ' Called without Await, unlike the alias request below, so this method goes on
                    ' without waiting for it.
                    DataManager.GetTickersInfoFromServerBYIDS(TickersAdds)
                End If
                If serversymbolsAlias Then
                    ' Errors from either batch request fall to the empty Catch, and the per-row
                    ' pass still runs on whatever MyTickers already holds.
                    Dim TickerX = Await DataManager.GetTickersInfoFromServerBYSymbols(TickersSymbols)
                End If
            Catch ex As Exception

            End Try

            For index = 0 To objTbl.Rows.Count - 1

                Dim MyNewTicker2 As New ZalriVio.Tickers
                Dim OpBool As Boolean = False
                Try
                    Try
                        ' The query runs when the For Each enumerates it, and the last matching
                        ' entry in MyTickers wins.
                        Dim myres = From item In MyTickers Where item.TickerID = objTbl.Rows(index).Item("TickerId")
                        For Each itt In myres
                            MyNewTicker2 = itt
                            OpBool = True
                        Next
                        If Not OpBool Then
                            ' Fallback for a ticker that is not in MyTickers yet: fetch it alone,
                            ' store it, and request its market's ticker list.
                            Dim myTik = DataManager.GetTickerInfoFromServer(CInt(objTbl.Rows(index).Item("TickerId")))
                            DataManager.UpdateTicker(myTik)
                            Dim marketid = myTik.MarketID
                            ' The dictionary makes sure the market list is requested at most once
                            ' per market id across all rows.
                            If Not MarketIDsCalledForTickers.ContainsKey(marketid) Then
                                DataManager.GetTickerWatchlistXML(marketid.ToString())
                                MarketIDsCalledForTickers.Add(marketid, marketid)
                            End If

                            Dim ms = From item In MyTickers Where item.TickerID = objTbl.Rows(index).Item("TickerId")
                            For Each itt In ms
                                MyNewTicker2 = itt
                                OpBool = True
                            Next
                            ' If the ticker is still absent after the fallback, the row is
                            ' skipped: no entry is added and iTableCount is unchanged.
                            If OpBool = False Then Continue For


                        End If
                        ' A file saved before these columns existed gets them added as empty
                        ' columns and is marked for saving; otherwise the saved value is copied
                        ' onto the ticker.
                        If Not objTbl.Columns.Contains("ISIN") Then
                            objTbl.Columns.Add("ISIN")
                            ISIN_key = True
                        Else
                            Try
                                MyNewTicker2.ISIN = objTbl.Rows(index).Item("ISIN").ToString

                            Catch ex As Exception
                            End Try

                        End If
                        If Not objTbl.Columns.Contains("Bloomberg") Then
                            objTbl.Columns.Add("Bloomberg")
                            ISIN_key = True
                        Else
                            Try
                                MyNewTicker2.Bloomberg = objTbl.Rows(index).Item("Bloomberg").ToString


                            Catch ex As Exception
                            End Try

                        End If
                        If Not objTbl.Columns.Contains("ContractSize") Then
                            objTbl.Columns.Add("ContractSize")
                            ISIN_key = True
                        Else
                            Try
                                ' Val turns a blank or non-numeric saved size into 0, and a 0 size
                                ' makes the refresh branch below run.
                                MyNewTicker2.ContractSize = Val(objTbl.Rows(index).Item("ContractSize"))
                            Catch ex As Exception
                            End Try

                        End If
                        ' Or does not short-circuit, so both tests always run. A saved row is
                        ' refreshed when its MktSym equals the alias (Option Compare Text makes
                        ' that case-insensitive) or its contract size is 0. Its codes and size are
                        ' then replaced from the MyTickers entry with the same TickerID and
                        ' written back into the row.
                        If objTbl.Rows(index).Item("MktSym").ToString = MyNewTicker2.SymbolAlias Or MyNewTicker2.ContractSize = 0 Then

                            Dim myres2 = From item In MyTickers Where item.TickerID = MyNewTicker2.TickerID
                            For Each itt In myres2
                                MyNewTicker2 = itt
                            Next

                            objTbl.Rows(index).Item("MktSym") = MyNewTicker2.MarketSymbol
                            objTbl.Rows(index).Item("ISIN") = MyNewTicker2.ISIN
                            objTbl.Rows(index).Item("Bloomberg") = MyNewTicker2.Bloomberg

                            objTbl.Rows(index).Item("ContractSize") = MyNewTicker2.ContractSize
                            ' Marking the table changed makes the refreshed codes and size persist
                            ' in the file.
                            ISIN_key = True

                        Else

                            ' Rows that need no refresh pass their ticker, with the ISIN,
                            ' Bloomberg and size copied from the file, back to DataManager.
                            DataManager.UpdateTicker(MyNewTicker2)
                        End If

                    Catch ex As Exception
                    End Try


                    ' A row whose lookup threw before MyNewTicker2 was reassigned still holds the
                    ' fresh instance. VB's = treats a Nothing string as equal to "", so such a row
                    ' is skipped here along with blank symbols.
                    If MyNewTicker2.Symbol = "" Or MyNewTicker2.Symbol = " " Then
                        Continue For
                    End If
                    Dim nWatchlist As New ZalriVio.Watchlist
                    With nWatchlist
                        .Market = MyNewTicker2.MarketSymbol
                        .Symbol = MyNewTicker2.Symbol
                        .SymbolAlias = MyNewTicker2.SymbolAlias
                        .Dirction = " "

                        ' Lang 1 selects the Arabic description; any other value uses the default
                        ' description.
                        If Lang = 1 Then
                            .Description = MyNewTicker2.ArabicDescription
                        Else
                            .Description = MyNewTicker2.Description
                        End If

                        ' Every price and volume field starts at zero; nothing in this method
                        ' fills them in.
                        .PClose = 0
                        .Bid = 0
                        .BidVolume = 0
                        .Ask = 0
                        .AskVolume = 0
                        .High = 0
                        .Low = 0
                        .Last = 0
                        .Trades = 0
                        .Percent = 0
                        .Volume = 0
                        .Value = 0
                        .Percent = 0
                        .TickerID = MyNewTicker2.TickerID
                        .AvgPrice = 0
                        .High52 = 0
                        .Low52 = 0

                        .Open = 0
                        .LimitUP = 0
                        .LimitDown = 0
                        ' If one bond field throws, the ones after it are left unset, but the
                        ' entry is still added.
                        Try

                            .ISIN = MyNewTicker2.ISIN
                            .BloomBerg = MyNewTicker2.Bloomberg
                            .CMAP = 0

                            .Bond_Dist_Rate = MyNewTicker2.Bond_Dist_Rate
                            .Bond_Distributions = MyNewTicker2.Bond_Distributions
                            .Bond_Issue_Date = MyNewTicker2.Bond_Issue_Date
                            .Bond_Mutu_Date = MyNewTicker2.Bond_Mutu_Date
                            .Next_Distribution = MyNewTicker2.Next_Distribution
                            .Last_Distribution = MyNewTicker2.Last_Distribution

                        Catch ex As Exception
                        End Try

                        Try
                            Dim ss As String = CStr(MyNewTicker2.SecurityID)
                            Dim dr() As DataRow
                            If Not IsNothing(ss) Then

                                ' If no security type has this id, dr(0) throws and the Catch
                                ' leaves SecurityType unset.
                                dr = ObjDsAll.DtSecurity_Types.Select("Sec_Type_id = '" & ss & "'")
                                .SecurityType = dr(0)("Sec_Type_Desc").ToString

                            Else
                                .SecurityType = ""

                            End If

                        Catch ex As Exception

                        End Try


                        Try
                            ' For example, a size of 1000 formats as "1,000.0", and an initial
                            ' margin of 1234.56789 formats as "1,234.5679".
                            .ContractSize = Format(Val(MyNewTicker2.ContractSize), "#,###0.0####")
                            .InitiMargin = Format(Val(MyNewTicker2.initialMargin), "#,##0.0###")

                        Catch ex As Exception

                        End Try

                        ' Counted before the Add, so the Catch below can take the count back if
                        ' adding fails.
                        iTableCount += 1

                        ' Entries are added in the order of the rows in the saved file.
                        WatchlistBindingSource.Add(nWatchlist)

                    End With

                Catch ex As Exception
                    iTableCount -= 1
                End Try

            Next

            ' The file is rewritten only when a column was added or a row was refreshed, so an
            ' unchanged list is never saved.
            If ISIN_key Then
                objTbl.WriteXml(Master.SetFolder & "WLCustome\" & MyName & ".xml")

            End If

            ' Runs only after every row has been processed, and is skipped if the outer Catch was
            ' reached.
            FormatMyWatchlist()
        Catch ex As Exception

        End Try

    End Sub
#End Region


End Class
End Namespace
