' Applies streamed market-data updates to the rows of a watch-list grid, fills a buy-volume share
' column from a server reply, and adds or removes symbols from the watch list. ActionProcessRow
' moves itself onto the grid's UI thread and finds the row whose TickerID matches the update. It
' then writes each field the update carries, mostly only when the value changed, and the
' ChkZeroValues option turns zero fields into a blank space. GetTickersCashMap reads an XML reply
' into a DataSet and passes each ticker's percentage to UpdateTickerCashMap. Symbol changes edit
' the comma-separated MyWebSymbols string, then refresh or recolor the grid. Option Compare Text
' makes every string = and <> in this file case-insensitive.
Option Compare Text
#Region "Imports"
Imports System.Threading.Tasks
Imports Infragistics.Win.UltraWinGrid
Imports CYBENIX.ModAll
Imports CYBENIX.Master
Imports System.Windows.Forms
Imports System.IO
Imports System.Xml
Imports System.Data.SqlClient
Imports Newtonsoft
Imports CYBENIX.RemotingEvents
Imports System.ServiceModel
Imports Infragistics.Win.UltraWinToolbars
Imports System.ComponentModel
Imports Infragistics.Documents.Excel
Imports System.Data.OleDb
Imports CYBENIX.Tools
#End Region
Namespace CYBENIX
Partial Public Class WatchList2
    Inherits System.Windows.Forms.UserControl

#Region "Fields"
#End Region
#Region "Erea Section For Definition of Variables and Properties of Class"

#End Region

