' Filters a grouped order grid by rebuilding its column filters from the form's flag fields and
' filter controls, and switches the form to Arabic when needed. The handlers for the placed-by
' combo and the broker filter event set flags first and then call doFilter. doFilter moves to the
' grid's thread, locks the grid, and clears every filter in band 0. It then adds conditions for
' status, side, market, placer, custodian, order ID and symbol. It chooses English or Arabic
' filter text by Lang, so those strings must match the text the grid displays. Option Compare Text
' makes the = and <> string comparisons in this file case-insensitive.
Option Compare Text

Imports ZalriVio
Imports System.Globalization
Imports System.Threading
Imports System.Resources
Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinToolbars
Imports MeldeTo
Imports System.Windows.Threading
Imports Infragistics.Win.UltraWinGrid.DocumentExport
Imports MRG.Controls.UI

Namespace CYBENIX
Partial Public Class frmManagorderGrouped
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts True, so every doFilter call returns at once until this is set False.
    ''' </summary>
    Dim isloading As Boolean = True
    ''' <summary>
    ''' Language suffix, "En" by default; the constructor sets it to "Ar" when Lang is 1.
    ''' </summary>
    Public ext As String = "En"
#Region "members"

    Public MOrderID As String = ""
    Public NeedSpInv As Boolean = False
    Public NeedSpGroup As Boolean = False
    Public MGroupId As String = ""
    Public NeedSpSymbol As Boolean = False
    Public NeedSPMkt As Boolean = False
    Public MMkt As String = ""
    Public NeedPlacBy As Boolean = False
    Public NeeddCust As Boolean = False
    Public SelectedCust As String = ""
    ''' <summary>
    ''' Status flags: True leaves rows with that status visible, and False makes doFilter add a
    ''' NotEquals condition on column 17 for that status. MBuy and MSell work the same way on column
    ''' 4.
    ''' </summary>
    Public MRejected As Boolean = True
    Public MCancelled As Boolean = True
    Public MCompleted As Boolean = True
    Public MPending As Boolean = True
    Public MExpired As Boolean = True
    Public MSuspended As Boolean = True
    Public MBuy As Boolean = True
    Public MSell As Boolean = True
    ''' <summary>
    ''' These three work the other way round: False means no restriction, and True keeps only rows
    ''' whose column holds "Yes" (or "PF" for MPF).
    ''' </summary>
    Public MBasket As Boolean = False
    Public MModified As Boolean = False
    Public MPF As Boolean = False
    Public MActive As Boolean = True
    Public ManagedOrderLayOut As New System.IO.MemoryStream
    Dim objMasterAPIConnection_HandlersInLoad_Added As Boolean = False
    Private loadingCircle1 As New LoadingCircle
    Public isShowing As Boolean = False
    Public sorting As Boolean = False
    Public CellIsUpdating As Boolean = False
    Dim UseMktPrice As Boolean = False
    Public InLogout As Boolean = False
    Private IsControlPressed As Boolean = False
    ''' <summary>
    ''' True only while doFilter is rebuilding filters; the Finally block resets it even when an
    ''' error occurs.
    ''' </summary>
    Private isFiltering As Boolean = False
    ''' <summary>
    ''' Chooses the placed-by column: True filters BrokerFullName by the combo text, and False
    ''' filters column 7 by MPlaceBy.
    ''' </summary>
    Private NeedPlacedByBroker As Boolean = False
#End Region

    ''' <summary>
    ''' Rebuilds all row filters of band 0 from the current flags and control values. Each group of
    ''' conditions has its own Try, so a missing column or a bad value skips only that group and the
    ''' rest still apply.
    ''' </summary>
    Public Sub doFilter()
        If Me.IgroupMaster.iGridgrouped.InvokeRequired Then
            ' Re-runs this method on the grid's owning thread and exits, so the filter work
            ' happens only once, on the UI thread, whatever thread called it.
            Me.IgroupMaster.iGridgrouped.Invoke(New GeneralDelegate(AddressOf doFilter))
            Exit Sub
        End If
        If isloading Then
            Exit Sub
        End If
        ' Without a layout there are no bands to filter.
        If Me.IgroupMaster.iGridgrouped.DisplayLayout Is Nothing Then Exit Sub
        ' Serializes overlapping filter passes on the same grid.
        SyncLock Me.IgroupMaster.iGridgrouped
            Try
                Me.isFiltering = True
                ' Layout and row synchronization stay suspended while many conditions change; the
                ' Finally block resumes both even on failure.
                Me.IgroupMaster.iGridgrouped.SuspendLayout()
                Me.IgroupMaster.iGridgrouped.SuspendRowSynchronization()

                Dim Layout As UltraGridLayout = Me.IgroupMaster.iGridgrouped.DisplayLayout
                Dim band As UltraGridBand = Layout.Bands(0)

                ' Every pass starts from an empty filter set, so conditions from the previous pass
                ' never pile up.
                band.ColumnFilters.ClearAllFilters()
                Try
                    ' An empty investor box adds no condition; otherwise only rows whose column 2
                    ' equals the exact text stay.
                    If txtInvestorNumber.TextLength > 0 Then
                        band.Columns.Item(2).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                        band.Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
                        band.Columns.Item(2).FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.False
                        band.ColumnFilters(2).FilterConditions.Clear()
                        band.ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Equals, txtInvestorNumber.Text)
                    End If
                Catch ex As Exception

                End Try

                Try

                    band.Columns.Item(17).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                    band.Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
                    band.ColumnFilters.Item(17).FilterConditions.Clear()
                    ' The status conditions below combine with And. Example: MPending and MActive
                    ' False with Lang 0 gives NotEquals "Pending" And NotEquals "Active", which
                    ' hides both statuses and keeps the rest.
                    band.ColumnFilters.Item(17).LogicalOperator = FilterLogicalOperator.And
                    If MPending = False Then
                        ' Lang 0 uses the English status text; any other value uses the Arabic
                        ' text, which must match what column 17 shows.
                        If Lang = 0 Then
                            band.ColumnFilters.Item(17).FilterConditions.Add(FilterComparisionOperator.NotEquals, "Pending")
                        Else
                            band.ColumnFilters.Item(17).FilterConditions.Add(FilterComparisionOperator.NotEquals, "قيد التنفيذ")
                        End If
                    Else
                    End If

                Catch ex As Exception

                End Try
                Try
                    If Not MActive Then
                        If Lang = 0 Then
                            band.ColumnFilters.Item(17).FilterConditions.Add(FilterComparisionOperator.NotEquals, "Active")
                        Else
                            band.ColumnFilters.Item(17).FilterConditions.Add(FilterComparisionOperator.NotEquals, "فعّال")
                        End If
                    Else
                    End If

                Catch ex As Exception
                End Try

                Try
                    If Not MCompleted Then
                        If Lang = 0 Then
                            band.ColumnFilters.Item(17).FilterConditions.Add(FilterComparisionOperator.NotEquals, "Completed")
                        Else
                            band.ColumnFilters.Item(17).FilterConditions.Add(FilterComparisionOperator.NotEquals, "منجز")
                        End If
                    Else
                    End If

                Catch ex As Exception
                End Try

                Try
                    If Not MRejected Then
                        If Lang = 0 Then
                            band.ColumnFilters.Item(17).FilterConditions.Add(FilterComparisionOperator.NotEquals, "Rejected")
                        Else
                            band.ColumnFilters.Item(17).FilterConditions.Add(FilterComparisionOperator.NotEquals, "مرفوض")
                        End If
                    Else
                    End If

                Catch ex As Exception
                End Try
                Try
                    If Not MCancelled Then
                        If Lang = 0 Then
                            band.ColumnFilters.Item(17).FilterConditions.Add(FilterComparisionOperator.NotEquals, "Cancelled")
                        Else
                            band.ColumnFilters.Item(17).FilterConditions.Add(FilterComparisionOperator.NotEquals, "ملغى")

                        End If
                    Else
                    End If

                Catch ex As Exception
                End Try

                Try
                    If Not MExpired Then
                        If Lang = 0 Then
                            band.ColumnFilters.Item(17).FilterConditions.Add(FilterComparisionOperator.NotEquals, "Expired")
                        Else
                            band.ColumnFilters.Item(17).FilterConditions.Add(FilterComparisionOperator.NotEquals, "انتهت مدته")

                        End If
                    Else
                    End If

                Catch ex As Exception
                End Try
                Try
                    If Not MSuspended Then
                        If Lang = 0 Then
                            band.ColumnFilters.Item(17).FilterConditions.Add(FilterComparisionOperator.NotEquals, "Suspended")
                        Else
                            band.ColumnFilters.Item(17).FilterConditions.Add(FilterComparisionOperator.NotEquals, "موقوف")

                        End If
                    Else
                    End If

                Catch ex As Exception
                End Try
                Try
                    ' Side filter on column 4: clearing both MBuy and MSell excludes both values
                    ' and leaves only rows with some other side text.
                    If Not MBuy Then
                        If Lang = 0 Then
                            band.ColumnFilters.Item(4).FilterConditions.Add(FilterComparisionOperator.NotEquals, "Buy")
                        Else
                            band.ColumnFilters.Item(4).FilterConditions.Add(FilterComparisionOperator.NotEquals, "شراء")

                        End If
                    End If
                    If Not MSell Then
                        If Lang = 0 Then
                            band.ColumnFilters.Item(4).FilterConditions.Add(FilterComparisionOperator.NotEquals, "Sell")
                        Else
                            band.ColumnFilters.Item(4).FilterConditions.Add(FilterComparisionOperator.NotEquals, "بيع")

                        End If
                    End If
                Catch ex As Exception
                End Try
                Try
                    ' Keeps only basket rows, matched against the localized "Yes" text.
                    If MBasket Then
                        If Lang = 0 Then
                            band.ColumnFilters.Item("isBasket").FilterConditions.Add(FilterComparisionOperator.Equals, "Yes")
                        Else
                            band.ColumnFilters.Item("isBasket").FilterConditions.Add(FilterComparisionOperator.Equals, "نعم")
                        End If
                    End If
                Catch ex As Exception
                End Try
                Try
                    If MModified Then
                        If Lang = 0 Then
                            band.ColumnFilters.Item("isModified").FilterConditions.Add(FilterComparisionOperator.Equals, "Yes")
                        Else
                            band.ColumnFilters.Item("isModified").FilterConditions.Add(FilterComparisionOperator.Equals, "نعم")
                        End If
                    End If
                Catch ex As Exception
                End Try
                Try
                    band.Columns.Item(6).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                    band.ColumnFilters.Item(6).FilterConditions.Clear()
                    If NeedSPMkt Then
                        ' A market name containing "All" anywhere (for example "All Markets") adds
                        ' no condition. String.IndexOf is not affected by Option Compare Text, so
                        ' this check is case-sensitive.
                        If combMarket.Text.IndexOf("All") < 0 Then
                            band.ColumnFilters.Item(6).FilterConditions.Add(FilterComparisionOperator.Equals, combMarket.Text)
                        End If


                    End If
                Catch ex As Exception
                End Try
                Try

                    ' Broker mode is turned on by FilterOnBrokerHandler. It matches BrokerFullName
                    ' against the combo's visible text instead of MPlaceBy.
                    If NeedPlacedByBroker = True Then
                        band.ColumnFilters.Item("BrokerFullName").FilterConditions.Clear()
                        band.Columns("BrokerFullName").AllowRowFiltering = DefaultableBoolean.False
                        If NeedPlacedByBroker Then
                            ' The "System.Data.DataRowView" check covers the text a bound combo
                            ' item gives when it is turned into a string as an object rather than
                            ' as its value. A filter on that text would hide every row.
                            If MPlaceBy.ToUpper <> "All".ToUpper And MPlaceBy <> "System.Data.DataRowView" Then
                                band.Columns("BrokerFullName").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                                band.ColumnFilters("BrokerFullName").FilterConditions.Clear()
                                band.ColumnFilters("BrokerFullName").FilterConditions.Add(FilterComparisionOperator.Equals, combPlacedBy.Text)
                            Else
                                band.ColumnFilters("BrokerFullName").FilterConditions.Clear()
                            End If
                        Else
                            band.ColumnFilters("BrokerFullName").FilterConditions.Clear()
                        End If
                    Else

                        band.ColumnFilters.Item(7).FilterConditions.Clear()
                        band.Columns(7).AllowRowFiltering = DefaultableBoolean.False
                        ' Normal placed-by mode: column 7 is filtered by MPlaceBy, the combo's
                        ' SelectedValue, and filtering on that column stays switched off when the
                        ' choice is "All".
                        If NeedPlacBy Then
                            If MPlaceBy.ToUpper <> "All".ToUpper And MPlaceBy <> "System.Data.DataRowView" Then
                                band.Columns(7).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                                band.ColumnFilters.Item(7).FilterConditions.Clear()
                                band.ColumnFilters.Item(7).FilterConditions.Add(FilterComparisionOperator.Equals, MPlaceBy)
                            Else
                                band.ColumnFilters.Item(7).FilterConditions.Clear()
                            End If
                        Else
                            band.ColumnFilters.Item(7).FilterConditions.Clear()
                        End If
                    End If
                Catch ex As Exception
                    ' Only this group and the custodian group log their failures; the others are
                    ' silent.
                    log.Error("Error In clearing Placed By filter :" + ex.ToString)
                End Try
                Try

                    band.ColumnFilters.Item("CustodianName").FilterConditions.Clear()
                    band.Columns("CustodianName").AllowRowFiltering = DefaultableBoolean.False
                    ' Custodian filter follows the same pattern as placed-by: a value of "All" or
                    ' the DataRowView text leaves the column unfiltered.
                    If NeeddCust Then
                        If SelectedCust.ToUpper <> "All".ToUpper And SelectedCust <> "System.Data.DataRowView" Then
                            band.Columns("CustodianName").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                            band.ColumnFilters.Item("CustodianName").FilterConditions.Clear()
                            band.ColumnFilters.Item("CustodianName").FilterConditions.Add(FilterComparisionOperator.Equals, SelectedCust)
                        Else
                            band.ColumnFilters.Item("CustodianName").FilterConditions.Clear()
                        End If
                    Else
                        band.ColumnFilters.Item("CustodianName").FilterConditions.Clear()
                    End If
                Catch ex As Exception
                    log.Error("Error In clearing Cust By filter :" + ex.ToString)
                End Try


                Try
                    If MPF Then
                        band.ColumnFilters.Item("pfill").FilterConditions.Add(FilterComparisionOperator.Equals, "PF")
                    End If
                Catch ex As Exception

                End Try
                Try
                    band.Columns.Item("orderid").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                    band.Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
                    band.ColumnFilters.Item("orderid").FilterConditions.Clear()
                    ' Val reads the leading number: "abc" or "" gives 0 and adds no condition,
                    ' while "125" adds Equals "125".
                    If Val(txtOrderID.Text) > 0 Then
                        band.ColumnFilters.Item("orderid").FilterConditions.Add(FilterComparisionOperator.Equals, txtOrderID.Text)
                    End If
                    band.Columns.Item(5).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                    band.Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
                    band.ColumnFilters.Item(5).FilterConditions.Clear()
                    ' The symbol filter uses the combo's display text, not a selected value.
                    If NeedSpSymbol Then
                        band.ColumnFilters.Item(5).FilterConditions.Add(FilterComparisionOperator.Equals, cbSymbols.Text)
                    End If
                Catch ex As Exception

                End Try



            Catch ex As Exception
                ' After any error outside the inner Try blocks, all filters are cleared so the
                ' grid shows every row instead of a partial filter set.
                Master.Logger("Grouped Manage  Order :Filter ", Now, ex.ToString)
                Dim band As UltraGridBand = Me.IgroupMaster.iGridgrouped.DisplayLayout.Bands(0)
                band.ColumnFilters.ClearAllFilters()
            Finally
                Me.IgroupMaster.iGridgrouped.ResumeLayout()
                Me.IgroupMaster.iGridgrouped.ResumeRowSynchronization()
                Me.isFiltering = False
            End Try
        End SyncLock
    End Sub

