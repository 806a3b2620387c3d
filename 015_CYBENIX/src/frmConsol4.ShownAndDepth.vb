' Links the two market-depth controls, SuperMDP1 and Mdp1, to the order entry fields, and sets up
' tooltips, tabs and event handlers when the form is first shown. A depth event carries a price
' and volume into Call4Buy or Call4Sell. These switch the order side, fill in quantity and price,
' and put back the custodian choice they saved first. Selection summaries and the info tip share
' UltraToolTipManager1, and the string Tag on each tooltip ("Calc" or "InfoImage") is how
' HideInfoToolTip tells them apart. The depth handlers are attached in frmConsol_Shown, so no
' depth event reaches them before the form is shown. Option Compare Text makes string tests such
' as BuySell = "1" or Master.UserType = "client" ignore case.
Option Compare Text
#Region "Imports"

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolTip
#End Region

Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region


#Region "Code to show Selection Summary and Avg Price"

    ''' <summary>
    ''' Builds one of two tooltips, always attaches it to SuperMDP1 and shows it at the cursor. The
    ''' menu check tlStopShowingInfoTips suppresses both kinds, while the "ShowTips" registry
    ''' setting suppresses only the info tip.
    ''' </summary>
    Private Sub InitializeToolTipInfo(ByVal AvgPrice As Double, ByVal Volume As Double, ByVal InfoTip As Boolean)
        If Master.frm.tlStopShowingInfoTips.Checked Then
            Exit Sub
        End If
        If Not InfoTip Then
            ' With "#,0.0####" an AvgPrice of 12.5 shows as "12.5", and 1234.567891 shows as
            ' "1,234.56789" (at least one decimal, at most five).
            Dim ToolTipInfoText As String = "Selection Summary:" & ControlChars.NewLine & ControlChars.NewLine & "      Avg Price :  " & Format(AvgPrice, "#,0.0####") & "  " & ControlChars.NewLine & "      Volume    :  " & Format(Volume, QtyDecimalsFormatString) & "  "
            Dim NewToolTipInInfo As New UltraToolTipInfo("", ToolTipImage.Custom, ToolTipInfoText, DefaultableBoolean.True)
            NewToolTipInInfo.Appearance.BackColor = Color.LightSeaGreen
            NewToolTipInInfo.Appearance.BackColor2 = Color.Navy
            NewToolTipInInfo.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
            NewToolTipInInfo.Appearance.ForeColor = Color.White
            ' The "Calc" tag is never hidden by HideInfoToolTip, which acts only on "InfoImage". A
            ' summary tip goes away through HideSelectionSummary.
            NewToolTipInInfo.Tag = "Calc"
            UltraToolTipManager1.SetUltraToolTip(SuperMDP1, NewToolTipInInfo)
            UltraToolTipManager1.ShowToolTip(SuperMDP1, Cursor.Position)
        Else
            ' GetSetting reads the per-user VB settings store. The default "1" means the info tip
            ' shows when the setting has never been written.
            Dim ShowInfotips As String = GetSetting("CybenixTrader", "Options", "ShowTips", "1")
            If ShowInfotips = "0" Then
                Exit Sub
            End If
            Dim ToolTipInfoText As String = "Hi there, " & ControlChars.NewLine & ControlChars.NewLine & "    Now you can drag the mouse" & ControlChars.NewLine & ControlChars.NewLine & "    See accumulated Qty and Avg Price " & ControlChars.NewLine & ControlChars.NewLine & "    Let go of the mouse to Buy or Sell." & ControlChars.NewLine & ControlChars.NewLine & "    The image here explans more. " & ControlChars.NewLine & ControlChars.NewLine & ControlChars.NewLine & "To stop seeing this info tip, please go to " & ControlChars.NewLine & "Help-> Options-> Stop showing help tips"
            ' ToolTipImage.None drops the standard icon, so the only picture is the resource image
            ' set just below.
            Dim NewToolTipInInfo As New UltraToolTipInfo("", ToolTipImage.None, ToolTipInfoText, DefaultableBoolean.True)
            NewToolTipInInfo.Appearance.Image = My.Resources.F002
            NewToolTipInInfo.Appearance.BackColor = Color.LightSeaGreen
            NewToolTipInInfo.Appearance.BackColor2 = Color.Navy
            NewToolTipInInfo.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
            NewToolTipInInfo.Appearance.ForeColor = Color.White
            NewToolTipInInfo.Tag = "InfoImage"
            UltraToolTipManager1.SetUltraToolTip(SuperMDP1, NewToolTipInInfo)
            UltraToolTipManager1.ShowToolTip(SuperMDP1, Cursor.Position)

        End If
    End Sub
    ''' <summary>
    ''' Handler for the ShowSelectionSummary event of both depth controls. The empty Catch means a
    ''' tooltip failure never propagates back into the control that raised the event.
    ''' </summary>
    Private Sub ShowSelectionSummary(ByVal AvgPrice As Double, ByVal Volume As Double, ByVal InfoTip As Boolean)
        Try
            InitializeToolTipInfo(AvgPrice, Volume, InfoTip)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Hides whatever tooltip the manager is showing, whatever its tag.
    ''' </summary>
    Private Sub HideSelectionSummary()
        UltraToolTipManager1.HideToolTip()
    End Sub
    Private Sub HideInfoToolTip(ByVal sender As Object, ByVal e As Infragistics.Win.UIElementEventArgs) Handles SuperMDP1.TTipGrid_MouseLeaveElement, Mdp1.TTipGrid_MouseLeaveElement
        Try
            ' The sub exits only when neither tooltip carries a tag. Any exception from either read
            ' falls into the empty Catch.
            If UltraToolTipManager1.GetUltraToolTip(SuperMDP1).Tag Is Nothing AndAlso UltraToolTipManager1.GetUltraToolTip(Mdp1).Tag Is Nothing Then
                Exit Sub
            End If
            ' Or, not OrElse, evaluates both tag reads. The tooltip is hidden when either depth
            ' control carries the "InfoImage" tag, so a "Calc" summary stays up as the mouse
            ' crosses grid elements.
            If Object.Equals(UltraToolTipManager1.GetUltraToolTip(SuperMDP1).Tag, "InfoImage") Or Object.Equals(UltraToolTipManager1.GetUltraToolTip(Mdp1).Tag, "InfoImage") Then
                UltraToolTipManager1.HideToolTip()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills the order fields as a sell from a depth event. While an existing order is being
    ''' modified, a buy order (BuySell "1") ignores sell clicks, so the order side cannot change. A
    ''' price of exactly 99999 means a market order.
    ''' </summary>
    Private Sub Call4Sell(ByVal Price As Double, ByVal Volume As Double)
        Try
            If isModifying Then
                If BuySell = "1" Then
                    Exit Sub
                End If
            End If
            ' The custodian row index and enabled state are captured before the mode switch, so
            ' they can be put back after setSellMode and the field updates.
            Dim SavedCatCusTabIndex As Integer = 0
            Dim CboCustodianState As Boolean = CboCustodian.Enabled
            Try
                If CboCustodian.Rows.Count > 0 Then
                    SavedCatCusTabIndex = CboCustodian.SelectedRow.Index
                End If
            Catch ex As Exception
                ' If there is no selected row, reading its Index throws, and the saved index falls
                ' back to the first row.
                SavedCatCusTabIndex = 0
            End Try

            setSellMode()
            txtqty.Text = Format(Volume, QtyDecimalsFormatString)
            ' Market case: the price is zeroed and locked and the market box is checked.
            ' txtPrice_ValueChanged is then called directly so its logic runs for the zeroed
            ' price.
            If Price = 99999 Then
                txtPrice.Text = "0"
                txtPrice.Enabled = False
                chkMarketValue.Checked = True
                txtPrice_ValueChanged(Nothing, Nothing)
            Else
                ' "#,#0.0#######" keeps at least one and up to eight decimals, so 1234.25 becomes
                ' "1,234.25" and 0.5 becomes "0.5".
                txtPrice.Text = Format(Price, "#,#0.0#######")
                txtPrice.Enabled = True
                chkMarketValue.Checked = False

            End If

            ' The custodian is restored by position, not by value. With no rows, the text is
            ' simply cleared.
            If CboCustodian.Rows.Count > 0 Then
                CboCustodian.SelectedRow = CboCustodian.Rows(SavedCatCusTabIndex)

            Else
                CboCustodian.Text = ""
            End If
            ' While modifying, the custodian is always locked. Otherwise it returns to the enabled
            ' state it had before this call.
            If isModifying Then
                CboCustodian.Enabled = False
            Else
                CboCustodian.Enabled = CboCustodianState
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Mirror of Call4Sell for the buy side. A sell order being modified (BuySell "-1") ignores buy
    ''' clicks. Here a market order is signalled by any negative price, not 99999. The selected tab
    ''' is also saved by key and reselected after setBuyMode.
    ''' </summary>
    Private Sub Call4Buy(ByVal Price As Double, ByVal Volume As Double)
        Try
            If isModifying Then
                If BuySell = "-1" Then
                    Exit Sub
                End If
            End If
            ' Read before setBuyMode, so the user stays on the tab they were on once the buy
            ' fields are filled.
            Dim TabKey As String = UltraTabControl1.SelectedTab.Key
            Dim SavedCatCusTabIndex As Integer = 0
            Dim CboCustodianState As Boolean = CboCustodian.Enabled
            Try
                If CboCustodian.Rows.Count > 0 Then
                    SavedCatCusTabIndex = CboCustodian.SelectedRow.Index
                End If
            Catch ex As Exception
                SavedCatCusTabIndex = 0
            End Try

            setBuyMode()
            txtqty.Text = Format(Volume, QtyDecimalsFormatString)
            If Price < 0 Then
                txtPrice.Text = "0"
                txtPrice.Enabled = False
                chkMarketValue.Checked = True
                txtPrice_ValueChanged(Nothing, Nothing)
            Else
                txtPrice.Text = Format(Price, "#,#0.0#######")
                txtPrice.Enabled = True
                chkMarketValue.Checked = False
            End If
            UltraTabControl1.SelectedTab = UltraTabControl1.Tabs(TabKey)

            If CboCustodian.Rows.Count > 0 Then
                CboCustodian.SelectedRow = CboCustodian.Rows(SavedCatCusTabIndex)
            Else
                CboCustodian.Text = ""
            End If
            If isModifying Then
                CboCustodian.Enabled = False
            Else
                CboCustodian.Enabled = CboCustodianState
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "SubsForm.shown, Page Control, Eneble Disble"
    ''' <summary>
    ''' Runs when the form is first displayed, unless it is already closed. It attaches the depth,
    ''' watchlist and cash-control handlers, then adjusts the UI and starts the background work.
    ''' Each optional step has its own Try, so one failure does not stop the rest.
    ''' </summary>
    Private Sub frmConsol_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        If IsClosed Then
            Exit Sub
        End If
        Dim t1 As Threading.Thread

        AddHandler Master.objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
        ' Both depth controls raise the same four events into the same handlers, so a click on
        ' either one fills this form in the same way.
        AddHandler SuperMDP1.DepthToSell, AddressOf Call4Sell
        AddHandler SuperMDP1.DepthToBuy, AddressOf Call4Buy
        AddHandler SuperMDP1.ShowSelectionSummary, AddressOf ShowSelectionSummary
        AddHandler SuperMDP1.HideSelectionSummary, AddressOf HideSelectionSummary
        AddHandler Mdp1.DepthToSell, AddressOf Call4Sell
        AddHandler Mdp1.DepthToBuy, AddressOf Call4Buy
        AddHandler Mdp1.ShowSelectionSummary, AddressOf ShowSelectionSummary
        AddHandler Mdp1.HideSelectionSummary, AddressOf HideSelectionSummary
        ' Removing before adding keeps SetGLValueEventHandler1 attached exactly once, so one GL
        ' value is not handled twice. RemoveHandler on a handler that is not attached does
        ' nothing.
        RemoveHandler UczCashCntrl1.SetGLValueHandler, AddressOf SetGLValueEventHandler1
        AddHandler UczCashCntrl1.SetGLValueHandler, AddressOf SetGLValueEventHandler1
        Try
            ' Client users do not see the "user" tab. A missing tab key throws into the empty
            ' Catch.
            If Master.UserType = "client" Then
                UltraTabControl1.Tabs("user").Visible = False
            End If
        Catch ex As Exception

        End Try
        Try
            If Master.IsTabadulHub Then
                LinkQuickAction.Visible = False
            End If
        Catch ex As Exception

        End Try
        Try
            ' Selects the first price type by default. An empty list throws and is ignored.
            cbopricetype.SelectedIndex = 0

        Catch ex As Exception

        End Try
        SetUpToolsTips()
        Try
            ' getToken runs through TokenTasksForCalling.StartNew, so the Shown handler does not
            ' wait for it.
            TokenTasksForCalling.StartNew(Sub() getToken())

        Catch ex As Exception


        End Try

        Try
            UltraTabControl2.UseAppStyling = False

        Catch ex As Exception

        End Try

        ' A Thread is a foreground thread by default, so showinDiffrentThread keeps the process
        ' alive until it returns, unlike the task above.
        t1 = New Threading.Thread(AddressOf showinDiffrentThread)
        t1.Start()

        Try
            AddHandler UczCashCntrl1.CashGrid.AfterColPosChanged, AddressOf UczCashCntrl1.CashGrid_AfterColPosChanged
            AddHandler UczCashCntrl1.CashGrid.AfterColRegionSize, AddressOf UczCashCntrl1.CashGrid_AfterColRegionSize
        Catch ex As Exception

        End Try
        Try
            SetupTheOrdersTab()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Handles a GL balance sent by the cash control. It switches to the RDsh option, then sets the
    ''' side from the sign and the value from the size. For example, -2500 gives sell mode with
    ''' txtValue "2500", and 0 or more gives buy mode.
    ''' </summary>
    Private Sub SetGLValueEventHandler1(ByVal GLBalance As Decimal)

        If IsClosed Then
            Exit Sub
        End If
        Try
            RDsh.Checked = True
            ' The CheckedChanged handler is called directly as well, so its logic runs even when
            ' RDsh was already checked and no change event fires.
            RDsh_CheckedChanged(Nothing, Nothing)
            ' DoEvents processes pending window messages, such as repaints from the option switch,
            ' before the mode and value are set.
            Application.DoEvents()
            If Not isModifying Then
                If GLBalance < 0 Then
                    setSellMode()
                Else
                    setBuyMode()
                End If
            Else
                ' While modifying, a BuySell whose Val is 2 stops here. Val of a non-numeric
                ' string is 0, so it does not stop. A modified order never gets its value
                ' overwritten.
                If Val(BuySell) = 2 Then
                    Exit Sub
                End If

            End If
            If Not isModifying Then
                txtValue.Text = Math.Abs(GLBalance).ToString
                Try
                    ' Focus goes to the price when more than one character of symbol text is
                    ' present. Otherwise it goes to the symbol box so a symbol can be entered.
                    If cbSymbols.UltraTextEditor1.Text.Length > 1 Then
                        txtPrice.Focus()
                    Else
                        cbSymbols.UltraTextEditor1.Focus()
                    End If
                Catch ex As Exception

                End Try
                CalculateValue()
                DoingComme = False
                calcCom()
            Else
                Try

                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Sets static tooltips on txtUName and PicJust4CursorLocation in the same gradient as the
    ''' depth tips. Each is in its own Try, so a failure on one does not skip the other. These are
    ''' separate controls from SuperMDP1, so InitializeToolTipInfo never replaces them.
    ''' </summary>
    Private Sub SetUpToolsTips()
        Try
            Dim btracker As New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo
            btracker.Appearance.BackColor = Color.LightSeaGreen
            btracker.Appearance.BackColor2 = Color.Navy
            btracker.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
            btracker.Appearance.ForeColor = Color.White
            btracker.ToolTipTitle = "Search Tip"
            btracker.ToolTipText = "Enter Customer Number, Name, Mobile, or NIN"
            btracker.ToolTipImage = Infragistics.Win.ToolTipImage.Info
            UltraToolTipManager1.SetUltraToolTip(txtUName, btracker)
        Catch ex As Exception

        End Try

        Try
            Dim btracker1 As New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo
            btracker1.Appearance.BackColor = Color.LightSeaGreen
            btracker1.Appearance.BackColor2 = Color.Navy
            btracker1.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
            btracker1.Appearance.ForeColor = Color.White
            btracker1.ToolTipTitle = ""
            btracker1.ToolTipText = "Double click to copy the value."
            UltraToolTipManager1.SetUltraToolTip(PicJust4CursorLocation, btracker1)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ScrollOrderRow(ByVal user As String)
        Try

        Catch ex As Exception

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Opens an independent frmConsol4 in buy mode. setBuyMode is called before Show, so before the
    ''' new form's Shown handler runs.
    ''' </summary>
    Private Sub NewBuyWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If IsClosed Then
            Exit Sub
        End If
        Dim NewConsol As New frmConsol4
        NewConsol.setBuyMode()
        NewConsol.Show()
    End Sub
    Private Sub NewSellWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If IsClosed Then
            Exit Sub
        End If
        Dim NewConsol As New frmConsol4
        NewConsol.setSellMode()
        NewConsol.Show()
    End Sub
    ''' <summary>
    ''' Ignored while modifying, so an existing order's side cannot change from the menu. Unlike
    ''' SwitchToBuy_Click1, it does not recalculate value or commission.
    ''' </summary>
    Private Sub BUYToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If IsClosed Then
            Exit Sub
        End If
        If Me.isModifying Then
            Exit Sub
        End If
        setBuyMode()
    End Sub
    Private Sub SELLToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If IsClosed Then
            Exit Sub
        End If
        If Me.isModifying Then
            Exit Sub
        End If
        setSellMode()
    End Sub
    ''' <summary>
    ''' Selecting all on mouse down lets typing replace the whole quantity.
    ''' </summary>
    Private Sub txtqty_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtqty.MouseDown
        If IsClosed Then
            Exit Sub
        End If
        If txtqty.Text.Length > 0 Then
            txtqty.SelectAll()
        End If

    End Sub

    Private Sub txtPrice_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtPrice.MouseDown
        If IsClosed Then
            Exit Sub
        End If
        If txtPrice.Text.Length > 0 Then
            txtPrice.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' Unlike the menu item, there is no isModifying check. Value and commission are recalculated
    ''' after the side changes.
    ''' </summary>
    Private Sub SwitchToBuy_Click1(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsClosed Then
            Exit Sub
        End If
        setBuyMode()
        CalculateValue()
        calcCom()
    End Sub
    Private Sub SwitchToSell_Click1(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsClosed Then
            Exit Sub
        End If
        setSellMode()
        CalculateValue()
        calcCom()
    End Sub
    Private Sub UltraGrid2_AfterRowInsert(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs) Handles UltraGrid2.AfterRowInsert

    End Sub
    ''' <summary>
    ''' Records the sorted column in SortIndex and clears the header images on columns 0 and 4. It
    ''' then puts an up or down arrow, right aligned, on the sorted column. For example, an
    ''' ascending sort on column 4 shows ImageUp on column 4's header.
    ''' </summary>
    Private Sub UltraGrid2_AfterSortChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BandEventArgs) Handles UltraGrid2.AfterSortChange
        If IsClosed Then
            Exit Sub
        End If
        SortIndex = UltraGrid2.DisplayLayout.Bands(0).SortedColumns(0).Index
        UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Appearance.Reset()
        UltraGrid2.DisplayLayout.Bands(0).Columns(4).Header.Appearance.Reset()

        If UltraGrid2.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending Then
            UltraGrid2.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.ImageHAlign = HAlign.Right
            UltraGrid2.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.Image = Definitions.ImageUp
        Else
            UltraGrid2.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.ImageHAlign = HAlign.Right
            UltraGrid2.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.Image = Definitions.ImageDown
        End If
    End Sub
    ''' <summary>
    ''' Escape clears price and quantity and returns to the symbol box, and Shift+Tab jumps to the
    ''' symbol editor. Up and Down change the quantity by one unit in its last decimal place.
    ''' </summary>
    Private Sub txtqty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtqty.KeyDown
        If IsClosed Then
            Exit Sub
        End If

        Try
            If e.KeyCode = Keys.Escape Then
                txtPrice.Text = ""
                txtqty.Text = ""
                cbSymbols.Focus()
                cbSymbols.UltraTextEditor1.SelectAll()
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        If e.Shift And e.KeyCode = Keys.Tab Then
            cbSymbols.UltraTextEditor1.Focus()
            e.Handled = True
        End If
        If e.KeyCode = Keys.Up Then
            Dim Decimals As Integer = Master.GetQtyDecimal(SelectedTID)
            ' Example: with 2 quantity decimals the step is 0.01, so "1,234.50" loses its commas,
            ' becomes 1234.5 + 0.01, and FormatNumber shows "1,234.51".
            Dim StepSize As Double = (10 ^ (-1 * Decimals))
            txtqty.Text = FormatNumber(Val(txtqty.Text.Replace(",", "")) + StepSize, Decimals)
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            Dim Decimals As Integer = Master.GetQtyDecimal(SelectedTID)
            Dim StepSize As Double = (10 ^ (-1 * Decimals))
            ' Decreasing only when the value is at least one step keeps the quantity from going
            ' negative. With 0 decimals, "0" stays "0". The key is marked handled either way.
            If (Val(txtqty.Text.Replace(",", "")) >= StepSize) Then
                txtqty.Text = FormatNumber(Val(txtqty.Text.Replace(",", "")) - StepSize, Decimals)
                e.Handled = True
            End If
            e.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' Remembers the symbol text and ticker ID in use when the custodian box loses focus. If no
    ''' symbol row is selected, the ticker read throws and the previous ID is kept.
    ''' </summary>
    Private Sub CboCustodian_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCustodian.Leave
        If IsClosed Then
            Exit Sub
        End If
        lastSymbolSelectedForCus = Me.cbSymbols.UltraTextEditor1.Text
        Try
            lastTickerIDSelectedForCus = CObj(cbSymbols.Selected_Row.Cells("TickerID").Value).ToString
        Catch ex As Exception

        End Try

    End Sub
    Private Sub cboDays_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If IsClosed Then
            Exit Sub
        End If
        Dim intKey As Integer = Asc(e.KeyChar)
        ' Backspace (8) always passes through. Every other key is swallowed while cboDays is
        ' hidden.
        If intKey = 8 Then Exit Sub

        If cboDays.Visible = True Then
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub cbosub_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbosub.Leave
        If IsClosed Then
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Toggles the side: BuySell "1" switches to sell, and any other value, including "-1",
    ''' switches to buy. There is no isModifying check here.
    ''' </summary>
    Private Sub Switch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Switch.Click
        If IsClosed Then
            Exit Sub
        End If
        If BuySell = "1" Then
            setSellMode()
            CalculateValue()
            calcCom()
        Else
            setBuyMode()
            CalculateValue()
            calcCom()
        End If
    End Sub
    ''' <summary>
    ''' Runs on ValueChanged. It shows the same stop fields as the AfterCloseUp
    ''' handler below, but it moves no focus and has no IsClosed check. Codes 101 and 102 show the
    ''' stop price; 105 checks market value but nothing here ever unchecks it.
    ''' </summary>
    Private Sub cboInst_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboInst.ValueChanged
        If cboInst.Value = 101 Or cboInst.Value = 102 Then
            lblstop.Visible = True
            txtStopPrice.Visible = True
        Else
            lblstop.Visible = False
            txtStopPrice.Visible = False
        End If
        If cboInst.Value = 105 Then chkMarketValue.Checked = True
    End Sub
    ''' <summary>
    ''' Runs on AfterCloseUp. Both handlers fire for one pick, so the stop fields
    ''' end in the same state either way, and only this path focuses txtStopPrice.
    ''' </summary>
    Private Sub cboInst_AfterCloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboInst.AfterCloseUp
        If IsClosed Then
            Exit Sub
        End If
        If cboInst.Value = 101 Then
        Else
        End If

        If cboInst.Value = 101 Or cboInst.Value = 102 Then
            lblstop.Visible = True
            txtStopPrice.Visible = True
            txtStopPrice.Focus()
        Else
            lblstop.Visible = False
            txtStopPrice.Visible = False
        End If
        If cboInst.Value = 105 Then
            chkMarketValue.Checked = True
        Else
        End If
    End Sub
#End Region

End Class
End Namespace
