' ConnectASymbol binds the form's grids, looks up the ticker's details from the cached list or a
' background call, and works out the balance price decimals before it sets up the depth and
' ticker-row controls. Each later loading step is awaited in its own Try block, so one failing
' step does not stop the others. The two timers are created last. SetupTheOrdersTab waits half a
' second, then builds an Igroup orders grid, wires its events to the main form and Master, and
' filters it by the selected user. Both are Async Sub, so callers cannot await them.
Option Compare Text

Imports System.Xml.Serialization
Imports Infragistics.Win.UltraWinGrid
Imports ZalriVio.Util.Pain
Imports ZalriVio.SqlReader
Imports System.ServiceModel
Imports Infragistics.Win.UltraWinMaskedEdit
Imports Telerik.WinControls
Imports WIE2
Imports System.Threading
Imports System.Threading.Tasks
Imports NAudio.Wave

Namespace CYBENIX
Partial Public Class frmMarketMakingAlgo
    Inherits Form

    Public Async Sub ConnectASymbol(ByVal TickerId As String, ByVal Symbol As String, ByVal MarketSymbol As String, ByVal SelectedUser As String, ByVal CurrencySymbol As String)
        Try
            Me.UltraGrid1.DataSource = Me.myBalances
            Me.UltraGrid1.DataBind()
            Me.iGridBid.DataSource = Me.BidSide
            Me.iGridAsk.DataSource = Me.AskSide
            Me.myTickerID = TickerId
            Me.mySelectedUser = SelectedUser
            Me.mySymbol = Symbol
            Me.myMarket = MarketSymbol
            ' FirstOrDefault gives Nothing when no cached ticker matches, and only then is the
            ' slower GetTickerInfo call run on a worker thread.
            Me.myTickerInfo = Master.MyTickers.Where(Function(r) r.TickerID = TickerId).FirstOrDefault
            If Me.myTickerInfo Is Nothing Then
                Await Task.Factory.StartNew(Sub()
                                                Me.myTickerInfo = Master.GetTickerInfo(TickerId) ' get the ticker info
                                            End Sub)
            End If
            ' If the lookup still failed, Exit Sub leaves the whole method, so none of the later
            ' steps run and no timers are created.
            If Me.myTickerInfo Is Nothing Then
                MsgBox("Unable to collect the symbol info !")
                Exit Sub  ' STOP HERE AND EXIT !!!
            Else
                ' The market-making info sets the currency fields compared below, the tick and the price decimals.
                Await Task.Factory.StartNew(Sub()
                                                Call GetMarketMakingInfo()
                                            End Sub)
                Dim tempprice As String
                tempprice = Me.myTickerInfo.CurrencySymbol
                ' Option Compare Text makes this comparison ignore case. It runs before
                ' SelectedCurrencySymbol is given the CurrencySymbol argument further down.
                If Me.myTickerInfo.CurrencySymbol = Me.SelectedCurrencySymbol Then
                    If IsMinorCurrency Then
                        ' When the currency is minor, the precision is scaled. For example,
                        ' Prescion 2 with a MinorToNormalRatio of 100 gives 200.
                        Me.BalancePriceDecimal = Me.myTickerInfo.Prescion * MinorToNormalRatio
                    Else
                        Me.BalancePriceDecimal = Me.myTickerInfo.Prescion
                    End If
                Else
                    Me.BalancePriceDecimal = Me.myTickerInfo.Prescion
                End If

                Me.QtyDecimalsFormatString = GetQtyDecimalFormatString(Me.myTickerID)
                Me.mySecurityCode = Me.myTickerInfo.SecurityCode
                Me.SetMyTitle("")

                ' The columns "limitdown" and "limitUp" must exist in band 0. If either is
                ' missing, the exception goes to the Catch below, which also skips the SetData
                ' calls.
                TickerRow21.UltraGrid1.DisplayLayout.Bands(0).Columns("limitdown").Hidden = False
                TickerRow21.UltraGrid1.DisplayLayout.Bands(0).Columns("limitdown").Header.VisiblePosition = 22

                TickerRow21.UltraGrid1.DisplayLayout.Bands(0).Columns("limitUp").Hidden = False
                TickerRow21.UltraGrid1.DisplayLayout.Bands(0).Columns("limitUp").Header.VisiblePosition = 23
            End If
            Me.SelectedCurrencySymbol = CurrencySymbol
            Me.UcZ_ExecutionsTotals1.ReflictTemplate()
            SuperMDP1.SetData(Master.StreamServer, Master.StreamPort, Master.ServerPath, NORVARELExtream.PHPSK, Master.UserName, pass, Master.UserType, Master.MyTickers.ToList, Master.MyMarkets)
            Mdp1.SetData(Master.StreamServer, Master.StreamPort, Master.ServerPath, NORVARELExtream.PHPSK, Master.UserName, pass, Master.UserType, Master.MyTickers.ToList, Master.MyMarkets)
        Catch ex As Exception
            ' Errors are only logged. Execution then goes on with the independent steps below.
            Logger("connect a symbol() ", Now, ex.ToString)
        End Try

        Try
            Await Task.Factory.StartNew(Sub()
                                            Call LoadLegendBtn()
                                        End Sub)

        Catch ex As Exception

        End Try

        ' This call is outside any Try. If it throws, the exception leaves the method and the
        ' timers below are never created.
        TickerRow21.Initilize(Symbol, TickerId, False)
        Try
            Await Task.Run(Sub()
                               Call LoadggleBidAskWitdh()

                           End Sub)
        Catch ex As Exception

        End Try
        Try
            Await Task.Run(Sub()
                               Call LoadTradeIds()
                           End Sub)
        Catch ex As Exception

        End Try
        Try
            ' BSmode is called before Initlize. The MBP tab is selected between setting up the two
            ' depth controls.
            SuperMDP1.BSmode()
            SuperMDP1.Initlize(Symbol, TickerId)
            UltraTabControl1.SelectedTab = UltraTabControl1.Tabs("MBP")
            Mdp1.Initlize(Symbol, TickerId)
        Catch ex As Exception

        End Try
        Try
            Call SetupIgroup()

        Catch ex As Exception

        End Try
        ' Timeout.Infinite as the period makes each timer fire once, after StartingAt. The
        ' callbacks run on thread-pool threads, not on the UI thread.
        DoItEveryXTimer = New System.Threading.Timer(AddressOf DoItEveryX, Nothing, StartingAt, Timeout.Infinite)
        DoItEveryXTimer2 = New System.Threading.Timer(AddressOf DoItEveryX2, Nothing, StartingAt, Timeout.Infinite)
    End Sub


    Private Async Sub SetupTheOrdersTab()
        Try
            Await Task.Run(Sub()
                               ' The sleep runs on a pool thread, so the UI thread is not blocked.
                               ' The control work after the Await goes on in the captured UI
                               ' context.
                               Thread.Sleep(500)
                           End Sub)

            Me.IgroupMM = New Igroup
            Me.IgroupMM.Name = "IgroupMM"
            Me.IgroupMM.Tag = Me.Name & "Orders"
            Me.IgroupMM.Dock = DockStyle.Fill
            Me.Panel1.Controls.Add(Me.IgroupMM)
            Me.IgroupMM.iGridgrouped.DataSource = Master.frm.Igroup2.UltraDataGrouped
            Me.IgroupMM.TabStop = False
            AddHandler Me.IgroupMM.TemplateChanged, AddressOf FixIgroupTemplate
            AddHandler Me.IgroupMM.FullQouteRequest, AddressOf frm.WatchList1_FullQouteRequest
            AddHandler Me.IgroupMM.MarketDepthEvent, AddressOf frm.WatchList1_MarketDepthEvent
            AddHandler Me.IgroupMM.PreTradesEvent, AddressOf frm.WatchList1_PreTradesEvent
            ' The grid's own template handler is taken off Master.ReflictTemplateToTabs. Template
            ' changes are then routed through FixIgroupTemplate on this form.
            RemoveHandler Master.ReflictTemplateToTabs, AddressOf Me.IgroupMM.ReflictTemplateView
            AddHandler Master.ReflictTemplateToTabs, AddressOf Me.FixIgroupTemplate

            Me.IgroupMM.RunTimer2()
            Me.IgroupMM.iGridgrouped.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
            Me.IgroupMM.iGridgrouped.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows, True)
            Try

                ' Failures while subscribing are swallowed. If one happens, ismangeorder stays
                ' unset but setup goes on.
                AddHandler Master.StartUpdateManageOrder, AddressOf Me.IgroupMM.StartUpdate
                AddHandler Master.StopUpdateManageOrder, AddressOf Me.IgroupMM.StopUpdate
                Me.IgroupMM.ismangeorder = True

            Catch ex As Exception

            End Try


            ' The grid is marked complete before it is filtered and before its template is
            ' applied.
            Me.IgroupMM.iscomplted = True
            ' Relies on mySelectedUser, which ConnectASymbol sets (right after Show) before the wait above ends.
            Me.IgroupMM.DoFiltier(Me.mySelectedUser)
            Call DoFilterCompleted()

            Me.FixIgroupTemplate()

            ' ConnectASymbol also calls SetupIgroup, so it can run twice for one form.
            Me.SetupIgroup()
        Catch ex As Exception

        End Try



    End Sub


End Class

End Namespace
