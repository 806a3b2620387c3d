' Rebuilds the data behind a one-line ticker watchlist. It defines the WLDT column layout and
' loads the matching tickers from Master.MyTickers into objTbl. It asks DataManager for fresh
' ticker data, then resolves each objTbl row to a Tickers object, fetching any ticker not held
' locally from the server. Each resolved ticker becomes a zero-priced Watchlist entry in
' WatchlistBindingSource, and changed ISIN, Bloomberg or ContractSize data is saved to an XML file
' named after MyName. The grid helpers then run in a fixed order. Option Compare Text makes every
' string = here case-insensitive, including the alias-versus-market-symbol test.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Documents.RichText.List
Imports CYBENIX
Imports ZalriVio
Imports log4net
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Net.Sockets
Imports System.Xml
Imports System.ServiceModel
Imports System.Runtime.InteropServices
Imports Infragistics.Win
Imports CYBENIX.CybenixSocketManager
Imports CYBENIX.CashMap
Imports CYBENIX.CybenixXmlManager.TickerWatchList
Imports Infragistics.Win.UltraWinToolbars
Imports CYBENIX.CybenixQ
Imports CYBENIX.CybenixXmlManager
Imports CYBENIX.Utils.GridFormatter
Imports System.Threading.Tasks.TaskExtensions
Imports System.Runtime.CompilerServices


