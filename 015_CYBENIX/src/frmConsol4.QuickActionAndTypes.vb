' Sizes an order from the order form's quick-action link: for BuySell "-1" it fills the quantity
' from the client's available holding and selects the holding's sub user and custodian, and for
' "1" it fills the order value from the cash balance in the symbol's market currency. When an
' order is being modified, the buy side adds the modified order's remaining quantity times its
' original price and its reserved commission to the balance. DoNavigationAsync wraps WebBrowser1
' so a caller can await a full page load. The rest declares delegate signatures, row structures
' and two small data-holder classes. Option Compare Text makes every string "=" and "<>" here
' ignore case, including the symbol, TickerID and custodian matches below.
Option Compare Text
Imports System.CodeDom
Imports System.ComponentModel.Design
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient
Imports Infragistics.Documents.Excel
Imports MeldeTo.My
Imports MeldeTo.mdlLog
Imports Newtonsoft
Imports Newtonsoft.Json.Linq
Imports Infragistics.Win.UltraWinEditors
Imports System.Threading.Tasks
Imports Infragistics.Win
Imports System.Windows.Forms.VisualStyles
Imports Infragistics.Win.UltraWinTabControl
Imports ZalriVio
Imports System.Xml.Serialization.XmlSerializer
Imports CYBENIX.PositionPane

Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing for a Tabadul hub. Otherwise both order fields are cleared first, so any early
    ''' exit or swallowed exception below leaves them empty rather than stale.
    ''' </summary>
    Private Async Sub LinkQuickAction_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkQuickAction.LinkClicked
        If Master.IsTabadulHub Then Exit Sub

        ' Set before any check, so it stays True even when the method exits early.
        Me.IsAllBalanceClicked = True
        Me.txtValue.Text = ""
        Me.txtqty.Text = ""

        Try
            If cbSymbols.Selected_Row IsNot Nothing Then
                If Me.IsClosed Then Exit Sub
                Me.HasErr = False
                If cbSymbols.Selected_Row Is Nothing Then
                    Me.HasErr = True
                Else
                    ' Column 3 of the chosen symbol row must equal column 16 of the first
                    ' watchlist row. If the watchlist table has no rows, Rows(0) throws and the
                    ' outer Catch ends the method with the fields cleared.
                    If cbSymbols.Selected_Row.Cells(3).Value.ToString <> Me.DsWatchlist.DtWatchlistDs.Rows(0)(16).ToString Then
                        Me.HasErr = True
                    End If
                End If
                If Me.HasErr = True Then
                    MessageBox.Show(Me, "Please make sure you are selecting the correct Symbol", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    cbSymbols.Focus()
                    Me.HasErr = False
                    Exit Sub
                End If
                ' Defaults mean "no custodian" and sub user "0". If reading a combo throws,
                ' whatever was read before the failure is kept.
                Dim CustId As String = ""
                Dim sub1 As String = "0"
                Try
                    If Me.CboCustodian.Value Is Nothing Then
                        CustId = ""
                    Else
                        CustId = CType(CboCustodian, UltraCombo).SelectedRow.Cells(1).Value.ToString
                    End If
                    If Me.cbosub.Value Is Nothing Then
                        sub1 = "0"
                    Else
                        sub1 = Me.cbosub.Value.ToString
                    End If
                Catch ex As Exception
                    Dim err = ex
                End Try
                ' The "-1" branch works from holdings and the "1" branch from cash. Any other
                ' BuySell value leaves both fields empty.
                If Me.BuySell = "-1" Then
                    Dim FoundHolding As Boolean = False
                    Dim Row As UltraGridRow = Nothing
                    ' The first holding row with the same TickerID and sub user, and a custodian
                    ' (column 10) equal to CustId or "0", wins. And/Or do not short-circuit, so
                    ' every cell is read, and a Nothing value throws into the outer Catch. With no
                    ' custodian selected (CustId ""), only rows with custodian "" or "0" match.
                    For i As Integer = 0 To Me.Holding.Rows.Count - 1
                        If Me.Holding.Rows(i).Cells("TickerID").Value.ToString = cbSymbols.Selected_Row.Cells("TickerID").Value.ToString And Me.Holding.Rows(i).Cells("SubUserId").Value.ToString = sub1 _
                           And (Me.Holding.Rows(i).Cells(10).Value.ToString = CustId Or Me.Holding.Rows(i).Cells(10).Value.ToString = "0") Then
                            Row = Me.Holding.Rows(i)
                            FoundHolding = True
                            Exit For
                        End If
                    Next
                    ' Assigning Nothing to a Decimal gives 0, so PendinQty adds nothing unless the
                    ' order is being modified.
                    Dim HoldingQty As Decimal = Nothing
                    Dim PendinQty As Decimal = Nothing
                    If Row Is Nothing Or FoundHolding = False Then
                        Dim msg As New Master.TopMostMsgBox
                        msg.Show("This client is not holding the selected Symbol, for the selected custodian or Sub User!", "Attention", MessageBoxButtons.OK)

                        Exit Sub
                    Else
                        Me.RdQty.Checked = True
                        ' Thousands separators are stripped before Val, and the sign is dropped.
                        ' For example, "-1,250" becomes 1250.
                        HoldingQty = Math.Abs(Val(Row.Cells("available").Value.ToString.Replace(",", "")))
                        Try
                            If Me.isModifying = True Then
                                ' When modifying, the order's remaining quantity is added back.
                                ' For example, available 1,250 plus remaining 300 puts 1550 in the
                                ' quantity field.
                                PendinQty = Math.Abs(Val(Me.SelectedParentRow_FOR_MODIFICATION.Cells("Remaining").Value.ToString.Replace(",", "")))
                            End If
                        Catch ex As Exception
                            Dim err = ex
                        End Try
                        Me.txtqty.Text = (HoldingQty + PendinQty).ToString

                        ' FillCustodian runs before the custodian combo rows are searched below.
                        FillCustodian()

                        Try
                            ' Column 11 of the holding row becomes the sub user. A failure leaves
                            ' the previous selection.
                            Me.cbosub.Value = Row.Cells(11).Value
                        Catch ex As Exception
                            Dim err = ex
                        End Try
                        Try
                            ' The custodian is changed only when the combo is enabled. Its column
                            ' 1 is matched against the holding's column 10, and custodianFilled is
                            ' set on the first match.
                            If Row.Cells(10).Value <> "" Then
                                If Me.CboCustodian.Enabled = True Then
                                    For i As Integer = 0 To Me.CboCustodian.Rows.Count - 1
                                        If Me.CboCustodian.Rows(i).Cells(1).Value = Row.Cells(10).Value Then
                                            Me.CboCustodian.SelectedRow = Me.CboCustodian.Rows(i)
                                            Me.custodianFilled = True
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                        Catch ex As Exception
                            Dim err = ex
                        End Try

                        Me.txtValue.Text = ""

                        Me.RdQty.Select()
                        Me.txtPrice.Select()
                    End If
                ElseIf Me.BuySell = "1" Then
                    ' For a new order, the currency comes from the market whose MarketSymbol
                    ' matches the symbol row. It stays 0 when no market matches.
                    If Not Me.isModifying Then

                        Try
                            Dim _Symbol As String = cbSymbols.Selected_Row.Cells(3).Value.ToString
                            If _Symbol Is Nothing Then
                                Exit Sub
                            End If

                            Dim MarketSymbol As String = cbSymbols.Selected_Row.Cells("MarketSymbol").Value.ToString
                            Dim eMarkets As Markets = Enumerable.FirstOrDefault(Enumerable.Where(Master.MyMarkets, Function(x) x.MarketSymbol = MarketSymbol))
                            Dim Currency As Integer = 0
                            If eMarkets IsNot Nothing Then
                                Currency = eMarkets.CurrncyID
                            End If

                            ' Each cash row in that currency with a positive balance in column 3
                            ' switches to value mode and writes its balance. If several rows
                            ' qualify, the last one wins: balances 5,000 then 2,000 leave 2000. A
                            ' zero or negative balance leaves the value empty.
                            For i As Integer = 0 To UczCashCntrl1.CashGrid.Rows.Count - 1
                                If Val(UczCashCntrl1.CashGrid.Rows(i).Cells("CurrencyID").Value) = Currency Then
                                    Dim balval As Double = Val(UczCashCntrl1.CashGrid.Rows(i).Cells(3).Value.ToString.Replace(",", ""))
                                    If balval > 0 Then
                                        Me.RDsh.Checked = True
                                        Me.txtValue.Enabled = True
                                        Me.txtValue.Text = balval
                                    End If

                                End If

                            Next


                        Catch ex As Exception
                            Dim err = ex
                        End Try
                    Else

                        ' RDsh_CheckedChanged is called directly because setting Checked to a
                        ' value it already has raises no CheckedChanged event, and its effects are
                        ' needed here.
                        Try
                            Me.RDsh.Checked = True
                            Me.txtValue.Text = ""
                            Me.txtqty.Text = ""
                            RDsh_CheckedChanged(Nothing, Nothing)

                            Dim balval As Decimal
                            balval = 0
                            ' With several rows in UltraGrid2, the balance is looked up by the
                            ' currency symbol of the modified order's market. A missing key clears
                            ' DoingComme and exits with the value empty. With exactly one row,
                            ' that row's Amount is used. With none, the balance stays 0.
                            If Me.UltraGrid2.Rows.Count > 1 Then
                                Dim eMarkets As Markets = Enumerable.FirstOrDefault(Enumerable.Where(Master.MyMarkets, Function(r) r.MarketSymbol = Me.MKTofModifiedOrder))

                                Dim Rate As String = ""
                                If eMarkets IsNot Nothing Then
                                    Rate = eMarkets.CurrencySymbol
                                End If

                                If BalanceForModify.ContainsKey(Rate) Then
                                    balval = Me.BalanceForModify(Rate)
                                Else
                                    Me.DoingComme = False
                                    Exit Sub
                                End If

                            ElseIf Me.UltraGrid2.Rows.Count = 1 Then
                                ' The string converts implicitly to Decimal after removing commas,
                                ' so "12,500.75" gives 12500.75. Non-numeric text throws into the
                                ' Catch below, leaving the fields cleared.
                                balval = Me.UltraGrid2.Rows(0).Cells("Amount").Value.ToString.Replace(",", "")

                            End If

                            Dim Qty As Decimal = 0
                            Dim price As Decimal = 0
                            ' A market order takes the price from column 10 of the watchlist row
                            ' and falls back to the limit-up label when that is 0 or less. A limit
                            ' order needs a positive price in txtPrice, otherwise the method
                            ' exits.
                            If Me.chkMarketValue.Checked Then
                                price = Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(10).ToString.Replace(",", "")
                                If price <= 0 Then
                                    price = Me.lblLimitUP.Text.ToString.Replace(",", "")
                                End If
                            Else
                                price = CDec(Me.txtPrice.Text.Replace(",", ""))
                                If Val(price) <= 0 Then
                                    Me.DoingComme = False
                                    Exit Sub
                                End If
                            End If


                            Dim OrderFees As Double = 0
                            Try
                                Me.OrigonalRemaining = Trim(Me.SelectedParentRow_FOR_MODIFICATION.Cells("Remaining").Value.ToString.Replace(",", "")).ToString
                                Dim parentIsClicled As Object = False
                                Dim childRows As RowsCollection = Me.SelectedParentRow_FOR_MODIFICATION.ChildBands(0).Rows
                                Dim selectedChild As UltraGridRow

                                ' The first child row whose column 0 is "0" supplies the original
                                ' price, otherwise the first child row does. With no child rows,
                                ' childRows(0) throws and the Catch skips the price and fee
                                ' lookup, so OrderFees stays 0 and OriginalOrderPrice keeps its
                                ' earlier value.
                                For I As Integer = 0 To Me.SelectedParentRow_FOR_MODIFICATION.ChildBands(0).Rows.Count - 1

                                    If childRows(I).Cells(0).Value.ToString = "0" Then '1 = New Groupp , 0 = Child RecP
                                        selectedChild = childRows(I)
                                        parentIsClicled = True
                                        Exit For
                                    End If
                                Next
                                If parentIsClicled = False Then
                                    selectedChild = childRows(0)
                                End If

                                If selectedChild Is Nothing Then Exit Sub
                                OriginalOrderPrice = Val(selectedChild.Cells(2).Value.ToString.Replace(",", "")).ToString
                                OrderFees = GetOrderReservedCommission(ModifiedOrderID)

                            Catch ex As Exception
                                Dim err = ex
                            End Try

                            ' The value is balance + remaining × original price + reserved fees.
                            ' For example, 10,000 + 100 × 25.5 + 12 = 12562.
                            txtValue.Text = (Convert.ToDouble(balval) + (Val(OrigonalRemaining) * Val(OriginalOrderPrice)) + Val(OrderFees)).ToString

                            Try
                                ' Focus goes to the price when the symbol editor holds more than
                                ' one character, otherwise back to the symbol editor.
                                If Me.cbSymbols.UltraTextEditor1.Text.Length > 1 Then
                                    txtPrice.Focus()
                                Else
                                    Me.cbSymbols.UltraTextEditor1.Focus()
                                End If

                            Catch ex As Exception
                                Dim err = ex
                            End Try
                            ' The tab switch and calcCom happen only after the value has been
                            ' filled, so calcCom sees the new amount.
                            UltraTabControl1.SelectedTab = UltraTabControl1.Tabs("lvlMBP")
                            Me.DoingComme = False
                            calcCom()
                        Catch ex As Exception
                            Dim err = ex
                        End Try
                    End If

                End If
            End If
        Catch ex As Exception
            ' Every failure is swallowed without a message, so the form stays in whatever state it
            ' had reached.
            Dim err = ex
        End Try

    End Sub

    ''' <summary>
    ''' Completes only after Navigated has fired and a DocumentCompleted has arrived with ReadyState
    ''' Complete. There is no timeout or cancellation, so the task stays pending until both happen.
    ''' The awaits resume on the captured UI context, and the Finally detaches both handlers even if
    ''' Navigate throws.
    ''' </summary>
    Private Async Function DoNavigationAsync(url As String) As Task
        Dim navigatedSource As TaskCompletionSource(Of Boolean) = Nothing
        Dim completedSource As TaskCompletionSource(Of Boolean) = Nothing
        ' The lambdas capture the variables rather than their values. The sources created after
        ' AddHandler are still seen, because both exist before Navigate can raise any event.
        Dim onNavigated As WebBrowserNavigatedEventHandler = Sub(s, e)
                                              If Not navigatedSource.Task.IsCompleted Then
                                                  navigatedSource.SetResult(True)
                                              End If
                                          End Sub
        Dim onCompleted As WebBrowserDocumentCompletedEventHandler = Sub(s, e)
                                                      ' DocumentCompleted can fire more than once per
                                                      ' page, for example for frames, so the source
                                                      ' completes only once the whole browser reports
                                                      ' Complete.
                                                      If WebBrowser1.ReadyState = WebBrowserReadyState.Complete Then
                                                          ' Events can repeat while the handlers are attached,
                                                          ' so SetResult is guarded to avoid completing the
                                                          ' same source twice.
                                                          If Not completedSource.Task.IsCompleted Then
                                                              completedSource.SetResult(True)
                                                          End If
                                                      End If
                                                  End Sub
        AddHandler WebBrowser1.Navigated, onNavigated
        AddHandler WebBrowser1.DocumentCompleted, onCompleted
        navigatedSource = New TaskCompletionSource(Of Boolean)
        completedSource = New TaskCompletionSource(Of Boolean)
        Try
            WebBrowser1.Navigate(url)
            Await navigatedSource.Task
            Await completedSource.Task
        Finally
            RemoveHandler WebBrowser1.Navigated, onNavigated
            RemoveHandler WebBrowser1.DocumentCompleted, onCompleted
        End Try
    End Function

    ''' <summary>
    ''' Delegate signatures for passing views, tables and flags between threads and handlers of the
    ''' console form.
    ''' </summary>
    Public Delegate Sub CSubUserEventHandler(ByVal Dv As DataView)

    Public Delegate Sub DsReadyEventHandler(ByVal Dv As DataTable)

    Public Delegate Sub FillAndConnectWLEventHandler()

    Public Delegate Sub IsAuthorizedAccessEventHandler(ByVal Authorized As Boolean)

    Public Delegate Sub LoadDelegate(ByVal dd As Object)

    ''' <summary>
    ''' Holds one watchlist row with every market figure kept as text, so callers must parse prices
    ''' and volumes themselves.
    ''' </summary>
    Public Structure RowData
        Public symbol As String
        Public SymbolAlias As String
        Public desc As String
        Public pClose As String
        Public High As String
        Public Low As String
        Public Bid As String
        Public BidVol As String
        Public Offer As String
        Public OfferVol As String
        Public cPrice As String
        Public Trades As String
        Public Percent As String
        Public mVolume As String
        Public mValue As String
        Public vChange As String
        Public TickerId As String
        Public AvgPrice As String
        Public Shares As String
        Public avgCost As String
        Public l52 As String
        Public h52 As String
        Public open As String
        Public limitup As String
        Public limitdown As String
    End Structure

#Region "Train Triggers"
    ''' <summary>
    ''' Delegate signatures used to set trigger controls and cells. Each value arrives as a string.
    ''' </summary>
    Public Delegate Sub FillTriggersDataEventHandler(ByVal OrderId As String)
    Public Delegate Sub SetTriggersChkSLMKTEventHandler(ByVal Value As String)
    Public Delegate Sub SetTriggerschkTPSLEventHandler(ByVal Value As String)
    Public Delegate Sub SetTriggersChkTPMKTEventHandler(ByVal Value As String)
    Public Delegate Sub SetTriggerstxtSLLimitEventHandler(ByVal Value As String)
    Public Delegate Sub SetTriggerstxtSLValueEventHandler(ByVal Value As String)
    Public Delegate Sub SetTriggerstxtTPLimitEventHandler(ByVal Value As String)
    Public Delegate Sub SetTriggertxtTPValueEventHandler(ByVal Value As String)
    Public Delegate Sub UpdateHoldingGridCellValueEventHandler(ByVal cell As UltraGridCell)
#End Region

    Public Delegate Sub dsReady2EventHandler(ByVal dv As DataTable)

    ''' <summary>
    ''' Pairs an id with a portfolio data table.
    ''' </summary>
    Public Structure mystruct
        Public id As String
        Public dt As DsObjects.DtNewPortfDataTable
    End Structure

    Public Delegate Sub nameReadyEventHandler(ByVal strName As String)

    ''' <summary>
    ''' Pairs an id and a name with a cash data table.
    ''' </summary>
    Public Structure portdata
        Public id As String
        Public name As String
        Public ds As DsObjects.DtCashNewDataTable
    End Structure

    Public Delegate Sub runtxt(ByVal txt As UltraTextEditor)
End Class
''' <summary>
''' Carries one cash line for the console. Amount and CurrencyDecimals are held as strings and the
''' setters do no validation, so parsing falls to the reader.
''' </summary>
Public Class ConsoleCashData
    Public Property CurrencySymbol() As String
        Get
            Return m_CurrencySymbol
        End Get
        Set(value As String)
            m_CurrencySymbol = value
        End Set
    End Property
    Private m_CurrencySymbol As String

    Public Property UserID() As String
        Get
            Return m_UserID
        End Get
        Set(value As String)
            m_UserID = value
        End Set
    End Property
    Private m_UserID As String

    Public Property Type() As String
        Get
            Return m_Type
        End Get
        Set(value As String)
            m_Type = value
        End Set
    End Property
    Private m_Type As String

    Public Property CurrencyDecimals() As String
        Get
            Return m_CurrencyDecimals
        End Get
        Set(value As String)
            m_CurrencyDecimals = value
        End Set
    End Property
    Private m_CurrencyDecimals As String

    Public Property Amount() As String
        Get
            Return m_Amount
        End Get
        Set(value As String)
            m_Amount = value
        End Set
    End Property
    Private m_Amount As String
End Class
''' <summary>
''' Carries the current user, a called flag and the position totals shown on the console.
''' </summary>
Public Class ConsoleInfoTag
    Public Property CurrentUser() As String
        Get
            Return m_CurrentUser
        End Get
        Set(value As String)
            m_CurrentUser = value
        End Set
    End Property
    Private m_CurrentUser As String

    Public Property IsCalled() As Boolean
        Get
            Return m_IsCalled
        End Get
        Set(value As Boolean)
            m_IsCalled = value
        End Set
    End Property
    Private m_IsCalled As Boolean

    Public Property TotalsAndEquity_Console() As PositionTotals
        Get
            Return m_TotalsAndEquity_Console
        End Get
        Set(value As PositionTotals)
            m_TotalsAndEquity_Console = value
        End Set
    End Property
    Private m_TotalsAndEquity_Console As PositionTotals

    ''' <summary>
    ''' Gives every property a non-Nothing default, so TotalsAndEquity_Console can be read right
    ''' after construction without a null check.
    ''' </summary>
    Sub New()
        MyClass.CurrentUser = ""
        MyClass.IsCalled = False
        MyClass.TotalsAndEquity_Console = New PositionTotals

    End Sub

End Class

End Namespace
