' Supplies the grid user control with a row filter, event delegate types, context-menu actions and
' two sort comparers. The custom filter condition decides which rows stay visible by reading
' status text from fixed cell positions. The menu handlers act on the shared Selected_Row and do
' nothing when it is Nothing. They copy its values to the clipboard or resolve its symbol and
' market to a ticker that opens a contract or futures page. The comparers order grid cells by a
' numeric value or by a date parsed from text. Option Compare Text makes the string = and <>
' comparisons here case-insensitive.
Option Compare Text
Imports System.Data
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinGrid
Imports System.Globalization
Namespace CYBENIX
Partial Public Class Igroup
    Inherits UserControl
    ''' <summary>
    ''' Filter condition that ignores the column, operator and compare value passed to its
    ''' constructor. It judges each row only by the text in cells 17 and 25.
    ''' </summary>
    Private Class CybenixCustomExecutedFilter
        Inherits FilterCondition
        ''' <summary>
        ''' Deserialization constructor, forwarding to the base so the condition can be rebuilt from
        ''' serialized state.
        ''' </summary>
        Public Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo,
ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

        Public Sub New(ByVal column As UltraGridColumn,
 ByVal comparisionOperator As FilterComparisionOperator,
 ByVal compareValue As Object)
            MyBase.New(column, comparisionOperator, compareValue)
        End Sub
        ''' <summary>
        ''' Example: cell 17 "Active" with cell 25 "PF" passes, but "Active" with an empty cell 25
        ''' fails. A DBNull cell becomes an empty string and so matches nothing.
        ''' </summary>
        Public Overrides Function MeetsCriteria(ByVal row As UltraGridRow) As Boolean
            If row Is Nothing Then
                Return False
            End If

            If row.Cells(17).Value Is Nothing Then
                Return False
            End If
            ' Cell 25 is checked before any status test, so a row with a Nothing cell 25 is
            ' rejected even when cell 17 says "Completed".
            If row.Cells(25).Value Is Nothing Then
                Return False
            End If

            ' A row passes when cell 17 contains "Completed" or "منجز", or when it contains "Active"
            ' or "فعّال" and cell 25 contains "PF".
            ' Contains is ordinal and case-sensitive even under Option Compare Text.
            If row.Cells(17).Value.ToString.Contains("Completed") Or row.Cells(17).Value.ToString.Contains("منجز") Or ((row.Cells(17).Value.ToString.Contains("Active") Or row.Cells(17).Value.ToString.Contains("فعّال")) And row.Cells(25).Value.ToString.Contains("PF")) Then
                Return True
            End If
            Return False
        End Function
    End Class
    Public Delegate Sub doIntirowEventHandler(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.UltraGridRow)
    Public Delegate Sub doIntirow2EventHandler(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.UltraGridRow)
    Public Delegate Sub HeaderClickedEventHandler()
    ''' <summary>
    ''' Market depth, full quote and pre-trade requests share this symbol-and-ticker-id signature.
    ''' </summary>
    Public Delegate Sub MarketDepthEventEventHandler(ByVal SymbolName As String, ByVal TickerID As String)
    Public Delegate Sub FullQouteRequestEventHandler(ByVal SymbolName As String, ByVal TickerID As String)

    Public Delegate Sub PreTradesEventEventHandler(ByVal SymbolName As String, ByVal TickerID As String)
    Public Delegate Sub FilterOnBrokerEventHandler(ByVal BrokerName As String)
    Public Delegate Sub UpdateFillednReminingEventHandler(ByVal OrderID As String, ByVal Filled As String, ByVal Remaining As String)

    Public Delegate Sub EnableBtnEventHandler(ByVal ok As Boolean)
    Public Delegate Sub DoneSortEventHandler()
    Public Delegate Sub InSortEventHandler()
    Public Delegate Sub TemplateChangedEventHandler()
    Public Delegate Sub SaveLayout4ConsoleEventEventHandler()

    Public Delegate Sub MouseElement(ByVal sender As System.Object, ByVal e As Infragistics.Win.UIElementEventArgs)
    Public Delegate Sub AfterCellUpdate(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs)
    ''' <summary>
    ''' Identifies a row by integer index rather than by grid row.
    ''' </summary>
    Public Delegate Sub HideRowEventHandler(ByVal i As Integer)

    ''' <summary>
    ''' Builds a one-line order description from the selected row's cells and puts it on the
    ''' clipboard. For example, Type "Buy", FullQty 100, Price 0, Status "Completed", Avg 5.2 and a
    ''' blank expiry gives "Buy (… …) 100 at 5.2 Expiry: " followed by the looked-up expiry
    ''' description.
    ''' </summary>
    Private Sub CopyOrderRequestDetails2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyOrderRequestDetails2ToolStripMenuItem.Click
        Dim Str As String
        Dim StrExp As String
        Dim StrD As String
        Dim INtFirstTokenId As String
        If Not IsNothing(Selected_Row) Then
            Str = String.Empty
            StrExp = Selected_Row.Cells("ExpiryDate").Value
            StrD = Selected_Row.Cells("OrderID").Value
            Dim ExpDesc As String = ""
            ' A result other than "-1" is read as pipe-separated text, and its third field is the
            ' expiry id. On "-1" the id stays Nothing, which concatenates into the filter as an
            ' empty string.
            Dim strReturn As String = GetOrderListSettings(StrD)

            If strReturn <> "-1" Then
                Dim ArrSplit As String()
                ArrSplit = strReturn.Split("|")
                INtFirstTokenId = ArrSplit(2)
            End If


            Dim RowArr() As DataRow
            ' Only the first matching expiry row is used. When none matches, ExpDesc stays "".
            RowArr = ObjDsAll.DtExp.Select("ExpiryId='" & INtFirstTokenId & "'")
            If RowArr IsNot Nothing Then
                If RowArr.Count > 0 Then
                    Dim R As DsObjects.DtExpRow = RowArr(0)
                    ExpDesc = R.ExpiryDesc
                End If
            End If
            If StrExp Is Nothing Then
                StrExp = ""
            End If
            With Selected_Row
                ' A blank or single-space expiry uses the looked-up description. Any other expiry
                ' text is printed as it stands after "Expires at".
                If StrExp = "" Or StrExp = " " Then
                    ' Val returns 0 for non-numeric text too, so a price such as "MKT" takes the
                    ' zero-price branch. In that branch a completed order shows its average price
                    ' and anything else shows "MKT Price".
                    If Val(.Cells("Price").Value) = 0 Then
                        If .Cells("Status").Value.ToString = "Completed" Then
                            Str = .Cells("Type").Value.ToString + " (" + .Cells("Symbol").Value.ToString _
                               + " " + .Cells("ISIN").Value.ToString + " " + .Cells("BloomBerg").Value.ToString + ") " + .Cells("FullQty").Value.ToString + " at " + .Cells("Avg").Value.ToString + " Expiry: " + ExpDesc
                        Else
                            Str = .Cells("Type").Value.ToString + " (" + .Cells("Symbol").Value.ToString _
                               + " " + .Cells("ISIN").Value.ToString + " " + .Cells("BloomBerg").Value.ToString + ") " + .Cells("FullQty").Value.ToString + " at MKT Price Expiry: " + ExpDesc
                        End If
                    Else
                        Str = .Cells("Type").Value.ToString + " (" + .Cells("Symbol").Value.ToString _
                              + " " + .Cells("ISIN").Value.ToString + " " + .Cells("BloomBerg").Value.ToString + ") " + .Cells("FullQty").Value.ToString + " at " + .Cells("Price").Value.ToString + " Expiry: " + ExpDesc
                    End If

                Else
                    If Val(.Cells("Price").Value) = 0 Then
                        If .Cells("Status").Value.ToString = "Completed" Then
                            Str = .Cells("Type").Value.ToString + " (" + .Cells("Symbol").Value.ToString _
                               + " " + .Cells("ISIN").Value.ToString + " " + .Cells("BloomBerg").Value.ToString + ") " + .Cells("FullQty").Value.ToString + " at " + .Cells("Avg").Value.ToString + " Expires at " + StrExp
                        Else
                            Str = .Cells("Type").Value.ToString + " (" + .Cells("Symbol").Value.ToString _
                               + " " + .Cells("ISIN").Value.ToString + " " + .Cells("BloomBerg").Value.ToString + ") " + .Cells("FullQty").Value.ToString + " at MKT Price Expires at " + StrExp
                        End If
                    Else
                        Str = .Cells("Type").Value.ToString + " (" + .Cells("Symbol").Value.ToString _
                              + " " + .Cells("ISIN").Value.ToString + " " + .Cells("BloomBerg").Value.ToString + ") " + .Cells("FullQty").Value.ToString + " at " + .Cells("Price").Value.ToString + " Expires at " + StrExp
                    End If

                End If
            End With
            Clipboard.SetText(Str)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the investor-number and order-id copies, this one skips a cell whose value is
    ''' Nothing.
    ''' </summary>
    Private Sub CopyMktTicketID2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyMktTicketID2ToolStripMenuItem.Click
        If Not IsNothing(Selected_Row) Then
            If Not IsNothing(Selected_Row.Cells("MktTicket").Value) Then
                Clipboard.SetText(Selected_Row.Cells("MktTicket").Value.ToString)
            End If
        End If
    End Sub

    Private Sub CopyInvestorNumber2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyInvestorNumber2ToolStripMenuItem.Click
        If Not IsNothing(Selected_Row) Then
            Clipboard.SetText(Selected_Row.Cells("Inv#").Value.ToString)
        End If
    End Sub

    Private Sub CopyOrderIDToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyOrderIDToolStripMenuItem1.Click
        If Not IsNothing(Selected_Row) Then
            Clipboard.SetText(Selected_Row.Cells("OrderID").Value.ToString)
        End If
    End Sub


    ''' <summary>
    ''' Takes the first ticker in Master.MyTickers whose symbol and market symbol both match the
    ''' row, compared case-insensitively under Option Compare Text. When no ticker matches, nothing
    ''' opens.
    ''' </summary>
    Private Sub ContractSpecificationsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContractSpecificationsToolStripMenuItem.Click
        If IsNothing(Selected_Row) Then Exit Sub
        Dim cSymbol As String = Selected_Row.Cells("Symbol").Value.ToString
        Dim cMkt As String = Selected_Row.Cells("Mkt").Value.ToString
        Dim changeid As ZalriVio.Tickers = (From r As ZalriVio.Tickers In Master.MyTickers Where r.Symbol = cSymbol And r.MarketSymbol = cMkt).FirstOrDefault
        If changeid Is Nothing Then Exit Sub
        openContractSpecs(changeid.TickerID, cSymbol)
    End Sub

    ''' <summary>
    ''' Resolves the ticker the same way as the contract-specifications handler. It then opens a
    ''' relative futures-contracts page for that ticker id, with query flags that turn off the
    ''' page's header, menu, breadcrumbs, spacing and footer.
    ''' </summary>
    Private Sub ShowFuturesContractsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowFuturesContractsToolStripMenuItem.Click
        If Not IsNothing(Selected_Row) Then
            Dim cSymbol As String = Selected_Row.Cells("Symbol").Value.ToString
            Dim cMkt As String = Selected_Row.Cells("Mkt").Value.ToString
            Dim changeid As ZalriVio.Tickers = (From r As ZalriVio.Tickers In Master.MyTickers Where r.Symbol = cSymbol And r.MarketSymbol = cMkt).FirstOrDefault
            If changeid Is Nothing Then Exit Sub
            Dim url As String
            Dim title As String

            title = "Show Futures Contracts - " + cSymbol
            url = "/component/futures_contracts.php?tickerId=" + CStr(changeid.TickerID) + "&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&displayFooter=0&tradeLinkOnly=1&fromDesktop=1"
            Open_WEB_ContentPage(url, title, -1, -1, 950, 350, 0)
        End If
    End Sub

    ''' <summary>
    ''' ControlRemoved is raised when any child control is removed from this control. The timer is
    ''' therefore stopped the first time that happens.
    ''' </summary>
    Private Sub Igroup_ControlRemoved(sender As Object, e As ControlEventArgs) Handles Me.ControlRemoved
        Try
            If Not IsNothing(TimerItem) Then
                ' Setting both due time and period to Infinite stops further callbacks from being
                ' scheduled before Dispose runs. Clearing the field afterwards makes any later
                ' event skip this block. Exceptions are swallowed.
                TimerItem.Change(Threading.Timeout.Infinite, Threading.Timeout.Infinite)
                TimerItem.Dispose()
                TimerItem = Nothing
            End If
        Catch ex As Exception

        End Try

    End Sub
