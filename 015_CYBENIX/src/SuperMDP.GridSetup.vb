' Prepares the control's two market-depth grids for a chosen symbol, then either sends a depth
' request on the existing stream socket or starts a new connection. Initlize2 moves itself onto
' the UI thread and resets the shared bid/offer binding lists and chart tables. It then binds
' UltraGrid1 to bids and UltraGrid2 to offers, rebuilds summaries and row handlers, and applies
' price formats, captions, alignment and column order. GrpByOpt picks both the column layout
' (ColumnsByOrder for 0, ColumnsByPrice otherwise) and the request type. The aal flag and
' DepthSocketTrials counter persist between calls and keep repeated calls from reconnecting every
' time.
Imports Infragistics.Win.UltraWinGrid
Imports System.ComponentModel
Imports ZallaRex
Imports Infragistics.Win

Namespace CYBENIX
Partial Public Class SuperMDP
    Inherits System.Windows.Forms.UserControl



    ''' <summary>
    ''' Reconnect guard shared across calls: set True once Connect has been issued so later calls
    ''' skip Close/Connect. It is cleared when DepthSocketTrials passes 2 or when Winsock1.CtlState
    ''' is 9.
    ''' </summary>
    Dim aal As Boolean

    ''' <summary>
    ''' Switches the control to a symbol and ticker. Any exception inside the Try is swallowed, so a
    ''' failure partway leaves the grids in whatever state had been reached, with no error reported
    ''' to the caller.
    ''' </summary>
    Public Sub Initlize2(ByVal Selectedsymbol As String, ByVal tickerIdx As String)
        ' Called from a worker thread, the method re-invokes itself synchronously on the UI thread
        ' with the same two arguments and returns. Everything below therefore touches controls
        ' only on the UI thread.
        If InvokeRequired Then
            Me.Invoke(New Definitions.GeneralDelegate4(AddressOf Initlize2), New Object() {Selectedsymbol, tickerIdx})
            Return
        End If
        ' A hidden control ignores the call entirely, without even storing the symbol, so it must
        ' be called again once visible to take effect.
        If Me.Visible = False Then
            Exit Sub
        End If
        ' These fields and initBtns are set before the Nothing check, so a Nothing symbol still
        ' overwrites mysymbol, myticker, mysym and myid.
        mysymbol = Selectedsymbol
        myticker = tickerIdx
        initBtns()

        Try

            mysym = Selectedsymbol
            myid = tickerIdx
            ' A Nothing symbol stops here, before any grid, list or stream state is reset.
            If Selectedsymbol Is Nothing Then
                Return
            End If
            tickerId = tickerIdx
            Symbol = Selectedsymbol
            DepthSymbol = Selectedsymbol
            ' Columns are cleared first so the single column added to each table below does not
            ' duplicate on repeated calls.
            FakeDT.Columns.Clear()
            BidChtDT.Columns.Clear()
            OfferChtDt.Columns.Clear()

            ' Fresh lists replace the previous symbol's rows. BidDT and OfferDT are the ones bound
            ' to the grids below; BidDT2 and OfferDT2 are only reset here.
            BidDT = New BindingList(Of MD)
            OfferDT = New BindingList(Of MO)
            BidDT2 = New BindingList(Of MD)
            OfferDT2 = New BindingList(Of MO)

            ' First_Time is set True here and again after the layout work, so it is True when the
            ' stream request goes out.
            First_Time = True

            FakeDT.Columns.Add("   ", GetType(Double))
            BidChtDT.Columns.Add("x", GetType(Double))
            OfferChtDt.Columns.Add("x", GetType(Double))
            ' Each chart table gets one row holding 0, so reads of Rows(0) have a row to use
            ' before any depth data arrives.
            BidChtDT.Rows.Add()
            BidChtDT.Rows(0)(0) = 0
            OfferChtDt.Rows.Add()
            OfferChtDt.Rows(0)(0) = 0

            OfferDT.Clear()

            ' Binding builds the band columns from the MD and MO types. Every Columns(index)
            ' access below depends on this binding happening first.
            UltraGrid1.DataSource = BidDT
            UltraGrid2.DataSource = OfferDT

            UltraGrid1.DisplayLayout.Override.CellClickAction = CellClickAction.RowSelect
            UltraGrid2.DisplayLayout.Override.CellClickAction = CellClickAction.RowSelect
            ' Summaries are cleared before being rebuilt so repeated calls do not stack duplicate
            ' summaries on the price and quantity columns.
            UltraGrid1.DisplayLayout.Bands(0).Summaries.Clear()
            UltraGrid2.DisplayLayout.Bands(0).Summaries.Clear()

            BuildCurrencySummaryask("Ask", UltraGrid2.DisplayLayout.Bands(0).Columns(0))
            BuildCurrencySummaryshares("shares", UltraGrid2.DisplayLayout.Bands(0).Columns(1))
            BuildCurrencySummaryask2("Bid", UltraGrid1.DisplayLayout.Bands(0).Columns(0))
            BuildCurrencySummaryshares1("shares", UltraGrid1.DisplayLayout.Bands(0).Columns(1))


            ' Removing before adding keeps exactly one InitializeRow subscription per grid,
            ' however often this method runs; RemoveHandler does nothing when the handler is not
            ' yet attached.
            RemoveHandler UltraGrid1.InitializeRow, AddressOf UltraGrid1_InitializeRow
            AddHandler UltraGrid1.InitializeRow, AddressOf UltraGrid1_InitializeRow

            RemoveHandler UltraGrid2.InitializeRow, AddressOf UltraGrid2_InitializeRow
            AddHandler UltraGrid2.InitializeRow, AddressOf UltraGrid2_InitializeRow

            FixALL()


            ' The precision step is queued on the current synchronization context, so it runs
            ' later on the UI thread rather than in parallel. It runs once this code yields to the
            ' message loop, for example at the DoEvents call below.
            Task.Factory.StartNew(Sub()
                                      Try
                                          Dim x As Integer
                                          Try
                                              ' Precision defaults to 3 when the map is empty or
                                              ' the lookup throws, for example when tickerId has
                                              ' no entry.
                                              If Master.TickerIdVsPrecision.Count > 0 Then
                                                  x = Master.TickerIdVsPrecision(tickerId)
                                              Else
                                                  x = 3
                                              End If
                                          Catch ex As Exception
                                              x = 3
                                          End Try
                                          ' Precision sets the minimum decimals in the price
                                          ' column of both grids. For 2 the format is
                                          ' ###,###,##0.00##, so 1234.5 shows as 1,234.50 and
                                          ' 1234.5678 as 1,234.5678. Any value other than 1 to 4
                                          ' falls back to one fixed and four optional decimals.
                                          Select Case x
                                              Case 1
                                                  UltraGrid1.DisplayLayout.Bands(0).Columns(0).Format = "###,###,##0.0###"
                                                  UltraGrid2.DisplayLayout.Bands(0).Columns(0).Format = "###,###,##0.0###"
                                              Case 2
                                                  UltraGrid1.DisplayLayout.Bands(0).Columns(0).Format = "###,###,##0.00##"
                                                  UltraGrid2.DisplayLayout.Bands(0).Columns(0).Format = "###,###,##0.00##"
                                              Case 3
                                                  UltraGrid1.DisplayLayout.Bands(0).Columns(0).Format = "###,###,##0.000#"
                                                  UltraGrid2.DisplayLayout.Bands(0).Columns(0).Format = "###,###,##0.000#"
                                              Case 4
                                                  UltraGrid1.DisplayLayout.Bands(0).Columns(0).Format = "###,###,##0.0000"
                                                  UltraGrid2.DisplayLayout.Bands(0).Columns(0).Format = "###,###,##0.0000"
                                              Case Else
                                                  UltraGrid1.DisplayLayout.Bands(0).Columns(0).Format = "###,###,##0.0####"
                                                  UltraGrid2.DisplayLayout.Bands(0).Columns(0).Format = "###,###,##0.0####"
                                          End Select


                                      Catch ex As Exception


                                      End Try
                                  End Sub, System.Threading.CancellationToken.None, System.Threading.Tasks.TaskCreationOptions.None, System.Threading.Tasks.TaskScheduler.FromCurrentSynchronizationContext())

            ' GrpByOpt 0 uses the Orders captions and ColumnsByOrder; any other value uses the
            ' Broker captions and ColumnsByPrice. Inside each branch, Master.Lang 0 selects the
            ' English captions and any other value the Arabic ones.
            If Me.GrpByOpt = 0 Then
                If Master.Lang = 0 Then
                    UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Bid"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Volume"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Volume"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Orders"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.Caption = "My Qty"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(5).Header.Caption = "" ' Action
                    UltraGrid1.DisplayLayout.Bands(0).Columns(5).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                    UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Ask"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Volume"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Orders"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Volume"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(4).Header.Caption = "My Qty"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(5).Header.Caption = "" ' Action
                    UltraGrid2.DisplayLayout.Bands(0).Columns(5).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                Else
                    UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "الطلب"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الكمية"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "عدد الأوامر"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Caption = "الكمية"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.Caption = "كميتي"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(5).Header.Caption = "الإجراءات" ' Action
                    UltraGrid1.DisplayLayout.Bands(0).Columns(5).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                    UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Caption = "العرض"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الكمية"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Caption = "عدد الأوامر"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.Caption = "الكمية"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(4).Header.Caption = "كميتي"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(5).Header.Caption = "الإجراءات" ' Action
                    UltraGrid2.DisplayLayout.Bands(0).Columns(5).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                End If
                ColumnsByOrder()
            Else
                If Master.Lang = 0 Then
                    UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Bid"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Shares"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Broker"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Volume"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.Caption = "My Qty"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(5).Header.Caption = "" ' Action
                    UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Ask"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Shares"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Broker"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Volume"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(4).Header.Caption = "My Qty"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(5).Header.Caption = "" ' Action
                Else
                    UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "الطلب"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الكمية"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "المضارب"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Caption = "الكمية"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Caption = "العرض"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الكمية"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Caption = "المضارب"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.Caption = "الكمية"
                End If

                ColumnsByPrice()
            End If
            ' Centering is applied after the captions and column order, so it holds whichever
            ' branch ran; several columns are centered more than once, which has no further
            ' effect.
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(3).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(0).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(2).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(3).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            ' Columns 1 and 2 of both grids are hidden after their captions are set, so those
            ' captions show only if something later unhides the columns.
            UltraGrid2.DisplayLayout.Bands(0).Columns(2).Hidden = True
            UltraGrid2.DisplayLayout.Bands(0).Columns(1).Hidden = True
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).Hidden = True
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).Hidden = True
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(0).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(4).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(4).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(2).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(4).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(5).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(5).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            implementOurSort()
            ' DepthSocketTrials counts calls that reach this point. Starting from 0, three calls
            ' take it to 1, 2 and then 3, which resets it to 0 and clears aal, so a new Connect is
            ' allowed even if an earlier attempt never completed.
            DepthSocketTrials += 1
            If DepthSocketTrials > 2 Then
                aal = False
                DepthSocketTrials = 0
            End If
            ' The resize handlers are called directly with Nothing arguments to refit the grids to
            ' the new column layout.
            UltraGrid1_Resize(Nothing, Nothing)
            UltraGrid2_Resize(Nothing, Nothing)

            First_Time = True
            Console.WriteLine(" Start Conecction @  " & Now)
            ' DoEvents pumps pending messages, which lets queued work such as the precision task
            ' run before the socket check.
            Application.DoEvents()
            ' A CtlState of 9 clears the guard, so the connect branch below runs even if aal was
            ' still True.
            If Winsock1.CtlState = 9 Then aal = False


            ' When not connected, no request is sent on this call: a connection is started unless
            ' one is already pending (aal True), and the method falls through to the header
            ' settings.
            If Winsock1.CtlState <> MSWinsockLib.StateConstants.sckConnected Then
                If aal = False Then
                    Winsock1.Close()
                    Winsock1.Connect(Master.StreamServer, Master.StreamPort)
                    aal = True
                End If
            Else
                Dim DepthMKT As String
                ' The stream symbol joins the depth symbol to its market with "@"; for symbol ABC
                ' on market XYZ the request carries ABC@XYZ after UCase. A ticker missing from
                ' TidVsMKT throws and is swallowed by the outer Catch, so no request goes out.
                DepthMKT = DepthSymbol & "@" & Master.TidVsMKT(tickerIdx)

                ' GrpByOpt 1 requests MBO depth; every other value requests MBP.
                If Me.GrpByOpt = 1 Then
                    SendData("<MarketDepthRequest Type=""MBO"" TickerID="""" Symbol=""" & UCase(DepthMKT) & """ Market="""" />")
                Else ' addedd to be just in case  thedefaultgroupoption get changed later from 1 to 0
                    SendData("<MarketDepthRequest Type=""MBP"" TickerID="""" Symbol=""" & UCase(DepthMKT) & """ Market="""" />")
                End If
                ' Returning here skips the header-click and column-selection settings below, so
                ' those are applied only on the path where the socket was not yet connected.
                Return
            End If
            ' Header clicks are set to select, with column selection turned off on both grids.
            UltraGrid1.DisplayLayout.Override.HeaderClickAction = HeaderClickAction.Select
            UltraGrid2.DisplayLayout.Override.HeaderClickAction = HeaderClickAction.Select
            UltraGrid1.DisplayLayout.Override.SelectTypeCol = SelectType.None
            UltraGrid2.DisplayLayout.Override.SelectTypeCol = SelectType.None
        Catch ex As Exception
        Finally

        End Try
    End Sub


    ''' <summary>
    ''' Sets the on-screen column order through VisiblePosition for the GrpByOpt 0 layout, with one
    ''' arrangement for English and another for other languages. It also hides cell tooltips and the
    ''' "calc" column on both grids. The grids must already be bound, because both index and "calc"
    ''' key lookups throw otherwise; when called from Initlize2, that exception is swallowed there.
    ''' </summary>
    Public Sub ColumnsByOrder()
        If Master.Lang = 0 Then
            ' In the English layout the offer grid places column 3 at position 1 and column 2 at
            ' position 2.
            UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
            UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 1
            ' The English bid grid runs left to right as action column 5, then 4, 3, price column
            ' 0 and column 1, at positions 0 through 4.
            UltraGrid1.DisplayLayout.Bands(0).Columns(5).Header.VisiblePosition = 0
            UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.VisiblePosition = 1
            UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 2
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 3
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 4
        Else
            ' For other languages the offer grid keeps columns 0 to 2 in their natural order.
            UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 0
            UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 1
            UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 0
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 1
            UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 0
        End If
        UltraGrid1.DisplayLayout.Override.TipStyleCell = TipStyle.Hide
        UltraGrid2.DisplayLayout.Override.TipStyleCell = TipStyle.Hide
        ' "calc" is looked up by key rather than index, so a bound type without a member of that
        ' name makes this line throw.
        UltraGrid2.DisplayLayout.Bands(0).Columns("calc").Hidden = True
        UltraGrid1.DisplayLayout.Bands(0).Columns("calc").Hidden = True
    End Sub

End Class
End Namespace
