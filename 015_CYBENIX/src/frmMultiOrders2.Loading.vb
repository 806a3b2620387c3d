' Builds and wires the multi-orders window, in which a main grid is bound through
' MultiOrdersBindingSource to Master.MultiOrdersListDS and a grouped child page shows the matching
' order rows. Load subscribes to Master events, binds the grid, fills the symbol, security-type
' and locked-by filter combos and sets which columns the column chooser offers. Shown runs
' afterwards, on grid columns that exist only once Load has bound the data source: it attaches the
' child grid, resets the symbol filter, restores saved layouts, installs sort comparers and styles
' the check column. Shown also starts Master's shared data timer once and requests a refresh, then
' fetches algorithm field definitions on a background task. Option Compare Text makes the string
' equality tests here case-insensitive, so a combo text of "all symbols" counts as "All Symbols".
Option Compare Text

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports System.ComponentModel
Imports Newtonsoft.Json
Imports System.Windows.Forms.Integration
Imports System.Windows.Forms.DataVisualization.Charting
Namespace CYBENIX
Partial Public Class frmMultiOrders2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Windows Forms reads CreateParams when the window handle is created, so changing
    ''' Master.UseDoubleBuffering afterwards takes effect only if the handle is recreated.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            If Master.UseDoubleBuffering Then
                Dim cp As CreateParams = MyBase.CreateParams
                ' Or adds the extra extended-style bit while keeping every bit the base class
                ' already set.
                cp.ExStyle = cp.ExStyle Or &H2000000
                Return cp
            Else
                Return MyBase.CreateParams
            End If
        End Get
    End Property

    ''' <summary>
    ''' Control.DoubleBuffered is protected, so reflection is used to set it on any control from
    ''' outside that control's class.
    ''' </summary>
    Public Shared Sub SetDoubleBuffered(c As Control, DBVal As Boolean)
        ' In a remote desktop session the call returns at once and DBVal is ignored, leaving the
        ' control's current setting in place.
        If SystemInformation.TerminalServerSession Then Return
        Dim aProp As Reflection.PropertyInfo = GetType(Control).GetProperty("DoubleBuffered", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        aProp.SetValue(c, DBVal, Nothing)
    End Sub
    Private Sub frmMultiOrders2_Load(sender As Object, e As EventArgs)
        Try
            ' Removing before adding keeps exactly one subscription if Load runs again;
            ' RemoveHandler on a handler that is not attached does nothing.
            RemoveHandler Master.StartMultiOrderGridUpdate, AddressOf StartGridUpdate
            AddHandler Master.StartMultiOrderGridUpdate, AddressOf StartGridUpdate
            RemoveHandler Master.EndMultiOrderGridUpdate, AddressOf EndGridUpdate
            AddHandler Master.EndMultiOrderGridUpdate, AddressOf EndGridUpdate


            Try
                ' The flag comes from the per-user VB settings store; if the stored text is not a
                ' valid Boolean, CBool throws and the inner Try lets the rest of Load go on.
                Dim isTabBool As Boolean = CBool(GetSetting(appname:="CybenixTrader", section:="Broker", key:="MultiOrdersIsTab", [default]:="False"))
                ' The stored value is inverted, so with the default "False" IsTab is True when
                ' SetMeAsTab runs.
                IsTab = Not isTabBool
                SetMeAsTab()
            Catch ex As Exception

            End Try

            iGridMultiOrders2.DisplayLayout.ScrollStyle = ScrollStyle.Deferred
            iGridMultiOrders2.DisplayLayout.Override.ExpansionIndicator = ShowExpansionIndicator.Never

            MultiOrdersBindingSource.DataSource = Master.MultiOrdersListDS
            ' Band 0 and its columns exist only after this binding, so every lookup of a column by
            ' name below depends on this order.
            iGridMultiOrders2.DataSource = MultiOrdersBindingSource

            Me.Tag = "MultiOrders"
            Try
                ' Shows CreationDate as sorted descending; a missing key makes Columns() throw,
                ' and the inner Try keeps that from ending Load.
                iGridMultiOrders2.DisplayLayout.Bands(0).Columns("CreationDate").SortIndicator = SortIndicator.Descending
            Catch ex As Exception

            End Try


            IgroupMultiOrderPage.ManualFillToolStripMenuItem.Visible = True


            ' Shown takes the same lock on cbSymbols while it changes the symbol text, so those
            ' two steps cannot overlap.
            SyncLock cbSymbols
                cbSymbols.DataSource = MyMultiOrdersSymbols
                cbSymbols.DisplayLayout.Bands(0).Columns(0).Hidden = True
            End SyncLock

            ' Column 0 holds the id and stays hidden; column 1 holds the name that
            ' FillSecurityTypes writes from the security table.
            CBSecurityType.DataSource = MySecurityTypes
            CBSecurityType.DisplayLayout.Bands(0).Columns(0).Hidden = True
            CBSecurityType.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Security Type"

            SyncLock CboLockedBy
                CboLockedBy.DataSource = MyLockedByUsers
                CboLockedBy.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Locked By"
            End SyncLock

            FillSecurityTypes()
            ReflictTemplateView()
            iGridMultiOrders2.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
            HideColsFromColumnsChoser()

            UltraExpandableGroupBox1.HeaderCollapsedAppearance.FontData.Bold = DefaultableBoolean.True
            UltraExpandableGroupBox1.HeaderExpandedAppearance.FontData.Bold = DefaultableBoolean.True

            SelectCustomTab()
            RemoveHandler Master.ReflictTemplateToMO, AddressOf ReflictTemplateView
            AddHandler Master.ReflictTemplateToMO, AddressOf ReflictTemplateView
            AddHandler Master.MultiOrdersUpdateAppearence, AddressOf ContinueGridFillingAndFixing
            AddHandler Master.StopWaitingIndicatorForMultiOrders, AddressOf StopWaitingIndicator
        Catch ex As Exception

        End Try
        ' Sits outside the Try, so it runs even when an earlier step failed, and any exception it
        ' raises reaches the caller.
        SetUpWaitingIndicator()

    End Sub

    Private Sub StopWaitingIndicator()

    End Sub
    ''' <summary>
    ''' Rebuilds the security-type list on the UI thread, re-entering itself through Invoke when
    ''' called from another thread. The first row is always "All" with id "-1", followed by one row
    ''' per DtSecurity_Types row, so three security types give four rows.
    ''' </summary>
    Private Sub FillSecurityTypes()
        Try
            If CBSecurityType.InvokeRequired Then
                CBSecurityType.Invoke(New Action(AddressOf FillSecurityTypes))
            Else
                ' The lock on MySecurityTypes serialises this clear-and-refill with any other code
                ' that locks the same table.
                SyncLock MySecurityTypes
                    CBSecurityType.SuspendLayout()
                    ' Row synchronisation and layout are suspended while rows are added so the
                    ' combo does not refresh once per row; both are resumed before the lock is
                    ' released.
                    CBSecurityType.SuspendRowSynchronization()
                    MySecurityTypes.Rows.Clear()
                    MySecurityTypes.Rows.Add("-1", "All")

                    For i As Integer = 0 To Master.ObjDsAll.DtSecurity_Types.Rows.Count - 1
                        ' Takes column 0 of the source row as the id and column 2 as the display
                        ' text.
                        MySecurityTypes.Rows.Add(Master.ObjDsAll.DtSecurity_Types.Rows(i)(0), Master.ObjDsAll.DtSecurity_Types.Rows(i)(2))
                    Next
                    CBSecurityType.ResumeLayout()
                    CBSecurityType.ResumeRowSynchronization()
                End SyncLock
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Must be paired with stopUpdateSymbol, which resumes row synchronisation and layout in
    ''' reverse order; Shown calls the pair inside its cbSymbols lock.
    ''' </summary>
    Public Sub startUpdateSymbol()
        cbSymbols.SuspendLayout()
        cbSymbols.SuspendRowSynchronization()
    End Sub
    Public Sub stopUpdateSymbol()
        cbSymbols.ResumeRowSynchronization()
        cbSymbols.ResumeLayout()
    End Sub
    ''' <summary>
    ''' Gives each listed column a new NORVARELCompare instance as its SortComparer. Columns("key")
    ''' throws for an absent key, and the Catch then skips every assignment after that column.
    ''' </summary>
    Public Sub implementOurSort()
        Try
            ' Or evaluates both tests; the method stops if the form has no window handle yet or
            ' the grid is disposed.
            If Not Me.IsHandleCreated Or iGridMultiOrders2.IsDisposed Then Exit Sub
            iGridMultiOrders2.DisplayLayout.Bands(0).Columns("ID").SortComparer = New NORVARELCompare
            iGridMultiOrders2.DisplayLayout.Bands(0).Columns("Total").SortComparer = New NORVARELCompare
            iGridMultiOrders2.DisplayLayout.Bands(0).Columns("RemainQuantity").SortComparer = New NORVARELCompare
            iGridMultiOrders2.DisplayLayout.Bands(0).Columns("PendingQuantity").SortComparer = New NORVARELCompare
            iGridMultiOrders2.DisplayLayout.Bands(0).Columns("CompletedQuantity").SortComparer = New NORVARELCompare

            iGridMultiOrders2.DisplayLayout.Bands(0).Columns("Total").SortComparer = New NORVARELCompare
            iGridMultiOrders2.DisplayLayout.Bands(0).Columns("Price").SortComparer = New NORVARELCompare
            iGridMultiOrders2.DisplayLayout.Bands(0).Columns("Average").SortComparer = New NORVARELCompare
            iGridMultiOrders2.DisplayLayout.Bands(0).Columns("Variance").SortComparer = New NORVARELCompare
            iGridMultiOrders2.DisplayLayout.Bands(0).Columns("OverallQty").SortComparer = New NORVARELCompare

            iGridMultiOrders2.DisplayLayout.Bands(0).Columns("CompletedValue").SortComparer = New NORVARELCompare
            iGridMultiOrders2.DisplayLayout.Bands(0).Columns("RemainValue").SortComparer = New NORVARELCompare
            iGridMultiOrders2.DisplayLayout.Bands(0).Columns("PendingQuantity").SortComparer = New NORVARELCompare
            iGridMultiOrders2.DisplayLayout.Bands(0).Columns("OrderValue").SortComparer = New NORVARELCompare
            iGridMultiOrders2.DisplayLayout.Bands(0).Columns("PercentFromArrival").SortComparer = New NORVARELCompare

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs after Load has bound the grid, so the column lookups below find band 0 populated.
    ''' </summary>
    Private Sub frmMultiOrders2_Shown(sender As Object, e As EventArgs)
        RemoveHandler Master.ReflictTemplateToTabs, AddressOf IgroupMultiOrderPage.ReflictTemplateView
        AddHandler Master.ReflictTemplateToTabs, AddressOf IgroupMultiOrderPage.ReflictTemplateView

        Try
            ' The child grid shows the orders pane's rows (Igroup2); DoFiltier narrows them to the selected parent's.
            IgroupMultiOrderPage.iGridgrouped.DataSource = Master.frm.Igroup2.UltraDataGrouped
        Catch ex As Exception

        End Try
        IgroupMultiOrderPage.GetLayOut()
        IgroupMultiOrderPage.ReflictTemplateView()
        SyncLock cbSymbols
            startUpdateSymbol()
            ' With Option Compare Text the comparison ignores case, and empty text is normalised
            ' to "All Symbols" with FSymbol cleared before the filter is applied.
            If cbSymbols.Text = "All Symbols" Or cbSymbols.Text.Length = 0 Then
                cbSymbols.Text = "All Symbols"
                FSymbol = False
            End If
            stopUpdateSymbol()
        End SyncLock
        ' Applies the filter only after the child grid has its data source and the symbol text has
        ' been settled.
        DoFiltier("")
        Try
            IgroupMultiOrderPage.ismangeorder = True
            IgroupMultiOrderPage.iGridgrouped.DisplayLayout.Bands(0).Columns("Batch").Hidden = False
        Catch ex As Exception

        End Try
        Try


            ' Restores the saved main-grid layout before the ID width check, so the 40-pixel
            ' minimum is applied to the restored width.
            GetParentLayOut()

            Master.getIgroupedLayOut(IgroupMultiOrderPage)
            ' A visible ID column restored at width 30 is widened to 40; a hidden ID column keeps
            ' its saved width.
            If iGridMultiOrders2.DisplayLayout.Bands(0).Columns("ID").Width < 40 And Not iGridMultiOrders2.DisplayLayout.Bands(0).Columns("ID").Hidden Then iGridMultiOrders2.DisplayLayout.Bands(0).Columns("ID").Width = 40
        Catch ex As Exception

        End Try
        implementOurSort()
        Try
            ' The check column is kept at least 22 wide, starts at 25, has an empty caption and is
            ' moved to the first visible position.
            iGridMultiOrders2.DisplayLayout.Bands(0).Columns("chk").MinWidth = 22
            iGridMultiOrders2.DisplayLayout.Bands(0).Columns("chk").Width = 25
            iGridMultiOrders2.DisplayLayout.Bands(0).Columns("chk").CellAppearance.FontData.Bold = DefaultableBoolean.True
            iGridMultiOrders2.DisplayLayout.Bands(0).Columns("chk").Header.Caption = ""
            iGridMultiOrders2.DisplayLayout.Bands(0).Columns("chk").Header.VisiblePosition = 0
            iGridMultiOrders2.DisplayLayout.Bands(0).Columns("chk").Header.Appearance.FontData.Bold = DefaultableBoolean.True
        Catch ex As Exception

        End Try
        Try
            AddHandler RefreshChildsSort, AddressOf RefreshChildsSortHandler
            AddHandler Master.StartUpdateManageOrder, AddressOf IgroupMultiOrderPage.StartUpdate
            AddHandler Master.StopUpdateManageOrder, AddressOf IgroupMultiOrderPage.StopUpdate


        Catch ex As Exception

        End Try
        Try

            ' The shared flag makes only the first Shown across instances start the timer and
            ' attach its Elapsed handler, so later windows do not add a second handler; ticks come
            ' every 4000 ms, that is every 4 seconds.
            If Not Master.MultiOrdersTimerTimerOn Then
                Master.MultiOrdersTimerTimerOn = True
                Master.MultiOrdersTimerGetData.Interval = 4000
                Master.MultiOrdersTimerGetData.Start()

                AddHandler Master.MultiOrdersTimerGetData.Elapsed, AddressOf Master.MultiOrdersOnTimedEvent
            End If
            RemoveHandler Master.DoFilterMultiOrderChilds, AddressOf DoFilterToClear
            AddHandler Master.DoFilterMultiOrderChilds, AddressOf DoFilterToClear
            ' Asks Master for fresh data once now instead of waiting for the first timer tick.
            UpdateMultiOrders()
        Catch ex As Exception

        End Try
        ' The HTTP fetch runs on a pool thread so the form stays responsive while it waits.
        Task.Run(New Action(AddressOf GetAlgoFields))


    End Sub
    ''' <summary>
    ''' Requests the field definitions for algo_id 10 as JSON and copies each returned entry into a
    ''' new DatumAlgoFields appended to Algo10DataFields. A Nothing response ends the method, and an
    ''' empty data list adds nothing. The collection is appended to and never cleared here, so each
    ''' call adds another full set of entries.
    ''' </summary>
    Private Sub GetAlgoFields()
        Try
            Dim url As String = Master.ServerPath & "/api/GetAlgoFields.php?outputType=json&algo_id=10"


            Dim data As String = Master.GetSKPage(url, False, "", 0, "", "", "", 10000, False, False)
            If data Is Nothing Then Exit Sub

            Dim mydata As JsonAPIsClasses.RootAlgoFields
            mydata = JsonConvert.DeserializeObject(Of JsonAPIsClasses.RootAlgoFields)(data)
            ' If the JSON lacks a data array, mydata.data is Nothing, Count throws, and the Catch
            ' reports it.
            If mydata.data.Count > 0 Then
                For i = 0 To mydata.data.Count - 1
                    Dim miData As New JsonAPIsClasses.DatumAlgoFields
                    miData.FieldID = mydata.data(i).FieldID
                    miData.FieldID = mydata.data(i).FieldID
                    miData.AlgoID = mydata.data(i).AlgoID
                    miData.TagID = mydata.data(i).TagID
                    miData.TagName = mydata.data(i).TagName
                    miData.isRequired = mydata.data(i).isRequired
                    miData.DefaultValue = mydata.data(i).DefaultValue
                    miData.isLocked = mydata.data(i).isLocked
                    miData.isDateFormat = mydata.data(i).isDateFormat
                    miData.isDropDownList = mydata.data(i).isDropDownList
                    miData.DropDownBarSeparatedValues = mydata.data(i).DropDownBarSeparatedValues
                    miData.GroupName = mydata.data(i).GroupName
                    miData.Description = mydata.data(i).Description
                    miData.MarketID = mydata.data(i).MarketID
                    miData.SecurityTypeID = mydata.data(i).SecurityTypeID
                    miData.SortOrder = mydata.data(i).SortOrder
                    miData.ValidateAs = mydata.data(i).ValidateAs
                    miData.IsInteger = mydata.data(i).IsInteger
                    miData.IsFloat = mydata.data(i).IsFloat
                    miData.NumericMaxValue = mydata.data(i).NumericMaxValue
                    miData.NumericMinValue = mydata.data(i).NumericMinValue
                    Algo10DataFields.Add(miData)
                Next
            End If
        Catch ex As Exception
            ' Shows the full exception text, including the stack trace, in a message box raised
            ' from the background task.
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Handler for Master.DoFilterMultiOrderChilds; S is ignored and the child filter is always
    ''' reset to empty.
    ''' </summary>
    Sub DoFilterToClear(ByVal S As String)
        DoFiltier("")

    End Sub
    ''' <summary>
    ''' Excludes every band-0 column from the column chooser first, then re-includes a fixed list by
    ''' name. A column not named in the list stays out of the chooser. If a listed key is missing,
    ''' the lookup throws, and that column and every one after it stay excluded.
    ''' </summary>
    Sub HideColsFromColumnsChoser()
        Try
            With iGridMultiOrders2.DisplayLayout.Bands(0)

                For i = 0 To iGridMultiOrders2.DisplayLayout.Bands(0).Columns.Count - 1
                    .Columns(i).ExcludeFromColumnChooser = ExcludeFromColumnChooser.True
                Next
                .Columns("BBG").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("ISIN").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False

                .Columns("ID").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("Symbol").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("Currency").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("Total").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("Type").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("Price").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("Average").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("RemainQuantity").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("Variance").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("Expiry").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("ClientRef").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("Locked").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                ' Sets the label shown for this column inside the chooser.
                .Columns("Locked").ColumnChooserCaption = "Locked"
                .Columns("LockedBy").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("NewStatus").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("CXLReq").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("PF").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("CompletedQuantity").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("PendingQuantity").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("CreationDate").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("BrokerName").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("MarketSymbol").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("Notes").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("CompletedQuantity").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("CompletedValue").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("RemainValue").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("OrderValue").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("SentToOtherSystem").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("UserID").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("PercentFromArrival").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("ConcealedExpired").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("StopPrice").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("SecurityCode").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
                .Columns("NinNo").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False

            End With

        Catch ex As Exception

        End Try

    End Sub
    Private Sub ScrollOrderRow(user As String)

    End Sub

    ''' <summary>
    ''' Master refreshes the data before the grid is fixed up; if Master.UpdateMultiOrders throws,
    ''' ContinueGridFillingAndFixing is skipped for that call.
    ''' </summary>
    Private Sub UpdateMultiOrders()
        Try
            Master.UpdateMultiOrders()
            ContinueGridFillingAndFixing()
        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
