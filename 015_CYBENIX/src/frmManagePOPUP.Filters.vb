' Drives the filter controls and keyboard shortcuts of an order popup built around the grid
' iGrid1, and can switch the form to Arabic. Each filter control copies its value into a shared
' field and then calls doFilter. doFilter's only condition, though, comes from MYOrderID, which
' the constructor sets. doFilter does nothing while isloading is True; the field starts True and
' the Shown handler in the other part of this class clears it once the grid is bound. Option
' Compare Text makes every = string test here case-insensitive.
Option Compare Text

Namespace CYBENIX
Partial Class frmManagePOPUP
    Inherits OwnTitleBar.Form1


    ''' <summary>
    ''' Columns are picked by position, not name, so this centres whichever 25 columns sit at
    ''' indexes 0 to 24 of band 0. Turning off row-layout cell sizing stops the user from resizing
    ''' cells when the band uses row layout.
    ''' </summary>
    Private Sub iGrid1_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles iGrid1.InitializeLayout
        iGrid1.DisplayLayout.Bands(0).Columns(0).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        iGrid1.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        iGrid1.DisplayLayout.Bands(0).Columns(2).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        iGrid1.DisplayLayout.Bands(0).Columns(3).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        iGrid1.DisplayLayout.Bands(0).Columns(4).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        iGrid1.DisplayLayout.Bands(0).Columns(5).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        iGrid1.DisplayLayout.Bands(0).Columns(6).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        iGrid1.DisplayLayout.Bands(0).Columns(7).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        iGrid1.DisplayLayout.Bands(0).Columns(8).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        iGrid1.DisplayLayout.Bands(0).Columns(9).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        iGrid1.DisplayLayout.Bands(0).Columns(10).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        iGrid1.DisplayLayout.Bands(0).Columns(11).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        iGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        iGrid1.DisplayLayout.Bands(0).Columns(13).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        iGrid1.DisplayLayout.Bands(0).Columns(14).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        iGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        iGrid1.DisplayLayout.Bands(0).Columns(16).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        iGrid1.DisplayLayout.Bands(0).Columns(17).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        iGrid1.DisplayLayout.Bands(0).Columns(18).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        iGrid1.DisplayLayout.Bands(0).Columns(19).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        iGrid1.DisplayLayout.Bands(0).Columns(20).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        iGrid1.DisplayLayout.Bands(0).Columns(21).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        iGrid1.DisplayLayout.Bands(0).Columns(22).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        iGrid1.DisplayLayout.Bands(0).Columns(23).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        iGrid1.DisplayLayout.Bands(0).Columns(24).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        e.Layout.Override.AllowRowLayoutCellSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None

    End Sub

    ''' <summary>
    ''' KeyCode ignores modifiers, so Shift+R or Ctrl+R also runs the R action. The menu handlers
    ''' get Nothing as sender and e. Any exception from them is swallowed here.
    ''' </summary>
    Private Sub iGrid1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles iGrid1.KeyDown
        Try
            Select Case (e.KeyCode)
                Case Keys.Delete
                    CancelOrderToolStripMenuItem_Click( _
                            Nothing, Nothing)
                Case Keys.R
                    ResToolStripMenuItem_Click( _
                                            Nothing, Nothing)

                Case Keys.M
                    ModifyOrderToolStripMenuItem_Click( _
                                        Nothing, Nothing)
                ' S is matched but does nothing, so it never reaches a later case.
                Case Keys.S

                Case Keys.H
                    OrderHToolStripMenuItem_Click( _
                                        Nothing, Nothing)
                ' Enter only ends editing of the current cell; it does not open or act on the
                ' order.
                Case Keys.Enter
                    iGrid1.PerformAction( _
                           Infragistics.Win.UltraWinGrid.UltraGridAction.ExitEditMode)
                Case Keys.Escape
                    Me.Close()
            End Select
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectAll.Click

    End Sub

    Private Sub iGrid1_Layout(sender As Object, e As System.Windows.Forms.LayoutEventArgs) Handles iGrid1.Layout

    End Sub

    ''' <summary>
    ''' Builds a comma-separated list of orderId values from rows whose cell 0 is visible, checked
    ''' and not filtered out. Each id is put in front, so rows with ids 5 then 7 give "5," and then
    ''' "7,5,": reversed order with a trailing comma. If no row qualifies, Orders gets Nothing. A
    ''' row whose cell 0 cannot be compared to True throws, and the Catch skips just that row.
    ''' </summary>
    Private Sub cmdCancelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelAll.Click
        Dim i As Integer
        Dim OrderArr As String


        For i = 0 To iGrid1.Rows.Count - 1
            Try
                If iGrid1.Rows(i).Cells(0).Hidden = False And iGrid1.Rows(i).Cells(0).Value = True And iGrid1.Rows(i).IsFilteredOut = False Then
                    OrderArr = iGrid1.Rows(i).Cells("orderId").Value & "," & OrderArr
                End If
            Catch ex As Exception

            End Try
        Next


        Dim ff As New frmDeletePendingOrders()
        ff.Orders = OrderArr

        ' Show is modeless, so this form stays usable while the delete window is open.
        ff.Show()

    End Sub

    ''' <summary>
    ''' The chosen date is stored only when the drop-down closes. No filter is rerun.
    ''' </summary>
    Private Sub lblStartDate_AfterCloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStartDate.AfterCloseUp
        FirstDate = lblStartDate.Value

    End Sub

    Private Sub lblStartDate_BeforeDropDown(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lblStartDate.BeforeDropDown

    End Sub

    Private Sub lblEnddate_AfterCloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblEnddate.AfterCloseUp
        EndDate = lblEnddate.Value
    End Sub

    Private Sub lblEnddate_BeforeDropDown(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lblEnddate.BeforeDropDown

    End Sub
 
 
    ''' <summary>
    ''' Enter copies the text again. ValueChanged below already copies it on every edit and also
    ''' refilters.
    ''' </summary>
    Private Sub txtOrderID_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOrderID.KeyDown

        If e.KeyCode = Keys.Enter Then
            MOrderID = txtOrderID.Text
        End If
    End Sub

    ''' <summary>
    ''' Lets through digits, backspace (code 8) and tab (code 9). Any other character is marked
    ''' handled and never reaches the box, so typing "a7" leaves "7".
    ''' </summary>
    Private Sub txtOrderID_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOrderID.KeyPress


        Dim allowedChars As String = "0123456789"

        If Asc(e.KeyChar) <> 8 Then
            If Asc(e.KeyChar) <> 9 Then
                If allowedChars.IndexOf(e.KeyChar) = -1 Then
                    ' Invalid Entry 
                    e.Handled = True
                End If
            End If
        End If

    End Sub

    Private Sub txtOrderID_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrderID.ValueChanged
        MOrderID = txtOrderID.Text
        doFilter()
    End Sub
 
    Private Sub txtInvestorNumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInvestorNumber.KeyDown

        If e.KeyCode = Keys.Enter Then
            MInvId = txtInvestorNumber.Text
        End If

    End Sub

    Private Sub txtInvestorNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInvestorNumber.KeyPress


        Dim allowedChars As String = "0123456789"

        If Asc(e.KeyChar) <> 8 Then
            If Asc(e.KeyChar) <> 9 Then
                If allowedChars.IndexOf(e.KeyChar) = -1 Then
                    ' Invalid Entry 
                    e.Handled = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Emptying the box turns the investor flag off but leaves MInvId at its last value. Anything
    ''' that reads MInvId should check NeedSpInv first.
    ''' </summary>
    Private Sub txtInvestorNumber_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInvestorNumber.ValueChanged

        If txtInvestorNumber.Text = "" Then
            NeedSpInv = False

        Else
            NeedSpInv = True
            MInvId = txtInvestorNumber.Text

        End If
        doFilter()

    End Sub

    ''' <summary>
    ''' Trims the typed text and doubles any single quote before building the DataTable filter, so
    ''' O'X becomes SymbolAlias = 'O''X' and does not break the expression. Text with no matching
    ''' alias is reset to "All Symbols".
    ''' </summary>
    Private Sub combSymbol_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles combSymbol.Leave


        Dim Rows() As DataRow = ObjDsAll.DtSymbols.Select("SymbolAlias = '" & Trim(combSymbol.Text).Replace("'", "''") & "'")
        If Rows.Length = 0 Then
            combSymbol.Text = "All Symbols"
        End If

    End Sub
    Private Sub combSymbol_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combSymbol.SelectedIndexChanged

        ' Because of Option Compare Text, "all symbols" typed in any case also turns the symbol
        ' filter off.
        If combSymbol.Text = "All Symbols" Then
            NeedSpSymbol = False

        Else
            NeedSpSymbol = True
            MSymbol = combSymbol.Text

        End If
        doFilter()
    End Sub
    ''' <summary>
    ''' Same pattern as the symbol box. "All Markets" turns the market flag off, and MMkt keeps its
    ''' old value.
    ''' </summary>
    Private Sub combMarket_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combMarket.SelectedIndexChanged
        If combMarket.Text = "All Markets" Then
            NeedSPMkt = False

        Else
            NeedSPMkt = True
            MMkt = combMarket.Text

        End If
        doFilter()
    End Sub
 
    ''' <summary>
    ''' Each status check box below follows the same pattern: copy Checked into its flag, then
    ''' refilter.
    ''' </summary>
    Private Sub chkAllPending_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllPending.CheckedChanged

        MPending = chkAllPending.Checked
        doFilter()

    End Sub
 
    Private Sub chkRejected_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRejected.CheckedChanged

        MRejected = chkRejected.Checked
        doFilter()

    End Sub

    Private Sub chkCancelled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCancelled.CheckedChanged

        MCancelled = chkCancelled.Checked
        doFilter()

    End Sub

    Private Sub chkExpired_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExpired.CheckedChanged

        MExpired = chkExpired.Checked
        doFilter()

    End Sub

    Private Sub chkCompleted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCompleted.CheckedChanged

        MCompleted = chkCompleted.Checked
        doFilter()

    End Sub

    Private Sub chkSuspended_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSuspended.CheckedChanged

        MSuspended = chkSuspended.Checked
        doFilter()

    End Sub

    ''' <summary>
    ''' Shown calls this once after the grid is bound, and every filter handler calls it again after
    ''' that. Any exception is swallowed, so the grid keeps whatever filter it had before.
    ''' </summary>
    Public Sub doFilter()
        Try
            If isloading Then Exit Sub

            Dim band As Infragistics.Win.UltraWinGrid.UltraGridBand = iGrid1.DisplayLayout.Bands(0)

            iGrid1.DisplayLayout.FilterDropDownButtonImage = My.Resources.head
            iGrid1.DisplayLayout.FilterDropDownButtonImageActive = My.Resources.head

            ' Filtering is switched on for orderid, and AllRowsInBand makes the condition apply to
            ' every row of band 0.
            band.Columns("orderid").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            band.Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand


            ' The old conditions are cleared first. Otherwise each call would add another Like
            ' condition next to the earlier ones.
            band.ColumnFilters("orderid").FilterConditions.Clear()
            Dim strGrid As String
            strGrid = MYOrderID
            band.ColumnFilters("orderid").FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, strGrid)

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Outside "All", SelectedValue is the BrokerID, because Shown sets ValueMember to that column.
    ''' doFilter sits after the Try, so it runs even when reading the selection fails.
    ''' </summary>
    Private Sub combPlacedBy_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles combPlacedBy.SelectedIndexChanged
        Try
            If combPlacedBy.Text = "All" Then
                NeedPlacBy = False
            Else
                NeedPlacBy = True
                MPlaceBy = combPlacedBy.SelectedValue


            End If

        Catch ex As Exception

        End Try
        doFilter()

    End Sub


    ''' <summary>
    ''' Starts True so that filter handlers fired while controls are being built or bound do not
    ''' touch the grid.
    ''' </summary>
    Private isloading As Boolean = True
    Private sorting As Boolean = False

    ''' <summary>
    ''' Set by CellChange on the first edit. Nothing in this part of the class resets it.
    ''' </summary>
    Private CellIsUpdating As Boolean = False

    ''' <summary>
    ''' When True, every edited cell is overwritten with the text "Mkt" (see CellChange).
    ''' </summary>
    Private UseMktPrice As Boolean = False


    ''' <summary>
    ''' InitializeComponent must run first: ApplyLocale and ChangeLang work on controls and grid
    ''' columns that it creates. The id ends up in the orderid filter and in the window title shown
    ''' by Shown.
    ''' </summary>
    Public Sub New(ByVal id As Int32)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        If Lang = 1 Then
            Me.ApplyLocale("ar-JO")
            Me.ChangeLang()
        End If
        MYOrderID = id


        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private editorsValueList As Infragistics.Win.ValueList = Nothing

    ''' <summary>
    ''' Sets both the UI culture and the formatting culture of the current thread. Dates and numbers
    ''' formatted later on this thread follow the new locale too, not just this form. It applies the
    ''' "$this" resources to the form itself and then walks every top-level control.
    ''' </summary>
    Private Sub ApplyLocale(ByVal locale_name As String)


        ' Make a CultureInfo.
        Dim culture_info As New System.Globalization.CultureInfo(locale_name)

        ' Make a ComponentResourceManager to load resources.
        Dim component_resource_manager As New System.ComponentModel.ComponentResourceManager(Me.GetType())

        ' Process the form's resources.
        System.Threading.Thread.CurrentThread.CurrentUICulture = culture_info
        System.Threading.Thread.CurrentThread.CurrentCulture = culture_info
        component_resource_manager.ApplyResources(Me, "$this", culture_info)

        ' Loop over the controls on the form.
        For Each ctl As Control In Me.Controls
            ' Use the component resource manager to load the control's resources.
            ApplyLocaleToControl(ctl, component_resource_manager, culture_info)
        Next


        ' Load any other resources you are using (like for message boxes).
        Dim resource_manager As New Resources.ResourceManager("Localized.frmNewMaster3", Me.GetType().Assembly)


    End Sub
    ''' <summary>
    ''' Applies resources named after the control, then recurses. MenuStrip items are not in
    ''' Controls, so they are walked through the ToolStripItem helper instead.
    ''' </summary>
    Private Sub ApplyLocaleToControl(ByVal ctl As Control, ByVal component_resource_manager As System.ComponentModel.ComponentResourceManager, ByVal culture_info As System.Globalization.CultureInfo)
        ' Let the ComponentResourceManager load the control's resources.
        component_resource_manager.ApplyResources(ctl, ctl.Name, culture_info)

        ' If the control is a MenuStrip, examine its items, too.
        If TypeOf ctl Is MenuStrip Then
            Dim mnu As MenuStrip = DirectCast(ctl, MenuStrip)
            For Each itm As ToolStripMenuItem In mnu.Items
                ApplyLocaleToToolStripItem(itm, component_resource_manager, culture_info)
            Next
        Else

            ' Recurse to all of the control's children.
            For Each child_ctl As Control In ctl.Controls
                ApplyLocaleToControl(child_ctl, component_resource_manager, culture_info)
            Next
        End If

        ' This runs on every call, so the context menu items get their resources again for each
        ' control visited.
        For Each m As Object In ContextMenuStrip1.Items
            If TypeOf (m) Is ToolStripSeparator Then
            Else

                ApplyLocaleToContextToolStripItem(m, component_resource_manager, culture_info)
            End If

        Next


        For Each r As Object In ContextMenuStrip1.Items
            If TypeOf (r) Is ToolStripSeparator Then
            Else

                ApplyLocaleToContextToolStripItem(r, component_resource_manager, culture_info)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Recurses through DropDownItems, so nested submenu items at any depth get localized.
    ''' </summary>
    Private Sub ApplyLocaleToToolStripItem(ByVal item As ToolStripItem, ByVal component_resource_manager As System.ComponentModel.ComponentResourceManager, ByVal culture_info As System.Globalization.CultureInfo)
        ' Load the item's resources.
        component_resource_manager.ApplyResources(item, item.Name, culture_info)

        ' Recurse to all of the item's children.
        If TypeOf item Is ToolStripMenuItem Then
            Dim mnu_item As ToolStripMenuItem = DirectCast(item, ToolStripMenuItem)
            For Each child_item As ToolStripItem In mnu_item.DropDownItems
                ApplyLocaleToToolStripItem(child_item, component_resource_manager, culture_info)
            Next
        End If
    End Sub

    ''' <summary>
    ''' item is an Object, so item.Name is resolved at run time. Any failure shows the message in a
    ''' box and stops the walk into that item's children.
    ''' </summary>
    Private Sub ApplyLocaleToContextToolStripItem(ByVal item As Object, ByVal component_resource_manager As System.ComponentModel.ComponentResourceManager, ByVal culture_info As System.Globalization.CultureInfo)
        ' Load the item's resources.
        Try
            component_resource_manager.ApplyResources(item, item.Name, culture_info)
            ' Recurse to all of the item's children.

            If TypeOf item Is ToolStripMenuItem Then
                Dim mnu_item As ToolStripMenuItem = DirectCast(item, ToolStripMenuItem)
                For Each child_item As Object In mnu_item.DropDownItems
                    If TypeOf (child_item) Is ToolStripSeparator Then
                    Else
                        ApplyLocaleToContextToolStripItem(child_item, component_resource_manager, culture_info)

                    End If
                Next
            End If
        Catch ex As Exception

            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Captions are set by column index, so they follow column position. Columns 0, 10 and 17 to 27
    ''' keep their captions, and column 28 gets one.
    ''' </summary>
    Private Sub ChangeLang()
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

 
     
    ''' <summary>
    ''' Runs once each time Timer1 is enabled, because it switches the timer off again. Load enables
    ''' it, so OvalShape1 is hidden after the first interval.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        OvalShape1.Visible = False
        Timer1.Enabled = False


    End Sub

    ''' <summary>
    ''' Raised on every edit of any cell, before the edit is committed.
    ''' </summary>
    Private Sub iGrid1_CellChange(sender As Object, e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles iGrid1.CellChange
        CellIsUpdating = True
        If UseMktPrice = True Then
            e.Cell.Value = "Mkt"
        End If
    End Sub


 
End Class
End Namespace
