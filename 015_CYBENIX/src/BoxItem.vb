' A market-watch tile for one ticker that shows its last price, bid, offer, daily low and high,
' and a direction arrow. On load it shows the symbol, loads three arrow images from the working
' directory and subscribes WatchlistData to the connection manager's WatchlistData event. Each
' update is moved onto the UI thread, dropped unless its TickerID matches tickId, and compared
' with the stored previous bid and offer to colour their panels. The previous values are then
' overwritten, and tmrRest's tick puts both panels back to dark gray. ticker and tickId must be
' set before the tile loads.
Option Compare Text
Imports Infragistics.Win
Namespace CYBENIX
Public Class BoxItem
    Public ticker As String
    ''' <summary>
    ''' Identifies which updates this tile shows, since every ticker's data arrives through the same
    ''' shared event.
    ''' </summary>
    Public tickId As Integer
    ''' <summary>
    ''' Previous offer, bid and price. Zero means nothing has been seen yet, so the first matching
    ''' update seeds them and causes no colour change.
    ''' </summary>
    Public oldOffer As Double
    Public oldBid As Double
    Public oldprice As Double
    Public myMarket As String
    Public close As Double
    Public imageeq As Image
    Public imageup As Image
    Public imagedown As Image
    Private col As Color = New Color
    Public Event BuyRequist(ByVal TickId As String, ByVal symb As String)
    Public Event SellRequist(ByVal TickId As String, ByVal symb As String)
    Public Event ChartRequist(ByVal TickId As String, ByVal Symb As String)
    ''' <summary>
    ''' Highlights the symbol label while the mouse is over it. The MouseLeave handler below
    ''' restores the default gray gradient.
    ''' </summary>
    Private Sub UltraLabel7_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblsymbol.MouseHover
        Me.lblsymbol.Appearance.BackColor = Color.DarkOrange
        Me.lblsymbol.Appearance.BackColor2 = Color.Wheat
    End Sub

    Private Sub UltraLabel7_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblsymbol.MouseLeave
        Me.lblsymbol.Appearance.BackColor = Color.DarkGray
        Me.lblsymbol.Appearance.BackColor2 = Color.Gainsboro
    End Sub

    Private Sub BoxItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try

            Me.lblsymbol.Text = ticker
            ' The file names are relative, so they resolve against the process's current
            ' directory. If any image is missing, the exception skips the AddHandler below and the
            ' tile never receives updates.
            imagedown = Image.FromFile("down.gif")
            imageup = Image.FromFile("up.gif")
            imageeq = Image.FromFile("Equal2.gif")

            ' The handler is raised for every ticker in the feed, not only this one, and the
            ' filtering happens inside WatchlistData.
            AddHandler Master.objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
            ' Option Compare Text makes this string comparison case-insensitive.
            If myMarket <> "*" Then

            Else


            End If
        Catch ex As Exception
            Logger("Ticker Cell : Load Function ", Now, ex.Message)
        End Try

    End Sub
    Delegate Sub GeneralDelegateRows(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String,
                                     ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String,
                                     ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As Double, ByVal TickerID As Integer, ByVal AvgPrice As String, ByVal mkt As String, ByVal Shares As String, ByVal AvgCost As String,
                                     ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String, ByVal DCH As String, ByVal DCL As String, ByVal IndicativeOpenPrice As String, ByVal IndicativeOpenVolume As String, ByVal IndicativeClosePrice As String, ByVal IndicativeCloseVolume As String)
    Private Sub WatchlistData(strSymbol As String, strSymbolAlias As String, strDesc As String, pClose As String, High As String, Low As String, Bid As String, BidVol As String, Offer As String, OfferVol As String, cPrice As String,
                              Trades As String, Percent As String, mVolume As String, mValue As String, vChange As Double, TickerID As Integer, ByVal AvgPrice As String, mkt As String, ByVal Shares As String, ByVal AvgCost As String,
                              ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String, ByVal DCH As String, ByVal DCL As String, ByVal IndicativeOpenPrice As String, ByVal IndicativeOpenVolume As String, ByVal IndicativeClosePrice As String, ByVal IndicativeCloseVolume As String)
        ' Feed events can arrive on a non-UI thread, so the call is re-issued through Invoke with
        ' the same arguments before any control is touched.
        If Me.InvokeRequired = True Then
            Me.Invoke(New GeneralDelegateRows(AddressOf WatchlistData), strSymbol, strSymbolAlias, strDesc, pClose, High, Low, Bid, BidVol, Offer, OfferVol, cPrice, Trades, Percent, mVolume, mValue, vChange, TickerID, AvgPrice, mkt, Shares, AvgCost,
                      max, min, l52, h52, open, DCH, DCL, IndicativeOpenPrice, IndicativeOpenVolume, IndicativeClosePrice, IndicativeCloseVolume)

        Else
            Try
                If tickId = Val(TickerID) Then
                    If oldOffer = 0 Then
                        ' The string is converted implicitly to Double on assignment, so a
                        ' non-numeric offer throws and is logged by the outer Catch.
                        oldOffer = Offer
                    End If
                    If oldBid = 0 Then
                        oldBid = Bid
                    End If
                    If oldprice = 0 Then
                        oldprice = Val(cPrice)
                    End If
                    If Val(cPrice) < Val(oldprice) Then

                    ElseIf Val(cPrice) > Val(oldprice) Then

                    End If
                    Me.lblprice.Text = cPrice
                    oldprice = Val(cPrice)
                    ' The string is compared numerically with the stored Double. For example, with
                    ' oldOffer 3.25, "3.30" turns the panel green, "3.20" turns it crimson, and an
                    ' equal value leaves the last colour in place.
                    If Offer > oldOffer Then
                        Me.pnloffer.Appearance.BackColor = Color.Green
                    ElseIf Offer < oldOffer Then
                        Me.pnloffer.Appearance.BackColor = Color.Crimson
                    End If
                    If Bid > oldBid Then
                        Me.pnlbid.Appearance.BackColor = Color.Green
                    ElseIf Bid < oldBid Then
                        Me.pnlbid.Appearance.BackColor = Color.Crimson
                    End If
                    ' The arrow follows the sign of the percent change. "-0.5" shows the down
                    ' image, and an empty or zero value gives Val 0, which shows the equal image.
                    If Val(Percent) < 0 Then
                        Me.picD.Image = imagedown
                    ElseIf Val(Percent) > 0 Then
                        Me.picD.Image = imageup

                    Else
                        Me.picD.Image = imageeq

                    End If

                    Me.lbllow.Text = "L: " & Low
                    Me.lblhigh.Text = "H: " & High
                    ' Splits into whole and fraction, e.g. "3.25" gives "3." and "25". Without a
                    ' "." the second label is left empty.
                    Dim obj() As String = Offer.Split(".")
                    ' Split always returns at least one element, so index 0 exists even when there
                    ' is no decimal point.
                    Dim bb() As String = Bid.Split(".")
                    Try
                        Me.lbloffer1.Text = obj(0) & "."
                        Me.lbloffer2.Text = If(obj.Length > 1, obj(1), "")
                        Me.lblBid1.Text = bb(0) & "."
                        Me.lblbid2.Text = If(bb.Length > 1, bb(1), "")

                    Catch ex As Exception

                    End Try

                    ' Stored after the display is updated, so the next update compares against
                    ' this one. The panel colours stay as they are until tmrRest fires.
                    oldprice = Val(cPrice)
                    oldOffer = Val(Offer)
                    oldBid = Val(Bid)

                End If
            Catch ex As Exception
                Logger("Ticker Cell : Wathlist Data Function  ", Now, ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Clears the green or crimson flash on both panels. It does not touch the stored previous
    ''' values.
    ''' </summary>
    Private Sub tmrRest_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRest.Tick
        Me.pnlbid.Appearance.BackColor = Color.DarkGray
        Me.pnloffer.Appearance.BackColor = Color.DarkGray
    End Sub

End Class
End Namespace
