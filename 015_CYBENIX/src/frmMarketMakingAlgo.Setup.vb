' Sets up and checks the bid and ask order grids of a market-making form. Risk limits are copied
' from algorithm field rows into form fields. CheckHoldings and CalcuateCommision compare those
' limits, the held position and the grid totals, and return messages while also setting the
' ExceedsMaxShort, ExceedsMaxLong and HasEnoughMoney flags. On first show each side gets NoOfPairs
' placeholder rows, and RemoveZeroLines later prunes empty rows without going below that count.
' Most entry points return at once once isClosed is set, and most catch exceptions and carry on,
' logging only some of them; Option Compare Text makes string comparisons such as the FieldID
' cases case-insensitive.
Option Compare Text
Imports System.ComponentModel
Imports System.Threading
Imports System.Threading.Thread

Imports Newtonsoft.Json
Imports log4net
Imports Infragistics.Win

Namespace CYBENIX
Partial Public Class frmMarketMakingAlgo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows for the bid side, seeded with NoOfPairs placeholder rows when the form is shown;
    ''' RemoveZeroLines deletes from it by index but keeps at least NoOfPairs entries.
    ''' </summary>
    Public BidSide As New BindingList(Of MM_BidSide)
    ''' <summary>
    ''' Ask-side counterpart of BidSide, seeded and pruned the same way.
    ''' </summary>
    Public AskSide As New BindingList(Of MM_AskSide)
    Dim StartingAt As Integer = 500

    ''' <summary>
    ''' Ticker that CheckHoldings uses to pick the position row out of myPositions.
    ''' </summary>
    Dim myTickerID As String = "0"
    Dim TickerTick As Double = 0
    ''' <summary>
    ''' Cash limit that CalcuateCommision compares the net value of new and amended bids against.
    ''' </summary>
    Dim myAvailableForTrading As Double = 0
    Dim myBalances As New BindingList(Of MM_UserCash)
    ''' <summary>
    ''' Positions searched by CheckHoldings; it uses only the row for myTickerID whose SubUserID and
    ''' CustodianID are both "0".
    ''' </summary>
    Dim myPositions As New BindingList(Of MM_Positions)
    ''' <summary>
    ''' Configuration rows whose FieldID values 10005 to 10009 are copied into the text box and
    ''' limit fields by SetupFieldsValues.
    ''' </summary>
    Dim myAlgo10DataFields As New List(Of JsonAPIsClasses.DatumAlgoFields)
    ''' <summary>
    ''' Threshold that ColorOrderValues checks the bid and ask order value boxes against.
    ''' </summary>
    Dim MarketMinimumOrderValue As Double = 0
    Dim isClosed As Boolean = False

    Dim MaxPrice As Double = 0
    Dim MinPrice As Double = 0
    ''' <summary>
    ''' Short and long limits read by CheckHoldings; a short limit above zero makes every check
    ''' report the sell limit as already exceeded.
    ''' </summary>
    Dim MaxSHORTHoldings As Double = 0
    Dim MaxLONGHoldings As Double = 0
    Dim MaxOrdersSpread As Double = 0
    Dim MaxTradedToday As Double = 0

    Dim AskEnterModifyMode As Boolean = False
    Dim RowInModifyState As Integer = -1
    Dim ThisTickPriceDecimal As Integer = 1
    Dim BalancePriceDecimal As Integer = 1
    ''' <summary>
    ''' Format pattern for quantities in CheckHoldings messages; with it 1234.6 shows as 1,235.
    ''' </summary>
    Dim QtyDecimalsFormatString As String = "#,#"
    Dim excutingBalancecs As Boolean = False
    ''' <summary>
    ''' Set by CalcuateCommision, and left unchanged when that method hits an exception.
    ''' </summary>
    Dim HasEnoughMoney As Boolean = False
    ''' <summary>
    ''' Set by CheckHoldings on each path that finishes without an exception, together with
    ''' ExceedsMaxLong.
    ''' </summary>
    Dim ExceedsMaxShort As Boolean = False
    Dim ExceedsMaxLong As Boolean = False
    Dim UpdatingOrders As Boolean = False
    Public MultiOrderID As String = "" 'used to keep track on which order is being updated and processed to update the grid with its ID and messege
    ''' <summary>
    ''' Number of placeholder rows added per side on first show, and the floor below which
    ''' RemoveZeroLines stops deleting.
    ''' </summary>
    Dim NoOfPairs As Integer = 5
    Dim DailyPresence As Double = 0
    Dim MonthlyPresence As Double = 0
    Dim DailyTradeValuePercent As Double = 0
    Dim MonthTradeValuePercent As Double = 0
    Dim TickerisActive As Integer = 0
    Dim ViolationID As Integer = 0
    Dim NoofBuys As Integer = 0
    Dim NoOfSells As Integer = 0
    Dim NotificationMsg As String = ""
    Dim RiskCheckFailed As Boolean = False
    Dim mySecurityCode As String = ""
    Dim BidGridNeedsSorting As Boolean = False
    Dim AskGridNeedsSorting As Boolean = False
    Dim IsfilterSet As Boolean = False
    Dim ExistingOrderIDs As New List(Of String)
    Dim CurrentInMKT As New List(Of String)
    Dim RiskCheckMessage As String = ""
    Dim BidTotalVolume As Double = 0
    Dim BidTotalVolumeInMKT As Double = 0
    Dim BidTotalVolumeToCancel As Double = 0
    Dim AskTotalVolume As Double = 0
    Dim AskTotalVolumeInMKT As Double = 0
    Dim AskTotalVolumeToCancel As Double = 0
    Dim BIDVWAPtoSend As Double = 0
    Dim BIDVWAPtoCancel As Double = 0
    Dim ASKVWAPtoSend As Double = 0
    Dim ASKVWAPtoCancel As Double = 0
    Dim TotalOrdersValue As Double = 0
    ''' <summary>
    ''' Display format for the grid column summaries: 1234.5 shows as 1,234.5 and 1234.56789 as
    ''' 1,234.5679.
    ''' </summary>
    Dim SummaryFormatString As String = "{0:#,##0.0###}"
    Dim GetMarketMakingInfo_No_of_Calls As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Walks the configuration rows and copies each known FieldID's DefaultValue into its target;
    ''' rows with other IDs are ignored, and a later row with the same ID overwrites an earlier one.
    ''' </summary>
    Friend Sub SetupFieldsValues()
        If isClosed Then Return
        Try
            For Each Algo10DataFieldrow In myAlgo10DataFields
                Select Case Algo10DataFieldrow.FieldID
                    Case "10005" 'Max Spread (%)
                        txtMinSpread.Text = Algo10DataFieldrow.DefaultValue
                    Case "10006" 'MaxOrders
                        MaxOrdersSpread = Val(Algo10DataFieldrow.DefaultValue)

                    Case "10007" 'Max LONG Holdings
                        ' NoCommas comes before Val because Val stops at the first comma, so
                        ' "1,000" alone would give 1.
                        MaxLONGHoldings = Val(NoCommas(Algo10DataFieldrow.DefaultValue))

                    Case "10008" 'Max Short  Holdings
                        MaxSHORTHoldings = Val(NoCommas(Algo10DataFieldrow.DefaultValue))

                    Case "10009" 'Max Notioanl Traded Today
                        MaxTradedToday = Val(NoCommas(Algo10DataFieldrow.DefaultValue))
                End Select

            Next
        Catch ex As Exception

            Logger("setup fields values() ", Now, ex.ToString)

        End Try

    End Sub

    ''' <summary>
    ''' Runs VerifyOrder and logs any exception it throws instead of letting it reach the UI.
    ''' </summary>
    Private Sub BtnVerify_Click(sender As Object, e As EventArgs) Handles BtnVerify.Click
        If isClosed Then Return
        Try


            VerifyOrder()
        Catch ex As Exception
            Logger("btn verfiy() ", Now, ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Checks the intended ask and bid quantities against the short and long limits and returns a
    ''' message that is empty when both pass. Both flags are set as side effects, and the parameters
    ''' shadow the fields of the same names.
    ''' </summary>
    Private Function CheckHoldings(ByVal AskTotalVolume As Double, ByVal BidTotalVolume As Double) As String
        Dim msg As String = ""
        Try
            Dim mypos As Double = 0
            Dim myNewPos As Double = 0

            Dim myAvaialble As Double = 0
            Dim myNewAvailable As Double = 0

            Dim myNewShortallowance As Double = 0

            Dim myRealLongSpace As Double = 0

            ' Only the position with both sub-user and custodian "0" counts; any other rows for
            ' the ticker are ignored.
            Dim myPosition As MM_Positions = myPositions.Where(Function(r) r.TickerID = myTickerID And r.SubUserID = "0" And r.CustodianID = "0").FirstOrDefault
            If Not myPosition Is Nothing Then
                myAvaialble = Val(NoCommas(myPosition.Available))
                mypos = Val(NoCommas(myPosition.Quantity))
                ' Example: with MaxSHORTHoldings -1000 and 200 available, the allowance is -1200,
                ' so an ask total of 1500 exceeds its absolute value 1200 and is refused.
                myNewShortallowance = -1 * myAvaialble + MaxSHORTHoldings
                myRealLongSpace = -1 * mypos + MaxLONGHoldings

                ' Only a zero or negative short limit leads to the volume comparison; any positive
                ' limit goes straight to the refusal message.
                If MaxSHORTHoldings <= 0 Then
                    If AskTotalVolume > Math.Abs(myNewShortallowance) Then
                        msg = " You can not proceed because the total Ask orders quantity: " & Format(AskTotalVolume, QtyDecimalsFormatString) & " is greater than the allowed to sell quantity of " & Format(myNewShortallowance, QtyDecimalsFormatString)
                        ExceedsMaxShort = True
                    Else
                        ExceedsMaxShort = False
                    End If
                Else
                    msg = " You can not proceed because you've already exceeded the allowed to sell quantity of " & FormatSmartly2(myNewShortallowance.ToString, BalancePriceDecimal)
                    ExceedsMaxShort = True
                End If

                ' Example: MaxLONGHoldings 5000 and a held quantity of 3000 leave 2000 of room, so
                ' a bid total of 2500 is refused.
                If myRealLongSpace > 0 Then
                    If BidTotalVolume > myRealLongSpace Then

                        ' Appended after a blank line so a short-side message and a long-side
                        ' message can both be shown.
                        msg &= Environment.NewLine & Environment.NewLine & " You can not proceed because the total Bid orders quantity: " & Format(BidTotalVolume, QtyDecimalsFormatString) & " is greater than the allowed to hold quantity of " & Format(myRealLongSpace, QtyDecimalsFormatString)
                        ExceedsMaxLong = True
                    Else
                        ExceedsMaxLong = False
                    End If
                Else
                    msg &= Environment.NewLine & Environment.NewLine & " You can not proceed because you've already exceeded the allowed to hold in position of " & FormatSmartly2(myRealLongSpace.ToString, BalancePriceDecimal)
                    ExceedsMaxLong = True
                End If
            Else
                ' Without a matching position, available and held quantity count as zero, so the
                ' allowances equal the configured limits.
                myAvaialble = 0
                myNewShortallowance = -1 * myAvaialble + MaxSHORTHoldings
                If MaxSHORTHoldings <= 0 Then
                    If AskTotalVolume > Math.Abs(myNewShortallowance) Then
                        msg = " You can not proceed because the total Ask orders quantity: " & Format(AskTotalVolume, QtyDecimalsFormatString) & " is greater than the allowed to sell quantity of " & Format(myNewShortallowance, QtyDecimalsFormatString)
                        ExceedsMaxShort = True
                    Else
                        ExceedsMaxShort = False
                    End If

                Else
                    msg = " You can not proceed because you've already exceeded the allowed to sell quantity of " & Format(myNewShortallowance, QtyDecimalsFormatString)
                    ExceedsMaxShort = True
                End If

                mypos = 0
                myRealLongSpace = -1 * mypos + MaxLONGHoldings
                ' Uses >= 0 where the branch above uses > 0, so a zero long limit reaches the
                ' volume comparison, where any positive bid total exceeds it.
                If myRealLongSpace >= 0 Then
                    If BidTotalVolume > myRealLongSpace Then
                        msg &= Environment.NewLine & Environment.NewLine & " You can not proceed because the total Bid orders quantity: " & Format(BidTotalVolume, QtyDecimalsFormatString) & " is greater than the allowed to hold quantity of " & Format(myRealLongSpace, QtyDecimalsFormatString)
                        ExceedsMaxLong = True
                    Else
                        ExceedsMaxLong = False
                    End If
                Else
                    msg &= Environment.NewLine & Environment.NewLine & " You can not proceed because you've already exceeded the allowed to add to your position of " & FormatSmartly2(myRealLongSpace.ToString, BalancePriceDecimal)
                    ExceedsMaxLong = True
                End If
            End If

        Catch ex As Exception

        End Try
        ' On an exception the message built so far is returned, and any flag not yet set keeps its
        ' previous value.
        Return msg
    End Function

    ''' <summary>
    ''' Colours each order value box: salmon when positive but below MarketMinimumOrderValue, white
    ''' when zero while the minimum is positive, and light green otherwise, including zero when the
    ''' minimum is zero.
    ''' </summary>
    Private Sub ColorOrderValues()
        Try
            If Val(NoCommas(txtBidOrderValue.Text)) < MarketMinimumOrderValue And Val(NoCommas(txtBidOrderValue.Text)) > 0 Then
                txtBidOrderValue.BackColor = Color.Salmon

            ElseIf Val(NoCommas(txtBidOrderValue.Text)) < MarketMinimumOrderValue And Val(NoCommas(txtBidOrderValue.Text)) = 0 Then
                txtBidOrderValue.BackColor = Color.White
            Else
                txtBidOrderValue.BackColor = Color.LightGreen
            End If
            If Val(NoCommas(txtAskOrderValue.Text)) < MarketMinimumOrderValue And Val(NoCommas(txtAskOrderValue.Text)) > 0 Then
                txtAskOrderValue.BackColor = Color.Salmon

            ElseIf Val(NoCommas(txtAskOrderValue.Text)) < MarketMinimumOrderValue And Val(NoCommas(txtAskOrderValue.Text)) = 0 Then
                txtAskOrderValue.BackColor = Color.White
            Else
                txtAskOrderValue.BackColor = Color.LightGreen
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Works out the net cash the bid grid would commit and compares it with myAvailableForTrading,
    ''' returning a refusal message or an empty string and setting HasEnoughMoney.
    ''' </summary>
    Private Function CalcuateCommision() As String
        If isClosed Then Return ""
        Try
            ' Both buttons stay disabled while the rows are summed and are re-enabled in Finally
            ' on every exit path.
            Me.BtnSubmit.Enabled = False
            Me.BtnVerify.Enabled = False
            TotalOrdersValue = 0
            Dim TotalSellingValue As Double = 0
            Dim TotalBuyingValue As Double = 0
            For I = 0 To Me.iGridBid.Rows.Count - 1
                Dim row As UltraWinGrid.UltraGridRow = Me.iGridBid.Rows(I)
                Dim bidvolume As String = NoCommas(row.Cells("Volume").Value.ToString)
                Dim bidprice As String = (Val(NoCommas(row.Cells("Volume").Value.ToString)) * Val(NoCommas(row.Cells("Price").Value.ToString))).ToString
                Dim bidoid As String = NoCommas(row.Cells("Price").Value.ToString)
                Dim tmpValue As Double = 0
                ' A row with positive volume and price, no order ID and Cancel unticked is a new
                ' order, so its full value counts as buying.
                If Val(NoCommas(row.Cells("Volume").Value.ToString)) > 0 And Val(NoCommas(row.Cells("Price").Value.ToString)) > 0 _
                    And Val(row.Cells("OrderID").Value) = 0 And Not CBool(row.Cells("Cancel").Value) Then

                    tmpValue = 0

                    tmpValue = Val(NoCommas(row.Cells("Volume").Value.ToString)) * Val(NoCommas(row.Cells("Price").Value.ToString))

                    TotalBuyingValue += tmpValue / MinorToNormalRatio

                End If


                ' A row with an order ID and Cancel ticked frees its old value, and its NewVolume
                ' and NewPrice, when both are positive, add a replacement value.
                If Val(NoCommas(row.Cells("Volume").Value.ToString)) > 0 And Val(NoCommas(row.Cells("Price").Value.ToString)) > 0 _
                    And Val(row.Cells("OrderID").Value) > 0 And CBool(row.Cells("Cancel").Value) Then

                    tmpValue = 0

                    tmpValue = Val(NoCommas(row.Cells("Volume").Value.ToString)) * Val(NoCommas(row.Cells("Price").Value.ToString))

                    TotalSellingValue += tmpValue / MinorToNormalRatio
                    If Val(NoCommas(row.Cells("NewVolume").Value.ToString)) > 0 And Val(NoCommas(row.Cells("NewPrice").Value.ToString)) > 0 Then

                        tmpValue = 0

                        tmpValue = Val(NoCommas(row.Cells("NewVolume").Value.ToString)) * Val(NoCommas(row.Cells("NewPrice").Value.ToString))

                        TotalBuyingValue += tmpValue / MinorToNormalRatio

                    End If
                End If
                row = Nothing

            Next
            ' Example, before division by MinorToNormalRatio: a new 100 at 50 adds 5000, and
            ' cancelling 200 at 40 for 200 at 45 frees 8000 and adds 9000, giving a net of 6000.
            TotalOrdersValue = TotalBuyingValue - TotalSellingValue
            If TotalOrdersValue > myAvailableForTrading Then
                HasEnoughMoney = False
                Return "You can not proceed because the total bid orders value: " & FormatSmartly2(TotalOrdersValue.ToString, BalancePriceDecimal) & " is greater than the available for trading " & FormatSmartly2(myAvailableForTrading.ToString, BalancePriceDecimal)
            Else
                HasEnoughMoney = True
                Return ""
            End If

        Catch ex As Exception
            ' An exception returns an empty message, which callers cannot tell apart from a pass,
            ' and HasEnoughMoney keeps its last value.
            Return ""

        Finally
            Me.BtnSubmit.Enabled = True
            Me.BtnVerify.Enabled = True
        End Try
    End Function

    ''' <summary>
    ''' Deletes rows whose price or volume is zero from both sides, using grid row indexes to remove
    ''' entries from BidSide and AskSide.
    ''' </summary>
    Private Sub RemoveZeroLines()
        If isClosed Then Return
        Try
            Dim BidToRemove As New List(Of Integer)
            Dim AskToRemove As New List(Of Integer)
            For counter = 0 To iGridAsk.Rows.Count - 1
                ' Or evaluates both operands, so a row is marked when either value is zero or
                ' cannot be parsed.
                If Val(NoCommas(iGridAsk.Rows(counter).Cells("Price").Value.ToString)) = 0 Or Val(NoCommas(iGridAsk.Rows(counter).Cells("Volume").Value.ToString)) = 0 Then
                    AskToRemove.Add(counter)
                End If
            Next
            For counter = 0 To iGridBid.Rows.Count - 1
                If Val(NoCommas(iGridBid.Rows(counter).Cells("Price").Value.ToString)) = 0 Or Val(NoCommas(iGridBid.Rows(counter).Cells("Volume").Value.ToString)) = 0 Then
                    BidToRemove.Add(counter)
                End If
            Next

            ' Indexes are removed from highest to lowest so each removal leaves the remaining
            ' lower indexes pointing at the same rows.
            BidToRemove.Reverse()
            AskToRemove.Reverse()
            For Each rmv In BidToRemove
                ' Once the list is down to NoOfPairs entries the remaining zero rows are kept, so
                ' each side never drops below the placeholder count.
                If BidSide.Count > NoOfPairs Then
                    BidSide.RemoveAt(rmv)

                End If
            Next
            For Each rmv In AskToRemove
                If AskSide.Count > NoOfPairs Then
                    AskSide.RemoveAt(rmv)

                End If
            Next
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Sets the SortKey column's sort indicator to descending on the bid grid and ascending on the
    ''' ask grid; one flag touches only that grid, and both flags or neither touch both.
    ''' </summary>
    Private Sub SortGrid(Optional ByVal BidChanged As Boolean = False, Optional ByVal AskChanged As Boolean = False)
        Try
            If (BidChanged Or AskChanged) Then
                If BidChanged And Not AskChanged Then
                    iGridBid.DisplayLayout.Bands(0).Columns("SortKey").SortIndicator = UltraWinGrid.SortIndicator.Descending
                ElseIf Not BidChanged And AskChanged Then
                    iGridAsk.DisplayLayout.Bands(0).Columns("SortKey").SortIndicator = UltraWinGrid.SortIndicator.Ascending
                Else
                    iGridBid.DisplayLayout.Bands(0).Columns("SortKey").SortIndicator = UltraWinGrid.SortIndicator.Descending
                    iGridAsk.DisplayLayout.Bands(0).Columns("SortKey").SortIndicator = UltraWinGrid.SortIndicator.Ascending
                End If

            Else
                iGridBid.DisplayLayout.Bands(0).Columns("SortKey").SortIndicator = UltraWinGrid.SortIndicator.Descending
                iGridAsk.DisplayLayout.Bands(0).Columns("SortKey").SortIndicator = UltraWinGrid.SortIndicator.Ascending
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Resets the Price, NewPrice and Cancel cell backgrounds of every row in both grids to white.
    ''' </summary>
    Private Sub ResetGrid()
        If isClosed Then Return
        Try
            For c = 0 To iGridAsk.Rows.Count - 1
                iGridAsk.Rows(c).Cells("Price").Appearance.BackColor = System.Drawing.Color.White
                iGridAsk.Rows(c).Cells("NewPrice").Appearance.BackColor = System.Drawing.Color.White
                iGridAsk.Rows(c).Cells("Cancel").Appearance.BackColor = System.Drawing.Color.White
            Next
            For c = 0 To iGridBid.Rows.Count - 1
                iGridBid.Rows(c).Cells("Price").Appearance.BackColor = System.Drawing.Color.White
                iGridBid.Rows(c).Cells("NewPrice").Appearance.BackColor = System.Drawing.Color.White
                iGridBid.Rows(c).Cells("Cancel").Appearance.BackColor = System.Drawing.Color.White

            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds a custom summary under the given bid grid column. Off the UI thread it queues itself
    ''' with BeginInvoke and returns at once, so the summary may not exist yet when the caller
    ''' continues.
    ''' </summary>
    Private Sub BuildSummaryBID(col As UltraWinGrid.UltraGridColumn)
        If Me.InvokeRequired Then 'For thread safety
            Me.BeginInvoke(New Action(Of UltraWinGrid.UltraGridColumn)(AddressOf BuildSummaryBID), col) 'Recursive call to the same method

        Else '<<<<<<<<<<<< This part is processed by the main thread

            Try

                ' Added as a Sum and then switched to Custom so that MyCustomSummarySettings
                ' computes the value shown under the same column.
                Dim summary = Me.iGridBid.DisplayLayout.Bands(0).Summaries.Add(UltraWinGrid.SummaryType.Sum, col)

                summary.SummaryType = UltraWinGrid.SummaryType.Custom
                summary.CustomSummaryCalculator = New MyCustomSummarySettings
                summary.SummaryPositionColumn = col
                summary.SummaryPosition = UltraWinGrid.SummaryPosition.UseSummaryPositionColumn
                summary.Appearance.FontData.Bold = DefaultableBoolean.True
                summary.Appearance.ForeColor = System.Drawing.Color.Black
                summary.Appearance.TextHAlign = HAlign.Right
                summary.DisplayFormat = SummaryFormatString

                'custom summary 

                summary.Appearance.TextHAlign = HAlign.Center
                summary.Appearance.TextVAlign = VAlign.Middle
                summary.Appearance.BackColor = System.Drawing.Color.White
                summary.Appearance.BorderColor = System.Drawing.Color.Black

            Catch ex As Exception

            End Try


        End If
    End Sub

    ''' <summary>
    ''' Same as BuildSummaryBID but adds the summary to the ask grid.
    ''' </summary>
    Private Sub BuildSummaryAsk(col As UltraWinGrid.UltraGridColumn)
        If Me.InvokeRequired Then 'For thread safety
            Me.BeginInvoke(New Action(Of UltraWinGrid.UltraGridColumn)(AddressOf BuildSummaryAsk), col) 'Recursive call to the same method

        Else '<<<<<<<<<<<< This part is processed by the main thread

            Try

                Dim summary = Me.iGridAsk.DisplayLayout.Bands(0).Summaries.Add(UltraWinGrid.SummaryType.Sum, col)

                summary.SummaryType = UltraWinGrid.SummaryType.Custom
                summary.CustomSummaryCalculator = New MyCustomSummarySettings
                summary.SummaryPositionColumn = col
                summary.SummaryPosition = UltraWinGrid.SummaryPosition.UseSummaryPositionColumn
                summary.Appearance.FontData.Bold = DefaultableBoolean.True
                summary.Appearance.ForeColor = System.Drawing.Color.Black
                summary.Appearance.TextHAlign = HAlign.Right
                summary.DisplayFormat = SummaryFormatString

                'custom summary 

                summary.Appearance.TextHAlign = HAlign.Center
                summary.Appearance.TextVAlign = VAlign.Middle
                summary.Appearance.BackColor = System.Drawing.Color.White
                summary.Appearance.BorderColor = System.Drawing.Color.Black

            Catch ex As Exception

            End Try


        End If
    End Sub

    ''' <summary>
    ''' On first show, sets up the orders tab and then seeds both sides with NoOfPairs placeholder
    ''' rows.
    ''' </summary>
    Private Sub frmMarketMakingAlgo_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Try

            If isClosed Then Return

            ' A failure in SetupTheOrdersTab is swallowed here so the placeholder rows are still
            ' added.
            Try
                SetupTheOrdersTab()
            Catch ex As Exception
            End Try
            ' Each placeholder starts with "0" text values, which RemoveZeroLines treats as empty
            ' but keeps because of the NoOfPairs floor.
            For i = 0 To NoOfPairs - 1

                AskSide.Add(New MM_AskSide("0", "0", True, 1000, "0"))
                BidSide.Add(New MM_BidSide("0", "0", True, 1000, "0"))
            Next
        Catch ex As Exception

        End Try

    End Sub

End Class
End Namespace
