' Handles the order console's buy and sell modes, its input mode, market-price toggle, depth-grid
' highlighting, symbol lookup, custodian list and balance refresh. setBuyMode and setSellMode
' recolour the form, set BuySell, relabel the title, clear the custodian box and refill it through
' FillCustodian, move focus, then recompute value and commission. FillCustodian needs a selected
' row in cbSymbols and a loaded MyobjDtCustodian. It shares lastSymbolSelectedForCus,
' userchangedForCustodians, CalledFromPos and CalledCust with the rest of the form to decide which
' custodian to preselect. doCheckBalances blocks overlapping requests through MyBalancesURLHash,
' then hands the server reply to doBL and caches it in Master.hsCache. Option Compare Text makes
' every = string comparison here case-insensitive.
Option Compare Text

Imports System.Xml
Imports Newtonsoft.Json
Imports RegistryUtils
Imports System.Net.Sockets
Imports Q.Net
Imports System.Threading
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win
Imports System.Data


Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches the console to buy: the form turns light blue, the TP/SL panel takes the sell pink
    ''' for contrast, and BuySell becomes "1". Only buy mode jumps to the Positions tab; setSellMode
    ''' leaves the tab alone.
    ''' </summary>
    Public Sub setBuyMode()
        If IsClosed Then Exit Sub
        Try
            Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
            pnlPrice.Appearance.BackColor = Me.BackColor
            lblpricesymbol.Appearance.BackColor = Me.BackColor
            lblTPSLDetails.BackColor = Me.BackColor
            chkTPSL.BackColor = Me.BackColor
            pnlTPSL.Appearance.BackColor = System.Drawing.Color.FromArgb(255, 192, 192)
            UltraTabControl1.SelectedTab = UltraTabControl1.Tabs("Positions")
            Me.BuySell = "1"

            Me.LinkQuickAction.Text = "All Balance"
            Me.Switch.Image = My.Resources.Buy_Switch2Ex
            Dim st() As String
            ' The title keeps only the part after the first "~", so "Sell~ABC" becomes "Buy~ABC".
            ' A title with no "~" is left untouched, and a third segment such as "Sell~A~B" is
            ' dropped, giving "Buy~A".
            st = Me.Text.Split("~"c)
            If st.Length > 1 Then
                If Master.Lang = 0 Then
                    Me.Text = "Buy~" + st(1)

                Else
                    Me.Text = "شراء~" + st(1)
                End If

            End If
            ' The custodian box is cleared and disabled first; FillCustodian re-enables it only
            ' when the account has custodians for the selected symbol's market.
            CboCustodian.Text = ""
            Me.CboCustodian.Enabled = False

            If cbSymbols.UltraTextEditor1.Text.Trim() <> "" Then
                FillCustodian()
            End If
            ' Focus order: an empty account jumps to lop so value and commission are still
            ' recomputed. A console opened with a Tag whose IsCalled is set focuses the first
            ' missing field (account, quantity, then price) and returns without recomputing.
            ' Otherwise focus goes to the symbol box.
            If (Trim(txtUName.Text) = "") Then
                txtUName.Focus()
                GoTo lop
            Else
                If Me.Tag IsNot Nothing Then
                    If MyConsoleInfoTag.IsCalled Then
                        ' Val returns 0 for text that does not start with a number, so an account
                        ' such as "ABC" is treated as missing, while "12abc" reads as 12.
                        If txtUName.Text = "" Or Val(txtUName.Text) = 0 Then
                            txtUName.Focus()
                        Else

                            ' Commas are stripped because Val stops at the first comma: "1,500"
                            ' would read as 1, but "1500" reads as 1500.
                            If Val(txtqty.Text.Replace(",", "")) = 0 Then
                                txtqty.Focus()
                            Else
                                txtPrice.Focus()
                            End If
                        End If
                        ' Leaving here skips the CalculateValue and calcCom calls below.
                        Exit Sub
                    End If

                End If
                cbSymbols.Focus()
            End If

lop:
            ' The order value is recalculated first so the commission is computed from the current
            ' figures; DoingComme is cleared before each commission run, as in
            ' chkMarketValue_CheckedChanged.
            CalculateValue()
            DoingComme = False
            calcCom()
        Catch ex As Exception
            Master.Logger("TradeStation:set Buy Mode  Function   ", Now(), ex.ToString())
        End Try
    End Sub
    '**************************************************************
    Public Sub setSellMode()
        If IsClosed Then Exit Sub
        Try

            Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))


            pnlPrice.Appearance.BackColor = Me.BackColor
            lblpricesymbol.Appearance.BackColor = Me.BackColor
            lblTPSLDetails.BackColor = Me.BackColor
            chkTPSL.BackColor = Me.BackColor
            pnlTPSL.Appearance.BackColor = System.Drawing.Color.FromArgb(194, 217, 247)
            Me.BuySell = "-1"

            Me.LinkQuickAction.Text = "Sell All Qty"
            Me.Switch.Image = My.Resources.Sell_Switch2Ex
            Dim st() As String
            st = Me.Text.Split("~"c)
            If st.Length > 1 Then
                If Master.Lang = 0 Then
                    Me.Text = "Sell~" + st(1)

                Else
                    Me.Text = "بيع~" + st(1)
                End If

            End If
            CboCustodian.Text = ""
            Me.CboCustodian.Enabled = False
            If cbSymbols.UltraTextEditor1.Text.Trim() <> "" Then
                FillCustodian()
            End If
            If (Trim(txtUName.Text) = "") Then
                txtUName.Focus()
                GoTo lop
            Else
                If Me.Tag IsNot Nothing Then
                    If MyConsoleInfoTag.IsCalled Then
                        If txtUName.Text = "" Or Val(txtUName.Text) = 0 Then
                            txtUName.Focus()
                        Else
                            If Val(txtqty.Text.Replace(",", "")) = 0 Then
                                txtqty.Focus()
                            Else
                                txtPrice.Focus()
                            End If
                        End If
                        Exit Sub
                    End If

                End If
                cbSymbols.Focus()
            End If
lop:
            CalculateValue()
            DoingComme = False

            calcCom()
        Catch ex As Exception
            Master.Logger("TradeStation: TxtName Search Function   ", Now(), ex.ToString())
        End Try
    End Sub
    '**************************************************************

    Private Sub RdQty_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdQty.CheckedChanged
        If IsClosed Then Exit Sub
        If Me.RdQty.Checked = True Then
            txtqty.Enabled = True
            txtValue.Enabled = False
            txtqty.Focus()
            txtqty.SelectAll()
        End If

    End Sub
    '**************************************************************
    Public Sub chkMarketValue_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMarketValue.CheckedChanged
        If IsClosed Then Exit Sub
        Try
            If chkMarketValue.Checked Then
                txtPrice.Enabled = False 'Disabled
                txtPrice.Text = "0.00"
                txtmax.Visible = False
                lblmax.Visible = False

            Else
                txtPrice.Enabled = True 'Enabled
                txtPrice.Focus()
                txtPrice.SelectAll()
                txtmax.Visible = True
                lblmax.Visible = True
            End If
        Catch ex As Exception

        Finally
            CalculateValue()
            DoingComme = False
            Dim thrdQ As New System.Threading.Thread(AddressOf Me.DoComm)
            thrdQ.Start()
        End Try
    End Sub
    '***************************************************************
    Private Sub RDsh_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RDsh.CheckedChanged
        ' Value entry mode clears the previous value and locks quantity; switching back through
        ' RdQty does not clear the quantity.
        If IsClosed Then Exit Sub
        If Me.RDsh.Checked = True Then
            txtValue.Text = ""
            txtqty.Enabled = False
            txtValue.Enabled = True
            txtValue.Focus()
            txtValue.SelectAll()
        End If
    End Sub
    '*****************************************************
    Sub FormatCash()
        If IsClosed Then Exit Sub

    End Sub
    '****************************************

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If IsClosed Then Exit Sub
        If UltraGrid1.Rows.Count = 0 Then Exit Sub
        Try
            UltraGrid1.DisplayLayout.Bands(0).Columns(6).CellAppearance.ResetBackColor()


            UltraGrid1.DisplayLayout.Bands(0).Columns(7).CellAppearance.ResetBackColor()
            UltraGrid1.DisplayLayout.Bands(0).Columns(8).CellAppearance.ResetBackColor()
            UltraGrid1.DisplayLayout.Bands(0).Columns(9).CellAppearance.ResetBackColor()
            UltraGrid1.DisplayLayout.Bands(0).Columns(10).CellAppearance.ResetBackColor()

            Try

                UltraGrid1.Rows(0).Cells("bid").Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(251, Byte), Integer))
                UltraGrid1.Rows(0).Cells("bidvol").Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(251, Byte), Integer))
                UltraGrid1.Rows(0).Cells("offer").Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
                UltraGrid1.Rows(0).Cells("offervol").Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
            Catch ex As Exception
            End Try
        Catch ex As Exception
            Master.Logger("TradeStation: Timer  Function   ", Now(), ex.ToString())
        End Try
    End Sub
    '***************************************

    Private Sub cbSymbols_closeme() Handles cbSymbols.closeme
        Me.Close()
    End Sub
    '*****************************************************
    Private Sub cbSymbols_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSymbols.GotFocued
        If IsClosed Then Exit Sub

        Me.AcceptButton = Nothing
        Me.CancelButton = Nothing

        Me.cbSymbols.UltraTextEditor1.SelectAll()
        If (Trim(txtUName.Text) = "") Then
            txtUName.Focus()
            GoTo lop
        Else
            Me.cbSymbols.UltraTextEditor1.SelectAll()
        End If
lop:

    End Sub
    '*********************************************************

    Sub LoadItems(ByVal gr As Object)
        If IsClosed Then Exit Sub

        If Me.InvokeRequired Then
            Dim res = From dr As DataRow In Master.DtSymbols.Rows Where dr(1).ToString = cbSymbols.UltraTextEditor1.Text
            Dim d As New LoadDelegate(AddressOf LoadItems)
            Me.Invoke(d, New Object() {res.ToList})
        Else
            Dim CA As New SymbolMatcher
            Dim str As String = cbSymbols.UltraTextEditor1.Text
            Try
                Dim _res() As String = str.Split

                str = CA.SearchText
            Catch
            End Try

            Dim DDS = From dr In Master.DtSymbols Where CA.IsMatch(dr) Select Id = dr.Field(Of String)("Tid"), Symbol = dr.Field(Of String)("symbol"), Market = dr.Field(Of String)("Market")

            Dim res = DDS.Take(100)

            Dim AE As New Extenders
            Dim td As New Tools.ToDb

        End If


    End Sub



    '*****************************
    Private Sub cbSymbols_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If IsClosed Then Exit Sub
        Try
            If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Then
                If test = False Then

                    test = True
                    e.SuppressKeyPress = False
                    Exit Sub
                End If
                If IsNothing(cbSymbols.Selected_Row) Then
                    cbSymbols.UltraGrid1.Rows(0).Selected = True
                End If
                txtqty.Focus()

            Else
                test = False
                ' Up and Down are let through untouched so dropdown navigation is not disturbed;
                ' other keys upper-case the typed symbol, and DoEvents lets the box repaint.
                If e.KeyData = Keys.Up Or e.KeyData = Keys.Down Then Exit Sub

                cbSymbols.UltraTextEditor1.Text = cbSymbols.UltraTextEditor1.Text.ToUpper()
                System.Windows.Forms.Application.DoEvents()
            End If
        Catch
        End Try
    End Sub
    '*************************************************
    Public Sub FillAndConnectWLHandler() Handles Me.FillAndConnectWL

        thrdFilling()
    End Sub
    '**************************************************
    Sub FillCustodian()
        If IsClosed Then Exit Sub
        Try
            If cbSymbols.UltraTextEditor1.Text = "" Then Exit Sub
            If cbSymbols.Selected_Row Is Nothing Then
                Exit Sub
            End If
            If cbSymbols.Selected_Row.Index < 0 Then
                CboCustodian.Enabled = False
                Exit Sub
            End If
            Dim FoundAtleastOneMatch As Boolean
            Dim currsym As String
            Dim lastcustomerText As String = ""
            Dim resultIsZero As Boolean = True
            Dim Selected As New List(Of String)
            Dim Dtcust As New DsCustodian.DtCustodianDataTable

            currsym = cbSymbols.Selected_Row.Cells("MarketID").Value
            Dim CurrSymbol As String = cbSymbols.UltraTextEditor1.Text.Trim()
            Dim CurrTickerId As String = cbSymbols.Selected_Row.Cells("TickerID").Value

            FoundAtleastOneMatch = False

            If MyobjDtCustodian.Rows.Count = 0 Then
                CboCustodian.Text = ""
                CboCustodian.Enabled = False
                Exit Sub
            End If

            Dim FoundUserRow As Boolean = False
            Try
                For Each DRR As DataRow In MyobjDtCustodian.Rows
                    If DRR.Item(2) = currsym And DRR.Item("UserID") = txtUName.Text Then

                        Dtcust.ImportRow(DRR)
                        FoundUserRow = True
                    End If
                Next
            Catch ex As Exception
            End Try
            ' With no row for this account and market, lastSymbolSelectedForCus is reset so the
            ' next successful fill treats the symbol as new and preselects a default.
            If Not FoundUserRow Then
                CboCustodian.Text = ""
                CboCustodian.Enabled = False
                lastSymbolSelectedForCus = ""
                Exit Sub
            End If
            If Dtcust.Rows.Count = 0 Then
                CboCustodian.Text = ""

                resultIsZero = True
            End If

            ' BeginUpdate and EndUpdate suspend redrawing while the data source and layout change.
            ' EndUpdate sits outside the inner Try, so it still runs when that block logs an
            ' error.
            SyncLock CboCustodian

                CboCustodian.BeginUpdate()


                Try
                    For Each dr As DataRow In Dtcust.Rows


                        If dr.Item(2) = currsym Then
                            FoundAtleastOneMatch = True

                        Else
                            Dtcust.Rows.Remove(dr)
                        End If
                    Next


                    If FoundAtleastOneMatch Then
                        resultIsZero = False
                    Else
                        resultIsZero = True
                    End If

                    If resultIsZero Then
                        CboCustodian.Text = ""
                        CboCustodian.Enabled = False
                    Else
                        ' Unless the user changed custodians, the current text is saved so it can
                        ' be restored after rebinding, provided the symbol is the same one handled
                        ' last time.
                        If Not userchangedForCustodians Then
                            Try

                                lastcustomerText = CboCustodian.Text
                            Catch ex As Exception ' CboCustodian.text is empty
                            End Try
                        End If

                        CboCustodian.Enabled = True
                        CboCustodian.DataSource = FormatCustodian(Dtcust)
                        If Master.Lang = "0" Then
                            CboCustodian.DisplayMember = "englishName"
                        Else
                            CboCustodian.DisplayMember = "arabicName"
                        End If

                        ' Column layout: 0 and 5 are hidden, 2 holds the market id and is hidden,
                        ' 1 is the ID, 3 the English name and 4 the Arabic name. Only the name
                        ' matching Master.Lang stays visible.
                        CboCustodian.DisplayLayout.Bands(0).Columns(0).Hidden = True ' hide supplierid
                        CboCustodian.DisplayLayout.Bands(0).Columns(2).Hidden = True ' hide marketid
                        CboCustodian.DisplayLayout.Bands(0).Columns(5).Hidden = True
                        CboCustodian.DisplayLayout.Bands(0).Columns(1).Header.Caption = "ID"
                        CboCustodian.DisplayLayout.Bands(0).Columns(4).Header.Caption = "الإسم"
                        CboCustodian.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Name"
                        If Master.Lang = 0 Then
                            CboCustodian.DisplayLayout.Bands(0).Columns(4).Hidden = True
                        Else
                            CboCustodian.DisplayLayout.Bands(0).Columns(3).Hidden = True
                        End If
                        ' Preselection takes the first row whose first cell is "1" and whose
                        ' market matches, or row 0 when none does. A console opened from positions
                        ' with a CalledCust uses that text instead. The symbol is then recorded so
                        ' the block below is skipped.
                        If userchangedForCustodians Then
                            Dim rre As Integer = 0
                            Dim j As Integer
                            For j = 0 To CboCustodian.Rows.Count - 1
                                If CboCustodian.Rows(j).Cells(0).Value = "1" And CboCustodian.Rows(j).Cells("marketid").Value = currsym Then

                                    rre = j
                                    Exit For
                                End If

                            Next
                            If CalledFromPos And CalledCust.Length > 0 Then
                                CboCustodian.Text = CalledCust
                            Else
                                CboCustodian.SelectedRow = CboCustodian.Rows(rre)
                            End If
                            lastSymbolSelectedForCus = cbSymbols.UltraTextEditor1.Text
                            userchangedForCustodians = False
                        Else

                            ' Example: the last symbol was "ABC" and is still "ABC", so the saved
                            ' text comes back. If the user picked "XYZ" instead, this is skipped
                            ' and the next block preselects a default and records "XYZ".
                            If lastSymbolSelectedForCus = cbSymbols.UltraTextEditor1.Text Then
                                CboCustodian.Text = lastcustomerText
                                userchangedForCustodians = False
                            End If
                        End If

                        If lastSymbolSelectedForCus <> cbSymbols.UltraTextEditor1.Text Then
                            Dim rre As Integer = 0
                            Dim j As Integer
                            For j = 0 To CboCustodian.Rows.Count - 1
                                If CboCustodian.Rows(j).Cells(0).Value = "1" And CboCustodian.Rows(j).Cells("marketid").Value = currsym Then

                                    rre = j
                                    Exit For
                                End If

                            Next
                            If CalledFromPos And CalledCust.Length > 0 Then
                                CboCustodian.Text = CalledCust
                            Else
                                CboCustodian.SelectedRow = CboCustodian.Rows(rre)
                            End If

                            lastSymbolSelectedForCus = cbSymbols.UltraTextEditor1.Text
                            userchangedForCustodians = False
                        End If


                    End If
                Catch ex As Exception
                    Master.Logger("TradeStation", Now(), " Error in FillCustodian in Console :: " & ex.ToString())
                End Try

                CboCustodian.EndUpdate()
            End SyncLock
            Try
                ' Once the list is filled, a console opened from the closing-position tab passes
                ' its quantity and custodian on. Errors here are swallowed so they cannot undo the
                ' fill.
                If CalledFromPos Then CalledFromClosingPostionTab(qtyFromPos, CustFromPos)
            Catch ex As Exception
            End Try
        Catch ex As Exception
            Master.Logger("TradeStation , FillCustodian ", Now(), ex.ToString())
        End Try
    End Sub

    '****************************************
    Function FormatCustodian(ByVal DtCust As DsCustodian.DtCustodianDataTable) As DsCustodian.DtCustodianDataTable
        If IsClosed Then Exit Function
        DtCust.Columns(1).Caption = "ID"

        DtCust.Columns(4).Caption = "Name"

        DtCust.Columns(3).Caption = "Name"
        DtCust.Columns(0).ColumnMapping = MappingType.Hidden
        DtCust.Columns(2).ColumnMapping = MappingType.Hidden
        DtCust.Columns(5).ColumnMapping = MappingType.Hidden
        If Master.Lang = 0 Then
            DtCust.Columns(4).ColumnMapping = MappingType.Hidden
        Else
            DtCust.Columns(3).ColumnMapping = MappingType.Hidden
        End If
        Return DtCust
    End Function
    '*********************************************************
    Sub doCheckBalances(ByVal userid As String, Optional ByVal force As Boolean = False)
        If Master.LoadingSetting Then Exit Sub
        If userid = "" Or userid = " " Then Exit Sub

        excutingBalancecs = True
        Try
            Master.BalanceCheckIsExecuting = True
            Dim MyURLBalance As String
            Dim CurrentUserData As Master.userData
            CurrentUserData.UserId = userid
            CurrentUserData.Username = ModAll.UserIdVsUserName(Trim(userid))
            CurrentUserData.subUsers = ModAll.UserIdVsUserSubNames(Trim(userid))
            If Master.MyCachedIDs.ContainsKey(userid) Then
                If Master.MyCachedIDs(userid) = Me.Handle Then
                    usecache = False
                Else
                    usecache = True
                End If

            Else
                Master.MyCachedIDs.Add(userid, Me.Handle)
                usecache = False
            End If

            ' The URL is built per user, so an entry already in MyBalancesURLHash means a request
            ' for that user is still pending and this call is dropped.
            MyURLBalance = Master.ServerPath.ToString + "/api/UserBalancesPortfolioAPI3.php?outputType=xml&userId=" & userid
            If MyBalancesURLHash.ContainsKey(MyURLBalance) Then
                ' if url exist means we are still waiting for prev one to return
                Exit Sub
            Else
                MyBalancesURLHash.Add(MyURLBalance, 1) ' add url to hashtable so only one thread can access this url
            End If
            GetTriggers(userid)
            Dim MyResult As String = Master.GetSKPage(MyURLBalance, False, "", 0, "", "", "", 15000, usecache, False)
            ' A numeric reply or one shorter than 10 characters is treated as a failure and is
            ' neither passed to doBL nor cached.
            If IsNumeric(MyResult) Then
                MyBalancesURLHash.Clear()
                Exit Try
            End If
            If MyResult.Length < 10 Then
                MyBalancesURLHash.Clear()
                Exit Try
            End If
            ' doBL receives the reply prefixed with "OL|" and the user id, so it knows whose
            ' balances these are.
            doBL("OL|" & userid & "|" & MyResult, force, MyURLBalance)

            ' hsCache is keyed by the trimmed id, while MyCachedIDs uses the id as given, so " 12"
            ' and "12" share a cache entry but not a handle registration.
            If Master.hsCache.ContainsKey(Trim(userid)) Then
                Master.hsCache(Trim(userid)) = MyResult
            Else
                Master.hsCache.Add(Trim(userid), MyResult)
            End If

            ' Clear empties the whole hash, not just this URL, so pending entries for other users
            ' are removed as well.
            MyBalancesURLHash.Clear()
        Catch ex As Exception
            MyBalancesURLHash.Clear()
            Master.Logger("TradeStation , doCheckBalances ", Now(), ex.ToString())
        End Try
        ' The early exit at the URL check returns before these three assignments; the
        ' short-result checks leave the Try and reach them.
        excutingBalancecs = False ' used as locker so can run only once
        Master.BalanceCheckIsExecuting = False
        Master.LastBalanceCheckTime = Now()
    End Sub
    '************************************************
End Class
End Namespace
