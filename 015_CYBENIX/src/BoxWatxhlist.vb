' Shows one market's watchlist as boxes. initialBoxs adds a BoxItem for each row of that market's
' snapshot table and records its symbol in hshSymbols, which isAdded reads. On load the form
' registers myMarket with the connection manager and subscribes WatchlistData; removing a child
' control or disposing the form unsubscribes it. buy and Sell open an order window. Option Compare
' Text makes the user-type check case-insensitive.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
Public Class BoxWatxhlist
    Public myMarket As String
    Dim lastposty As Integer = 0
    Dim str As String
    ''' <summary>
    ''' Symbols already shown as boxes, keyed by ticker with True as value; filled by initialBoxs
    ''' and read by isAdded.
    ''' </summary>
    Dim hshSymbols As New Hashtable
    Dim tbl As New Hashtable
    Dim pnl As New Panel
    Dim added As Boolean
    Public masterwdth As Integer

    ''' <summary>
    ''' The answer comes from hshSymbols alone, but it is checked only inside the loop, so with an
    ''' empty panel the result is False even for a known symbol.
    ''' </summary>
    Public Function isAdded(txt As String)
        For Each obj In FlowLayoutPanel1.Controls

            If hshSymbols.ContainsKey(txt) Then
                Return True

            End If

        Next

        Return False
    End Function

    Public Sub initialBoxs()
        For i = 0 To Master.objWlSnap.Tables(myMarket).Rows.Count - 1 Step 1
            ' Each row has its own Try, so a bad row is skipped and the rest still load; a
            ' repeated symbol has its box added first and then fails at hshSymbols.Add.
            Try
                Dim tickbox As New BoxItem
                tickbox.ticker = Master.objWlSnap.Tables(myMarket).Rows(i).Item("Symbol")
                tickbox.tickId = Master.objWlSnap.Tables(myMarket).Rows(i).Item("TickerID")
                tickbox.myMarket = myMarket
                tickbox.oldprice = Master.objWlSnap.Tables(myMarket).Rows(i).Item("Price")
                ' Val turns bid and offer text into numbers, giving 0 when the text does not start
                ' with a number.
                tickbox.oldBid = Val(Master.objWlSnap.Tables(myMarket).Rows(i).Item("Bid"))
                tickbox.oldOffer = Val(Master.objWlSnap.Tables(myMarket).Rows(i).Item("Offer"))
                tickbox.Tag = Master.objWlSnap.Tables(myMarket).Rows(i).Item("Symbol")

                Me.FlowLayoutPanel1.Controls.Add(tickbox)
                hshSymbols.Add(tickbox.ticker, True)
            Catch ex As Exception

            End Try
        Next
    End Sub
    ''' <summary>
    ''' The parameter list must match the connection manager's WatchlistData event so the AddHandler
    ''' in the load routine can bind it.
    ''' </summary>
    Private Sub WatchlistData(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String,
                               ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, _
            ByVal mVolume As String, ByVal mValue As String, ByVal vChange As Double, ByVal TickerID As Integer, ByVal AvgPrice As String, ByVal mkt As String _
            , ByVal Shares As String, AvgCost As String, max As String, min As String, l52 As String, h52 As String, open As String, DCH As String, DCL As String, IndicativeOpenPrice As String, IndicativeOpenVolume As String, IndicativeClosePrice As String, IndicativeCloseVolume As String)

        Dim blnIsPrice, blnIsVolume, blnIsAvgPrice, blnIsTrades As Boolean
        Dim tickCell1 As TickerCell1
        Dim tickCell2 As TickerCell2
    End Sub

    ''' <summary>
    ''' For a negative tick, brokers get nothing and other users get the web order page.
    ''' </summary>
    Public Sub buy(tick As String, symb As String)

        If Master.UserType = "broker" Then
            If Val(tick) < 0 Then
                Exit Sub
            End If
        Else
            If Val(tick) < 0 Then
                Dim frmConsol As New frmWebConsol
                frmConsol.Size = New System.Drawing.Size(580, 473)

                frmConsol.MaximizeBox = False
                frmConsol.webBrowser1.ScrollBarsEnabled = False
                frmConsol.symb = symb

                frmConsol.Text = "New Trade Order (" & symb & ")"

                ' The sign is flipped for the URL, so tick "-42" becomes symbol_id=42; type=1
                ' marks a buy.
                frmConsol.webBrowser1.Navigate2(PublicDiff.FX_Home & "/run/client?command=" & Master.order_command & "&symbol_id=" & Val(tick) * -1 & "&type=1 ")

                frmConsol.Show()

                Exit Sub
            End If
        End If

        ' Non-negative ticks reach here for every user type and open the desktop order window for
        ' that ticker id.
        Dim frmConsol2 As New frmConsol
        frmConsol2.Tag = "Called"
        frmConsol2.CalledSymid = tick

        frmConsol2.Show()
    End Sub


    Public Sub Sell(tick As String, symb As String)

        If Master.UserType = "broker" Then
            If Val(tick) < 0 Then
                Exit Sub
            End If
        Else
            If Val(tick) < 0 Then

                Dim frmConsol As New frmWebConsol

                frmConsol.Size = New System.Drawing.Size(580, 473)
                frmConsol.MaximizeBox = False
                frmConsol.webBrowser1.ScrollBarsEnabled = False
                frmConsol.symb = symb

                frmConsol.Text = "New Trade Order (" & symb & ")"

                ' Same as buy except that type=2 marks a sell.
                frmConsol.webBrowser1.Navigate2(PublicDiff.FX_Home & "/run/client?command=" & Master.order_command & "&symbol_id=" & Val(tick) * -1 & "&type=2 ")
                frmConsol.Show()
                Exit Sub
            End If
        End If

        Dim frmConsol2 As New frmConsol

        frmConsol2.Tag = "Called"
        frmConsol2.CalledSymid = tick

        ' Only this call differs from buy's desktop path.
        frmConsol2.setSellMode()

        frmConsol2.Show()
    End Sub

    Public Sub chart(tick As String, sym As String)
    End Sub

    Private Sub BoxWatxhlist_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Runs on form load, so myMarket must already be set when the form is shown.
        Master.objfrmConnectionManager.addMarket(myMarket)

        AddHandler Master.objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
    End Sub

    Private Sub BoxWatxhlist_ControlRemoved(sender As Object, e As ControlEventArgs) Handles MyBase.ControlRemoved
        ' Fires when any child control is removed from this form, and drops the feed subscription.
        RemoveHandler Master.objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
    End Sub

    Private Sub BoxWatxhlist_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler Master.objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
    End Sub
End Class
End Namespace