End Class

''' <summary>
''' Numeric cell comparer. Each value has its commas and upper-case "K" removed and is then read
''' with Val. For example, "12,345" becomes 12345, "1.5K" becomes 1.5, and "abc" or DBNull becomes
''' 0.
''' </summary>
Public Class NORVARELCompareigruop
    Implements IComparer

    ''' <summary>
    ''' Any exception, including a non-cell argument failing the casts, makes the pair compare as
    ''' equal. Because exactly one of the three branches always holds, res is always set.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Try
            Dim Cell1 As UltraGridCell = DirectCast(x, UltraGridCell)
            Dim Cell2 As UltraGridCell = DirectCast(y, UltraGridCell)
            Dim dblVal As Double
            Dim dblVal2 As Double
            If IsDBNull(Cell1.Value) Then
                dblVal = 0
            Else
                Dim Strtmp As String = Cell1.Value.ToString.Replace(",", "")
                Strtmp = Strtmp.Replace("K", "")
                dblVal = Val(Strtmp)
            End If


            If IsDBNull(Cell2.Value) Then
                dblVal2 = 0
            Else
                Dim Strtmp As String = Cell2.Value.ToString.Replace(",", "")
                Strtmp = Strtmp.Replace("K", "")
                dblVal2 = Val(Strtmp)
            End If
            Dim res As Integer

            If dblVal = dblVal2 Then
                res = 0
            ElseIf dblVal > dblVal2 Then
                res = 1
            ElseIf dblVal < dblVal2 Then
                res = -1
            End If
            Return res
        Catch ex As Exception
            Return 0
        End Try
    End Function