#Region "Event Actions For MarketDepth Chart Ticker Processing"
    ''' <summary>
    ''' Called from any thread. Off the grid's thread it queues itself with BeginInvoke and returns
    ''' at once, so the caller never waits, and every cell write below runs on the UI thread.
    ''' </summary>
    Public Sub ActionProcessRow(ByVal Rw As RowData)
        If WlGrid.InvokeRequired = True Then
            WlGrid.BeginInvoke(Sub() ActionProcessRow(Rw))
        Else
            Try
                If WlGrid.Rows IsNot Nothing Then
                    ' An update for a ticker missing from WLTickers ends here, before the grid is
                    ' searched, so only tickers registered in that dictionary ever reach a row.
                    If WLTickers.ContainsKey(Rw.TickerId) Then
                        Try
                            ' While the real-time panel is visible, FXCOM updates are counted in
                            ' windows of whole seconds since lastTime. After a gap of more than
                            ' one second, count resets and one task starts. Within the window,
                            ' counts 1 to 6 start a task and the seventh update does not. So at
                            ' most seven tasks start per window.
                            If MktRealTimes1.Visible = True Then
                                checktime = Now
                                difrance = Math.Abs(DateDiff(DateInterval.Second, lastTime, checktime))
                                If MarketName = "FXCOM" = True Then
                                    If difrance > 1 Then
                                        lastTime = Now
                                        count = 0
                                        Task.Factory.StartNew(Sub()
                                                              End Sub)

                                    Else
                                        count += 1
                                        If count < 7 Then
                                            Task.Factory.StartNew(Sub()
                                                                  End Sub)
                                        End If
                                    End If
                                Else
                                    ' Other markets pass the update to
                                    ' MktRealTimes1.ActionProcessRow through this control's
                                    ' BeginInvoke. Any error in this forwarding block only goes to
                                    ' the console, and the grid update still goes ahead.
                                    BeginInvoke(New Action(Of RowData)(AddressOf MktRealTimes1.ActionProcessRow), Rw)
                                End If
                            End If
                        Catch ex As Exception
                            Console.WriteLine(ex.ToString())
                        End Try
                    Else
                        Return
                    End If
                    Dim RW2 As UltraGridRow = Nothing
                    ' In a grouped grid the top-level rows are group-by rows, so
                    ' GetAllNonGroupByRows is needed to reach the data rows that hold TickerID
                    ' cells.
                    If IsGroup = False Then
                        ' The row is found by its TickerID cell. The first matching row is used; if
                        ' no row matches, the update is dropped.
                        RW2 = WlGrid.Rows.FirstOrDefault(Function(x) x.Cells("TickerID").Value = Rw.TickerId) 'Check is row present in grid
                    Else
                        RW2 = WlGrid.Rows.GetAllNonGroupByRows.FirstOrDefault(Function(x) x.Cells("TickerID").Value = Rw.TickerId)
                    End If


                    If IsNothing(RW2) Then Return
                    Try
                        ' Symbol and Description are written only while the cell is still empty.
                        ' Later updates never replace the first non-empty value.
                        If RW2.Cells("Symbol").Value.ToString() = "" AndAlso Rw.symbol <> "" Then
                            RW2.Cells("Symbol").SetValue(Rw.symbol, False)
                        End If
                        If RW2.Cells("Description").Value.ToString() = "" AndAlso Rw.desc <> "" Then
                            RW2.Cells("Description").SetValue(Rw.desc, False)
                        End If
                        Try
                            ' Val reads only the leading number, so a pClose such as "abc" gives 0
                            ' and is skipped. The change test itself compares the raw text.
                            If Rw.pClose IsNot Nothing Then
                                If Val(Rw.pClose) > 0 Then
                                    If RW2.Cells("PClose").Value.ToString() <> Rw.pClose Then
                                        RW2.Cells("PClose").SetValue(Rw.pClose, False)
                                    End If
                                End If
                            End If


                        Catch ex As Exception

                        End Try
                        ' Commas are removed on both sides before Val, because Val stops at a
                        ' comma: Val("1,250.5") is 1, but Val("1250.5") is 1250.5. A feed value
                        ' "1,250.5" against a cell "1250.5" therefore counts as equal, and nothing
                        ' is written.
                        If Rw.High IsNot Nothing Then
                            If Val(Rw.High.ToString().Replace(",", "")) > 0 Then
                                Dim newHigh As Double = Val(Rw.High.ToString.Replace(",", ""))
                                Dim currentHigh As Double = Val(RW2.Cells("High").Value.ToString.Replace(",", ""))
                                If newHigh <> currentHigh Then
                                    Try
                                        RW2.Cells("High").SetValue(Rw.High, False)
                                    Catch ex As Exception
                                    End Try

                                End If
                            End If
                        End If
                        ' Low uses the same comma-free numeric comparison as High, and ignores
                        ' zero or negative values.
                        If Rw.Low IsNot Nothing Then
                            If Val(Rw.Low.ToString().Replace(",", "")) > 0 Then
                                If Val(RW2.Cells("Low").Value.ToString().Replace(",", "")) <> Val(Rw.Low.ToString().Replace(",", "")) Then
                                    RW2.Cells("Low").SetValue(Rw.Low, False)
                                End If
                            End If
                        End If
                        ' LimitUP and LimitDown keep the previous limit when the update's limit is
                        ' zero. LimitDown strips commas through Master.NoCommas and is written
                        ' only when its cell already holds a value.
                        If Val(Rw.limitup.ToString.Replace(",", "")) > 0 Then
                            If Not Val(RW2.Cells("LimitUP").Value.ToString().Replace(",", "")) = Val(Rw.limitup.ToString.Replace(",", "")) Then
                                RW2.Cells("LimitUP").SetValue(Rw.limitup, False)
                            End If
                        End If
                        If (Val(Master.NoCommas(Rw.limitdown)) > 0) Then
                            If RW2.Cells("LimitDown").Value IsNot Nothing Then
                                If Not Val(Master.NoCommas(RW2.Cells("LimitDown").Value.ToString())) = Val(Master.NoCommas(Rw.limitdown)) Then
                                    RW2.Cells("LimitDown").SetValue(Rw.limitdown, False)
                                End If
                            End If
                        End If
                        If Rw.Bid IsNot Nothing Then
                            ' With ChkZeroValues on, a zero bid shows as a single space. With it
                            ' off, a zero or negative bid is ignored and the last positive bid
                            ' stays. A positive bid is written only when its text differs from the
                            ' cell.
                            If ChkZeroValues.Checked = True And Val(Rw.Bid) = 0 Then
                                RW2.Cells("Bid").SetValue(" ", False)
                            Else
                                If RW2.Cells("Bid").Value.ToString() <> Rw.Bid And Val(Rw.Bid) > 0 Then
                                    RW2.Cells("Bid").SetValue(Rw.Bid, False)
                                End If
                            End If
                        End If
                        ' The bid volume is stored formatted: "12500" becomes "12,500" and
                        ' "1234.5" becomes "1,234.5". The change test compares numbers, so
                        ' formatting differences alone cause no write.
                        If Rw.BidVol IsNot Nothing Then
                            If ChkZeroValues.Checked = True And Val(Rw.BidVol.Replace(",", "")) = 0 Then
                                RW2.Cells("BidVolume").Value = " "
                            Else
                                If RW2.Cells("BidVolume").Value IsNot Nothing Then
                                    If Val(Master.NoCommas(RW2.Cells("BidVolume").Value.ToString())) <> Val(Rw.BidVol.Replace(",", "")) And Val(Rw.BidVol.Replace(",", "")) > 0 Then
                                        RW2.Cells("BidVolume").SetValue(Format(Val(Rw.BidVol.Replace(",", "")), "#,#0.########"), False)
                                    End If
                                End If
                            End If
                        End If

                        ' Ask is compared as text after commas are removed from the cell, and
                        ' unlike Bid it has no positive-value test. AskVolume is handled only
                        ' inside this branch, so an update with OfferVol but no Offer leaves
                        ' AskVolume untouched.
                        If Rw.Offer IsNot Nothing Then
                            If ((ChkZeroValues.Checked = True) And (Val(Rw.Offer) = 0)) Then
                                RW2.Cells("Ask").Value = " "
                            Else
                                If RW2.Cells("Ask").Value IsNot Nothing Then
                                    If Master.NoCommas(RW2.Cells("Ask").Value.ToString()) <> Rw.Offer Then
                                        RW2.Cells("Ask").SetValue(Rw.Offer, False)
                                    End If
                                End If
                            End If
                            If Rw.OfferVol IsNot Nothing Then
                                If ChkZeroValues.Checked = True And Val(Rw.OfferVol) = 0 Then
                                    RW2.Cells("AskVolume").Value = " "
                                Else
                                    If RW2.Cells("AskVolume").Value IsNot Nothing Then
                                        ' AskVolume is written only for a positive volume, with
                                        ' the same thousands-separated format as BidVolume.
                                        If Master.NoCommas(Val(RW2.Cells("AskVolume").Value).ToString()) <> Master.NoCommas(Rw.OfferVol) And Val(Master.NoCommas(Rw.OfferVol)) > 0 Then
                                            RW2.Cells("AskVolume").SetValue(Format(Val(Master.NoCommas(Rw.OfferVol)), "#,#0.########"), False)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        ' Last needs a positive price, but Trades accepts zero (>= 0), so a trade
                        ' count can be reset to 0. Both are compared as text.
                        If Rw.cPrice IsNot Nothing Then
                            If Val(Rw.cPrice) > 0 Then
                                If RW2.Cells("Last").Value.ToString() <> Rw.cPrice Then
                                    RW2.Cells("Last").SetValue(Rw.cPrice, False)
                                End If
                            End If
                        End If
                        If Rw.Trades IsNot Nothing Then
                            If Val(Rw.Trades) >= 0 Then
                                If RW2.Cells("Trades").Value.ToString() <> Rw.Trades Then
                                    RW2.Cells("Trades").SetValue(Rw.Trades, False)
                                End If
                            End If
                        End If
                        ' DCH, DCL, ICP and ICV are assigned straight to Value, with no change
                        ' test and no formatting. IMP and IMV are reformatted with thousands
                        ' separators on every update.
                        If Rw.DCH IsNot Nothing Then
                            RW2.Cells("DCH").Value = Rw.DCH
                        End If
                        If Rw.DCL IsNot Nothing Then
                            RW2.Cells("DCL").Value = Rw.DCL
                        End If
                        If (Not Rw.IndicativeOpenPrice Is Nothing) Then
                            RW2.Cells("IMP").SetValue(Format(Val(NoCommas(Rw.IndicativeOpenPrice)), "#,#0.########"), False)
                        End If

                        ' This block has its own Try, so a failure writing the indicative close
                        ' fields does not stop Percent, Change and the fields after them.
                        Try
                            If Not Rw.IndicativeOpenVolume Is Nothing Then
                                RW2.Cells("IMV").SetValue(Format(Val(NoCommas(Rw.IndicativeOpenVolume)), "#,#0.########"), False)
                            End If
                            If Not Rw.IndicativeClosePrice Is Nothing Then
                                RW2.Cells("ICP").Value = Rw.IndicativeClosePrice
                            End If
                            If Not Rw.IndicativeCloseVolume Is Nothing Then
                                RW2.Cells("ICV").Value = Rw.IndicativeCloseVolume
                            End If
                        Catch ex As Exception

                        End Try

                        Try
                            ' Any Percent longer than one character is reformatted to three
                            ' decimals, so "1.5" becomes "1.500" and "-2" becomes "-2.000". A
                            ' single character such as "0" is kept as it is. The result is then
                            ' compared with the cell as text.
                            If Not Rw.Percent Is Nothing Then
                                'Percent
                                If Rw.Percent.Length > 1 Then
                                    Rw.Percent = Format(Val(Rw.Percent), "##0.000")
                                End If
                                If InStr(Rw.Percent, "-") > 0 And Rw.Percent.Length = 2 Then
                                    Rw.Percent = Format(Val(Rw.Percent), "##0.000")
                                End If
                                If ChkZeroValues.Checked = True And Val(Rw.Percent) = 0 Then
                                    RW2.Cells("Percent").SetValue(" ", False)
                                Else
                                    If Not RW2.Cells("Percent").Value.ToString = Rw.Percent Then
                                        RW2.Cells("Percent").SetValue(Rw.Percent, False)
                                    End If
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                        Try
                            ' Change is not reformatted, unlike Percent. It is written when its
                            ' raw text differs from the cell, or blanked when it is zero and
                            ' ChkZeroValues is on.
                            If Not Rw.vChange Is Nothing Then
                                'Change
                                If Val(Rw.vChange) = 0 And ChkZeroValues.Checked = True Then
                                    RW2.Cells("Change").SetValue(" ", False)
                                Else
                                    If RW2.Cells("Change").Value IsNot Nothing Then
                                        If Not RW2.Cells("Change").Value.ToString = Rw.vChange Then
                                            RW2.Cells("Change").SetValue(Rw.vChange, False)
                                        End If
                                    End If

                                End If
                            End If
                        Catch ex As Exception
                        End Try
                        ''''''''''''''''''''''
                        Try
                            ' For RALMETEC, Change and Percent are recomputed from Last and PClose and
                            ' override the feed values just written. The direction icon below is
                            ' chosen after this step. Example: Last 105 and PClose 100 give
                            ' Change "5.000" and Percent "5.000".
                            If isRALMETEC = True Then
                                ' dsp is worked out before PClose is checked for Nothing. When
                                ' PClose is zero, the recompute is skipped and the feed's Percent
                                ' and Change stay. An exact zero difference blanks both cells,
                                ' whatever ChkZeroValues says.
                                Dim dsp As Double = Val(RW2.Cells("Last").Value) - Val(Master.NoCommas(RW2.Cells("PClose").Value.ToString))
                                Dim dis As String = Format(dsp, "##0.000")
                                If Not RW2.Cells("PClose").Value Is Nothing Then

                                    If Val(Master.NoCommas(RW2.Cells("PClose").Value.ToString)) <> 0 Then
                                        Dim dcp As Double = (dsp / Val(Master.NoCommas(RW2.Cells("PClose").Value.ToString))) * 100
                                        Dim dcp2 As String = Format(dcp, "##0.000")
                                        If dsp = 0 Then
                                            RW2.Cells("Percent").SetValue(" ", False)
                                            RW2.Cells("Change").SetValue(" ", False)
                                        Else
                                            RW2.Cells("Percent").SetValue(dcp2, False)
                                            RW2.Cells("Change").SetValue(dis, False)
                                        End If

                                    End If
                                End If
                            End If
                        Catch ex As Exception

                        End Try
                        Try
                            ' The icon follows the Percent cell as it stands after the writes
                            ' above. A blank, "0", or any value Val reads as 0 gets ImageEqual, so
                            ' " " and "0.000" both show equal; "-0.250" gets ImageDown and "1.200"
                            ' gets ImageUp. If the cell is Nothing, ToString throws and the icon
                            ' stays as it was.
                            If RW2.Cells("Percent").Value.ToString() = " " Or IsNothing(RW2.Cells("Percent").Value) = True Or RW2.Cells("Percent").Value.ToString() = "0" Or Val(RW2.Cells("Percent").Value) = 0 Then
                                RW2.Cells("Dirction").Appearance.Image = ImageEqual
                                RW2.Cells("Dirction").Appearance.ImageHAlign = Infragistics.Win.HAlign.Center
                            ElseIf Val(RW2.Cells("Percent").Value) < 0 Then
                                RW2.Cells("Dirction").Appearance.Image = ImageDown
                                RW2.Cells("Dirction").Appearance.ImageHAlign = Infragistics.Win.HAlign.Center
                            ElseIf Val(RW2.Cells("Percent").Value) > 0 Then
                                RW2.Cells("Dirction").Appearance.Image = ImageUp
                                RW2.Cells("Dirction").Appearance.ImageHAlign = Infragistics.Win.HAlign.Center
                            End If
                        Catch ex As Exception
                        End Try
                        ''''''''''''''''''''''''''''''
                        Try
                            ' Volume accepts zero when ChkZeroValues is off. It is compared as
                            ' comma-free text and written with thousands separators.
                            If Not Rw.mVolume Is Nothing Then
                                'Volume
                                If (Val(Rw.mVolume) = 0) And (ChkZeroValues.Checked = True) Then
                                    RW2.Cells("Volume").Value = " "
                                Else
                                    If Not RW2.Cells("Volume").Value Is Nothing Then
                                        If Master.NoCommas(RW2.Cells("Volume").Value.ToString()) <> Rw.mVolume.Replace(",", "") And Val(Rw.mVolume.Replace(",", "")) >= 0 Then
                                            RW2.Cells("Volume").SetValue(Format(Val(Master.NoCommas(Rw.mVolume)), "#,#0.########"), False)
                                        End If
                                    End If
                                End If

                            End If
                        Catch ex As Exception

                        End Try
                        ' Trading Currency Symbol added to watch list
                        If Not Rw.mValue Is Nothing Then
                            'Value
                            If (Val(Rw.mValue) = 0) And (ChkZeroValues.Checked = True) Then
                                RW2.Cells("Value").Value = " "
                            Else
                                ' Decimal places default to 2. A row whose CurrencySymbol is a key
                                ' in CurrencyVSDecimals uses that entry instead, and
                                ' FormatSmartly2 turns the count into the format string. Value is
                                ' rewritten on every update that carries it, with no change test.
                                Dim Def_D As Integer = 2
                                Dim Currency_Symbol As String = CType(RW2.Cells("CurrencySymbol").Value, String)
                                Try
                                    If Not (Currency_Symbol) Is Nothing Or Currency_Symbol <> "" Then
                                        If CurrencyVSDecimals.ContainsKey(Currency_Symbol) Then
                                            Def_D = CurrencyVSDecimals(Currency_Symbol)
                                        End If
                                    End If
                                Catch ex As Exception

                                End Try
                                Dim strFormat As String = FormatSmartly2(Def_D)
                                RW2.Cells("Value").SetValue(Format(Val(Master.NoCommas(Rw.mValue)), strFormat), False)
                            End If
                        End If
                        ' AvgPrice accepts zero and is compared as comma-free text. It is written
                        ' only when the cell already holds a value.
                        If Not Rw.AvgPrice Is Nothing Then
                            If Val(Rw.AvgPrice) >= 0 Then
                                If Not RW2.Cells("AvgPrice").Value Is Nothing Then
                                    'AvgPrice
                                    If Master.NoCommas(RW2.Cells("AvgPrice").Value.ToString()) <> Rw.AvgPrice.Replace(",", "") Then
                                        RW2.Cells("AvgPrice").SetValue(Rw.AvgPrice, False)
                                    End If
                                End If
                            End If
                        End If
                        ' High52 compares numbers after commas are removed, and assigns Value
                        ' directly. A read failure on the cell is caught here, so the fields after
                        ' it still update.
                        If Not Rw.h52 Is Nothing Then
                            'High52
                            If ChkZeroValues.Checked = True And Val(Master.NoCommas(Rw.h52)) = 0 Then
                                RW2.Cells("High52").SetValue(" ", False)
                            Else
                                If Val(Master.NoCommas(Rw.h52)) > 0 Then
                                    Dim Val1 As Double = Val(Master.NoCommas(Rw.h52))
                                    Try
                                        Dim Val2 As Double = Val(Master.NoCommas(RW2.Cells("High52").Value.ToString()))
                                        If Val1 <> Val2 Then
                                            RW2.Cells("High52").Value = Rw.h52
                                        End If
                                    Catch ex As Exception

                                    End Try
                                End If
                            End If
                        End If
                        ' Low52 is checked only when the update carries a 52-week low.
                        If Not Rw.l52 Is Nothing Then
                        If ChkZeroValues.Checked = True And Val(Master.NoCommas(Rw.l52)) = 0 Then
                            RW2.Cells("Low52").SetValue(" ", False)
                        Else
                            ' Low52 is written only for a positive value, and only when the cell
                            ' already holds something.
                            If Val(Master.NoCommas(Rw.l52)) > 0 Then
                                If Not RW2.Cells("Low52").Value Is Nothing Then
                                    If Master.NoCommas(Val(RW2.Cells("Low52").Value).ToString()) <> Val(Master.NoCommas(Rw.l52)) Then
                                        RW2.Cells("Low52").SetValue(Rw.l52, False)

                                    End If
                                End If
                            End If
                        End If
                        End If
                        ' Open is written whenever it is positive, with no comparison against the
                        ' cell.
                        If Not Rw.open Is Nothing Then
                            'Open
                            If ChkZeroValues.Checked = True And Val(Rw.open) = 0 Then
                                RW2.Cells("Open").SetValue(" ", False)
                            Else
                                If Val(Rw.open) > 0 Then
                                    RW2.Cells("Open").SetValue(Rw.open, False)
                                End If
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                End If
            Catch ex As Exception

            End Try
        End If

    End Sub
#Region "Cash Map Code"
    ''' <summary>
    ''' isCashWorking stops overlapping runs: a call made while one is in progress returns at once.
    ''' The flag is cleared on an empty reply and again after the outer Try, so an exception inside
    ''' the Try does not leave it stuck.
    ''' </summary>
    Public Sub GetTickersCashMap(ByVal TickerList As String)
        If isCashWorking Then Return
        isCashWorking = True

        Try
            Dim RalmetecURL As String = ServerPath.ToString() & "/api/tickercashmapapi.php?tickerId=" & TickerList

            Dim GetAddURL As String = ServerPath.ToString() & "/api/tickercashmapapi.php?"

            Dim Param As New Dictionary(Of String, String)
            Param.Add("tickerId", TickerList)
            ' The ticker list goes to the endpoint as the tickerId parameter, and the reply is
            ' read as XML.
            Dim retMessage As String = PostSKPage(GetAddURL, Param)

            If retMessage = "" Or IsNothing(retMessage) Then
                isCashWorking = False
                Return
            End If
            Dim ds = New DataSet()
            Dim sr = New StringReader(retMessage)
            Dim settings As New XmlReaderSettings()
            ' DTDs are skipped and no resolver is set, so the reader does not fetch external
            ' references named in the reply.
            settings.DtdProcessing = DtdProcessing.Ignore
            settings.XmlResolver = Nothing
            Using xr As XmlReader = XmlReader.Create(sr, settings)
                ds.ReadXml(xr)
            End Using

            ' Only the first table of the reply is read. Each row needs TickerID, BuyVolume and
            ' SellVolume columns, and commas are removed before Val.
            Dim dr = ds.Tables(0).Select()
            Dim cnt As Integer
            For cnt = 0 To ds.Tables(0).Rows.Count - 1
                Try

                    Dim strTickerID As String = dr(cnt)("TickerID").ToString
                    Dim lngBuyVolume As Double = Val(dr(cnt)("BuyVolume").ToString.Replace(",", ""))
                    Dim lngSellVolume As Double = Val(dr(cnt)("SellVolume").ToString.Replace(",", ""))
                    Dim lngtotal As Double = lngBuyVolume + lngSellVolume

                    ' A total of zero or less skips the row, so there is never a division by zero.
                    ' Each row has its own Try, so one bad row does not stop the rest.
                    If lngtotal <= 0 Then Continue For
                    ' The share is the buy volume as a percentage of all volume: buy 300 and sell
                    ' 100 give 300 / 400 * 100 = 75.
                    Dim lngPercentage As Double = (lngBuyVolume / lngtotal) * 100

                    If WLTickers.ContainsKey(strTickerID) Then
                        ' The Double is converted to the Integer parameter with banker's rounding:
                        ' 62.5 becomes 62 and 63.5 becomes 64.
                        UpdateTickerCashMap(strTickerID, lngPercentage)
                    End If
                Catch ex As Exception

                End Try


            Next

        Catch ex As Exception

        End Try
        isCashWorking = False

    End Sub

    ''' <summary>
    ''' Marshals to the grid thread like ActionProcessRow. GetRowIndex gives an index into the
    ''' top-level Rows collection. Any error in the lookup or the write is swallowed, so the CMAP
    ''' cell keeps its old value.
    ''' </summary>
    Public Sub UpdateTickerCashMap(ByVal TickerId As String, ByVal Total As Integer)
        Try
            If WlGrid.InvokeRequired Then
                WlGrid.BeginInvoke(Sub() UpdateTickerCashMap(TickerId, Total))
            Else
                Dim rowIndex As Integer = GetRowIndex(TickerId)
                WlGrid.Rows(rowIndex).Cells("CMAP").SetValue(Total, False)
            End If
        Catch ex As Exception

        End Try

    End Sub
#End Region
#End Region
    ''' <summary>
    ''' Uses the synchronous Invoke, so the caller waits until both collections are cleared and
    ''' RefreshMKT has been called for this market.
    ''' </summary>
    Public Sub RefreshWl()

        If objfrmConnectionManager.InvokeRequired Then
            objfrmConnectionManager.Invoke(New GeneralDelegate(AddressOf RefreshWl))
        Else
            Try

                Insymbols.Clear()
                'Remove All The Tickers that were in TidVsSymbol and Re-Added during Refresh of MKT
                TidVsSymbol1.Clear()
                objfrmConnectionManager.RefreshMKT(MarketName)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same as RefreshWl, except that Insymbols is left as it is and only TidVsSymbol1 is cleared
    ''' before the refresh.
    ''' </summary>
    Public Sub RefreshWl2()

        If objfrmConnectionManager.InvokeRequired Then
            objfrmConnectionManager.Invoke(New GeneralDelegate(AddressOf RefreshWl2))
        Else
            Try


                'Remove All The Tickers that were in TidVsSymbol and Re-Added during Refresh of MKT
                TidVsSymbol1.Clear()
                objfrmConnectionManager.RefreshMKT(MarketName)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Appends each symbol not already listed, then refreshes and recolors. The refresh runs even
    ''' when nothing new was appended. AddToWatchList is raised only for a non-empty list.
    ''' </summary>
    Public Sub AddSymbolToWatchlist(ByVal Symbol As ArrayList)
        For ind As Integer = 0 To Symbol.Count - 1
            ' The check is case-sensitive even though the file uses Option Compare Text. It matches
            ' whole comma-separated entries (the symbol alone or with its market), so only a symbol
            ' already listed is not appended again.
            If Not System.Text.RegularExpressions.Regex.IsMatch("," & MyWebSymbols & ",", "," & System.Text.RegularExpressions.Regex.Escape(Symbol(ind).ToString) & "(@[^,]*)?,") Then
                ' Example: with MyWebSymbols "AAA,BBB@X", adding "BBB" finds ",BBB@X," and skips
                ' it, while adding "CC" gives "AAA,BBB@X,CC". Starting from an empty list, the
                ' result begins with a comma.
                MyWebSymbols &= "," & Symbol(ind).ToString
            End If
        Next
        Try

            ' RefreshWl blocks through Invoke, so the refresh has been requested before
            ' RecolorGrid_Threaded runs.
            RefreshWl()

        Catch ex As Exception
        End Try

        RecolorGrid_Threaded()
        If Symbol.Count > 0 Then
            RaiseEvent AddToWatchList(Symbol)
        End If
    End Sub
    ''' <summary>
    ''' Each symbol is trimmed and matched against the trimmed text in grid column index 1. Under
    ''' Option Compare Text, "aaa" matches "AAA".
    ''' </summary>
    Public Sub RemoveSymbolFromWatchlist(ByVal symbol1 As ArrayList)

        Dim si, ri As Integer
        Dim symbol As String
        For ri = 0 To symbol1.Count - 1
            symbol = Trim(symbol1.Item(ri).ToString)
            Try
                For si = 0 To WlGrid.Rows.Count() - 1
                    SyncLock WlGrid.Rows(si)
                        Dim GridSymbol As String = Trim(WlGrid.Rows(si).Cells(1).Value.ToString)
                        If GridSymbol = symbol Then
                            ' Delete(False) removes the row without a confirmation prompt. The
                            ' Exit For that follows ends the scan, so only the first matching row
                            ' is removed, and the index loop never goes past the shrunken Rows
                            ' collection.
                            WlGrid.Rows(si).Delete(False)

                            ' The symbol's entry in MyWebSymbols (alone or with its market) is
                            ' replaced by a space, so the list keeps its other entries and commas.
                            Dim padded As String = System.Text.RegularExpressions.Regex.Replace("," & MyWebSymbols & ",", "(?<=,)" & System.Text.RegularExpressions.Regex.Escape(symbol) & "(@[^,]*)?(?=,)", " ")
                            ' Example: "AAA,BBB@X,CC" with "BBB" removed gives ",AAA, ,CC," and,
                            ' with the added commas cut off, "AAA, ,CC".
                            MyWebSymbols = padded.Substring(1, padded.Length - 2)

                            ' MyWebSymbolsHash holds a count for each symbol. A count above 1 is
                            ' lowered by removing and re-adding the key. When the last reference
                            ' goes, the ticker is also dropped from WLTickers, so ActionProcessRow
                            ' ignores its later updates.
                            If MyWebSymbolsHash.ContainsKey(symbol) Then
                                Dim mcount As Integer = Val(MyWebSymbolsHash.Item(symbol))
                                If mcount > 1 Then
                                    mcount -= 1
                                    MyWebSymbolsHash.Remove(symbol)
                                    MyWebSymbolsHash.Add(symbol, mcount)
                                Else
                                    MyWebSymbolsHash.Remove(symbol)
                                    WLTickers.Remove(ModAll.GetTickerID(symbol, "0", ""))
                                End If
                            End If
                            Exit For
                        End If
                    End SyncLock
                Next si
            Catch ex As Exception
            End Try
        Next

        ' Recoloring runs once after all symbols are handled, with the docked or the regular
        ' routine depending on WatchlistDocked.
        If WatchlistDocked = True Then RecolorDockedWatchlist() Else RecolorRegularWatchlist()

    End Sub
    ''' <summary>
    ''' For a custom watch list, the saved list for this market is loaded, the current Cticker's
    ''' TickerID is removed, and the list is saved back. The steps must run in that order for the
    ''' saved list to reflect the removal. The grid itself is not touched here.
    ''' </summary>
    Public Sub RemoveSymbolFromCustomWatchlist()
        Try
            If isCustomeWatchlist Then
                Dim F As New frmCustomeWatchlist
                F.loadfrmText(MarketName)
                F.removeTid(Cticker.TickerID)
                F.savwWL(MarketName)
            End If
        Catch ex As Exception
            ' Unlike the silent catches elsewhere in this file, a failure here is shown to the
            ' user in a message box.
            MsgBox(ex.ToString)
        End Try
    End Sub

End Class
End Namespace