#Region "Filtration"
    Private Sub combPlacedBy_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles combPlacedBy.Leave
        ' A blank or single-space entry is reset to "All", placed-by filtering is switched off,
        ' and the grid is refiltered.
        If combPlacedBy.Text = "" Or combPlacedBy.Text = " " Then
            combPlacedBy.Text = "All"
            NeedPlacBy = False
            doFilter()
        End If
    End Sub

    Private Sub combPlacedBy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combPlacedBy.SelectedIndexChanged
        Try
            ' Any manual selection turns broker mode off. "All" turns placed-by filtering off, and
            ' any other choice stores the bound SelectedValue in MPlaceBy for column 7.
            If combPlacedBy.Text = "All" Then
                NeedPlacBy = False
                NeedPlacedByBroker = False
            Else
                NeedPlacBy = True
                NeedPlacedByBroker = False
                MPlaceBy = Convert.ToString(combPlacedBy.SelectedValue)
            End If

        Catch ex As Exception

        End Try

        doFilter()
    End Sub
    Private Sub FilterOnBrokerHandler(ByVal BrokerName As String) Handles IgroupMaster.FilterOnBroker

        Try
            ' The text is set before the flag because assigning Text can raise
            ' SelectedIndexChanged, whose handler clears NeedPlacedByBroker. Setting the flag
            ' afterwards keeps broker mode on for the doFilter call below.
            combPlacedBy.Text = BrokerName
            NeedPlacedByBroker = True
        Catch ex As Exception

        End Try

        doFilter()
    End Sub
