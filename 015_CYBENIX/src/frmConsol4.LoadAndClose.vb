' Runs the order-entry console form's currency lookup, its menu and keyboard actions, and its load
' and close lifecycle. Load sets up the form. It shows or hides controls by user type, language
' and Master flags, turns the Tag into a ConsoleInfoTag, and attaches handlers to child controls.
' Closing sets the shared IsClosed flag first, so most other members here return at once. It then
' detaches handlers from Master objects, closes and disposes the child depth and position
' controls, and saves grid layouts. FormClosed stops and disposes the repeating timer. CleanMe
' switches the console to another user id and resets its grids and entry fields.
Option Compare Text

Imports System.Data.OleDb
Imports System.ServiceModel
Imports System.Threading
Imports System.Windows
Imports System.Windows.Forms
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports WIE2

Imports CYBENIX.Queries
Imports System.ComponentModel
Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scans dtCurnC row by row and returns the name of the first row whose column 0 equals C
    ''' numerically: column 1 when LanID is 1, otherwise column 2. If the form is closed, nothing
    ''' matches or an exception is logged, the function ends without Return and yields Nothing.
    ''' </summary>
    Private Function GetCurrency(C As String, LanID As Integer) As String
        If IsClosed = True Then Exit Function

        Try
            Dim intCounter As Integer
            For intCounter = 0 To Master.ObjDsAll.dtCurnC.Rows.Count - 1
                ' Val compares numbers, not text, so C = "012" matches a row whose key is 12, and
                ' "12abc" also reads as 12.
                If Val(C) = Val(Master.ObjDsAll.dtCurnC.Rows(intCounter).Item(0)) Then
                    If LanID = 1 Then
                        Return (Master.ObjDsAll.dtCurnC.Rows(intCounter).Item(1).ToString)
                    Else
                        Return (Master.ObjDsAll.dtCurnC.Rows(intCounter).Item(2).ToString)
                    End If
                End If
            Next
        Catch ex As Exception
            Master.Logger("TradeStation: Get Curncies  Function   ", Now, ex.ToString)
        End Try

    End Function
    Private Sub Add_Update_CashData(Cur, Bal, AFT, AFW, RES)

        If IsClosed = True Then Exit Sub

    End Sub

    Private Sub SellToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SellToolStripMenuItem.Click

        If IsClosed = True Then Exit Sub

        setSellMode()
    End Sub

    Private Sub BuyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuyToolStripMenuItem.Click
        If IsClosed = True Then Exit Sub

        setBuyMode()

    End Sub
    Private Sub PreTradesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreTradesToolStripMenuItem.Click
        If IsClosed = True Then Exit Sub

        Try
        Catch ex As Exception
            Master.Logger("TradeStation: Open PreTrades  Function   ", Now, ex.ToString)
        End Try
    End Sub


    Private Sub MarketDepthToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarketDepthToolStripMenuItem.Click
        If IsClosed = True Then Exit Sub

        Try
            ' Each click creates a new depth-mode window, filled with the symbol text and ticker
            ' currently shown here; no existing window is reused.
            Dim FrmFullQ As New frmFullQutes(frmFullQutes.WindowMode.Depth)
            FrmFullQ.cbSymbols.Text = Me.cbSymbols.UltraTextEditor1.Text
            FrmFullQ.SelectedTicker = Me.TickerId
            FrmFullQ.Show()
        Catch ex As Exception
            Master.Logger("TradeStation: Open MarketDepth  Function   ", Now, ex.ToString)
        End Try
    End Sub
#Region "Form Closes and Open and Keys  "

    Private Sub frmConsol_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            If DoItEveryXTimer IsNot Nothing Then

                ' Change(-1, -1) stops the timer from firing again. Disposal is put off about a
                ' second on a background task, giving a callback already in progress time to end
                ' first.
                DoItEveryXTimer.Change(-1, -1)
                Task.Factory.StartNew(Sub()
                                          Thread.Sleep(1000)
                                          DoItEveryXTimer.Dispose()
                                      End Sub)
            End If


            Me.Dispose()
            ' Forces a full garbage collection straight after disposing the form.
            GC.Collect()

        Catch ex As Exception
        End Try
    End Sub
    Private Sub frmConsol_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Set before anything else, so handlers that check IsClosed return at once while controls
        ' are being torn down below.
        IsClosed = True

        ' The form is hidden first so the disposal of its controls below is not seen on screen.
        Me.Hide()
        Try
            cbSymbols.Dispose()
        Catch ex As Exception
        End Try
        Try
            ' Detaches this form and its child controls from events of long-lived Master objects,
            ' so they stop calling into a closed form. All the detaches share one Try, so an
            ' exception in one skips those after it.
            RemoveHandler Master.objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
            RemoveHandler Master.GoBack, AddressOf SetBack
            RemoveHandler Master.GoFront, AddressOf SetFront
            RemoveHandler Master.objMasterAPIConnection.OrderqtyisChanged, AddressOf OrderQtyChanged
            RemoveHandler Master.GoBack, AddressOf SetBack
            RemoveHandler Master.GoFront, AddressOf SetFront
            RemoveHandler cbSymbols.UltraTextEditor1.Leave, AddressOf cbSymbols_Leave
            RemoveHandler cbSymbols.UltraTextEditor1.GotFocus, AddressOf cbSymbols_GotFocus

            RemoveHandler SuperMDP1.Escaping, AddressOf Me.Escaping
            RemoveHandler Mdp1.Escaping, AddressOf Me.Escaping
            RemoveHandler IgroupConsol2.FullQouteRequest, AddressOf Master.frm.WatchList1_FullQouteRequest
            RemoveHandler IgroupConsol2.MarketDepthEvent, AddressOf Master.frm.WatchList1_MarketDepthEvent
            RemoveHandler IgroupConsol2.PreTradesEvent, AddressOf Master.frm.WatchList1_PreTradesEvent
            RemoveHandler Master.objfrmConnectionManager.WatchlistData, AddressOf Me.WatchlistData
            RemoveHandler Master.ReflictTemplateToTabs, AddressOf IgroupConsol2.ReflictTemplateView


            RemoveHandler SuperMDP1.DepthToSell, AddressOf Call4Sell
            RemoveHandler SuperMDP1.DepthToBuy, AddressOf Call4Buy

            RemoveHandler SuperMDP1.ShowSelectionSummary, AddressOf ShowSelectionSummary
            RemoveHandler SuperMDP1.HideSelectionSummary, AddressOf HideSelectionSummary

            RemoveHandler Mdp1.DepthToSell, AddressOf Call4Sell
            RemoveHandler Mdp1.DepthToBuy, AddressOf Call4Buy

            RemoveHandler Mdp1.ShowSelectionSummary, AddressOf Me.ShowSelectionSummary
            RemoveHandler Mdp1.HideSelectionSummary, AddressOf Me.HideSelectionSummary
            RemoveHandler Master.StartUpdateManageOrder, AddressOf IgroupConsol2.StartUpdate
            RemoveHandler Master.StopUpdateManageOrder, AddressOf IgroupConsol2.StopUpdate
            RemoveHandler UczCashCntrl1.CashGrid.AfterColPosChanged, AddressOf UczCashCntrl1.CashGrid_AfterColPosChanged
            RemoveHandler UczCashCntrl1.CashGrid.AfterColRegionSize, AddressOf UczCashCntrl1.CashGrid_AfterColRegionSize
        Catch ex As Exception
        End Try


        ' Each depth control gets Closeme before it is disposed in the blocks below.
        SuperMDP1.Closeme()

        SuperMDP2.Closeme()

        Mdp1.Closeme()

        Try
            SuperMDP1.Dispose()
            SuperMDP2.Dispose()
        Catch ex As Exception
        End Try
        Try
            Mdp1.Dispose()
        Catch ex As Exception
        End Try

        Try


            Me.cbSymbols.StopTimer()
        Catch ex As Exception
        End Try


        Try


            ' A layout is saved only if DataFilledAtLeastOnce is set, so a console closed before
            ' any data arrived saves nothing. The control is disposed either way.
            If DataFilledAtLeastOnce Then UczPositions1.CallSaveLayout4ConsoleEvent()
            UczPositions1.Dispose()
        Catch ex As Exception
            Master.Logger("Saving UczPositions1 in Console4 ", Now, ex.ToString)
        End Try

        Try
            If DataFilledAtLeastOnce Then UczCashCntrl1.CallSaveLayout4ConsoleEvent()
            UczCashCntrl1.Dispose()
        Catch ex As Exception
            Master.Logger("Saving UczCashCntrl1 in Console4 ", Now, ex.ToString)
        End Try

        Try
            ' Columns are fitted to the visible rows before the layout is saved, so the stored
            ' widths reflect that fit.
            Me.IgroupConsol2.iGridgrouped.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
            Me.IgroupConsol2.iGridgrouped.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows, True)

            If DataFilledAtLeastOnce Then IgroupConsol2.CallSaveLayout4ConsoleEvent()
            IgroupConsol2.Dispose()
        Catch ex As Exception
            Master.Logger("disposing IgroupConsol2 in Console4 ", Now, ex.ToString)
        End Try

        Try
            ' When the console was opened from a chart to modify an order and no failure was sent
            ' back to the chart, the shadow order and its line are removed from the chart.
            If CalledFromChartToModify = True Then
                If RepliedFailModifyToChart = False Then
                    Call Master.RemoveShadowOrderFromChart(SelectedTID, OrderIDx, PriceX, Qtyx, TradeTypex, selectedUser, 3)
                    Master.CallRemoveShadowLine(SelectedTID, OrderIDx)
                End If
            End If
        Catch ex As Exception
            Master.Logger("TradeStation : FormClosing () ", Now, ex.Message & " | " & ex.StackTrace)
        End Try
        Try
            ' The Holding grid layout is saved only when the grid has rows. It goes to consAR.xml
            ' when Master.Lang is 1 and to consw.xml for any other value.
            If Holding.Rows.Count > 0 Then
                If Not Master.Lang = 1 Then
                    Me.Holding.DisplayLayout.Save(Master.MyDataPath & "consw.xml", PropertyCategories.All)
                Else
                    Me.Holding.DisplayLayout.Save(Master.MyDataPath & "consAR.xml", PropertyCategories.All)
                End If
            End If
        Catch ex As Exception
            Master.Logger("Saving Holdings in Console4 ", Now, ex.ToString)
        End Try
        Try
            ' The popup is closed only when the popupopen flag is set and frmpop exists.
            If popupopen And Not IsNothing(frmpop) Then
                Me.frmpop.Close()
            End If
        Catch ex As Exception
        End Try

    End Sub
    Private Sub frmConsol_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form, which runs FormClosing.
        If e.KeyCode = Keys.Escape Then

            Me.Close()


        End If

        ' F1 calls setBuyMode only when BuySell is not 1, and F2 calls setSellMode only when it is
        ' 1, so each key acts only when it changes the mode.
        If e.KeyCode = Keys.F1 And CInt(BuySell) <> 1 Then
            setBuyMode()

        End If

        If e.KeyCode = Keys.F2 And CInt(BuySell) = 1 Then
            setSellMode()

        End If

    End Sub
#End Region
    Public Sub UpdateData()


    End Sub
    ''' <summary>
    ''' This looks up a public property by the given name. Reflection throws when the name matches
    ''' more than one property.
    ''' </summary>
    Function checkProperty(objectt As Object, propertyy As String) As Boolean
        ' GetProperty matches the name case-sensitively. A Nothing argument throws at GetType, and
        ' the caller in the load handler catches that for each control.
        Dim type = objectt.[GetType]()
        Return If(type.GetProperty(propertyy) IsNot Nothing, True, False)
    End Function
    Private Sub frmConsol2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try


            ' Brokers read ShowNIN from saved user settings, defaulting to False, and see the
            ' Historical tab only when Master allows it. Other users never see NIN or Historical,
            ' and cbosub and the name label are widened or moved into the freed space.
            If (Master.UserType = "broker") Then
                Master.ShowNININconsole = CBool(GetSetting("CybenixTrader", "Console", "ShowNIN", CStr(False)))

                If (Not Master.ShowConsoleHistoricalOrdersTab) Then
                    UltraTabControl2.Tabs("Historical").Visible = False
                Else
                    UltraTabControl2.Tabs("Historical").Visible = True
                End If
            Else
                Master.ShowNININconsole = False
                cbosub.Width = 253

                PicUserInfo.Visible = False
                lblname1.Left = PictureBox1.Left + (PictureBox1.Width) + 3


                UltraTabControl2.Tabs("Historical").Visible = False
            End If


            ' With NIN hidden and Lang 0, the sub-user label and combo take the positions the NIN
            ' label and box held.
            If Master.ShowNININconsole = False Then
                lblshownin.Visible = False
                txtNINID.Visible = False
                If Master.Lang = 0 Then
                    Me.lblSub.Left = lblshownin.Left

                    cbosub.Left = txtNINID.Left
                End If
            End If

            ' The refresh menu item and picture stay visible only for non-client users when
            ' ShowOnlyMyOrdersAndCustomers is True.
            If Master.ShowOnlyMyOrdersAndCustomers = False Or Master.UserType = "client" Then
                Me.MnuForceRefreshCustomerOrders.Visible = False
                Me.PicRefreshUser.Visible = False
            End If

        Catch ex As Exception
        End Try

        Try
            ' Tag may arrive as Nothing, as a plain value or as a ConsoleInfoTag. A plain value
            ' sets IsCalled only when its text equals "Called", and under Option Compare Text
            ' "called" matches too. In every case Tag ends up holding MyConsoleInfoTag.
            If (Me.Tag IsNot Nothing) Then

                If (Not TypeOf (Me.Tag) Is ConsoleInfoTag) Then
                    Dim tagAsString = Me.Tag.ToString()
                    If tagAsString = "Called" Then
                        Me.MyConsoleInfoTag.IsCalled = True
                    Else
                        Me.MyConsoleInfoTag.IsCalled = False
                    End If
                End If
                Me.Tag = MyConsoleInfoTag
            Else
                Me.MyConsoleInfoTag.IsCalled = False
                Me.Tag = MyConsoleInfoTag
            End If

        Catch ex As Exception
            Master.Logger("Console4 Load.fix.tag  ", Now, ex.ToString)
        End Try



        Try
            cbosub.DataSource = Me.MyObjSubUsers.DtSubUser
        Catch ex As Exception
        End Try
        Try
            Me.SuperMDP1.BSmode()
        Catch ex As Exception
        End Try

        AddHandler IsAuthorizedAccess, AddressOf SetAuthorized

        Try
            ' Client users skip the basket and user controls, and tabbing starts at the symbol,
            ' then quantity, price and market-value box.
            If Master.UserType = "client" Then
                Me.CkBasketOrder.Visible = False
                Me.cboUsers.TabStop = False

                Me.cbSymbols.TabIndex = 0
                Me.txtqty.TabIndex = 1
                Me.txtPrice.TabIndex = 2
                Me.chkMarketValue.TabIndex = 3

            End If

            UczPositions1.TabStop = False
            UczCashCntrl1.TabStop = False
            lblPrice.TabStop = False
            lblTPSLDetails.TabStop = False
        Catch ex As Exception
        End Try


        Me.UczPositions1.LoadPS2()

        Try
            ' Turns off app styling on every Panel3 control that has a UseAppStyling property. The
            ' assignment is late-bound and ignores case, unlike the reflection check. The inner
            ' Try lets the loop go on past a control that fails.
            For Each ContrlX As Object In Me.Panel3.Controls
                Try
                    If checkProperty(ContrlX, "UseAppStyling") Then
                        ContrlX.useAppstyling = False
                    End If
                Catch ex As Exception
                    'never mind
                End Try
            Next
        Catch ex As Exception

        End Try


        ' If the form began closing during the steps above, the handlers below are never attached.
        If IsClosed = True Then Exit Sub

        Try
            AddHandler cbSymbols.UltraTextEditor1.Leave, AddressOf cbSymbols_Leave
            AddHandler cbSymbols.UltraTextEditor1.GotFocus, AddressOf cbSymbols_GotFocus

            AddHandler SuperMDP1.Escaping, AddressOf Me.Escaping
            AddHandler SuperMDP2.Escaping, AddressOf Me.Escaping
            AddHandler Mdp1.Escaping, AddressOf Me.Escaping

            ' Removing before adding keeps SuperMDP2.BidAskPrice attached once, even if this code
            ' runs again.
            RemoveHandler SuperMDP2.BidAskPrice, AddressOf Me.UpdateUnderlyingBidAskPrice
            AddHandler SuperMDP2.BidAskPrice, AddressOf Me.UpdateUnderlyingBidAskPrice

            SuperMDP2.HideCon()
        Catch ex As Exception
        End Try
        Try
            Me.lblLimitDown.Text = "0"
            Me.lblLimitUP.Text = "0"
        Catch ex As Exception
        End Try
        ' With Lang 0, English captions are applied. Columns 1, 2 and 24 are found by position, so
        ' those lines depend on the band's column order. AvgPrice is shown at visible position 11.
        If Master.Lang = 0 Then
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Description"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Symbol"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns("offer").Header.Caption = "Ask"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns("offervol").Header.Caption = "Ask Vol"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns("bid").Header.Caption = "Bid"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns("bidvol").Header.Caption = "Bid Vol"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns("cprice").Header.Caption = "Last"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns("limitup").Header.Caption = "Limit Up"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns("limitdown").Header.Caption = "Limit Down"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(24).Header.Caption = "Market"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(24).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(24).CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns("AvgPrice").Hidden = False
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns("AvgPrice").Header.VisiblePosition = 11
            Me.lblmsg.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            Me.lblmsg.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle

        Else
            ' For any other language, brokers get a fixed caption on lnkUserID.
            If Master.UserType = "broker" Then lnkUserID.Text = "أرقام العملاء"

        End If
        Try
            Me.UczPositions1.loadSettingForConsole()
        Catch ex As Exception
        End Try

        Try
            Me.UczCashCntrl1.loadSettingForConsole("1")
        Catch ex As Exception
        End Try


        Try
            ' Keeps the premium source at exactly one row: 0 rows become 1 empty row, and 3 rows
            ' are cleared to 1 empty row. The grid then needs no scrollbars.
            If Not UltraDataSourcePremuim.Rows.Count = 1 Then
                UltraDataSourcePremuim.Rows.Clear()

                UltraDataSourcePremuim.Rows.Add()
            End If
            Me.iGPremium.DisplayLayout.Scrollbars = Infragistics.Win.UltraWinGrid.Scrollbars.None
        Catch ex As Exception
        End Try


    End Sub

    ' The underlying's bid and ask are kept in these labels' Tags.
    Private lblbidUnderLine As New Label
    Private lblaskUnderLine As New Label
    ''' <summary>
    ''' Handler for SuperMDP2.BidAskPrice; it stores the latest underlying bid and ask as boxed
    ''' Doubles in the label Tags.
    ''' </summary>
    Private Sub UpdateUnderlyingBidAskPrice(ByVal Bid As Double, ByVal Ask As Double)
        Try
            lblbidUnderLine.Tag = Bid
            lblaskUnderLine.Tag = Ask
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Any child depth control that raises Escaping closes the whole console.
    ''' </summary>
    Private Sub Escaping()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Switches the console to user id. The call is ignored when the form is closed or when muid is
    ''' this form's own window handle. Under Option Compare Text the trimmed id is compared with
    ''' txtUName case-insensitively, so only a different id starts the switch.
    ''' </summary>
    Public Sub CleanMe(ByVal id As String, ByVal muid As IntPtr)

        If IsClosed = True Then Exit Sub
        If muid = Me.Handle Then Exit Sub
        Try

            If Not Trim(id) = Trim(txtUName.Text) Then
                txtUName.Text = id
                Dim newUser As String = txtUName.Text
                ' Only a real change of selectedUser rebinds the two grids to new, empty tables
                ' and, unless an order is being modified, resets the order-entry fields.
                If Not newUser = selectedUser Then
                    selectedUser = newUser
                    Dim DtAvailable = New DsObjects.DtAvailableForTradeDataTable
                    Dim DtNewPortf As New DsObjects.DtNewPortfDataTable
                    ' The grid objects are used as lock targets, so this rebinding waits for any
                    ' other code holding a lock on the same grid.
                    SyncLock UltraGrid2
                        UltraGrid2.DataSource = DtAvailable
                        UltraGrid2.DataBind()
                    End SyncLock
                    SyncLock Holding
                        Holding.DataSource = DtNewPortf
                        Holding.DataBind()
                        ' Runs after the rebind because the Holding grid now shows a new table's
                        ' columns.
                        FixHoldingColumns()
                    End SyncLock

                    If Not isModifying Then

                        txtValue.Text = "0"
                        lblCom.Text = "0.00"
                        lblmsg.Text = ""
                        lblmsg.ForeColor = Color.Black
                        lblmsg.BackColor = Color.LightGray


                        lnkPrintOrderDetails.Visible = False

                        lblCom.Text = "0.00"
                        chkMarketValue.Checked = False
                        Me.txtmax.Text = ""
                        Me.txtmin.Text = ""
                    End If

                End If

                ' For client users, doallchecks runs on the new user even when selectedUser did
                ' not change.
                If Master.UserType = "client" Then
                    Master.objMasterAPIConnection.doallchecks(newUser, True)

                End If
                ' isCalled stays False when Tag is Nothing. In that case the custodian list is not
                ' refilled either.
                Dim isCalled As Boolean = False
                If (Me.Tag IsNot Nothing) Then
                    If Not Me.MyConsoleInfoTag.IsCalled Then

                        SyncLock CboCustodian
                            CboCustodian.DataSource = Nothing
                            CboCustodian.Text = ""
                            CboCustodian.Enabled = False
                            FillCustodian()
                        End SyncLock

                    Else
                        'do not change custodian as it is coming from another screen and we simply want to change user name
                        'and selection of fund
                        isCalled = True
                    End If
                End If

                ' MyConsoleInfoTag is replaced by a fresh object that keeps only IsCalled.
                MyConsoleInfoTag = New ConsoleInfoTag
                MyConsoleInfoTag.IsCalled = isCalled
            End If
            ' Runs whenever the call was not ignored, whether or not the id changed, so Enter
            ' submits through cmdSubmit.
            AcceptButton = cmdSubmit
        Catch ex As Exception
        End Try
    End Sub

    Public Sub TheSortIndicatorRemover_Doit(ByVal sender As Object, ByVal e As Infragistics.Win.UIElementAdjustedEventArgs) Handles TheSortIndicatorRemover.Doit
        If IsClosed = True Then Exit Sub


        Dim ConvUIEle As MyUIElement = CType(sender, MyUIElement)
        Dim col As Infragistics.Win.UltraDataGridView.UltraGridComboColumn = CType(ConvUIEle.Tag, Infragistics.Win.UltraDataGridView.UltraGridComboColumn)

    End Sub

    Public Sub ChangLang(ByVal langId As Integer)
        If IsClosed = True Then Exit Sub

    End Sub
End Class
End Namespace