Namespace CYBENIX
Partial Public Class LineWatchlist
    Inherits UserControl

    ''' <summary>
    ''' As an Async Sub, this returns to its caller at the first Await that does not finish at once,
    ''' so callers cannot await it. The row building and grid helpers then run later, when the
    ''' method resumes.
    ''' </summary>
    <DebuggerStepThrough>
    Public Async Sub PopulateOneLineTicker(MyName As String)

        If WatchlistDocked = True Then
            Dim DockedFlag As Object = 98
        End If

        ' The binding source is emptied first, so the grid stays empty if the build fails before
        ' any entry is added.
        WatchlistBindingSource.Clear()
        Randomize()

        Try
            Dim cnt As Integer = 0
            WLDT = New DataTable
            WLDT.Clear()
            ' Columns added without a type hold strings. CMAP is the only Integer column.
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
            ' TickerID is unique, so adding a second row with the same TickerID to WLDT throws
            ' ConstraintException.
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
            WLDT.Columns.Add("CMAP", GetType(Integer))
            WLDT.Columns.Add("Security Type")


            WLDT.TableName = "WL"
            ' Clear removes objTbl's rows but keeps its columns, which the positional Add below
            ' depends on.
            objTbl.Clear()

            Dim guttag As New Tickers
            ' The query is deferred and keeps only tickers whose TickerID equals this control's
            ' TickerID. It runs when the loop below enumerates it.
            Dim MktTic = From item As ZalriVio.Tickers In Master.MyTickers
                         Where item.TickerID = TickerID
                         Select item


            For Each tic As Tickers In MktTic
                ' Values are matched to objTbl's columns by position, so this order must follow
                ' that table's column order.
                objTbl.Rows.Add(tic.TickerID, tic.MarketSymbol, tic.Symbol, tic.Description, tic.Price, tic.Volume, tic.Dirction, tic.Bid, tic.Ask, tic.Change, tic.Close, tic.Open, tic.High, tic.Low, tic.BidVolume, tic.AskVolume, tic.Trades, tic.Value, tic.Percent, tic.SymbolAlias, tic.ArabicDescription, tic.High52, tic.Low52, tic.ISIN, tic.Bloomberg)
            Next

            Dim UpdateXMLfile As Boolean = False
            Dim TickersList As String
            Dim TickersListCommma As String = ""
            Dim TickersSymbol As String
            Dim TickersSymbolListCommma As String = ""
            Dim GetTickerID As Boolean = False
            Dim GetTickerSymbol As Boolean = False

            Try
                ' Rows are split by lookup key. With Option Compare Text, alias "abc" and market
                ' symbol "ABC" count as equal, so that row's ID joins TickersList (for example
                ' "101,205"). Alias "XYZ" on market "NYS" instead adds "XYZ@NYS" to TickersSymbol.
                For Each DR As System.Data.DataRow In objTbl.Rows

                    If DR("SymbolAlias") = DR("MktSym") Then
                        ' TickersList starts as Nothing, which & treats as an empty string, so the
                        ' first ID is not preceded by a comma.
                        TickersList = TickersList & TickersListCommma & DR("TickerId")
                        TickersListCommma = ","
                        GetTickerID = True
                    Else
                        TickersSymbol = TickersSymbol & TickersSymbolListCommma & DR("SymbolAlias") & "@" & DR("MktSym")

                        TickersSymbolListCommma = ","
                        GetTickerSymbol = True
                    End If
                Next

                If GetTickerID Then
                    ' This call is a Sub that reads the tickers before it returns, so rows are
                    ' matched after its results arrive.
                    DataManager.GetTickersInfoFromServerBYIDS(TickersList)
                End If
                Dim Updatexml As String
                If GetTickerSymbol Then
                    Updatexml = Await DataManager.GetTickersInfoFromServerBYSymbols(TickersSymbol)
                End If
            Catch ex As Exception
            End Try

            For i As Integer = 0 To objTbl.Rows.Count - 1
                Dim ticker As New Tickers
                Dim TkInMyTickers As Boolean = False

                Try
                    Try

                        ' If several tickers share the ID, the last match wins.
                        For Each itm As Tickers In From item As ZalriVio.Tickers In Master.MyTickers
                                                   Where item.TickerID = CInt(objTbl.Rows(i).Item("TickerId"))
                                                   Select item

                            ticker = itm
                            TkInMyTickers = True
                        Next
                        If Not TkInMyTickers Then

                            ' The ticker is not held locally, so it is fetched, handed to
                            ' UpdateTicker, and its market's watchlist is requested.
                            Dim ti As Tickers = DataManager.GetTickerInfoFromServer(CInt(objTbl.Rows(i).Item("TickerId")))
                            DataManager.UpdateTicker(ti)

                            ' request The Watchlist for this Ticker Market ID

                            Dim TickerMarketID As Integer = ti.MarketID
                            ' The dictionary limits the watchlist request to once per market ID
                            ' across rows and calls. The key is added only after the request
                            ' returns, so a throwing request is retried by a later row.
                            If Not Master.MarketIDsCalledForTickers.ContainsKey(TickerMarketID) Then

                                DataManager.GetTickerWatchlistXML(TickerMarketID.ToString())

                                Master.MarketIDsCalledForTickers.Add(TickerMarketID, TickerMarketID)
                            End If


                            ' MyTickers is searched again after the server calls. If the ticker is
                            ' still absent, Continue For drops the row without a watchlist entry.
                            Dim getExistTic = From currTi As ZalriVio.Tickers In Master.MyTickers
                                              Where currTi.TickerID = CInt(objTbl.Rows(i).Item("TickerId"))
                                              Select currTi
                            Dim TkInMyTickers01 As Boolean = False


                            For Each testttt As Tickers In getExistTic

                                ticker = testttt
                                TkInMyTickers01 = True
                            Next

                            If TkInMyTickers01 Then
                            Else
                                Continue For
                            End If
                        End If
                        ' A missing ISIN, Bloomberg or ContractSize column is added and the XML
                        ' rewrite is flagged, so the saved file gains the column. An existing cell
                        ' is copied into the ticker, and a failed assignment leaves the ticker's
                        ' own value.
                        If Not objTbl.Columns.Contains("ISIN") Then
                            objTbl.Columns.Add("ISIN")
                            UpdateXMLfile = True
                        Else
                            Try
                                ticker.ISIN = objTbl.Rows(i).Item("ISIN")
                            Catch ex As Exception
                            End Try
                        End If

                        If Not objTbl.Columns.Contains("Bloomberg") Then
                            objTbl.Columns.Add("Bloomberg")
                            UpdateXMLfile = True
                        Else
                            Try
                                ticker.Bloomberg = objTbl.Rows(i).Item("Bloomberg")
                            Catch ex As Exception
                            End Try
                        End If

                        If Not objTbl.Columns.Contains("ContractSize") Then
                            objTbl.Columns.Add("ContractSize")
                            UpdateXMLfile = True
                        Else
                            Try
                                ' Val reads the leading number, so "1000" gives 1000 and text with
                                ' no leading number gives 0.
                                ticker.ContractSize = Val(objTbl.Rows(i).Item("ContractSize"))
                            Catch ex As Exception
                            End Try
                        End If

                        ' Or evaluates both sides. A ContractSize of 0 is always the case when the
                        ' column had just been added, because the ticker then received no value
                        ' from the row.
                        If objTbl.Rows(i).Item("MktSym") = ticker.SymbolAlias Or ticker.ContractSize = 0 Then

                            Dim TkInMyTickers02 As Boolean = False
                            ' Re-reads the ticker from MyTickers. If nothing matches, the current
                            ' ticker is kept, and its values are written back into the row.
                            For Each kk As Tickers In From currTi As ZalriVio.Tickers In Master.MyTickers
                                                      Where currTi.TickerID = ticker.TickerID
                                                      Select currTi
                                ticker = kk

                            Next
                            objTbl.Rows(i).Item("MktSym") = ticker.MarketSymbol
                            objTbl.Rows(i).Item("ISIN") = ticker.ISIN
                            objTbl.Rows(i).Item("Bloomberg") = ticker.Bloomberg
                            objTbl.Rows(i).Item("ContractSize") = ticker.ContractSize
                            UpdateXMLfile = True

                        Else

                            DataManager.UpdateTicker(ticker)

                        End If

                    Catch ex As Exception
                    End Try


                    ' A Nothing Symbol also compares equal to "" in Visual Basic, so unresolved
                    ' tickers are skipped.
                    If ticker.Symbol = "" Or ticker.Symbol = " " Then
                        Continue For
                    End If
                    Dim watchlist2 As New ZalriVio.Watchlist
                    watchlist2.Market = ticker.MarketSymbol
                    watchlist2.Symbol = ticker.Symbol
                    watchlist2.SymbolAlias = ticker.SymbolAlias

                    ' Price fields start as the string "0".
                    watchlist2.Dirction = " "

                    ' Lang 1 selects the Arabic description.
                    If Lang = 1 Then
                        watchlist2.Description = ticker.ArabicDescription
                    Else
                        watchlist2.Description = ticker.Description
                    End If

                    watchlist2.PClose = CStr(0)
                    watchlist2.Bid = CStr(0)
                    watchlist2.BidVolume = CStr(0)
                    watchlist2.Ask = CStr(0)
                    watchlist2.AskVolume = CStr(0)
                    watchlist2.High = CStr(0)
                    watchlist2.Low = CStr(0)
                    watchlist2.Last = CStr(0)
                    watchlist2.Trades = CStr(0)
                    watchlist2.Percent = CStr(0)
                    watchlist2.Volume = CStr(0)
                    watchlist2.Value = CStr(0)
                    watchlist2.Percent = CStr(0)
                    watchlist2.TickerID = ticker.TickerID
                    watchlist2.AvgPrice = CStr(0)
                    watchlist2.High52 = CStr(0)
                    watchlist2.Low52 = CStr(0)
                    watchlist2.Open = CStr(0)
                    watchlist2.LimitUP = CStr(0)
                    watchlist2.LimitDown = CStr(0)

                    ' These fields have their own Try so that a failure here still leaves the
                    ' entry to be added.
                    Try

                        watchlist2.ISIN = ticker.ISIN
                        watchlist2.BloomBerg = ticker.Bloomberg
                        watchlist2.CMAP = 0
                        watchlist2.Bond_Dist_Rate = ticker.Bond_Dist_Rate
                        watchlist2.Bond_Distributions = ticker.Bond_Distributions
                        watchlist2.Bond_Issue_Date = ticker.Bond_Issue_Date
                        watchlist2.Bond_Mutu_Date = ticker.Bond_Mutu_Date
                        watchlist2.Next_Distribution = ticker.Next_Distribution
                        watchlist2.Last_Distribution = ticker.Last_Distribution
                    Catch ex As Exception
                    End Try

                    Try
                        Dim SecTypID As String = ticker.SecurityID
                        If Not IsNothing(SecTypID) Then
                            ' If no security type row matches, SecType(0) throws, the exception is
                            ' caught, and SecurityType stays unset.
                            Dim SecType As DataRow() = Master.ObjDsAll.DtSecurity_Types.Select("Sec_Type_id = '" & SecTypID & "'")
                            watchlist2.SecurityType = SecType(0)("Sec_Type_Desc").ToString
                        Else
                            watchlist2.SecurityType = ""
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        ' Val then Format: a contract size of 1000 gives "1,000.0" and 0.25 gives
                        ' "0.25". An initial margin of 1500.5 gives "1,500.5".
                        watchlist2.ContractSize = Format(Val(ticker.ContractSize), "#,###0.0####")
                        watchlist2.InitiMargin = Format(Val(ticker.initialMargin), "#,##0.0###")
                    Catch ex As Exception

                    End Try


                    cnt = cnt + 1
                    WatchlistBindingSource.Add(watchlist2)

                Catch ex As Exception
                    ' Any other failure drops this row only and lowers the count.
                    cnt -= 1
                End Try
            Next

            ' The file is written only when a column was added or a row's values were refreshed,
            ' and it overwrites SetFolder\WLCustome\MyName.xml.
            If UpdateXMLfile Then objTbl.WriteXml(SetFolder + "WLCustome\" + MyName + ".xml")
            FormatMyWatchlist()
        Catch ex As Exception
            ' Failures are logged rather than rethrown, so the steps below still run.
            Master.Logger(" Watchlist ", Now, ex.ToString)
        End Try

        ' These run whether or not the build succeeded, in this order: fill tickers, fix
        ' scrolling, attach handlers, then request cash map data for listOfTickers.
        FillWLTickers()
        FixScrolling()
        Me.addHandlers()
        GetTickersCashMap(listOfTickers)

    End Sub


End Class
End Namespace
