' Lists orders in an UltraGrid and narrows the visible rows with grid column filters built from
' the filter controls around it. Each filter control's handler stores its choice in shared Master
' flags (status boxes, market, symbol, investor, placed-by) and then calls doFilter, which
' rebuilds the filters for status column 16, market column 9, the orderid column, symbol column 6
' and investor column 2 from those flags and the control texts. Grid keys lead to the context-menu
' handlers, and Cancel All passes the ids of the checked, visible rows to frmDeletePendingOrders.
' When Master.Lang is 1, the constructor switches the thread to the Arabic (Jordan) culture,
' reapplies the form's resources and sets Arabic column captions. Option Compare Text makes the
' plain "=" text comparisons here, such as combPlacedBy.Text = "All", ignore case.
Option Compare Text
Option Strict Off
Option Explicit On
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinMaskedEdit
Imports Infragistics.Win.UltraWinEditors
Imports System.Threading
Imports System.Data.SqlClient
Namespace CYBENIX
Partial Public Class frmManageOrdr2009
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Starts as True, and doFilter returns at once while it stays True, so filter handlers raised
    ''' while the controls are being set up leave the grid unfiltered.
    ''' </summary>
    Dim isloading As Boolean = True
    Public CellIsUpdating As Boolean = False
    Dim UseMktPrice As Boolean = False

    ''' <summary>
    ''' InitializeComponent has to run first, because ApplyLocale and ChangeLang work on the
    ''' controls, menus and grid band that it creates; a Master.Lang of 1 selects the Arabic layout.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        If Master.Lang = 1 Then
            ApplyLocale("ar-JO")
            ChangeLang()
        End If
    End Sub

    ''' <summary>
    ''' Centres the cell text of band 0 columns 0 to 24 by index, so the band needs at least 25
    ''' columns here; columns past 24 keep their default alignment.
    ''' </summary>
    Private Sub iGrid1_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles iGrid1.InitializeLayout
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(0).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(2).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(3).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(4).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(5).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(6).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(7).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(8).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(9).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(10).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(11).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(12).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(13).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(14).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(15).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(16).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(17).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(18).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(19).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(20).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(21).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(22).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(23).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        Me.iGrid1.DisplayLayout.Bands.Item(0).Columns.Item(24).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

        ' Stops users from resizing cells when the band is shown in row-layout mode.
        e.Layout.Override.AllowRowLayoutCellSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None

    End Sub
    ''' <summary>
    ''' Sends grid keys to the context-menu handlers with Nothing as sender and event args, so those
    ''' handlers must not read either one; S is caught but does nothing, and any exception a handler
    ''' throws is swallowed here.
    ''' </summary>
    Private Sub iGrid1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles iGrid1.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Delete
                    CancelOrderToolStripMenuItem_Click(Nothing, Nothing)
                Case Keys.R
                    ResToolStripMenuItem_Click(Nothing, Nothing)
                Case Keys.M
                    ModifyOrderToolStripMenuItem_Click(Nothing, Nothing)
                Case Keys.S

                Case Keys.H
                    OrderHToolStripMenuItem_Click(Nothing, Nothing)
                Case Keys.Return
                    ' Return jumps to the last cell of the last row.
                    iGrid1.PerformAction(UltraGridAction.LastRowLastCell)
                Case Keys.Escape
                    Me.Close()
            End Select
        Catch ex As Exception

        End Try


    End Sub

    Private Sub cmdSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectAll.Click


    End Sub
    Private Sub iGrid1_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles iGrid1.Layout


    End Sub

    ''' <summary>
    ''' Builds a comma list by putting each new id in front, with orders starting as Nothing, which
    ''' concatenates as empty; checked rows with ids 10 then 11 give "10," and then "11,10,", so the
    ''' list comes out in reverse order with a trailing comma. If no row qualifies, Nothing is
    ''' passed on and the form still opens.
    ''' </summary>
    Private Sub cmdCancelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelAll.Click
        Dim orders As String
        For i = 0 To iGrid1.Rows.Count - 1
            Try
                ' A row counts only if its column 0 check cell is visible, holds True and the row
                ' isn't hidden by doFilter; And evaluates all three, and a row whose check fails
                ' with an exception (for example a DBNull cell) is skipped.
                If iGrid1.Rows(i).Cells(0).Hidden = False And iGrid1.Rows(i).Cells(0).Value = True And iGrid1.Rows(i).IsFilteredOut = False Then
                    orders = iGrid1.Rows(i).Cells("orderId").Value & "," & orders
                End If
            Catch ex As Exception

            End Try
        Next

        Dim frm As New frmDeletePendingOrders
        frm.Orders = orders
        frm.Show()
    End Sub

    ''' <summary>
    ''' Stores the chosen start date in Master.FirstDate when the calendar closes; it doesn't call
    ''' doFilter, so the grid isn't refiltered by date here.
    ''' </summary>
    Private Sub lblStartDate_AfterCloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStartDate.AfterCloseUp
        Master.FirstDate = lblStartDate.Value
    End Sub

    Private Sub lblStartDate_BeforeDropDown(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lblStartDate.BeforeDropDown

    End Sub

    ''' <summary>
    ''' Stores the chosen end date in Master.EndDate when the calendar closes, without refiltering
    ''' the grid.
    ''' </summary>
    Private Sub lblEnddate_AfterCloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblEnddate.AfterCloseUp
        Master.EndDate = lblEnddate.Value
    End Sub

    Private Sub lblEnddate_BeforeDropDown(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lblEnddate.BeforeDropDown

    End Sub

    Private Sub txtOrderID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOrderID.KeyDown
        If (e.KeyCode = Keys.Return) Then

        End If
    End Sub
    ''' <summary>
    ''' Lets only the digits 0 to 9 through, plus backspace (8) and tab (9) so editing and focus
    ''' moves still work; any other typed character is marked handled and never reaches the box.
    ''' </summary>
    Private Sub txtOrderID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOrderID.KeyPress
        Dim allowedChars As String
        allowedChars = "0123456789"
        If e.KeyChar = Chr(8) Then Exit Sub
        If e.KeyChar = Chr(9) Then Exit Sub
        If allowedChars.IndexOf(e.KeyChar) = -1 Then
            ' Invalid Character
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Refilters on every edit; an empty or zero id gives Val 0, which leaves the orderid column
    ''' unfiltered.
    ''' </summary>
    Private Sub txtOrderID_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOrderID.ValueChanged
        doFilter()
    End Sub
    Private Sub txtInvestorNumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInvestorNumber.KeyDown
        If (e.KeyCode = Keys.Return) Then
        End If
    End Sub
    ''' <summary>
    ''' Same digit-only rule as txtOrderID: backspace and tab pass, and other non-digits are
    ''' dropped.
    ''' </summary>
    Private Sub txtInvestorNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInvestorNumber.KeyPress
        Dim allowedChars As String
        allowedChars = "0123456789"
        If e.KeyChar = Chr(8) Then Exit Sub
        If e.KeyChar = Chr(9) Then Exit Sub
        If allowedChars.IndexOf(e.KeyChar) = -1 Then
            ' Invalid Character
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' NeedSpInv follows whether the box has any text, and doFilter uses that flag to decide
    ''' whether column 2 gets an Equals condition.
    ''' </summary>
    Private Sub txtInvestorNumber_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInvestorNumber.ValueChanged
        If txtInvestorNumber.Text = "" Then
            Master.NeedSpInv = False
        Else
            Master.NeedSpInv = True
        End If
        doFilter()

    End Sub
    ''' <summary>
    ''' Looks up the typed text in the symbols table by SymbolAlias, with single quotes doubled so a
    ''' quote in the text can't break the Select expression; text that matches no alias is reset to
    ''' "All Symbols".
    ''' </summary>
    Private Sub combSymbol_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combSymbol.Leave
        Dim rows As DataRow() = Master.ObjDsAll.DtSymbols.Select("SymbolAlias = '" & Replace(Trim(combSymbol.Text), "'", "''") & "'")
        If rows.Length = 0 Then
            combSymbol.Text = "All Symbols"
        End If
    End Sub
    ''' <summary>
    ''' Sets NeedSpSymbol from combSymbol, but the value doFilter then compares column 6 against is
    ''' cbSymbols.Text.
    ''' </summary>
    Private Sub combSymbol_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combSymbol.SelectedIndexChanged
        If combSymbol.Text = "All Symbols" Then
            Master.NeedSpSymbol = False
        Else
            Master.NeedSpSymbol = True
        End If
        doFilter()
    End Sub
    Private Sub cbSymbols_RowSelected(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles cbSymbols.RowSelected
        ' As combSymbol: "All Symbols" (or nothing) turns the symbol filter off.
        Master.NeedSpSymbol = Not (cbSymbols.Text = "All Symbols" Or cbSymbols.Text.Length = 0)
        doFilter()
    End Sub
    ''' <summary>
    ''' An empty box becomes "All Symbols" before the RowSelected handler is reused; that handler
    ''' reads neither argument, so passing Nothing works and it clears the symbol flag and
    ''' refilters.
    ''' </summary>
    Private Sub cbSymbols_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSymbols.Leave
        If cbSymbols.Text.Length = 0 Then cbSymbols.Text = "All Symbols"
        cbSymbols_RowSelected(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' "All Markets" turns the market filter off; any other text is matched with Equals against
    ''' column 9 in doFilter, so column 9 values must match the combo text.
    ''' </summary>
    Private Sub combMarket_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combMarket.SelectedIndexChanged
        If combMarket.Text = "All Markets" Then
            Master.NeedSPMkt = False
        Else
            Master.NeedSPMkt = True
        End If
        doFilter()
    End Sub
    ''' <summary>
    ''' Each status box copies its checked state into its Master flag and refilters; a checked box
    ''' means rows with that status stay visible.
    ''' </summary>
    Private Sub chkAllPending_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllPending.CheckedChanged
        Master.MPending = chkAllPending.Checked
        doFilter()
    End Sub
    Private Sub chkRejected_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRejected.CheckedChanged
        Master.MRejected = chkRejected.Checked
        doFilter()
    End Sub

    Private Sub chkCancelled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCancelled.CheckedChanged
        Master.MCancelled = chkCancelled.Checked
        doFilter()
    End Sub

    Private Sub chkExpired_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExpired.CheckedChanged
        Master.MExpired = chkExpired.Checked
        doFilter()
    End Sub

    Private Sub chkCompleted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCompleted.CheckedChanged
        Master.MCompleted = chkCompleted.Checked
        doFilter()
    End Sub

    Private Sub chkSuspended_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSuspended.CheckedChanged
        Master.MSuspended = chkSuspended.Checked
        doFilter()
    End Sub
    ''' <summary>
    ''' Rebuilds every column filter it owns from the current Master flags and control texts,
    ''' clearing each column's conditions before adding new ones, so the result doesn't depend on
    ''' which handler ran last. An exception, such as a missing column, is swallowed and leaves
    ''' whatever filters were already set in place.
    ''' </summary>
    Public Sub doFilter()
        Try
            If isloading = True Then Exit Sub
            'filter status by check boxes 
            Dim band As Infragistics.Win.UltraWinGrid.UltraGridBand = iGrid1.DisplayLayout.Bands(0)

            ' Both the normal and the active filter-button images use the head resource, so
            ' filtered columns look the same as unfiltered ones.
            iGrid1.DisplayLayout.FilterDropDownButtonImage = My.Resources.head
            iGrid1.DisplayLayout.FilterDropDownButtonImageActive = My.Resources.head

            ' Adds an Equals condition on column 2 when investor text is present; the column 2
            ' conditions are cleared again at the end of the method and rebuilt from
            ' Master.NeedSpInv.
            If txtInvestorNumber.TextLength > 0 Then
                band.Columns(2).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                band.Override.RowFilterMode = RowFilterMode.AllRowsInBand
                band.Columns(2).FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.False
                band.ColumnFilters(2).FilterConditions.Clear()
                band.ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Equals, txtInvestorNumber.Text)
            End If

            ' Column 16 holds the status text. Every unchecked status adds a DoesNotContain
            ' condition, and the conditions are joined with And. For example, with Pending and
            ' Completed unchecked, a row is shown only if its status contains none of "Pending",
            ' "Active" and "Completed". With every box checked, column 16 is left unfiltered.
            band.Columns(16).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            ' AllRowsInBand applies the band's column filters to every row in the band together.
            band.Override.RowFilterMode = RowFilterMode.AllRowsInBand
            band.ColumnFilters(16).FilterConditions.Clear()
            band.ColumnFilters(16).LogicalOperator = FilterLogicalOperator.And
            ' The status words are matched in the language chosen by Master.Lang (0 for English,
            ' otherwise Arabic), so column 16 must hold text in that same language. DoesNotContain
            ' matches substrings, so "Partially Completed" would also be hidden while Completed is
            ' unchecked.
            If Master.MPending = False Then
                If Master.Lang = 0 Then
                    band.ColumnFilters(16).FilterConditions.Add(FilterComparisionOperator.DoesNotContain, "Pending")
                    band.ColumnFilters(16).FilterConditions.Add(FilterComparisionOperator.DoesNotContain, "Active")
                Else

                    band.ColumnFilters(16).FilterConditions.Add(FilterComparisionOperator.DoesNotContain, "قيد التنفيذ")
                    band.ColumnFilters(16).FilterConditions.Add(FilterComparisionOperator.DoesNotContain, "فعّال")
                End If

            Else

            End If
            If Master.MCompleted = False Then
                If Master.Lang = 0 Then
                    band.ColumnFilters(16).FilterConditions.Add(FilterComparisionOperator.DoesNotContain, "Completed")
                Else
                    band.ColumnFilters(16).FilterConditions.Add(FilterComparisionOperator.DoesNotContain, "منجز")
                End If

            Else

            End If
            If Master.MRejected = False Then
                If Master.Lang = 0 Then
                    band.ColumnFilters(16).FilterConditions.Add(FilterComparisionOperator.DoesNotContain, "Rejected")
                Else
                    band.ColumnFilters(16).FilterConditions.Add(FilterComparisionOperator.DoesNotContain, "مرفوض")
                End If

            Else

            End If
            If Master.MCancelled = False Then
                If Master.Lang = 0 Then
                    band.ColumnFilters(16).FilterConditions.Add(FilterComparisionOperator.DoesNotContain, "Cancelled")
                Else
                    band.ColumnFilters(16).FilterConditions.Add(FilterComparisionOperator.DoesNotContain, "ملغى")
                End If

            Else
            End If
            If Master.MExpired = False Then
                If Master.Lang = 0 Then
                    band.ColumnFilters(16).FilterConditions.Add(FilterComparisionOperator.DoesNotContain, "Expired")
                Else
                    band.ColumnFilters(16).FilterConditions.Add(FilterComparisionOperator.DoesNotContain, "انتهت مدته")
                End If

            Else

            End If
            If Master.MSuspended = False Then
                If Master.Lang = 0 Then
                    band.ColumnFilters(16).FilterConditions.Add(FilterComparisionOperator.DoesNotContain, "Suspended")
                Else
                    band.ColumnFilters(16).FilterConditions.Add(FilterComparisionOperator.DoesNotContain, "موقوف")
                End If

            Else

            End If

            ' The market condition is cleared on every call and added back only while NeedSPMkt is
            ' True, so choosing "All Markets" removes it.
            band.Columns(9).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            band.ColumnFilters(9).FilterConditions.Clear()
            If Master.NeedSPMkt = True Then
                band.ColumnFilters(9).FilterConditions.Add(FilterComparisionOperator.Equals, combMarket.Text)
            End If

            band.Columns("orderid").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            band.Override.RowFilterMode = RowFilterMode.AllRowsInBand
            band.ColumnFilters("orderid").FilterConditions.Clear()
            ' Val reads the leading digits, so empty text or "0" adds no condition, while "123"
            ' adds Equals "123" on the orderid column.
            If Val(txtOrderID.Text) > 0 Then

                band.ColumnFilters("orderid").FilterConditions.Add(FilterComparisionOperator.Equals, txtOrderID.Text)

            End If

            band.Columns(6).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            band.Override.RowFilterMode = RowFilterMode.AllRowsInBand
            band.ColumnFilters(6).FilterConditions.Clear()
            ' The symbol condition compares column 6 with cbSymbols.Text and is present only while
            ' NeedSpSymbol is True.
            If (Master.NeedSpSymbol = True) Then
                band.ColumnFilters(6).FilterConditions.Add(FilterComparisionOperator.Equals, cbSymbols.Text)
            End If

            band.Columns(2).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            band.Override.RowFilterMode = RowFilterMode.AllRowsInBand
            band.ColumnFilters(2).FilterConditions.Clear()
            ' Column 2 ends up filtered on the investor text only while NeedSpInv is True, which
            ' follows whether txtInvestorNumber is empty.
            If (Master.NeedSpInv = True) Then
                band.ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Equals, txtInvestorNumber.Text)
            End If


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' "All" turns the placed-by flag off; otherwise the flag is set before SelectedValue is read,
    ''' so if that read throws, the exception is caught with NeedPlacBy already True and doFilter
    ''' still runs.
    ''' </summary>
    Private Sub combPlacedBy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combPlacedBy.SelectedIndexChanged
        Try
            If combPlacedBy.Text = "All" Then
                Master.NeedPlacBy = False
            Else

                Master.NeedPlacBy = True
                Master.MPlaceBy = combPlacedBy.SelectedValue
            End If
        Catch ex As Exception

        End Try
        doFilter()
        Return

    End Sub

    ''' <summary>
    ''' Sets both the UI culture, which picks the resource set, and the culture, which sets number
    ''' and date formats, on the current thread, so later work on this thread uses ar-JO too. It
    ''' then applies the form's own "$this" resources before walking every control by name.
    ''' </summary>
    Private Sub ApplyLocale(ByVal locale_name As String)
        Dim new_culture As New System.Globalization.CultureInfo(locale_name)
        Dim component_resource_manager As New System.ComponentModel.ComponentResourceManager(Me.GetType())
        System.Threading.Thread.CurrentThread.CurrentUICulture = new_culture
        System.Threading.Thread.CurrentThread.CurrentCulture = new_culture
        component_resource_manager.ApplyResources(Me, "$this", new_culture)
        For Each ctl As Control In Me.Controls
            ApplyLocaleToControl(ctl, component_resource_manager, new_culture)
        Next
        Dim resources As New System.Resources.ResourceManager("Localized.frmNewMaster3", Me.[GetType]().Assembly)

    End Sub

    ''' <summary>
    ''' Resource keys are control names, so each control gets the entries stored under its Name.
    ''' MenuStrip items aren't in Controls, so they're walked through the ToolStrip path instead of
    ''' the child-control recursion.
    ''' </summary>
    Private Sub ApplyLocaleToControl(ByVal ctl As Control, ByVal component_resource_manager As System.ComponentModel.ComponentResourceManager, ByVal culture_info As System.Globalization.CultureInfo)
        ' Set this control's resource string.
        component_resource_manager.ApplyResources(ctl, ctl.Name, culture_info)

        ' If this is a MenuStrip, apply the locale to its items.
        If TypeOf (ctl) Is MenuStrip Then
            Dim menu_strip As MenuStrip = DirectCast(ctl, MenuStrip)
            For Each item As ToolStripMenuItem In menu_strip.Items
                ApplyLocaleToToolStripItem(item, component_resource_manager, culture_info)
            Next

            ' Otherwise apply the locale to the control's children.
        Else
            For Each control_ As Control In ctl.Controls
                ApplyLocaleToControl(control_, component_resource_manager, culture_info)
            Next
        End If
        ' ContextMenuStrip1 isn't a child control, so its items, with separators skipped, are
        ' localized here on every call of this method.
        For Each item In ContextMenuStrip1.Items
            If TypeOf (item) Is ToolStripSeparator Then Continue For
            ApplyLocaleToContextToolStripItem(item, component_resource_manager, culture_info)
        Next
        For Each item In ContextMenuStrip1.Items
            If TypeOf (item) Is ToolStripSeparator Then Continue For
            ApplyLocaleToContextToolStripItem(item, component_resource_manager, culture_info)
        Next


    End Sub

    ''' <summary>
    ''' Applies resources by item name and then recurses into DropDownItems, so nested submenus at
    ''' any depth are localized.
    ''' </summary>
    Private Sub ApplyLocaleToToolStripItem(ByVal item As ToolStripItem, ByVal component_resource_manager As System.ComponentModel.ComponentResourceManager, ByVal culture_info As System.Globalization.CultureInfo)
        ' Set this item's resource string.
        component_resource_manager.ApplyResources(item, item.Name, culture_info)

        ' If this is a ToolStripMenuItem, apply the locale to its drop down items.
        If TypeOf (item) Is ToolStripMenuItem Then
            Dim menu_item As ToolStripMenuItem = DirectCast(item, ToolStripMenuItem)
            For Each subitem As ToolStripItem In menu_item.DropDownItems
                ApplyLocaleToToolStripItem(subitem, component_resource_manager, culture_info)

            Next
        End If

    End Sub

    ''' <summary>
    ''' Takes Object, and item.Name is resolved at run time under Option Strict Off. Any failure,
    ''' such as a missing resource key, is shown in a message box instead of stopping the rest of
    ''' the localization, and separators among the sub-items are skipped.
    ''' </summary>
    Private Sub ApplyLocaleToContextToolStripItem(ByVal item As Object, ByVal component_resource_manager As System.ComponentModel.ComponentResourceManager, ByVal culture_info As System.Globalization.CultureInfo)
        ' If this is a ToolStripMenuItem, apply the locale to its drop down items.
        Try
            component_resource_manager.ApplyResources(item, item.Name, culture_info)
            If TypeOf (item) Is ToolStripMenuItem Then
                Dim menu_item As ToolStripMenuItem = DirectCast(item, ToolStripMenuItem)
                For Each subitem In menu_item.DropDownItems
                    If TypeOf (subitem) Is ToolStripSeparator Then Continue For
                    ApplyLocaleToContextToolStripItem(subitem, component_resource_manager, culture_info)
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ' Arabic grid captions, as frmManagePOPUP (a copy of this window) sets them.
    Private Sub ChangeLang()
        ' Captions are set by column index, so columns 0 and 10, and those from 17 on except 28,
        ' keep their resource or default captions; column 28 must exist in band 0 for this method
        ' to finish.
        iGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "التاريخ"
        iGrid1.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

        iGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "اسم المستخدم"
        iGrid1.DisplayLayout.Bands(0).Columns(2).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

        iGrid1.DisplayLayout.Bands(0).Columns(4).Header.Caption = "الرقم الفرعي"
        iGrid1.DisplayLayout.Bands(0).Columns(4).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

        iGrid1.DisplayLayout.Bands(0).Columns(3).Header.Caption = "رقم الطلب"
        iGrid1.DisplayLayout.Bands(0).Columns(3).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

        iGrid1.DisplayLayout.Bands(0).Columns(5).Header.Caption = "النوع"
        iGrid1.DisplayLayout.Bands(0).Columns(5).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

        iGrid1.DisplayLayout.Bands(0).Columns(6).Header.Caption = "الرمز"
        iGrid1.DisplayLayout.Bands(0).Columns(6).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

        iGrid1.DisplayLayout.Bands(0).Columns(7).Header.Caption = "الكمية"
        iGrid1.DisplayLayout.Bands(0).Columns(7).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

        iGrid1.DisplayLayout.Bands(0).Columns(8).Header.Caption = "السعر"
        iGrid1.DisplayLayout.Bands(0).Columns(8).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

        iGrid1.DisplayLayout.Bands(0).Columns(9).Header.Caption = "السوق"
        iGrid1.DisplayLayout.Bands(0).Columns(9).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

        iGrid1.DisplayLayout.Bands(0).Columns(11).Header.Caption = "المُنفّذ"
        iGrid1.DisplayLayout.Bands(0).Columns(11).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

        iGrid1.DisplayLayout.Bands(0).Columns(28).Header.Caption = "أمين الحفظ"
        iGrid1.DisplayLayout.Bands(0).Columns(28).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

        iGrid1.DisplayLayout.Bands(0).Columns(12).Header.Caption = "الكميه الباقيه"
        iGrid1.DisplayLayout.Bands(0).Columns(12).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

        iGrid1.DisplayLayout.Bands(0).Columns(13).Header.Caption = "المصدر"
        iGrid1.DisplayLayout.Bands(0).Columns(13).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

        iGrid1.DisplayLayout.Bands(0).Columns(14).Header.Caption = "رقم الطلب في السوق"
        iGrid1.DisplayLayout.Bands(0).Columns(14).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

        iGrid1.DisplayLayout.Bands(0).Columns(15).Header.Caption = "رقم التنفيذ"
        iGrid1.DisplayLayout.Bands(0).Columns(15).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

        iGrid1.DisplayLayout.Bands(0).Columns(16).Header.Caption = "الحالة"
        iGrid1.DisplayLayout.Bands(0).Columns(16).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

    End Sub
End Class
End Namespace
