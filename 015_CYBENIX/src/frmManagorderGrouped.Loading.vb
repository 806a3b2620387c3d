' Sets up the grouped manage-orders form in two stages. The Load handler subscribes to events on
' Master, DataManager and the API connection, binds the symbol combo, points the order grid at
' another pane's grouped data, and hides broker-only controls for other user types. The Shown
' handler binds the filter combos, restores the grid layout through GetLayOut, enables the filter
' controls, and attaches the API-connection handlers if Load failed to. GetLayOut picks a saved
' layout, then a default layout, and otherwise writes the current layout as the default, before
' styling columns and installing sort comparers. Option Compare Text makes string comparisons such
' as UserType = "broker" and the "All Symbols" check case-insensitive.
Option Compare Text

Imports System.IO
Imports WIE2
Imports System.Threading
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Documents.Excel


Namespace CYBENIX
Partial Public Class frmManagorderGrouped

    Inherits System.Windows.Forms.Form
    Private Sub GetLayOut()
        IgroupMaster.addDefhandler()
        Try
            ' Limits column dragging so a column can only move inside its own group.
            IgroupMaster.iGridgrouped.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.WithinGroup
            ' A user-saved layout wins over the default file. When neither file exists, the grid
            ' keeps its design-time layout and that layout is written out as the default.
            If (File.Exists(SetFolder & LayoutMainManageOrdersFileName & ext)) Then
                Using fs As FileStream = File.OpenRead(SetFolder & LayoutMainManageOrdersFileName & ext)
                    ' SetLength sizes the reused stream to the file length, so GetBuffer is large
                    ' enough to take every byte that Read copies into it. Reading into the buffer
                    ' does not move the stream's Position, which is why Shown rewinds it
                    ' beforehand.
                    ManagedOrderLayOut.SetLength(fs.Length)
                    fs.Read(ManagedOrderLayOut.GetBuffer, 0, Fix(fs.Length))
                End Using
                IgroupMaster.iGridgrouped.DisplayLayout.Load(ManagedOrderLayOut)
            ElseIf File.Exists(SetFolder & LayoutManageOrders_Def_FileName & ext) Then
                Using fs As FileStream = File.OpenRead(SetFolder & LayoutManageOrders_Def_FileName & ext)
                    ManagedOrderLayOut.SetLength(fs.Length)
                    fs.Read(ManagedOrderLayOut.GetBuffer, 0, Fix(fs.Length))
                End Using
                IgroupMaster.iGridgrouped.DisplayLayout.Load(ManagedOrderLayOut)
                ' Persists the default layout that was just applied.
                SaveLayOut()
            Else
                IgroupMaster.iGridgrouped.DisplayLayout.Save(SetFolder & LayoutManageOrders_Def_FileName & ext)
            End If
            ' Any language other than en_US gets the non-English captions. An exception anywhere
            ' above, such as a failed file read, skips these captions, but the method still
            ' continues after the Catch.
            If Lang = Charting.Language.en_US Then
                IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns("PFill").ColumnChooserCaption = "PF Indicator"
                IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns("PFill").Header.Caption = "PF"
            Else
                IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns("PFill").ColumnChooserCaption = "مؤشر المنجز جزئيا"
                IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns("PFill").Header.Caption = "م ج"
            End If
        Catch ex As Exception
        End Try
        ' This call and the column styling below sit outside the Try. A missing column key throws
        ' out of GetLayOut, and Shown's Catch then also skips the FullName resize.
        IgroupMaster.ReflictTemplateView()

        With IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns("Expiry")
            ' RowSelect makes a click on these cells select the whole row instead of the single
            ' cell.
            .CellClickAction = CellClickAction.RowSelect
            .CellAppearance.TextHAlign = HAlign.Center
            .CellAppearance.TextVAlign = VAlign.Middle
        End With

        With IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns("BloomBerg")
            .CellClickAction = CellClickAction.RowSelect
            .CellAppearance.TextHAlign = HAlign.Center
            .CellAppearance.TextVAlign = VAlign.Middle
            .Header.Caption = "Bloomberg"
        End With

        With IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns("ISIN")
            .CellClickAction = CellClickAction.RowSelect
            .CellAppearance.TextHAlign = HAlign.Center
            .CellAppearance.TextVAlign = VAlign.Middle
        End With
        With IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns("Description")
            .CellClickAction = CellClickAction.RowSelect
            .CellAppearance.TextHAlign = HAlign.Center
            .CellAppearance.TextVAlign = VAlign.Middle
        End With
        With IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns("CustodianName")
            .CellClickAction = CellClickAction.RowSelect
            .CellAppearance.TextHAlign = HAlign.Center
            .CellAppearance.TextVAlign = VAlign.Middle
            .Header.Caption = "Custodian Code"
        End With
        With IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns("Type")
            .CellAppearance.TextHAlign = HAlign.Center
            .CellAppearance.TextVAlign = VAlign.Middle
        End With
        With IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns("Symbol")
            .CellAppearance.TextHAlign = HAlign.Center
            .CellAppearance.TextVAlign = VAlign.Middle
        End With
        With IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns("Filled")
            .CellAppearance.TextHAlign = HAlign.Center
            .CellAppearance.TextVAlign = VAlign.Middle
        End With
        ' Band 1 is the child band, so the child rows get the same centring as the parent's Filled
        ' column.
        With IgroupMaster.iGridgrouped.DisplayLayout.Bands(1).Columns("Filled")
            .CellAppearance.TextHAlign = HAlign.Center
            .CellAppearance.TextVAlign = VAlign.Middle
        End With
        With IgroupMaster.iGridgrouped.DisplayLayout.Bands(1).Columns("MktTicket")
            .CellAppearance.TextHAlign = HAlign.Center
            .CellAppearance.TextVAlign = VAlign.Middle
        End With

        ' Set after the layout load, so this caption overrides whatever caption the loaded layout
        ' had.
        With IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns("OrderSize")
            If Lang = Charting.Language.en_US Then
                .Header.Caption = "Order Size"
            Else
                .Header.Caption = "حجم الأمر "
            End If
        End With
        Try
            ' Each comparer sits in its own Try, so a missing OrderSize column does not stop the
            ' Date comparer from being installed.
            IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns("OrderSize").SortComparer = New NORVARELCompareigruop
        Catch ex As Exception
        End Try

        Try
            IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns("Date").SortComparer = New NORVARELCompareigruopDate
        Catch ex As Exception
        End Try
        Try
            ' The header checkbox is always shown. Synchronization None stops the grid from
            ' linking the header state to the cell values, so check-all behaviour has to come from
            ' a handler.
            IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns("Chk").Header.CheckBoxVisibility = HeaderCheckBoxVisibility.Always
            IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns("Chk").Header.CheckBoxSynchronization = HeaderCheckBoxSynchronization.None
        Catch ex As Exception
        End Try

    End Sub


    Private Sub frmManagorderGrouped_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The subscriptions are made before any binding, so update start and stop signals raised
        ' during loading already reach the grid and the symbol combo.
        AddHandler Master.StartUpdateManageOrder, AddressOf IgroupMaster.StartUpdate
        AddHandler Master.StopUpdateManageOrder, AddressOf IgroupMaster.StopUpdate
        AddHandler DataManager.StartUpdateSymbols, AddressOf startUpdateSymbol
        AddHandler DataManager.StopUpdateSymbols, AddressOf stopUpdateSymbol
        AddHandler Master.ShowHideGetAllRejectedEV, AddressOf ShowHideBtnGetRejected
        AddHandler Master.DoFilterAfterRefresh, AddressOf doFilter
        ' Auto Reconnect Block  
        If Master.ConnectSelectedUserWithManageOrders Then
            ' Removing first keeps ActiveUserChanged from being attached twice if the form loads
            ' again. RemoveHandler on a handler that is not attached does nothing.
            RemoveHandler Master.ActiveUserChanged, AddressOf ActiveUserChanged
            AddHandler Master.ActiveUserChanged, AddressOf ActiveUserChanged
        End If
        ' Auto Reconnect Block ended here
        lblStartDate.Value = Date.Now
        lblEnddate.Value = Now
        Timer1.Enabled = True

        ' Copies ObjDsAll's tables and rows into DsObjects.
        DsObjects.Merge(ObjDsAll)
        ' The resume calls sit after the Try, so a binding failure still leaves the combo's layout
        ' and row synchronisation resumed.
        SyncLock (Me.cbSymbols)
            cbSymbols.BeginUpdate()
            cbSymbols.SuspendLayout()
            cbSymbols.SuspendRowSynchronization()
            Try

                cbSymbols.DataSource = Master.DtSymbols
                ' Hides the combo's first column.
                cbSymbols.DisplayLayout.Bands(0).Columns(0).Hidden = True

            Catch ex As Exception

            End Try


            cbSymbols.ResumeRowSynchronization()
            cbSymbols.ResumeLayout()
            cbSymbols.EndUpdate()
        End SyncLock


        refreshed = True
        ' The grid shows the orders pane's rows (Igroup2), as the workstation console's grid does.
        Try
            IgroupMaster.iGridgrouped.DataSource = Master.frm.Igroup2.UltraDataGrouped
            IgroupMaster.ismangeorder = True
        Catch ex As Exception
        End Try
        ' Under Option Compare Text, "Broker" also matches. Combo1 is hidden in both branches.
        If Master.UserType = "broker" Then

            UltraLabel6.Visible = True
            Combo1.Visible = False
        Else
            BtnReleaseBasketOrders.Visible = False
            UltraLabel6.Visible = False
            txtInvestorNumber.Visible = False
            Combo1.Visible = False
            PictureBox1.Visible = False
            chkIsBasket.Visible = False
            btnMngBasket.Visible = False
            PicExportExcel.Visible = False
            PicExportPdf.Visible = False
            IgroupMaster.FilterThisBrokersOrdersToolStripMenuItem.Visible = False
        End If
        ' The indicator is configured only after the visibility changes. It also subscribes
        ' HideWaiting to Master's hide event.
        SetUpWaitingIndicator()

        ' Applies the current template now, then subscribes so that later template changes are
        ' reflected too.
        ReflictTemplateView()
        AddHandler Master.ReflictTemplateToMO, AddressOf ReflictTemplateView
        Try
            ' incase vent already has handler until this form activated
            RemoveHandler Master.objMasterAPIConnection.SortManegOrder, AddressOf SortManageOrder
            RemoveHandler Master.objMasterAPIConnection.ApplyManageOrderHandler, AddressOf addhndlertoSort

            AddHandler Master.objMasterAPIConnection.SortManegOrder, AddressOf SortManageOrder
            AddHandler Master.objMasterAPIConnection.ApplyManageOrderHandler, AddressOf addhndlertoSort
            ' Set only if all four handler calls succeed. Shown checks this flag and retries the
            ' subscription when it is still False.
            objMasterAPIConnection_HandlersInLoad_Added = True
        Catch ex As Exception

        End Try
        Try
            ' Applies the current ShowGetAllRejectedOrders value to the rejected-orders button.
            ShowHideBtnGetRejected(ShowGetAllRejectedOrders)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Places the spinner at cmdRefresh's position offset by (10, 5). Each call adds another
    ''' HideWaiting subscription to Master.HideManageOrdersWaitting.
    ''' </summary>
    Private Sub SetUpWaitingIndicator()
        loadingCircle1.BackColor = System.Drawing.Color.Transparent
        loadingCircle1.Color = System.Drawing.Color.LimeGreen
        loadingCircle1.ForeColor = System.Drawing.SystemColors.HotTrack
        loadingCircle1.InnerCircleRadius = 3
        loadingCircle1.Location = New System.Drawing.Point(cmdRefresh.Location.X + 10, cmdRefresh.Location.Y + 5)
        loadingCircle1.Name = "loadingCircle1"
        loadingCircle1.NumberSpoke = 10
        loadingCircle1.OuterCircleRadius = 9
        loadingCircle1.RotationSpeed = 70
        loadingCircle1.Size = New System.Drawing.Size(19, 19)
        loadingCircle1.SpokeThickness = 2
        loadingCircle1.StylePreset = MRG.Controls.UI.LoadingCircle.StylePresets.MacOSX
        loadingCircle1.TabIndex = 14
        loadingCircle1.Text = "loadingCircle"
        Application.DoEvents()
        Me.Controls.Add(Me.loadingCircle1)
        AddHandler Master.HideManageOrdersWaitting, AddressOf HideWaiting
    End Sub
    ''' <summary>
    ''' When called off the UI thread, it queues itself with BeginInvoke and returns at once, so the
    ''' caller does not wait for the spinner to appear. It reapplies the geometry with a vertical
    ''' offset of 22 instead of 5. For example, cmdRefresh at (100, 40) puts the spinner at (110,
    ''' 62).
    ''' </summary>
    Private Sub ShowWaiting()
        Try
            If loadingCircle1.InvokeRequired Then loadingCircle1.BeginInvoke(New Action(AddressOf ShowWaiting)) : Exit Sub

            isShowing = True
            loadingCircle1.Active = True
            loadingCircle1.BringToFront()
            loadingCircle1.Show()
            loadingCircle1.BackColor = System.Drawing.Color.Transparent
            loadingCircle1.InnerCircleRadius = 3
            loadingCircle1.Location = New System.Drawing.Point(cmdRefresh.Location.X + 10, cmdRefresh.Location.Y + 22)
            loadingCircle1.NumberSpoke = 10
            loadingCircle1.OuterCircleRadius = 9
            loadingCircle1.RotationSpeed = 70
            loadingCircle1.SpokeThickness = 2
            Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Public so that Master's event can call it from any thread. It marshals itself the same way
    ''' ShowWaiting does, and it re-enables cmdRefresh.
    ''' </summary>
    Public Sub HideWaiting()
        Try
            If loadingCircle1.InvokeRequired Then loadingCircle1.BeginInvoke(New Action(AddressOf HideWaiting)) : Exit Sub
            isShowing = False
            cmdRefresh.Enabled = True
            loadingCircle1.Active = False
            loadingCircle1.SendToBack()
            loadingCircle1.Hide()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Uses Invoke, which is synchronous, so the caller blocks until the combo's layout and row
    ''' synchronisation are suspended before it starts changing symbol data. stopUpdateSymbol is the
    ''' matching resume.
    ''' </summary>
    Public Sub startUpdateSymbol()
        If cbSymbols.InvokeRequired Then
            cbSymbols.Invoke(New Action(AddressOf startUpdateSymbol))
        Else

            cbSymbols.SuspendLayout()
            cbSymbols.SuspendRowSynchronization()
        End If
    End Sub
    Public Sub stopUpdateSymbol()
        If cbSymbols.InvokeRequired Then
            cbSymbols.Invoke(New Action(AddressOf stopUpdateSymbol))
        Else

            cbSymbols.ResumeRowSynchronization()
            cbSymbols.ResumeLayout()
        End If
    End Sub

    Private Sub frmManagorderGrouped_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            cmdRefresh.Visible = True
            ' The manage-order data sets are initialised before the combos below bind to them.
            Master.initilize_Ds_For_Manage_Order()
            cmdCancelAll.Enabled = False
            cmdTopdf.Enabled = False
            btnModifySelected.Enabled = False
            Try
                ' Kept in its own Try so a custodian binding failure does not skip the market,
                ' group and broker bindings.
                ComboBox1.DataSource = Master.MyCustodianslst
                ComboBox1.DisplayMember = "CustodianName"
            Catch ex As Exception

            End Try


            combMarket.DataSource = Master.MyMarketsForManageOrder
            combMarket.DisplayMember = "MarketSymbol"
            ' The text is set after binding so the combo opens on "All Markets" rather than on the
            ' first bound item.
            combMarket.Text = "All Markets"

            cboGroupID.DataSource = Master.objTickerAllForManageOrder.Groups
            cboGroupID.DisplayMember = "GName"

            combPlacedBy.DataSource = Master.objTickerAllForManageOrder.DtBrokers
            combPlacedBy.DisplayMember = "BfullName"
            ' Shows each broker's full name while the selected value is BName.
            combPlacedBy.ValueMember = "BName"

            sorting = True
            Application.DoEvents()
            ' Rewinds the layout stream so that GetLayOut, called later in this handler, reads it
            ' from the start.
            If Me.ManagedOrderLayOut.Length > 0 Then Me.ManagedOrderLayOut.Position = 0
            ReflictTemplateView()

            ' Caches the symbol combo's Market column and its filter collection. If that column is
            ' missing, the Catch skips only this block.
            MktCol = cbSymbols.DisplayLayout.Bands(0).Columns("Market")
            ColFilter = MktCol.Band.ColumnFilters(MktCol)
        Catch ex As Exception
        End Try
        Try
            If Master.UserType = "client" Then
                lblPlaced.Visible = False
                combPlacedBy.Visible = False
                txtInvestorNumber.Visible = False
            Else
                lblPlaced.Visible = True
                combPlacedBy.Visible = True
                Dim FirstRowAppearance As New Infragistics.Win.Appearance
                FirstRowAppearance.BackColor = Color.Transparent
                FirstRowAppearance.ForeColor = WLtemplateDefault.PRowForeColor

            End If
            ' An empty text, or any casing of "All Symbols", is normalised to "All Symbols" with
            ' NeedSpSymbol cleared. Updates stay suspended while the text is set.
            If cbSymbols.Text = "All Symbols" Or cbSymbols.Text.Length = 0 Then
                cbSymbols.BeginUpdate()
                cbSymbols.SuspendLayout()
                cbSymbols.SuspendRowSynchronization()
                cbSymbols.Text = "All Symbols"
                NeedSpSymbol = False
                cbSymbols.ResumeRowSynchronization()
                cbSymbols.ResumeLayout()
                cbSymbols.EndUpdate()
            End If
        Catch ex As Exception

        End Try
        Try
            GetLayOut()
            ' FullName is padded and auto-sized to all rows in the band only when the loaded
            ' layout leaves it visible.
            If Not IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns("FullName").Hidden Then
                IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns("FullName").Header.Caption = "  Full Name  "
                IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns("FullName").PerformAutoResize(PerformAutoSizeType.AllRowsInBand)
            End If
        Catch ex As Exception

        End Try
        ' Cleared after the layout is restored, and just before the filter controls are enabled.
        isloading = False
        Try
            combMarket.Enabled = True
            Me.txtOrderID.Enabled = True
            cbSymbols.Enabled = True
            Me.txtInvestorNumber.Enabled = True
            combPlacedBy.Enabled = True
            Me.chkAllPending.Enabled = True
            Me.chkRejected.Enabled = True
            Me.chkCancelled.Enabled = True
            Me.chkExpired.Enabled = True
            Me.chkCompleted.Enabled = True
            Me.chkSuspended.Enabled = True
            Me.ChkActive.Enabled = True
            Me.ChkPF.Enabled = True
        Catch ex As Exception

        End Try

        ' Subscribes to header-check changes on Igroup2's grid, the pane whose data this form's
        ' grid is bound to. Removing first prevents a duplicate subscription when Shown runs
        ' again.
        RemoveHandler Master.frm.Igroup2.iGridgrouped.AfterHeaderCheckStateChanged, AddressOf iGrid1_AfterHeaderCheckStateChanged
        AddHandler Master.frm.Igroup2.iGridgrouped.AfterHeaderCheckStateChanged, AddressOf iGrid1_AfterHeaderCheckStateChanged

        Try


            ' A mapped user id of "0" is skipped. Any other id is written into the investor box,
            ' and the value-changed handler is called directly with Nothing arguments to apply it.
            If Master.ConnectSelectedUserWithManageOrders And Not Master.mappedUserId = "0" Then
                txtInvestorNumber.Text = Master.mappedUserId
                txtInvestorNumber_ValueChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
        End Try
        ' Handlers and the timer start only after the layout and data source are in place.
        IgroupMaster.addHandlers()
        IgroupMaster.RunTimer2()
        Try
            ' Covers the case where Load's Try failed before setting the flag, so the subscription
            ' is attempted once more here.
            If Not objMasterAPIConnection_HandlersInLoad_Added Then
                RemoveHandler Master.objMasterAPIConnection.SortManegOrder, AddressOf SortManageOrder
                RemoveHandler Master.objMasterAPIConnection.ApplyManageOrderHandler, AddressOf addhndlertoSort


                AddHandler Master.objMasterAPIConnection.SortManegOrder, AddressOf SortManageOrder
                AddHandler Master.objMasterAPIConnection.ApplyManageOrderHandler, AddressOf addhndlertoSort
                objMasterAPIConnection_HandlersInLoad_Added = True
            End If
        Catch ex As Exception

        End Try
        ' Runs last, after every layout and caption change above.
        FixFullNameColumn()
    End Sub

End Class
End Namespace
