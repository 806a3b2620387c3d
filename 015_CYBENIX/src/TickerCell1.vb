Namespace CYBENIX
Public Class TickerCell1
    ''' <summary>
    ''' Symbol shown in the name label at Load and passed with every Buy, Sell and Chart event.
    ''' </summary>
    Public ticker As String
    ''' <summary>
    ''' Only feed updates whose TickerID equals this value change the cell; updates for other
    ''' tickers are ignored.
    ''' </summary>
    Public tickId As Integer
    ''' <summary>
    ''' Last offer, bid and price seen, used as the baseline for the next update's up or down
    ''' colouring; a value of 0 means no baseline yet.
    ''' </summary>
    Public oldOffer As Double
    Public oldBid As Double
    Public oldprice As Double
    Public mymarket As String
    ''' <summary>
    ''' Reference price for the arrow picture; if it is never set it stays 0, so any positive price
    ''' shows the up image.
    ''' </summary>
    Public close As Double
    Public imageup As Image
    Public imagedown As Image
    Public imageeq As Image
    Public Event BuyRequist(ByVal TickId As String, ByVal symb As String)
    Public Event SellRequist(ByVal TickId As String, ByVal symb As String)
    Public Event ChartRequist(ByVal TickId As String, ByVal Symb As String)
    ''' <summary>
    ''' Handles one feed row from objfrmConnectionManager.WatchlistData by colouring changed bid,
    ''' offer and price labels, picking an arrow image and storing the new values as the next
    ''' baseline.
    ''' </summary>
    Private Sub WatchlistData(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As Double, ByVal TickerID As Integer, ByVal AvgPrice As String, ByVal mkt As String, ByVal Shares As String, ByVal AvgCost As String, ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String, ByVal DCH As String, ByVal DCL As String, ByVal IndicativeOpenPrice As String, ByVal IndicativeOpenVolume As String, ByVal IndicativeClosePrice As String, ByVal IndicativeCloseVolume As String)
        If Me.InvokeRequired Then
            ' Feed events may arrive off the UI thread, so the call is re-run on the control's
            ' thread with the same arguments; that second call takes the Else branch.
            Me.Invoke(New GeneralDelegateRows(AddressOf WatchlistData), New Object() {strSymbol, strSymbolAlias, strDesc, pClose, High, Low, Bid, BidVol, Offer, OfferVol, cPrice, Trades, Percent, mVolume, mValue, vChange, TickerID, AvgPrice, mkt, Shares, AvgCost, max, min, l52, h52, open, DCH, DCL, IndicativeOpenPrice, IndicativeOpenVolume, IndicativeClosePrice, IndicativeCloseVolume})
        Else
            Try
                ' Val parses the leading numeric text and gives 0 for non-numeric input, so a bad
                ' field counts as 0.
                If Me.tickId = Val(TickerID) Then
                    ' Seeding a zero baseline from this update makes the comparison below equal,
                    ' so the first update is not highlighted: offer "10.5" with oldOffer 0 sets
                    ' oldOffer to 10.5 and leaves the colour unchanged.
                    If Me.oldOffer = 0 Then
                        oldOffer = Val(Offer)
                    End If

                    If Me.oldBid = 0 Then
                        oldBid = Val(Bid)
                    End If

                    If Me.oldprice = 0 Then
                        oldprice = Val(cPrice)
                    End If

                    ' Example: oldprice 10.5 and cPrice "10.4" give a pink bold label, and "10.6"
                    ' gives a green one; an equal price keeps whatever colour the reset timer last
                    ' left.
                    If Val(cPrice) < Val(Me.oldprice) Then
                        lblsell2.BackColor = Drawing.Color.FromArgb(255, 192, 192)
                        SetLabelStyle(lblsell2, FontStyle.Bold)
                    ElseIf Val(cPrice) > Val(Me.oldprice) Then
                        lblsell2.BackColor = Drawing.Color.LightGreen
                        SetLabelStyle(lblsell2, FontStyle.Bold)
                    End If
                    lblsell2.Text = cPrice
                    Me.oldprice = Val(cPrice)
                    If Val(Offer) > oldOffer Then
                        lbloffer.BackColor = Color.LightGreen
                        SetLabelStyle(lbloffer, FontStyle.Bold)
                    ElseIf Val(Offer) < oldOffer Then
                        lbloffer.BackColor = Drawing.Color.FromArgb(255, 192, 192)
                        SetLabelStyle(lbloffer, FontStyle.Bold)
                    End If
                    If Val(Bid) > oldBid Then
                        lblbid.BackColor = Color.LightGreen
                        SetLabelStyle(lblbid, FontStyle.Bold)
                    ElseIf Val(Bid) < oldBid Then
                        lblbid.BackColor = Drawing.Color.FromArgb(255, 192, 192)
                        SetLabelStyle(lblbid, FontStyle.Bold)
                    End If

                    ' Example: close 10 and cPrice "10.2" show imageup, and "9.8" shows imagedown.
                    If Val(close) > Val(cPrice) Then
                        picD.Image = imagedown
                    ElseIf Val(Me.close) < Val(cPrice) Then
                        picD.Image = imageup
                    Else
                        picD.Image = imageeq
                    End If
                    lbllow.Text = "L: " & Low
                    lblHigh.Text = "H: " & High
                    lbloffer.Text = Offer
                    lblbid.Text = Bid
                    ' These become the baselines the next update compares against.
                    oldprice = Val(cPrice)
                    oldOffer = Val(Offer)
                    oldBid = Val(Bid)
                End If
            Catch ex As Exception
                ' Any exception is logged and the update is dropped; the Load-time values stay on
                ' screen.
                Logger("Ticker Cell : Wathlist Data Function  ", Now, ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Its signature matches WatchlistData exactly, so the Invoke call above can wrap that method.
    ''' </summary>
    Public Delegate Sub GeneralDelegateRows(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As Double, ByVal TickerID As Integer, ByVal AvgPrice As String, ByVal mkt As String, ByVal Shares As String, ByVal AvgCost As String, ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String, ByVal DCH As String, ByVal DCL As String, ByVal IndicativeOpenPrice As String, ByVal IndicativeOpenVolume As String, ByVal IndicativeClosePrice As String, ByVal IndicativeCloseVolume As String)
End Class

Partial Class TickerCell1


    ''' <summary>
    ''' Holds the bid label's original back colour, which the reset timer puts back on all three
    ''' price labels.
    ''' </summary>
    Private col As Color = New Color

    Private Sub TickerCell2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Captured before any update can highlight the label, so it is the unhighlighted
            ' colour.
            col = lblbid.BackColor
            lblTickerName.Text = ticker
            ' Subscribes to the shared feed; ParentChanged later removes and re-adds this same
            ' handler.
            AddHandler objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
            ' Relative paths resolve against the working directory. If a file is missing, the rest
            ' of Load is skipped.
            imagedown = Image.FromFile("down.gif")
            imageup = Image.FromFile("up.gif")
            imageeq = Image.FromFile("Equal2.gif")
            ' Shows the seeded baselines, converted implicitly to text, until the first matching
            ' update arrives.
            lblsell2.Text = oldprice
            lblbid.Text = oldBid
            lbloffer.Text = oldOffer
            TableLayoutPanel1.CellBorderStyle = TableLayoutPanelCellBorderStyle.InsetDouble
        Catch ex As Exception
            Logger("Ticker Cell : Load Function  ", Now, ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the shared CurrentSelectedSymbol before raising the event, so handlers can read it;
    ''' tickId converts implicitly to the String parameter.
    ''' </summary>
    Private Sub lblSell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CurrentSelectedSymbol = ticker
        RaiseEvent SellRequist(tickId, ticker)
    End Sub
    Private Sub lblBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CurrentSelectedSymbol = ticker
        RaiseEvent BuyRequist(tickId, ticker)
    End Sub

    Private Sub lblTickerName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTickerName.Click
        RaiseEvent ChartRequist(tickId, ticker)
    End Sub

    ''' <summary>
    ''' Clears the highlights: each timer tick restores the saved colour and regular font, so a
    ''' colour lasts until the next tick or update.
    ''' </summary>
    Private Sub tmrRest_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRest.Tick
        Try
            lblbid.BackColor = col
            lbloffer.BackColor = col
            lblsell2.BackColor = col
            SetLabelStyle(lblbid, FontStyle.Regular)
            SetLabelStyle(lbloffer, FontStyle.Regular)
            SetLabelStyle(lblsell2, FontStyle.Regular)
        Catch ex As Exception
            Logger("Ticker Cell : Rest Timer ", Now, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Swaps in a copy of the control's font with the requested style and then disposes the old
    ''' one.
    ''' </summary>
    Private Sub SetLabelStyle(ByVal lbl As Control, ByVal style As FontStyle)
        Dim oldFont As Font = lbl.Font
        ' Returning early avoids creating a new Font on every repeated update that keeps the same
        ' style.
        If oldFont.Style = style Then Return
        lbl.Font = New Font(oldFont, style)
        ' A font inherited from the parent or the default font is shared and is kept.
        If oldFont IsNot Control.DefaultFont AndAlso (lbl.Parent Is Nothing OrElse oldFont IsNot lbl.Parent.Font) Then
            oldFont.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Removing first keeps a later AddHandler from stacking a second subscription; a cell taken
    ''' out of its parent stays unsubscribed.
    ''' </summary>
    Private Sub TickerCell1_ParentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.ParentChanged
        RemoveHandler objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
        ' Re-subscribes only when the cell sits in a parent and its handle is already created.
        If Me.Parent IsNot Nothing AndAlso Me.Created Then
            AddHandler objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
        End If
    End Sub

    ''' <summary>
    ''' Detaches the feed handler whenever a child control is removed from this cell; removing a
    ''' handler that is not attached does nothing.
    ''' </summary>
    Private Sub TickerCell1_ControlRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles MyBase.ControlRemoved
        RemoveHandler objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
    End Sub
End Class
End Namespace
