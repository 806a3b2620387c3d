' Manages the market-making order window: it styles and filters the grouped order grid, swaps the
' status icon and sets the window title. Calls from other threads are passed to the UI thread
' before any control is touched. Status and title updates use BeginInvoke, so the caller does not
' wait, while the filter refresh uses Invoke and blocks until it finishes. The grid's template and
' its start and stop updates are driven by events on Master, which are wired when the grid control
' is added and unwired when it is removed. Option Compare Text makes every string equality test
' here case-insensitive.
Option Compare Text
Imports CYBENIX.Algorithms
Imports Infragistics.Win.UltraWinGrid
Imports System.ComponentModel

Namespace CYBENIX
Partial Public Class frmMarketMakingAlgo
    Inherits System.Windows.Forms.Form

#Region "Indicators functions"

    ''' <summary>
    ''' Updates the status icon only for this window's own ticker, or for any ticker when TickerID
    ''' is empty, so one broadcast with an empty ticker refreshes every window.
    ''' </summary>
    Public Sub MyStatusInfo(TickerID As String)
        If TickerID = myTickerID Or TickerID = "" Then
            ' Off the UI thread, the call is queued back to this same method with BeginInvoke, so
            ' the second pass runs the Else branch on the control's thread.
            If Me.PicStatus.InvokeRequired Then
                Dim d As New Action(Of String)(AddressOf MyStatusInfo)
                PicStatus.BeginInvoke(d, New Object() {TickerID})
            Else
                Try

                    ' ViolationID decides the icon: any value above zero shows red, and zero or a
                    ' negative value shows green.
                    If ViolationID > 0 Then
                        PicStatus.Image = My.Resources.Resources.red_Circle_icon

                    Else
                        PicStatus.Image = My.Resources.Resources.green_circle_icon

                    End If
                    If NotificationMsg <> "" Then
                    End If

                Catch ex As Exception

                End Try
            End If
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Hides every column in band 0 and then shows only a fixed set.
    ''' </summary>
    Private Sub SetupIgroup()
        Try
            ' Every column is hidden first, so any column that is added later and not listed below
            ' stays hidden.
            For C As Integer = 0 To IgroupMM.iGridgrouped.DisplayLayout.Bands(0).Columns.Count - 1
                IgroupMM.iGridgrouped.DisplayLayout.Bands(0).Columns(C).Hidden = True
            Next
            ' A listed column name that does not exist throws into the Catch, and the columns
            ' listed after it then stay hidden.
            IgroupMM.iGridgrouped.DisplayLayout.Bands(0).Columns("OrderID").Hidden = False
            IgroupMM.iGridgrouped.DisplayLayout.Bands(0).Columns("Symbol").Hidden = False
            IgroupMM.iGridgrouped.DisplayLayout.Bands(0).Columns("Type").Hidden = False
            IgroupMM.iGridgrouped.DisplayLayout.Bands(0).Columns("FullQty").Hidden = False
            IgroupMM.iGridgrouped.DisplayLayout.Bands(0).Columns("Remaining").Hidden = False
            IgroupMM.iGridgrouped.DisplayLayout.Bands(0).Columns("Avg").Hidden = False
            IgroupMM.iGridgrouped.DisplayLayout.Bands(0).Columns("MktOrdID").Hidden = False
            IgroupMM.iGridgrouped.DisplayLayout.Bands(0).Columns("Status").Hidden = False
            IgroupMM.iGridgrouped.DisplayLayout.Bands(0).Columns("Pfill").Hidden = False
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Applies the current grid template from Master to both bands of the grouped grid. It runs
    ''' again each time Master raises ReflictTemplateToMO, so it has to work when applied more than
    ''' once.
    ''' </summary>
    Private Sub FixIgroupTemplate()
        Try
            ' Exits early if the grid or its layout has not been created yet, because template
            ' events can arrive before the control is fully built.
            If IgroupMM Is Nothing Then Exit Sub
            If IgroupMM.iGridgrouped Is Nothing Then Exit Sub
            If IgroupMM.iGridgrouped.DisplayLayout Is Nothing Then Exit Sub
            MyTemplate = Master.CreateWLClassicTemplate
            With IgroupMM
                .iGridgrouped.DisplayLayout.Bands(0).Override.RowAppearance.FontData.Name = MyTemplate.PWLFontName
                .iGridgrouped.DisplayLayout.Bands(0).Override.RowAppearance.FontData.SizeInPoints = MyTemplate.PWLFontSize
                .iGridgrouped.DisplayLayout.Bands(0).Override.RowAppearance.ForeColor = MyTemplate.PRowForeColor
                .iGridgrouped.DisplayLayout.Bands(0).Override.RowAppearance.BackColor = MyTemplate.PRowBackground
                .iGridgrouped.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor = MyTemplate.PRowAlternativeBackground
                .iGridgrouped.DisplayLayout.Bands(0).Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
                .iGridgrouped.DisplayLayout.Bands(0).Override.BorderStyleCell = MyTemplate.BorderStyle
                .iGridgrouped.DisplayLayout.Bands(0).Override.HeaderAppearance.ForeColor = MyTemplate.PRowForeColor
                .iGridgrouped.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor = MyTemplate.PRowBackground
                .iGridgrouped.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor2 = MyTemplate.PRowBackground
                .iGridgrouped.DisplayLayout.Bands(0).Override.HeaderAppearance.FontData.SizeInPoints = MyTemplate.PWLFontSize


                ' Band 1 is the child band; if the data source has no child band, this index
                ' throws and the outer Catch skips all remaining styling.
                .iGridgrouped.DisplayLayout.Bands(1).Override.RowAppearance.FontData.Name = MyTemplate.PWLFontName
                .iGridgrouped.DisplayLayout.Bands(1).Override.RowAppearance.FontData.SizeInPoints = MyTemplate.PWLFontSize
                .iGridgrouped.DisplayLayout.Bands(1).Override.RowAppearance.ForeColor = MyTemplate.PRowForeColor
                .iGridgrouped.DisplayLayout.Bands(1).Override.RowAppearance.BackColor = MyTemplate.PRowBackground
                .iGridgrouped.DisplayLayout.Bands(1).Override.RowAlternateAppearance.BackColor = MyTemplate.PRowAlternativeBackground
                .iGridgrouped.DisplayLayout.Bands(1).Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
                .iGridgrouped.DisplayLayout.Bands(1).Override.BorderStyleCell = MyTemplate.BorderStyle

                .iGridgrouped.DisplayLayout.Override.AllowRowLayoutCellSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.Horizontal
                .iGridgrouped.DisplayLayout.Bands(1).Columns("status").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                .iGridgrouped.DisplayLayout.Bands(1).Override.HeaderAppearance.ForeColor = MyTemplate.PRowForeColor
                .iGridgrouped.DisplayLayout.Bands(1).Override.HeaderAppearance.BackColor = MyTemplate.PRowBackground
                .iGridgrouped.DisplayLayout.Bands(1).Override.HeaderAppearance.BackColor2 = MyTemplate.PRowBackground

                .iGridgrouped.DisplayLayout.Appearance.BackColor = MyTemplate.AreaBehindGrid
                .iGridgrouped.DisplayLayout.Appearance.BackColor2 = MyTemplate.AreaBehindGrid2
                .iGridgrouped.DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False

                .iGridgrouped.DisplayLayout.Override.SelectedAppearancesEnabled = Infragistics.Win.DefaultableBoolean.True
                .iGridgrouped.DisplayLayout.Override.HotTrackRowCellAppearance.BackColor = MyTemplate.PRowBackground

                .iGridgrouped.DisplayLayout.Override.HotTrackRowCellAppearance.ForeColor = MyTemplate.PRowForeColor


                .iGridgrouped.DisplayLayout.Override.HotTrackRowCellAppearance.BackGradientStyle = CType(11, Infragistics.Win.GradientStyle)
                With .iGridgrouped

                    ' The resets below clear hot-track, active and selected appearances back to
                    ' their defaults before the final flags are set.
                    .DisplayLayout.Override.ResetHotTrackCellAppearance()

                    .DisplayLayout.Override.ResetHotTrackRowAppearance()


                    .DisplayLayout.Override.ResetHotTrackRowSelectorAppearance()

                    .DisplayLayout.Override.ResetHotTrackRowSelectorAppearance()

                    .DisplayLayout.Override.ResetActiveRowAppearance()
                    .DisplayLayout.Override.ResetActiveCellAppearance()

                    .DisplayLayout.Override.ResetSelectedRowAppearance()

                    .DisplayLayout.Override.ResetSelectedCellAppearance()

                    .DisplayLayout.Override.ResetSelectedAppearancesEnabled()

                    ' These assignments come after the resets, so selected and active appearances
                    ' end up disabled.
                    .DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False

                    .DisplayLayout.SelectionOverlayBorderColor = SystemColors.Highlight
                    .DisplayLayout.Override.SelectedAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
                    .DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False


                    Try

                        ' Optional columns each get their own Try, so one missing column does not
                        ' stop styling of the columns that follow.
                        .DisplayLayout.Bands(0).ScrollTipField = "Date"
                        .DisplayLayout.Bands(0).Columns("ExpiryDate").Header.Caption = "Expiry Date"
                    Catch ex As Exception

                    End Try

                    .DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows, True)

                End With
                Try

                    With .iGridgrouped.DisplayLayout.Bands(0).Columns("BasketName")
                        .CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
                        .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                        .CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
                        .Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                        .AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                        ' Lang 0 gives the English caption; any other value gives the Arabic
                        ' caption.
                        If Lang = 0 Then
                            .Header.Caption = "Basket Name"
                        Else
                            .Header.Caption = "اسم السلة"
                        End If
                    End With
                Catch ex As Exception


                End Try

                Try

                    With .iGridgrouped.DisplayLayout.Bands(0).Columns("MktTraderNum")
                        .Header.Caption = "Mkt Trader#"
                    End With
                Catch ex As Exception

                End Try
                Try

                    With .iGridgrouped.DisplayLayout.Bands(0).Columns("BrokerFullName")
                        .CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
                        .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                        .CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
                        .Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                        .AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                        If Lang = 0 Then
                            .Header.Caption = "Broker Name"
                        Else
                            .Header.Caption = "Broker Name"
                        End If

                    End With
                Catch ex As Exception

                End Try


                Try

                    With .iGridgrouped.DisplayLayout.Bands(0).Columns("DayFills")
                        .CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
                        .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                        .CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
                        .Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                        If Lang = 0 Then
                            .Header.Caption = "Day Fills"
                        Else
                            .Header.Caption = "Day Fills"
                        End If

                    End With
                Catch ex As Exception

                End Try


                ' Extended selection lets the user select several rows at once with Shift or Ctrl.
                .iGridgrouped.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended

                Try

                    ' These columns sort through NORVARELCompareigruop instead of the grid's default
                    ' comparison.
                    .iGridgrouped.DisplayLayout.Bands(0).Columns("OrderSize").SortComparer = New NORVARELCompareigruop
                    .iGridgrouped.DisplayLayout.Bands(0).Columns("avg").SortComparer = New NORVARELCompareigruop


                    .iGridgrouped.DisplayLayout.Bands(0).Columns("qty").SortComparer = New NORVARELCompareigruop
                    .iGridgrouped.DisplayLayout.Bands(0).Columns("price").SortComparer = New NORVARELCompareigruop
                    .iGridgrouped.DisplayLayout.Bands(0).Columns("remaining").SortComparer = New NORVARELCompareigruop
                    .iGridgrouped.DisplayLayout.Bands(0).Columns("fullQty").SortComparer = New NORVARELCompareigruop
                    .iGridgrouped.DisplayLayout.Bands(0).Columns("Filled").SortComparer = New NORVARELCompareigruop
                    .iGridgrouped.DisplayLayout.Bands(1).Columns("Filled").SortComparer = New NORVARELCompareigruop
                    .iGridgrouped.DisplayLayout.Bands(1).Columns("quantity").SortComparer = New NORVARELCompareigruop
                    .iGridgrouped.DisplayLayout.Bands(1).Columns("price").SortComparer = New NORVARELCompareigruop
                    .iGridgrouped.DisplayLayout.Bands(1).Columns("limit").SortComparer = New NORVARELCompareigruop
                Catch ex As Exception

                End Try

                ' These date columns get a sort comparer separate from the numeric columns above.
                Try

                    ' The date columns use NORVARELCompareigruopDate for sorting.
                    .iGridgrouped.DisplayLayout.Bands(0).Columns("Date").SortComparer = New NORVARELCompareigruopDate
                    .iGridgrouped.DisplayLayout.Bands(0).Columns("SubmitDate").SortComparer = New NORVARELCompareigruopDate
                Catch ex As Exception

                End Try


                ' The Action column is set outside any inner Try, so if it is missing the outer
                ' Catch ends the method here.
                .iGridgrouped.DisplayLayout.Bands(0).Columns("Action").MinWidth = 22
                .iGridgrouped.DisplayLayout.Bands(0).Columns("Action").MinWidth = 22

                .iGridgrouped.DisplayLayout.Bands(0).Columns("Action").Width = 22



            End With
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Each handler is removed before it is added, and in VB removing a handler that is not
    ''' subscribed does nothing. Because of this, adding the control again does not stack duplicate
    ''' subscriptions. IgroupMM.ReflictTemplateView is removed and not added back, so template
    ''' changes from Master reach the grid only through FixIgroupTemplate.
    ''' </summary>
    Private Sub IgroupMM_ControlAdded(sender As Object, e As ControlEventArgs)
        RemoveHandler Master.ReflictTemplateToMO, AddressOf IgroupMM.ReflictTemplateView
        RemoveHandler Master.ReflictTemplateToMO, AddressOf FixIgroupTemplate
        RemoveHandler Master.StartUpdateManageOrder, AddressOf IgroupMM.Startupdate
        RemoveHandler Master.StopUpdateManageOrder, AddressOf IgroupMM.StopUpdate
        AddHandler Master.ReflictTemplateToMO, AddressOf FixIgroupTemplate
        AddHandler Master.StartUpdateManageOrder, AddressOf IgroupMM.Startupdate
        AddHandler Master.StopUpdateManageOrder, AddressOf IgroupMM.StopUpdate


    End Sub

    ''' <summary>
    ''' Detaches the template, start and stop handlers; ControlAdded keeps a single subscription of
    ''' each handler it registers.
    ''' </summary>
    Private Sub IgroupMM_ControlRemoved(sender As Object, e As ControlEventArgs)
        RemoveHandler Master.ReflictTemplateToMO, AddressOf FixIgroupTemplate
        RemoveHandler Master.StartUpdateManageOrder, AddressOf IgroupMM.Startupdate
        RemoveHandler Master.StopUpdateManageOrder, AddressOf IgroupMM.StopUpdate
    End Sub
    ''' <summary>
    ''' Rebuilds the row filters on the grouped grid for the selected user and symbol. It returns
    ''' early if the form has no handle yet or the grid has been disposed.
    ''' </summary>
    Public Sub DoFilterCompleted()
        If Not Me.IsHandleCreated Or IgroupMM.iGridgrouped.IsDisposed Then Exit Sub
        ' Invoke, unlike BeginInvoke, blocks the calling thread until the filter rebuild finishes
        ' on the UI thread.
        If IgroupMM.iGridgrouped.InvokeRequired Then
            IgroupMM.iGridgrouped.Invoke(New GeneralDelegate(AddressOf DoFilterCompleted))
            Exit Sub
        End If
        Try

            ' Layout and row synchronization stay suspended for the whole rebuild, and resume
            ' after the inner Try. They therefore resume even when the filter setup throws and is
            ' only logged.
            SyncLock IgroupMM.iGridgrouped
                With IgroupMM.iGridgrouped

                    .SuspendLayout()
                    .SuspendRowSynchronization()

                    Try

                        With .DisplayLayout.Bands(0)

                            IgroupMM.iGridgrouped.DisplayLayout.FilterDropDownButtonImage = My.Resources.head
                            IgroupMM.iGridgrouped.DisplayLayout.FilterDropDownButtonImageActive = My.Resources.head
                            ' Columns 17, 25 and 2 are addressed by position, so reordering the
                            ' grid's columns changes which columns get these filters.
                            .Columns(17).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                            .Columns(25).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                            ' AllRowsInBand applies the band's column filters to every row of band
                            ' 0 together, not separately within each parent's row collection.
                            .Override.RowFilterMode = RowFilterMode.AllRowsInBand
                            ' Existing conditions are cleared before new ones are added, so
                            ' repeated calls replace the filters instead of stacking them.
                            .ColumnFilters(17).FilterConditions.Clear()
                            .ColumnFilters("Symbol").FilterConditions.Clear()


                            .Columns(2).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                            .Override.RowFilterMode = RowFilterMode.AllRowsInBand
                            .ColumnFilters(2).FilterConditions.Clear()
                            ' A null user becomes "0", and line feeds are stripped, before the
                            ' value is checked.
                            If IsNothing(mySelectedUser) Then mySelectedUser = "0"
                            mySelectedUser = mySelectedUser.Replace(vbLf, "")
                            ' An empty, single-space or "0" user adds only the column 2 condition
                            ' with 0 and leaves the Symbol filter cleared. Any other user filters
                            ' column 2 by the trimmed user and Symbol by mySymbol, and sets
                            ' IsfilterSet.
                            If mySelectedUser = "" Or mySelectedUser = " " Or mySelectedUser = "0" Then
                                .ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, 0)
                            Else
                                .ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, Trim(mySelectedUser))
                                .ColumnFilters("Symbol").FilterConditions.Add(FilterComparisionOperator.Like, mySymbol)
                                IsfilterSet = True

                            End If

                            ' Column 17 always gets a custom CybenixCustomExecutedFilter
                            ' condition, whichever user branch ran.
                            .ColumnFilters(17).FilterConditions.Add(New CybenixCustomExecutedFilter(.Columns(17), FilterComparisionOperator.Custom, ""))

                        End With


                    Catch ex As Exception
                        Logger("DoFilterCompleted()", Now, ex.ToString)
                    End Try
                    .ResumeLayout()
                    .ResumeRowSynchronization()
                    .Update()
                End With

            End SyncLock

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The editor cache is created the first time it is read and reused on later reads.
    ''' </summary>
    Private ReadOnly Property EditorCache As EditorCache
        Get
            If MyeditorCache2 Is Nothing Then MyeditorCache2 = New EditorCache
            Return MyeditorCache2
        End Get
    End Property


    ''' <summary>
    ''' Builds the window title from mySecurityCode and the parent algo ID, and marshals to the UI
    ''' thread first.
    ''' </summary>
    Private Sub SetMyTitle(_ParentAlgoID As String)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(Of String)(AddressOf SetMyTitle), New Object() {_ParentAlgoID})
            Return
        End If

        ' Val turns each string into a number and gives 0 for empty or non-numeric text. For
        ' example, mySecurityCode "1010" with an empty parent ID gives "Security Code: ( 1010 )".
        If (_ParentAlgoID Is Nothing OrElse _ParentAlgoID = "") And Val(mySecurityCode) > 0 Then
            Me.Text = "Market Making Trade Station - Security Code: ( " + mySecurityCode + " ) "

        ElseIf Val(mySecurityCode) = 0 And Val(_ParentAlgoID) > 0 Then
            Me.Text = "Market Making Trade Station - Related To Order # " + _ParentAlgoID
        ElseIf (_ParentAlgoID Is Nothing OrElse _ParentAlgoID = "") And Val(mySecurityCode) = 0 Then
            Me.Text = "Market Making Trade Station "
        Else
            ' Cases not matched above fall through here and show both parts. One example is a code
            ' of "1010" with a parent ID of "42".
            Me.Text = "Market Making Trade Station - Security Code: ( " + mySecurityCode + " ) - Related To Order # " + _ParentAlgoID

        End If
    End Sub



End Class
End Namespace
