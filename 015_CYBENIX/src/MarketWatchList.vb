' Loads a saved custom watchlist into the control and supplies grid helpers.
' PopulateCustomeWatchlist reads the list's XML file and asks the server for ticker data in one
' bulk call. It then resolves each saved row to a ticker, first from the shared Master.MyTickers
' cache and otherwise from the server. Each resolved ticker becomes a Watchlist row in
' WatchlistBindingSource. The XML file is written back only when rows were refreshed, and then the
' list is formatted and the rest of the load runs. The two comparers sort grid cells by number
' instead of by text. Option Compare Text makes every string "=" and "<>" here case-insensitive,
' including the symbol matches in the LINQ queries.
Option Compare Text

Imports System.ComponentModel
Imports System.Threading.Thread
Imports System.Windows
Imports System.Xml
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Telerik.WinControls.Primitives
Imports ZalriVio

Namespace CYBENIX
Partial Public Class WatchList2
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' All fields are strings, so ports travel as text and must be converted by whoever opens a
    ''' connection.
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

    ''' <summary>
    ''' Quote values such as ask, bid and volume are kept as display text, not numbers, so
    ''' arithmetic on them needs an explicit parse.
    ''' </summary>
    Public Structure CurrentTicker
        Dim SymbolName As String
        Dim SymbolAlias As String
        Dim ask As String
        Dim bid As String
        Dim last As String
        Dim per As String
        Dim ch As String
        Dim vol As String
        Dim trades As String
        Dim TickerID As String
    End Structure

    Public Structure BestData
        Dim count As Integer
        Dim a As String
        Dim b As String
        Dim c As String
        Dim d As String
    End Structure

    ''' <summary>
    ''' Several of these signatures pass both a symbol name and a ticker id, so a listener can
    ''' identify the chosen instrument either way.
    ''' </summary>
    Public Delegate Sub NewsRequestEventHandler(tid As String, symbol As String)
    Public Delegate Sub FullQouteRequestEventHandler(ByVal SymbolName As String, ByVal TickerID As String)
    Public Delegate Sub MarketDepthEventEventHandler(ByVal SymbolName As String, ByVal TickerID As String)
    Public Delegate Sub PreTradesEventEventHandler(ByVal SymbolName As String, ByVal TickerID As String)
    Public Delegate Sub SuperMarketDepthEventEventHandler(ByVal SymbolName As String, ByVal TickerID As String)
    Public Delegate Sub ChartEventEventHandler(ByVal SymbolName As String, ByVal TickerID As String)
    Public Delegate Sub IndicesFag3atEventHandler()
    Public Delegate Sub BuyEventEventHandler(ByVal SymbolName As String, ByVal TickerID As String)
    Public Delegate Sub SellEventEventHandler(ByVal SymbolName As String, ByVal TickerID As String)
    Public Delegate Sub EditWatchListEventHandler()
    Public Delegate Sub ConnectionStatusEventHandler(ByVal Status As Boolean)
    Public Delegate Sub AddToWatchListEventHandler(ByVal SymbolName As ArrayList)
    Public Delegate Sub RemoveFromWatchlistEventHandler(ByVal SymbolName As ArrayList)
    Public Delegate Sub PopupMeEventHandler()
    Public Delegate Sub ChangeDockedWatchListEventHandler(ByVal MktName As String)
    Public Delegate Sub FilterEventHandler(ByVal mykey As Integer)
    Public Delegate Sub ShowWaitingEventHandler()
    ''' <summary>
    ''' The value arrives as a string whatever the cell's data type, so any conversion is left to
    ''' the handler.
    ''' </summary>
    Public Delegate Sub UpdateGridCellValueEventHandler(ByVal cell As UltraGridCell, ByVal value As String)
    Public Delegate Sub GeneralDelegate()
    Public Delegate Sub GeneralDelegate1(obj As Object)
    Public Delegate Sub GeneralDelegateRows(ByVal Symbol As String, ByVal SymbolAlias As String, ByVal Desc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As String, ByVal TickerID As String, ByVal AvgPrice As String, ByVal shares As String, ByVal avgcost As String)
    ''' <summary>
    ''' Takes the same twenty arguments as GeneralDelegateRows, in the same order, plus five more at
    ''' the end: l52, h52, open, max and min.
    ''' </summary>
    Public Delegate Sub ProcRows(ByVal Symbol As String, ByVal SymbolAlias As String, ByVal Desc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As String, ByVal TickerID As String, ByVal AvgPrice As String, ByVal shares As String, ByVal avgcost As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String, ByVal max As String, ByVal min As String)

    ''' <summary>
    ''' Clears and rebuilds the list named MyName. It reads WLCustome\&lt;MyName&gt;.xml, sorts it
    ''' by SortOrder and turns each resolved ticker into a Watchlist row. It finishes by formatting
    ''' the list and awaiting ContinueLoadingWLAsync. Any exception outside the per-row handlers,
    ''' such as a missing or unreadable file, is caught by the outer handler and silently ends the
    ''' load before formatting.
    ''' </summary>
    Private Async Function PopulateCustomeWatchlist(ByVal MyName As String) As Task

        Randomize()

        Try
            Dim mytab1 As DataTable
            Dim counter As Integer = 0

            ' A fresh table replaces any earlier one on each call, so columns from a previous load
            ' never pile up.
            Me.WLDT = New DataTable()
            Me.WLDT.Clear()
            Me.WLDT.Columns.Add("Symbol ID")
            Me.WLDT.Columns.Add("Symbol")
            Me.WLDT.Columns.Add("Direction")
            Me.WLDT.Columns.Add("Description")
            Me.WLDT.Columns.Add("P.Close")
            Me.WLDT.Columns.Add("High")
            Me.WLDT.Columns.Add("Low")
            Me.WLDT.Columns.Add("Bid")
            Me.WLDT.Columns.Add("Bid Vol")
            Me.WLDT.Columns.Add("Ask")
            Me.WLDT.Columns.Add("Ask Vol")
            Me.WLDT.Columns.Add("Last")
            Me.WLDT.Columns.Add("Trades")
            Me.WLDT.Columns.Add("%")
            Me.WLDT.Columns.Add("Volume")
            Me.WLDT.Columns.Add("Value")
            Me.WLDT.Columns.Add("+/-")
            ' The unique constraint makes the table throw a ConstraintException if a second row
            ' with the same ticker id is added.
            Me.WLDT.Columns.Add("TickerID").Unique = True
            Me.WLDT.Columns.Add("Avg.Price")
            Me.WLDT.Columns.Add("52 High")
            Me.WLDT.Columns.Add("52 Low")
            Me.WLDT.Columns.Add("Open")
            Me.WLDT.Columns.Add("Limit Up")
            Me.WLDT.Columns.Add("Limit Down")
            Me.WLDT.Columns.Add("Market")
            Me.WLDT.Columns.Add("ISIN")
            Me.WLDT.Columns.Add("Bloomberg")
            Me.WLDT.Columns.Add("DCH")
            Me.WLDT.Columns.Add("DCL")
            Me.WLDT.Columns.Add("IMP")

            Me.WLDT.Columns.Add("IMV")
            Me.WLDT.Columns.Add("ICP")
            Me.WLDT.Columns.Add("ICV")

            ' CMAP is the only typed column; every other column defaults to String.
            Me.WLDT.Columns.Add("CMAP", GetType(Integer))
            Me.WLDT.Columns.Add("Security Type")

            Me.WLDT.TableName = "WL"

            Me.objTbl.Clear()

            ' SetFolder is joined to the subfolder by plain concatenation, so it must already end
            ' with a path separator.
            Me.objTbl.ReadXml(Master.SetFolder & "WLCustome\" & MyName & ".xml")

            Dim FileNeedToBeUpdated As Boolean = False
            Dim SymbolsIDs As New Text.StringBuilder()
            Dim SymbolsNames As New Text.StringBuilder()
            Dim MyConj As String = ""
            Dim MyConj2 As String = ""
            Dim HasId As Boolean = False
            Dim HasSym As Boolean = False

            Try
                ' Builds one comma-separated "alias@market" request string. For example, rows
                ' AAA/X and BBB/Y give "AAA@X,BBB@Y". The separator starts empty, so there is no
                ' leading comma.
                For Each objRowx As DataRow In Me.objTbl.Rows

                    SymbolsNames.Append(MyConj2 & objRowx("SymbolAlias").ToString() & "@" & objRowx("MktSym").ToString())
                    MyConj2 = ","
                    HasSym = True
                Next

                If HasId Then
                    DataManager.GetTickersInfoFromServerBYIDS(SymbolsIDs.ToString())

                End If
                ' Any failure in the bulk request is swallowed, so the per-row resolution below
                ' still runs against the cache and single-ticker requests.
                If HasSym Then
                    Dim SymbolsData = Await DataManager.GetTickersInfoFromServerBYSymbols(SymbolsNames.ToString())
                End If
            Catch ex As Exception

            End Try

            Try
                ' The sort string needs a SortOrder column in the file. ToTable copies the rows in
                ' that order, so rows reach the binding source and the rewritten file in saved
                ' order.
                Me.objTbl.DefaultView.Sort = "SortOrder ASC"
                mytab1 = Me.objTbl.DefaultView.ToTable()
            Catch ex As Exception
                MsgBox(ex.ToString())
            End Try

            For i As Integer = 0 To mytab1.Rows.Count - 1 Step 1
                Dim mTickerdata As New Tickers
                Dim MyRowAdded As Boolean = False
                Try
                    Try

                        ' Looks for a cached ticker whose SymbolAlias equals the row's MktSym,
                        ' ignoring case. If several match, the last one wins.
                        For Each x As Tickers In From item As Tickers In Master.MyTickers Where item.SymbolAlias = mytab1.Rows(i)("MktSym").ToString()
                            mTickerdata = x
                            MyRowAdded = True
                        Next
                        If MyRowAdded = False Then
                            ' On a cache miss, fetches the ticker by its id and stores it. The
                            ' market's watchlist is requested at most once per market id, because
                            ' MarketIDsCalledForTickers works as a set. The cache is then searched
                            ' again by TickerID, and the row is skipped if the ticker is still
                            ' absent.
                            Dim t As Tickers = DataManager.GetTickerInfoFromServer(mytab1.Rows(i)("TickerId").ToString())
                            DataManager.UpdateTicker(t)
                            Dim MarketId As Integer = t.MarketID
                            If Not Master.MarketIDsCalledForTickers.ContainsKey(MarketId) Then
                                DataManager.GetTickerWatchlistXML(MarketId.ToString())
                                Master.MarketIDsCalledForTickers.Add(MarketId, MarketId)
                            End If
                            For Each x As Tickers In From item As Tickers In Master.MyTickers Where item.TickerID = t.TickerID
                                mTickerdata = x
                                MyRowAdded = True
                            Next
                            If MyRowAdded = False Then
                                Continue For
                            End If
                        End If

                        ' A row whose MktSym still holds the alias, or whose ticker has no
                        ' contract size, is refreshed from the cached ticker with market symbol,
                        ' ISIN, Bloomberg code and contract size. The file is then marked for
                        ' rewriting. The file must have a ContractSize column, or the assignment
                        ' throws. The inner handler then keeps the row going with the ticker
                        ' already found.
                        If mytab1.Rows(i)("MktSym").ToString() = mTickerdata.SymbolAlias Or mTickerdata.ContractSize = 0 Then
                            For Each x As Tickers In From item As Tickers In Master.MyTickers Where item.SymbolAlias = mTickerdata.SymbolAlias
                                mTickerdata = x
                            Next
                            mytab1.Rows(i)("MktSym") = mTickerdata.MarketSymbol
                            mytab1.Rows(i)("ISIN") = mTickerdata.ISIN
                            mytab1.Rows(i)("Bloomberg") = mTickerdata.Bloomberg
                            mytab1.Rows(i)("ContractSize") = mTickerdata.ContractSize
                            FileNeedToBeUpdated = True
                        Else
                            DataManager.UpdateTicker(mTickerdata)
                        End If


                    Catch ex As Exception

                    End Try
                    ' Skips rows with no usable symbol. VB compares Nothing as equal to "", so a
                    ' ticker left unresolved after a swallowed error is skipped here too.
                    If mTickerdata.Symbol = "" Or mTickerdata.Symbol = " " Then
                        Continue For
                    End If
                    ' Live market fields start as the text "0" and Direction as a single space;
                    ' only identity and reference data come from the ticker.
                    Dim NewWatchlistRow As New Watchlist

                    NewWatchlistRow.Market = mTickerdata.MarketSymbol
                    NewWatchlistRow.Symbol = mTickerdata.Symbol
                    NewWatchlistRow.SymbolAlias = mTickerdata.SymbolAlias
                    NewWatchlistRow.Dirction = " "
                    If Master.Lang = 1 Then
                        NewWatchlistRow.Description = mTickerdata.Description
                    Else
                        NewWatchlistRow.Description = mTickerdata.Description
                    End If
                    NewWatchlistRow.PClose = "0"
                    NewWatchlistRow.Bid = "0"
                    NewWatchlistRow.BidVolume = "0"
                    NewWatchlistRow.Ask = "0"
                    NewWatchlistRow.AskVolume = "0"
                    NewWatchlistRow.High = "0"
                    NewWatchlistRow.Low = "0"
                    NewWatchlistRow.Last = "0"
                    NewWatchlistRow.Trades = "0"
                    NewWatchlistRow.Percent = "0"
                    NewWatchlistRow.Volume = "0"
                    NewWatchlistRow.Value = "0"
                    NewWatchlistRow.Percent = "0"
                    NewWatchlistRow.TickerID = mTickerdata.TickerID
                    NewWatchlistRow.AvgPrice = "0"
                    NewWatchlistRow.High52 = "0"
                    NewWatchlistRow.Low52 = "0"
                    NewWatchlistRow.Open = "0"
                    NewWatchlistRow.LimitUP = "0"
                    NewWatchlistRow.LimitDown = "0"

                    ' Each group of optional fields has its own handler, so a failure reading one
                    ' group leaves those fields unset without dropping the row.
                    Try
                        NewWatchlistRow.ISIN = mTickerdata.ISIN
                        NewWatchlistRow.BloomBerg = mTickerdata.Bloomberg
                        NewWatchlistRow.CMAP = 0

                        NewWatchlistRow.Bond_Dist_Rate = mTickerdata.Bond_Dist_Rate
                        NewWatchlistRow.Bond_Distributions = mTickerdata.Bond_Distributions

                        NewWatchlistRow.Bond_Issue_Date = mTickerdata.Bond_Issue_Date
                        NewWatchlistRow.Bond_Mutu_Date = mTickerdata.Bond_Mutu_Date
                        NewWatchlistRow.Next_Distribution = mTickerdata.Next_Distribution

                        NewWatchlistRow.Last_Distribution = mTickerdata.Last_Distribution
                    Catch ex As Exception

                    End Try
                    Try


                        Dim SecurityId As String = mTickerdata.SecurityID.ToString()
                        If Not IsNothing(SecurityId) Then
                            ' The security id is quoted inside the filter expression. If no
                            ' security type matches, indexing element 0 throws and the handler
                            ' leaves SecurityType unset.
                            Dim SecurityType() As DataRow = Master.ObjDsAll.DtSecurity_Types.Select("Sec_Type_id = '" + SecurityId + "'")
                            NewWatchlistRow.SecurityType = SecurityType(0).Item("Sec_Type_Desc").ToString
                        Else
                            NewWatchlistRow.SecurityType = ""
                        End If

                    Catch ex As Exception

                    End Try
                    Try
                        ' Val reads the leading number and Format adds thousands grouping. For
                        ' example, a contract size of 1500 gives "1,500", and a margin of 2500.5
                        ' gives "2,500.5". Contract size keeps up to five decimals and margin up
                        ' to four.
                        NewWatchlistRow.ContractSize = Format(Val(mTickerdata.ContractSize), "#,###0.#####")
                        NewWatchlistRow.InitiMargin = Format(Val(mTickerdata.initialMargin), "#,##0.####")
                    Catch ex As Exception

                    End Try
                    NewWatchlistRow.Sector = mTickerdata.Sector
                    Try
                        ' A note is copied only when it has text, so an empty note leaves the
                        ' row's existing Note value alone.
                        If mTickerdata.Note IsNot Nothing And mTickerdata.Note <> "" Then
                            NewWatchlistRow.Note = mTickerdata.Note
                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        NewWatchlistRow.CurrencySymbol = mTickerdata.CurrencySymbol
                    Catch ex As Exception

                    End Try


                    Try
                        NewWatchlistRow.DescLocal = mTickerdata.ArabicDescription
                    Catch ex As Exception

                    End Try

                    counter += 1
                    ' Rows are appended in SortOrder sequence, and skipped rows leave no gap.
                    WatchlistBindingSource.Add(NewWatchlistRow)
                Catch ex As Exception
                    counter -= 1
                End Try
            Next

            ' Writes the sorted copy back over the source file, so refreshed fields and the
            ' SortOrder order are saved. Skipped rows stay in the file because mytab1 still holds
            ' every row.
            If FileNeedToBeUpdated Then
                mytab1.WriteXml(Master.SetFolder & "WLCustome\" & MyName & ".xml")
            End If
            ' Formatting runs only after all rows are in the binding source, and the rest of the
            ' load is awaited after it.
            Me.FormatMyWatchlist()

            Await ContinueLoadingWLAsync()
        Catch ex As Exception

        End Try
    End Function

End Class

''' <summary>
''' Sorts grid cells by numeric value even when their text contains thousands separators. For
''' example, "1,250.5" and "980" become 1250.5 and 980, so the comparer returns 1, while a plain
''' text sort would put "980" after "1,250.5".
''' </summary>
Public Class NORVARELComparej
    Implements IComparer

    Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare

        Dim returnVal As Integer
        Dim x1, y1 As Double
        Dim objX As Infragistics.Win.UltraWinGrid.UltraGridCell
        Dim objY As Infragistics.Win.UltraWinGrid.UltraGridCell

        objX = CType(x, Infragistics.Win.UltraWinGrid.UltraGridCell)
        objY = CType(y, Infragistics.Win.UltraWinGrid.UltraGridCell)
        ' DBNull cells count as zero, so empty cells sort together with real zeros.
        If IsDBNull(objX.Value) Then
            x1 = 0
        Else
            ' Val always reads a period as the decimal point and stops at the first character it
            ' cannot parse, so non-numeric text counts as 0 instead of throwing.
            x1 = Val(objX.Value.ToString.Replace(",", ""))
        End If

        If IsDBNull(objY.Value) Then
            y1 = 0
        Else
            y1 = Val(objY.Value.ToString.Replace(",", ""))
        End If

        ' Returns -1, 0 or 1 as the grid sorter expects; equal values keep no defined relative
        ' order.
        If x1 = y1 Then
            returnVal = 0
        ElseIf x1 > y1 Then
            returnVal = 1
        ElseIf x1 < y1 Then
            returnVal = -1
        End If

        Return returnVal

    End Function

End Class

''' <summary>
''' Like NORVARELComparej, but it uses CDbl with no comma removal. CDbl parses strings with the current
''' culture and throws InvalidCastException for text that is not numeric, so this comparer should
''' only be used on cells that hold numbers.
''' </summary>
Public Class NORVARELCompare2
    Implements IComparer

    Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare


        Dim returnVal As Integer
        Dim x1, y1 As Double
        Dim objX As Infragistics.Win.UltraWinGrid.UltraGridCell
        Dim objY As Infragistics.Win.UltraWinGrid.UltraGridCell

        objX = CType(x, Infragistics.Win.UltraWinGrid.UltraGridCell)
        objY = CType(y, Infragistics.Win.UltraWinGrid.UltraGridCell)
        ' DBNull cells count as zero here as well, before CDbl is reached.
        If IsDBNull(objX.Value) Then
            x1 = 0
        Else
            x1 = CDbl(objX.Value)
        End If

        If IsDBNull(objY.Value) Then
            y1 = 0
        Else
            y1 = CDbl(objY.Value)
        End If

        If x1 = y1 Then
            returnVal = 0
        ElseIf x1 > y1 Then
            returnVal = 1
        ElseIf x1 < y1 Then
            returnVal = -1
        End If

        Return returnVal
    End Function

End Class

Class StateObjClass1
    ' Used to hold parameters for calls to TimerTask. 
    Public SomeValue As Integer
    ''' <summary>
    ''' Keeps the timer with its state, so code that receives this object can reach the timer that
    ''' it belongs to.
    ''' </summary>
    Public TimerReference As System.Threading.Timer
    Public TimerCanceled As Boolean
End Class

''' <summary>
''' Pairs a grid cell with a timestamp; Time is set from the local clock when the instance is
''' constructed, not when the cell is assigned.
''' </summary>
Class NewQ
    Public Cell As UltraGridCell
    Public Time As Date = Date.Now
End Class

End Namespace
