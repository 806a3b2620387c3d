' Styles and scrolls a two-band grouped grid, iGridgrouped, hosted in a user control.
' ScrollUpForANewOrderAdded uses the parent form's name, and sometimes a user or account value, to
' decide whether to call ScrollUpGrid. ScrollUpGrid moves work onto the grid's UI thread, then
' activates the first row and scrolls to the top. ReflictTemplateView copies font, colour and
' border settings from Master.WLtemplateDefault onto both bands, sets per-column captions,
' alignment and sort comparers, hides some columns for client users, and finally raises
' TemplateChanged. Because of Option Compare Text, every "=" string test here ignores case, so
' "TRADER1" equals "trader1".
Option Compare Text

Imports System.Reflection
Imports ZalriVio.Mapping
Imports System.Threading
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win

Namespace CYBENIX
Partial Public Class Igroup
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Scrolls only when the order's user matches the user shown on the host form; some hosts
    ''' scroll for every order.
    ''' </summary>
    Public Sub ScrollUpForANewOrderAdded(ByVal User As String)

        ' An empty grid has nothing to scroll, so none of the host checks are made.
        If Me.iGridgrouped.Rows.Count = 0 Then
            Exit Sub
        End If
        If Me.ParentForm.Name = "frmConsol4" Then
            ' Any exception from the cast or the scroll is swallowed here, so the caller goes on.
            Try
                Dim frm As frmConsol4 = CType(Me.ParentForm, frmConsol4)
                ' The comparison ignores case: a textbox value of "trader1" matches a User of
                ' "TRADER1".
                If frm.txtUName.Text = User Then
                    Me.ScrollUpGrid()
                End If
            Catch ex As Exception

            End Try

        ElseIf Me.ParentForm.Name = "frmConsol5" Then

            Try
                Dim frm As frmConsol5 = CType(Me.ParentForm, frmConsol5)
                If frm.txtUName.Text = User Then
                    Me.ScrollUpGrid()
                End If
            Catch ex As Exception

            End Try
        ElseIf Me.ParentForm.Name = "frmNewMaster3" Then

            ' On frmNewMaster3, the control's own name picks the rule. Igroup2 scrolls only when
            ' User equals Master.frm.TLAccountNo. IgroupComp and Igroup1 always scroll. Any other
            ' control name does not scroll.
            Select Case Me.Name
                Case "Igroup2"
                    If Master.frm.TLAccountNo.Text = User Then
                        ScrollUpGrid()
                    End If
                Case "IgroupComp"
                    ScrollUpGrid()
                Case "Igroup1"
                    ScrollUpGrid()
            End Select

        Else
            ' Any other host scrolls without looking at User.
            ScrollUpGrid()
        End If

    End Sub
    ''' <summary>
    ''' Can be called from any thread. Off the UI thread, it calls itself again through Invoke,
    ''' which blocks until the UI thread has run the body, and then returns.
    ''' </summary>
    Public Sub ScrollUpGrid()
        If Me.iGridgrouped.InvokeRequired Then
            Me.iGridgrouped.Invoke(New MethodInvoker(AddressOf ScrollUpGrid))
            Exit Sub
        End If

        Try
            If iGridgrouped.Rows.Count = 0 Then Exit Sub
            iGridgrouped.SuspendLayout()
            ' BeginUpdate stops painting while the row is activated and the grid scrolled. The
            ' Finally block ends the update and resumes layout even if activation throws.
            iGridgrouped.BeginUpdate()

            ' Locking on the grid object makes this section wait for any other code holding a lock
            ' on the same grid instance.
            SyncLock iGridgrouped
                ' Row 0 becomes the active row, and ScrollToFirstRow brings the top of the grid
                ' into view.
                iGridgrouped.Rows(0).Activate()
                iGridgrouped.PerformAction(UltraGridAction.ScrollToFirstRow)
            End SyncLock

        Catch ex As Exception
            ' Failures are logged with the host form's name and the current time, not rethrown.
            Master.Logger("Igroup.ScrollUpGrid " + Me.ParentForm.Name, Now, ex.ToString)
        Finally
            iGridgrouped.EndUpdate()
            iGridgrouped.ResumeLayout()
        End Try

    End Sub

    Public Sub ClearData()

    End Sub

    ''' <summary>
    ''' Applies Master.WLtemplateDefault to the grid. The whole body runs in one Try, so a failure
    ''' at any step skips every later step. TemplateChanged is still raised at the end.
    ''' </summary>
    Public Sub ReflictTemplateView()
        Try

            ' Band 0 holds the parent rows. Band 1 (the child rows) gets the same font, colours
            ' and borders further down.
            Me.iGridgrouped.DisplayLayout.Bands(0).Override.RowAppearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
            Me.iGridgrouped.DisplayLayout.Bands(0).Override.RowAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
            Me.iGridgrouped.DisplayLayout.Bands(0).Override.RowAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            Me.iGridgrouped.DisplayLayout.Bands(0).Override.RowAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
            Me.iGridgrouped.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground

            ' Row borders are turned off and cell borders come from the template, so any visible
            ' grid lines are drawn by cells only.
            Me.iGridgrouped.DisplayLayout.Bands(0).Override.BorderStyleRow = UIElementBorderStyle.None
            Me.iGridgrouped.DisplayLayout.Bands(0).Override.BorderStyleCell = Master.WLtemplateDefault.BorderStyle

            Me.iGridgrouped.DisplayLayout.Bands(0).Override.HeaderAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            Me.iGridgrouped.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
            ' BackColor2 equals BackColor, so any header gradient shows as one flat colour.
            Me.iGridgrouped.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor2 = Master.WLtemplateDefault.PRowBackground
            Me.iGridgrouped.DisplayLayout.Bands(0).Override.HeaderAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize

            ' If the bound data has no second band, this index throws and the outer Catch skips
            ' everything up to the event.
            Me.iGridgrouped.DisplayLayout.Bands(1).Override.RowAppearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
            Me.iGridgrouped.DisplayLayout.Bands(1).Override.RowAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
            Me.iGridgrouped.DisplayLayout.Bands(1).Override.RowAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            Me.iGridgrouped.DisplayLayout.Bands(1).Override.RowAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
            Me.iGridgrouped.DisplayLayout.Bands(1).Override.RowAlternateAppearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground

            Me.iGridgrouped.DisplayLayout.Bands(1).Override.BorderStyleRow = UIElementBorderStyle.None
            Me.iGridgrouped.DisplayLayout.Bands(1).Override.BorderStyleCell = Master.WLtemplateDefault.BorderStyle
            ' This is set on the layout-wide Override, so it applies to every band, not just band
            ' 1.
            Me.iGridgrouped.DisplayLayout.Override.AllowRowLayoutCellSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.Horizontal
            Me.iGridgrouped.DisplayLayout.Bands(1).Columns("status").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

            Me.iGridgrouped.DisplayLayout.Bands(1).Override.HeaderAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            Me.iGridgrouped.DisplayLayout.Bands(1).Override.HeaderAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
            Me.iGridgrouped.DisplayLayout.Bands(1).Override.HeaderAppearance.BackColor2 = Master.WLtemplateDefault.PRowBackground
            Me.iGridgrouped.DisplayLayout.Appearance.BackColor = Master.WLtemplateDefault.AreaBehindGrid
            Me.iGridgrouped.DisplayLayout.Appearance.BackColor2 = Master.WLtemplateDefault.AreaBehindGrid2
            Dim appearance As New Infragistics.Win.Appearance()

            ' Active and selected appearance flags are set here and then set again after the
            ' resets below. The later values decide the result.
            Me.iGridgrouped.DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
            Me.iGridgrouped.DisplayLayout.Override.SelectedAppearancesEnabled = Infragistics.Win.DefaultableBoolean.True

            ' Hot-track colours equal the normal row colours, so hovering does not recolour a row
            ' apart from the VerticalBump gradient.
            Me.iGridgrouped.DisplayLayout.Override.HotTrackRowCellAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
            With iGridgrouped

                .DisplayLayout.Override.HotTrackRowCellAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                .DisplayLayout.Override.HotTrackRowCellAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
                .DisplayLayout.Override.ResetHotTrackCellAppearance()
                .DisplayLayout.Override.ResetHotTrackRowAppearance()
                .DisplayLayout.Override.ResetHotTrackRowSelectorAppearance()
                .DisplayLayout.Override.ResetHotTrackRowSelectorAppearance()

                .DisplayLayout.Override.ResetActiveRowAppearance()
                .DisplayLayout.Override.ResetActiveCellAppearance()
                .DisplayLayout.Override.ResetSelectedRowAppearance()
                .DisplayLayout.Override.ResetSelectedCellAppearance()
                .DisplayLayout.Override.ResetSelectedAppearancesEnabled()
                .DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False

                ' Active and selected appearances end up disabled, so the system highlight colour
                ' marks the selection through the overlay border.
                .DisplayLayout.SelectionOverlayBorderColor = System.Drawing.SystemColors.Highlight
                .DisplayLayout.Override.SelectedAppearancesEnabled = DefaultableBoolean.False
                .DisplayLayout.Override.ActiveAppearancesEnabled = DefaultableBoolean.False

                ' This has its own Try, so a missing Date or ExpiryDate column does not skip the
                ' auto-resize below.
                Try
                    ' While the scroll thumb is dragged, the tip shows the Date value of the row
                    ' being scrolled to.
                    .DisplayLayout.Bands(0).ScrollTipField = "Date"

                    .DisplayLayout.Bands(0).Columns("ExpiryDate").Header.Caption = "Expiry Date"
                Catch ex As Exception
                End Try
                ' Band 0 column widths are fitted to the contents of the rows currently visible,
                ' not to all rows.
                .DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows, True)

            End With

            ' Each column is set up in its own Try, so a column missing from the current data
            ' source only skips its own block. The common pattern is: a click selects the whole
            ' row, text is centred, and the header is bold.
            With Me.iGridgrouped.DisplayLayout.Bands(0)
                Try
                    With .Columns("BasketName")
                        .CellClickAction = CellClickAction.RowSelect
                        .CellAppearance.TextHAlign = HAlign.Center
                        .CellAppearance.TextVAlign = VAlign.Middle
                        .Header.Appearance.FontData.Bold = DefaultableBoolean.True
                        ' Only BasketName and BrokerFullName get a row filter among the columns
                        ' set up here.
                        .AllowRowFiltering = DefaultableBoolean.True
                        ' When Master.Lang is 0 the caption is English; any other value selects
                        ' the alternate-language caption. For the later columns both branches set
                        ' the same text.
                        If Master.Lang = 0 Then
                            .Header.Caption = "Basket Name"
                        Else
                            .Header.Caption = "اسم السلة"

                        End If
                    End With
                Catch ex As Exception
                End Try
                Try
                    With .Columns("MktTraderNum")
                        .Header.Caption = "Mkt Trader#"
                    End With
                Catch ex As Exception
                End Try

                Try
                    With .Columns("BrokerFullName")
                        .CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
                        .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                        .CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
                        .Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                        .AllowRowFiltering = DefaultableBoolean.True
                        If Master.Lang = 0 Then
                            .Header.Caption = "Broker Name"
                        Else
                            .Header.Caption = "Broker Name"
                        End If
                    End With
                Catch ex As Exception
                End Try
                Try
                    With .Columns("DayFills")
                        .CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
                        .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                        .CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
                        .Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                        If Master.Lang = 0 Then
                            .Header.Caption = "Day Fills"
                        Else
                            .Header.Caption = "Day Fills"
                        End If
                    End With
                Catch ex As Exception
                End Try
                Try
                    With .Columns("OfficeName")
                        .CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
                        .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                        .CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
                        .Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                        If Master.Lang = 0 Then
                            .Header.Caption = "Office"
                        Else
                            .Header.Caption = "Office"
                        End If
                    End With
                Catch ex As Exception
                End Try
                Try
                    With .Columns("OfficeID")
                        ' OfficeID is hidden and removed from the column chooser, so the user
                        ' cannot show it from the grid.
                        .Hidden = True
                        .ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
                        .CellClickAction = CellClickAction.RowSelect
                        .CellAppearance.TextHAlign = HAlign.Center
                        .CellAppearance.TextVAlign = VAlign.Middle
                        .Header.Appearance.FontData.Bold = DefaultableBoolean.True
                        If Master.Lang = 0 Then
                            .Header.Caption = "Office ID"
                        Else
                            .Header.Caption = "Office ID"
                        End If
                    End With
                Catch ex As Exception
                End Try

                Try
                    With .Columns("MaxFloor")
                        .CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
                        .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                        .CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
                        .Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                        If Master.Lang = 0 Then
                            .Header.Caption = "Max Floor"
                        Else
                            .Header.Caption = "Max Floor"
                        End If
                    End With
                Catch ex As Exception
                End Try

            End With


            ' Resets these context-menu items to black text and sets the market-depth item's
            ' caption.
            Me.ToolStripMenuItem10.ForeColor = Color.Black
            Me.NewAlertToolStripMenuItem.ForeColor = Color.Black
            Me.mdp2.ForeColor = Color.Black
            Me.mdp2.Text = "Market Depth (Compressed)"
            ' For client users, both columns are hidden and also removed from the column chooser,
            ' so they cannot be shown again from the grid. Each column has its own Try, so if
            ' BasketName is missing, BrokerFullName is still hidden.
            If Master.UserType = "client" Then
                Try

                    Me.iGridgrouped.DisplayLayout.Bands(0).Columns("BasketName").Hidden = True
                    Me.iGridgrouped.DisplayLayout.Bands(0).Columns("BasketName").ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
                Catch ex As Exception
                End Try
                Try
                    Me.iGridgrouped.DisplayLayout.Bands(0).Columns("BrokerFullName").Hidden = True
                    Me.iGridgrouped.DisplayLayout.Bands(0).Columns("BrokerFullName").ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True


                Catch ex As Exception
                End Try
            End If
            ' Extended selection lets the user pick several rows with Ctrl or Shift.
            Me.iGridgrouped.DisplayLayout.Override.SelectTypeRow = SelectType.Extended
            ' All twelve comparer assignments share one Try, so the first missing column stops the
            ' rest. For example, if band 0 has no "avg" column, qty through band 1's MaxFloor keep
            ' the default sort.
            Try
                Me.iGridgrouped.DisplayLayout.Bands(0).Columns("OrderSize").SortComparer = New NORVARELCompareigruop
                Me.iGridgrouped.DisplayLayout.Bands(0).Columns("avg").SortComparer = New NORVARELCompareigruop
                Me.iGridgrouped.DisplayLayout.Bands(0).Columns("qty").SortComparer = New NORVARELCompareigruop
                Me.iGridgrouped.DisplayLayout.Bands(0).Columns("price").SortComparer = New NORVARELCompareigruop
                Me.iGridgrouped.DisplayLayout.Bands(0).Columns("remaining").SortComparer = New NORVARELCompareigruop
                Me.iGridgrouped.DisplayLayout.Bands(0).Columns("fullQty").SortComparer = New NORVARELCompareigruop
                Me.iGridgrouped.DisplayLayout.Bands(0).Columns("Filled").SortComparer = New NORVARELCompareigruop
                Me.iGridgrouped.DisplayLayout.Bands(1).Columns("Filled").SortComparer = New NORVARELCompareigruop
                Me.iGridgrouped.DisplayLayout.Bands(1).Columns("quantity").SortComparer = New NORVARELCompareigruop
                Me.iGridgrouped.DisplayLayout.Bands(1).Columns("price").SortComparer = New NORVARELCompareigruop
                Me.iGridgrouped.DisplayLayout.Bands(1).Columns("limit").SortComparer = New NORVARELCompareigruop
                Me.iGridgrouped.DisplayLayout.Bands(1).Columns("MaxFloor").SortComparer = New NORVARELCompareigruop
            Catch ex As Exception
            End Try
            Try
                ' The two date columns use a separate comparer in a separate Try, so they are set
                ' even if a numeric column above was missing.
                Me.iGridgrouped.DisplayLayout.Bands(0).Columns("Date").SortComparer = New NORVARELCompareigruopDate
                Me.iGridgrouped.DisplayLayout.Bands(0).Columns("SubmitDate").SortComparer = New NORVARELCompareigruopDate
            Catch ex As Exception
            End Try
            Try
                ' Keeps the Action column at 22 pixels wide.
                Me.iGridgrouped.DisplayLayout.Bands(0).Columns("Action").MinWidth = 22
                Me.iGridgrouped.DisplayLayout.Bands(0).Columns("Action").MinWidth = 22
                Me.iGridgrouped.DisplayLayout.Bands(0).Columns("Action").Width = 22
            Catch ex As Exception
            End Try

            ' Only in frmManagorderGrouped is the chk column made visible, 23 pixels wide, and
            ' listed in the column chooser. It has no Try of its own, so a missing column falls to
            ' the outer Catch.
            If Me.ParentForm.Name = "frmManagorderGrouped" Then
                Me.iGridgrouped.DisplayLayout.Bands(0).Columns("chk").ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.False
                Me.iGridgrouped.DisplayLayout.Bands(0).Columns("chk").Width = 23
                Me.iGridgrouped.DisplayLayout.Bands(0).Columns("Chk").Hidden = False
            End If
        Catch ex As Exception

        End Try
        ' Raised after the outer Try on both the success and failure paths, so listeners are
        ' notified even when styling stopped partway.
        RaiseEvent TemplateChanged()

    End Sub

End Class
End Namespace
