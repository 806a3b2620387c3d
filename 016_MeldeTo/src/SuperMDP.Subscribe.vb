' Resets a market-depth control for a newly chosen symbol and asks the server for fresh depth
' data. Initlize2 moves itself onto the UI thread and suspends both the bid grid (UltraGrid1) and
' the offer grid (UltraGrid2). It then rebinds them to new empty lists, rebuilds the chart tables,
' and sets summaries, captions, alignment and hidden columns according to GrpByOpt and lang. Next
' it connects and sends a MarketDepthRequest of type MBO or MBP. A Finally block calls
' getMDPFromAPI and resumes both grids on every path, so each suspend is paired with a resume even
' when an earlier step throws.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports System.ComponentModel

Partial Public Class SuperMDP
    Inherits UserControl

    ''' <summary>
    ''' Flag that this file only ever writes: it is set to False once DepthSocketTrials passes 2.
    ''' Its readers live elsewhere in the class.
    ''' </summary>
    Dim gx As Boolean

    ''' <summary>
    ''' Can be called from any thread and any number of times; each call rebuilds the grids from
    ''' scratch. A Nothing symbol still updates the symbol fields and runs initBtns before leaving.
    ''' It also still reaches getMDPFromAPI and the grid resume through the Finally block.
    ''' </summary>
    Public Sub Initlize2(ByVal Selectedsymbol1 As String, ByVal tickerIdx As String)
        If Me.InvokeRequired Then
            ' Invoke blocks until the UI-thread call finishes. The re-entrant call does the real
            ' work with the same arguments, and Exit Sub stops the worker-thread pass from
            ' repeating it.
            Me.Invoke(New GeneralDelegate4(AddressOf Initlize2), Selectedsymbol1, tickerIdx)
            Exit Sub
        End If
        ' Each grid's suspend has its own Try, so a failure on one grid does not skip suspending
        ' the other. The matching resumes are in the outer Finally.
        Try
            Me.UltraGrid1.SuspendLayout()
            Me.UltraGrid1.SuspendRowSynchronization()
        Catch ex As Exception

        End Try
        Try
            Me.UltraGrid2.SuspendRowSynchronization()
            Me.UltraGrid2.SuspendLayout()
        Catch ex As Exception

        End Try

        ' Removing before adding keeps exactly one Resize subscription across repeated calls.
        ' RemoveHandler does nothing when the handler is not attached, so the first call is
        ' unaffected.
        Try
            RemoveHandler UltraGrid1.Resize, AddressOf UltraGrid1_Resize
            AddHandler UltraGrid1.Resize, AddressOf UltraGrid1_Resize
        Catch ex As Exception

        End Try

        Try
            RemoveHandler UltraGrid2.Resize, AddressOf UltraGrid2_Resize
            AddHandler UltraGrid2.Resize, AddressOf UltraGrid2_Resize
        Catch ex As Exception

        End Try
        ' These assignments and initBtns run before the Nothing check below. mysymbol and myticker
        ' therefore always reflect the latest call, even when it carries no symbol.
        SelectedSymbol = Selectedsymbol1
        mysymbol = SelectedSymbol
        myticker = tickerIdx
        initBtns()
        Try

            mysym = SelectedSymbol
            myid = tickerIdx
            ' Leaving here is still inside the Try, so the Finally block runs getMDPFromAPI and
            ' resumes the grids even though no request was sent.
            If SelectedSymbol Is Nothing Then Exit Sub
            tickerId = tickerIdx
            Symbol = SelectedSymbol
            DepthSymbol = SelectedSymbol


            ' Rows are cleared before columns on both chart tables. Each table is then rebuilt
            ' with a single Double column "x" and one row holding 0, so code that reads Rows(0)
            ' always finds a row after this call.
            FakeDT.Columns.Clear()
            BidChtDT.Rows.Clear()
            OfferChtDt.Rows.Clear()
            BidChtDT.Columns.Clear()
            OfferChtDt.Columns.Clear()

            ' New list instances replace the old ones rather than being cleared in place. The
            ' grids are rebound to them below, and any reference still held to the previous lists
            ' stops affecting the display.
            BidDT = New BindingList(Of MD)
            OfferDT = New BindingList(Of MO)

            BidDT2 = New BindingList(Of MD)
            OfferDT2 = New BindingList(Of MO)

            First_Time = True


            FakeDT.Columns.Add("   ", GetType(Double))

            BidChtDT.Columns.Add("x", GetType(Double))
            OfferChtDt.Columns.Add("x", GetType(Double))

            BidChtDT.Rows.Add()
            BidChtDT.Rows(0)(0) = 0

            OfferChtDt.Rows.Add()
            OfferChtDt.Rows(0)(0) = 0
            OfferDT.Clear()


            ' Binding must come before the summary and caption code. Those steps index
            ' Bands(0).Columns(0) through Columns(5) by position, and the columns come from the
            ' bound MD and MO types.
            Me.UltraGrid1.DataSource = Me.BidDT
            Me.UltraGrid2.DataSource = Me.OfferDT


            Me.UltraGrid1.DisplayLayout.Override.CellClickAction = CellClickAction.RowSelect
            Me.UltraGrid2.DisplayLayout.Override.CellClickAction = CellClickAction.RowSelect
            Me.UltraGrid1.DisplayLayout.Override.SelectTypeCol = SelectType.None
            Me.UltraGrid1.DisplayLayout.Override.SelectTypeRow = SelectType.Extended
            Me.UltraGrid2.DisplayLayout.Override.SelectTypeCol = SelectType.None
            Me.UltraGrid2.DisplayLayout.Override.SelectTypeRow = SelectType.Extended

            ' Clearing first keeps repeated calls from stacking a second set of summaries on the
            ' same band.
            Me.UltraGrid1.DisplayLayout.Bands(0).Summaries.Clear()
            Me.UltraGrid2.DisplayLayout.Bands(0).Summaries.Clear()

            BuildCurrencySummaryASK("Ask", UltraGrid2.DisplayLayout.Bands(0).Columns(0))
            BuildCurrencySummaryshares("shares", UltraGrid2.DisplayLayout.Bands(0).Columns(1))


            BuildCurrencySummaryBID("Bid", UltraGrid1.DisplayLayout.Bands(0).Columns(0))
            BuildCurrencySummaryshares1("shares", UltraGrid1.DisplayLayout.Bands(0).Columns(1))

            Me.UltraGrid1.DisplayLayout.Override.AllowRowLayoutLabelSizing = RowLayoutSizing.None
            Me.UltraGrid1.DisplayLayout.Override.AllowRowLayoutLabelSizing = RowLayoutSizing.Horizontal

            ' Uses the same remove-then-add idiom, so each row-initialization handler is attached
            ' once however often this method runs.
            RemoveHandler Me.UltraGrid1.InitializeRow, AddressOf UltraGrid1_InitializeRow
            AddHandler Me.UltraGrid1.InitializeRow, AddressOf UltraGrid1_InitializeRow

            RemoveHandler Me.UltraGrid2.InitializeRow, AddressOf UltraGrid2_InitializeRow
            AddHandler Me.UltraGrid2.InitializeRow, AddressOf UltraGrid2_InitializeRow
            ' GrpByOpt 0 labels column 2 as an order count and calls ColumnsByOrder. Any other
            ' value labels it as broker and calls ColumnsByPrice. Inside each branch, lang 0
            ' selects English captions and any other value selects Arabic ones.
            If GrpByOpt = 0 Then
                If lang = 0 Then
                    UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Bid"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Volume"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Volume"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Orders"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.Caption = "My Qty"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(5).Header.Caption = ""
                    UltraGrid1.DisplayLayout.Bands(0).Columns(5).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

                    UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Ask"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Volume"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Orders"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Volume"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(4).Header.Caption = "My Qty"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(5).Header.Caption = ""
                    UltraGrid2.DisplayLayout.Bands(0).Columns(5).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                Else

                    UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "الطلب"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الكمية"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "عدد الأوامر"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Caption = "الكمية"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.Caption = "كميتي"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(5).Header.Caption = "الإجراءات"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(5).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

                    UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Caption = "العرض"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الكمية"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Caption = "عدد الأوامر"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.Caption = "الكمية"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(4).Header.Caption = "كميتي"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(5).Header.Caption = "الإجراءات"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(5).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                End If
                ' Runs after the captions are set for the order-count layout. The alternate layout
                ' calls ColumnsByPrice at the matching point instead.
                ColumnsByOrder()
            Else
                If lang = 0 Then
                    UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Bid"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Volume"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Broker"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Volume"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.Caption = "My Qty"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(5).Header.Caption = ""

                    UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Ask"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Volume"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Broker"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Volume"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(4).Header.Caption = "My Qty"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(5).Header.Caption = ""
                Else
                    UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "الطلب"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الكمية"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "المضارب"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Caption = "الكمية"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.Caption = "كميتي"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(5).Header.Caption = "الإجراءات"

                    UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Caption = "العرض"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الكمية"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Caption = "المضارب"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.Caption = "الكمية"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(4).Header.Caption = "كميتي"
                    UltraGrid2.DisplayLayout.Bands(0).Columns(5).Header.Caption = "الإجراءات"

                End If

                ColumnsByPrice()
            End If

            ' These alignment settings sit after the mode branch, so they apply to both layouts.
            ' Several columns are set more than once further down; the last assignment is the one
            ' that takes effect.
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).CellAppearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).CellAppearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(3).CellAppearance.TextHAlign = HAlign.Center

            UltraGrid2.DisplayLayout.Bands(0).Columns(0).CellAppearance.TextHAlign = HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(2).CellAppearance.TextHAlign = HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(3).CellAppearance.TextHAlign = HAlign.Center

            ' Columns 1 and 2 are hidden on both grids in every mode. The orders/broker column and
            ' the first volume column get captions but are not shown.
            UltraGrid2.DisplayLayout.Bands(0).Columns(2).Hidden = True
            UltraGrid2.DisplayLayout.Bands(0).Columns(1).Hidden = True

            UltraGrid1.DisplayLayout.Bands(0).Columns(2).Hidden = True
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).Hidden = True


            UltraGrid1.DisplayLayout.Bands(0).Columns(0).CellAppearance.TextHAlign = HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(0).CellAppearance.TextHAlign = HAlign.Center


            UltraGrid1.DisplayLayout.Bands(0).Columns(4).CellAppearance.TextHAlign = HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(4).CellAppearance.TextHAlign = HAlign.Center

            UltraGrid1.DisplayLayout.Bands(0).Columns(2).CellAppearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(2).CellAppearance.TextHAlign = HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = HAlign.Center

            UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Appearance.TextHAlign = HAlign.Center

            UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Appearance.TextHAlign = HAlign.Center

            UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(4).Header.Appearance.TextHAlign = HAlign.Center

            UltraGrid1.DisplayLayout.Bands(0).Columns(5).CellAppearance.TextHAlign = HAlign.Center
            UltraGrid2.DisplayLayout.Bands(0).Columns(5).CellAppearance.TextHAlign = HAlign.Center

            ' The sort setup runs only after the columns are bound, captioned and hidden, so it
            ' works on the final column set.
            implementOurSort()
            ' Counts calls to this method. Starting from 0, the third call brings the counter to
            ' 3, which exceeds 2, so gx becomes False and the counter drops back to 0. The fourth
            ' call then starts the cycle again at 1.
            DepthSocketTrials += 1
            If DepthSocketTrials > 2 Then
                gx = False
                DepthSocketTrials = 0
            End If

            ' DoEvents processes pending window messages before connecting. Other UI event
            ' handlers, such as the Resize handlers attached above, may run at this point.
            FixSizeOfWidth()
            First_Time = True
            System.Windows.Forms.Application.DoEvents()


            Try

                ' The flag is cleared right before Connect is called, whatever state an earlier
                ' call left it in.
                Me.DontTryToConnect = False

                Connect()
                Dim mykey As String

                ' The symbol key joins DepthSymbol and the market looked up from tickerIdx with
                ' "@". For example, DepthSymbol "abc" and a lookup result "X" give "abc@X". The
                ' key is upper-cased to "ABC@X" when it is placed in the request.
                mykey = DepthSymbol & "@" & TidVsMKT(tickerIdx)

                ' The header and selection setup and FixALL after this block run whether or not
                ' Connect or SendData throws.
                If Me.GrpByOpt = 1 Then
                    ' Doubled quotes are VB escapes. With the key above this sends
                    ' <MarketDepthRequest Type="MBO" TickerID="" Symbol="ABC@X" Market="" />, and
                    ' the TickerID and Market attributes are always sent empty.
                    Me.SendData("<MarketDepthRequest Type=""MBO"" TickerID="""" Symbol=""" & UCase(mykey) & """ Market="""" />")
                Else
                    ' GrpByOpt 0 and any other value other than 1 request MBP, using the same
                    ' message shape as the MBO request above.
                    Me.SendData("<MarketDepthRequest Type=""MBP"" TickerID="""" Symbol=""" & UCase(mykey) & """ Market="""" />")
                End If

            Catch ex As Exception

            End Try
            UltraGrid1.DisplayLayout.Override.HeaderClickAction = HeaderClickAction.Select
            UltraGrid2.DisplayLayout.Override.HeaderClickAction = HeaderClickAction.Select
            UltraGrid1.DisplayLayout.Override.SelectTypeCol = SelectType.None
            UltraGrid2.DisplayLayout.Override.SelectTypeCol = SelectType.None

            ' FixALL is the last step inside the outer Try. It is skipped if any step outside the
            ' inner Try throws, but the Finally block still runs.
            FixALL()

        Catch ex As Exception
        Finally

            ' Runs on every path, including a Nothing symbol, a failed connect and the normal
            ' path after the request.
            Me.getMDPFromAPI()

            ' The resumes have their own Try, so a failure here does not escape the method.
            ' UltraGrid1 resumes layout before row synchronization, the reverse of the order in
            ' which it suspended them.
            Try
                Me.UltraGrid1.ResumeLayout()
                Me.UltraGrid1.ResumeRowSynchronization()
                Me.UltraGrid2.ResumeRowSynchronization()

                Me.UltraGrid2.ResumeLayout()
            Catch ex As Exception

            End Try
        End Try

    End Sub
End Class