End Class

''' <summary>
''' Date sort comparer. A value containing a colon is read as dd/MM/yy HH:mm:ss, and any other value
''' as dd/MM/yy, both with the invariant culture. DBNull is read as the time the comparer was created.
''' </summary>
Public Class NORVARELCompareigruopDate
    Implements IComparer
    ''' <summary>
    ''' Captured once when the comparer is constructed, so every null or unparseable cell in one
    ''' sort gets the same instant and compares equal to the others. Such cells sort relative to
    ''' real dates as that moment.
    ''' </summary>
    Private ReadOnly dtFallback As DateTime = Now


    ''' <summary>
    ''' Both arguments must be UltraGridCell. The casts sit before the Try blocks, so a failed cast
    ''' leaves Compare as an exception instead of returning 0.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim Cell1 As UltraGridCell = DirectCast(x, UltraGridCell)
        Dim Cell2 As UltraGridCell = DirectCast(y, UltraGridCell)
        Dim dtT, dtT1 As DateTime
        Try
            Try
                If IsDBNull(Cell1.Value) Then
                    dtT = dtFallback
                Else
                    ' The implicit conversion turns a non-string value into text before parsing.
                    ' For example, "05/03/24" parses as day 5, month 3, and "05/03/24 14:30:00"
                    ' adds the time. Text that fits neither pattern throws and takes the fallback.
                    Dim StrVal As String = Cell1.Value
                    If StrVal.Contains(":") Then
                        dtT = DateTime.ParseExact(StrVal, "dd/MM/yy HH:mm:ss", CultureInfo.InvariantCulture)
                    Else
                        dtT = DateTime.ParseExact(StrVal, "dd/MM/yy", CultureInfo.InvariantCulture)
                    End If
                End If
            Catch ex As Exception
                dtT = dtFallback
            End Try

            ' A parse failure on either cell falls back to the time the comparer was created.
            Try
                If IsDBNull(Cell2.Value) Then
                    dtT1 = dtFallback
                Else
                    Dim StrVal As String = Cell2.Value
                    If StrVal.Contains(":") Then
                        dtT1 = DateTime.ParseExact(StrVal, "dd/MM/yy HH:mm:ss", CultureInfo.InvariantCulture)
                    Else
                        dtT1 = DateTime.ParseExact(StrVal, "dd/MM/yy", CultureInfo.InvariantCulture)
                    End If
                End If
            Catch ex As Exception
                dtT1 = dtFallback
            End Try
            If dtT = dtT1 Then
                Return 0
            ElseIf dtT > dtT1 Then
                Return 1
            ElseIf dtT < dtT1 Then
                Return -1
            End If
        Catch ex As Exception
            ' Only an exception outside the two inner Try blocks reaches this point. It is logged
            ' and the cells are treated as equal.
            Logger("SKACOmpareIgroupDate Class Comparer in Igroup.vb", Now, ex.ToString)
            Return 0
        End Try
        Return 0
    End Function
End Class
End Namespace