#End Region
#Region "Modif"
#End Region
    Dim lst As New ValueList
    ''' <summary>
    ''' InitializeComponent must run first so the controls exist before ApplyLocale and
    ''' IgroupMaster.ChangeLang touch them.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call


        If Lang = 1 Then
            ApplyLocale("ar-JO")
            IgroupMaster.ChangeLang()
            ext = "Ar"

        End If
    End Sub
    Private Sub ApplyLocale(ByVal locale_name As String)
        ' Sets both the UI and the formatting culture of the current thread, so resource lookups
        ' and number and date formatting on that thread follow the chosen locale from here on.
        Dim culture_info As New System.Globalization.CultureInfo(locale_name)
        Dim component_resource_manager As New System.ComponentModel.ComponentResourceManager(Me.GetType())
        Thread.CurrentThread.CurrentUICulture = culture_info
        Thread.CurrentThread.CurrentCulture = culture_info
        ' "$this" is the resource key for the form's own properties. Controls are then localized
        ' by their Name values.
        component_resource_manager.ApplyResources(Me, "$this", culture_info)
        ' Apply changes to all controls.
        For Each ctl As Control In Me.Controls
            ApplyLocaleToControl(ctl, component_resource_manager, culture_info)
        Next
        Dim resources As New ResourceManager("Localized.frmNewMaster3", Me.GetType().Assembly)
    End Sub

    Private Sub ApplyLocaleToControl( _
        ByVal ctl As Control, _
        ByVal component_resource_manager As  _
            System.ComponentModel.ComponentResourceManager, _
        ByVal culture_info As System.Globalization.CultureInfo)
        ' Applies the resources keyed by the control's Name, then recurses depth-first through its
        ' children. A MenuStrip is handled through its items because menu entries are not in its
        ' Controls collection.
        component_resource_manager.ApplyResources(ctl, ctl.Name, culture_info)

        If TypeOf ctl Is MenuStrip Then
            Dim menu_strip As MenuStrip = DirectCast(ctl, MenuStrip)
            For Each tool_strip_item As ToolStripMenuItem In menu_strip.Items
                ApplyLocaleToToolStripItem(tool_strip_item, component_resource_manager, culture_info)
            Next tool_strip_item
        Else
            For Each sub_ctl As Control In ctl.Controls
                ApplyLocaleToControl(sub_ctl, component_resource_manager, culture_info)
            Next sub_ctl
        End If
    End Sub

    Private Sub ApplyLocaleToToolStripItem(ByVal item As ToolStripItem, ByVal component_resource_manager As System.ComponentModel.ComponentResourceManager, ByVal culture_info As System.Globalization.CultureInfo)
        ' Localizes the item, then recurses into the drop-down items of menu items so nested
        ' submenus are covered at every depth.
        component_resource_manager.ApplyResources(item, item.Name, culture_info)
        If TypeOf item Is ToolStripMenuItem Then
            Dim menu_strip_item As ToolStripMenuItem = DirectCast(item, ToolStripMenuItem)
            For Each tool_strip_item As ToolStripItem In menu_strip_item.DropDownItems
                Me.ApplyLocaleToToolStripItem(tool_strip_item, component_resource_manager, culture_info)
            Next tool_strip_item
        End If
    End Sub
    Private Sub ApplyLocaleToContextToolStripItem(ByVal item As Object, ByVal component_resource_manager As System.ComponentModel.ComponentResourceManager, ByVal culture_info As System.Globalization.CultureInfo)
        Try
            ' item is typed as Object, so Name is resolved at run time. Separators are skipped in
            ' the recursion, and any failure is shown in a message box instead of being thrown.
            component_resource_manager.ApplyResources(item, item.Name, culture_info)
            If TypeOf item Is ToolStripMenuItem Then
                Dim menu_strip_item As ToolStripMenuItem = DirectCast(item, ToolStripMenuItem)
                For Each tool_strip_item As Object In menu_strip_item.DropDownItems
                    If Not TypeOf tool_strip_item Is System.Windows.Forms.ToolStripSeparator Then
                        Me.ApplyLocaleToContextToolStripItem(tool_strip_item, component_resource_manager, culture_info)
                    End If

                Next tool_strip_item
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


#Region "Controls on form"


#End Region


#Region "LoadingIcon"


#End Region


#Region "Thread Change Lang"

#End Region


    Public active As Boolean = False

    Private isDark As Boolean = True
    Public doMove As Boolean = False
    Public ForceScroll As Boolean = False
    Public inSort As Boolean = False



End Class
End Namespace
