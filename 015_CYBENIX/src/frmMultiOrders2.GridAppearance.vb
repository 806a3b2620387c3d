' Formats, sorts and persists the multi-order grids of this form, and builds tab captions from
' order statistics. ContinueGridFillingAndFixing drives one refresh: FixGridAppearence styles each
' top-level row of iGridMultiOrders2 and raises RefreshChildsSort first, then further refresh
' steps, an optional sort and filtering follow. The FixingAppearence flag is shared between the
' two methods: FixGridAppearence sets it and returns early while it is set, and only
' ContinueGridFillingAndFixing clears it. IsSorting plays the same role for
' RefreshChildsSortHandler on the grouped grid. SaveParentLayOut and GetParentLayOut write and
' read the same layout file under Master.MyDataPath. Option Compare Text makes every string "="
' and Select Case test here case-insensitive.
Option Compare Text

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports WIE2
Imports MeldeTo

Namespace CYBENIX
Partial Public Class frmMultiOrders2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Re-applies the band 0 sort of the grouped grid on its UI thread, so that child orders stay
    ''' ordered after data changes.
    ''' </summary>
    Private Sub RefreshChildsSortHandler()
        ' Re-entry guard: a call that arrives while a refresh is running does nothing.
        If IsSorting Then Return

        ' Posts itself to the grid's thread and returns without waiting; IsSorting is still False
        ' at this point, so each queued call runs in turn.
        If IgroupMultiOrderPage.iGridgrouped.InvokeRequired Then
            IgroupMultiOrderPage.iGridgrouped.BeginInvoke(New System.Action(AddressOf RefreshChildsSortHandler))
            Return
        End If

        Try
            ' The flag is raised before the lock so that a call made during the sort returns at
            ' the guard.
            IsSorting = True
            ' Serialises the sort with any other code that locks the same grid object.
            SyncLock IgroupMultiOrderPage.iGridgrouped
                ' Row synchronisation and layout are suspended so the re-sort does not repaint row
                ' by row; they are resumed in reverse order below.
                IgroupMultiOrderPage.iGridgrouped.SuspendRowSynchronization()
                IgroupMultiOrderPage.iGridgrouped.SuspendLayout()

                Dim band0 As UltraGridBand = IgroupMultiOrderPage.iGridgrouped.DisplayLayout.Bands(0)
                ' When auto-sorting is on, the Date column is forced to descending before the
                ' refresh, so the newest child orders come first.
                If AutoSortChildOrders Then
                    band0.Columns("Date").SortIndicator = SortIndicator.Descending 'refresh child sort
                End If
                ' Re-sorts using the columns that are already sorted; the False argument asks for
                ' no regrouping.
                band0.SortedColumns.RefreshSort(False)

                IgroupMultiOrderPage.iGridgrouped.ResumeLayout()
                IgroupMultiOrderPage.iGridgrouped.ResumeRowSynchronization()

                Try
                    ' Failures here are swallowed so that a paint problem cannot leave IsSorting
                    ' set.
                    IgroupMultiOrderPage.ResetExceptionState(IgroupMultiOrderPage.iGridgrouped)
                    IgroupMultiOrderPage.iGridgrouped.Invalidate()
                Catch ex As Exception

                End Try
            End SyncLock

            ' The flag is cleared on the normal path, in the catch, and once more after the Try,
            ' so every exit leaves sorting re-enabled.
            IsSorting = False
        Catch ex As Exception
            IsSorting = False
        End Try
        IsSorting = False
    End Sub

    ''' <summary>
    ''' Restyles every top-level row from its cell values: lock icon and holder, the partial-fill
    ''' marker, status colours, signed colouring of figures, and the sent icon. Rows are styled in
    ''' place, with no data reload.
    ''' </summary>
    Public Sub FixGridAppearence()
        Try


            ' The guards run before the thread check because Invoke needs a created handle; an
            ' empty grid or a disposed grid also ends the call silently.
            If Me.IsHandleCreated = False Then Exit Sub
            If iGridMultiOrders2 Is Nothing Then Exit Sub
            If iGridMultiOrders2.IsDisposed Then Exit Sub
            ' FixingAppearence is set below and not cleared in this method, so after a direct call
            ' every later call returns here until ContinueGridFillingAndFixing resets it.
            If FixingAppearence Then Exit Sub
            If iGridMultiOrders2.Rows.Count = 0 Then Exit Sub
            ' Invoke is synchronous, so a background caller blocks until formatting on the UI
            ' thread is done.
            If (iGridMultiOrders2.InvokeRequired) Then
                iGridMultiOrders2.Invoke(New System.Action(AddressOf FixGridAppearence))
                Return
            End If
            Try
                ' The event is raised before the flag is set, and its handlers run synchronously
                ' before row styling starts.
                RaiseEvent RefreshChildsSort()
                FixingAppearence = True

                ' Painting, layout and row synchronisation stay suspended for the whole pass and
                ' are resumed in the Finally block in reverse order.
                iGridMultiOrders2.BeginUpdate()
                iGridMultiOrders2.SuspendLayout()
                iGridMultiOrders2.SuspendRowSynchronization()


                ' The CXLReq column is un-hidden on every pass, which overrides a restored layout
                ' that hid it.
                iGridMultiOrders2.DisplayLayout.Bands(0).Columns("CXLReq").Hidden = False

                Dim enums As RowEnumerator = iGridMultiOrders2.Rows.GetEnumerator
                Dim r As UltraGridRow
                While enums.MoveNext
                    r = enums.Current
                    ' Each row has its own Try, so one row with a missing column or a null value
                    ' is skipped without stopping the pass.
                    Try
                    ' The reset clears the styling from an earlier pass, so a row that moves from
                    ' unlocked to locked loses the blue highlight.
                    r.Cells("LockedBy").Appearance.Reset()
                    'lockedBy
                    If r.Cells("LockedByBrokerID").Value.ToString = Master.tmpUserID.ToString Then
                        ' The row is locked by the current user: lock icon, tag "L", and a bold
                        ' holder name one point above the template font size.
                        r.Cells("Locked").Appearance.Image = My.Resources.lock
                        r.Cells("LockedBy").Appearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
                        r.Cells("LockedBy").Appearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize + 1
                        r.Cells("LockedBy").Appearance.FontData.Bold = DefaultableBoolean.True
                        r.Cells("Locked").Tag = "L"
                    Else
                        ' The holder text "NONE" means no one holds the row: it gets the unlock
                        ' icon, tag "U" and a blue gradient. Under Option Compare Text the ToUpper
                        ' call does not change the result.
                        If r.Cells("LockedBy").Value.ToString.ToUpper = "NONE" Then
                            r.Cells("Locked").Appearance.Image = My.Resources.unlock
                            r.Cells("Locked").Tag = "U"
                            r.Cells("LockedBy").Appearance.BackColor = Color.Blue
                            r.Cells("LockedBy").Appearance.BackColor2 = Color.Transparent
                            r.Cells("LockedBy").Appearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
                            r.Cells("LockedBy").Appearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize + 1
                            r.Cells("LockedBy").Appearance.FontData.Bold = DefaultableBoolean.True
                            r.Cells("LockedBy").Appearance.BackGradientStyle = CType(35, GradientStyle)
                        Else
                            ' The row is locked by another user: lock icon and tag "L", with the
                            ' holder cell left at its reset appearance.
                            r.Cells("Locked").Appearance.Image = My.Resources.lock
                            r.Cells("Locked").Tag = "L"
                        End If
                    End If
                    'time to detect if completed qty or completed value is not zero
                    If (r.Cells("ByValue").Value.ToString = "0") Then
                        ' Commas are stripped because Val stops at the first non-numeric
                        ' character. For example, with CompletedQuantity "1,500" and Total
                        ' "3,000", 1500 > 0 and 1500 < 3000, so the row gets "PF"; with a
                        ' completed quantity of 3,000 or 0 the cell is cleared.
                        If (Val(r.Cells("CompletedQuantity").Value.ToString.Replace(",", "")) > 0 And Val(r.Cells("CompletedQuantity").Value.ToString.Replace(",", "")) < Val(r.Cells("Total").Value.ToString.Replace(",", ""))) Then
                            r.Cells("PF").Value = "PF"
                        Else
                            r.Cells("PF").Value = ""
                        End If
                    Else

                        ' For value-based orders (ByValue is not "0"), the same partial-fill test
                        ' compares CompletedValue with OrderValue.
                        If (Val(r.Cells("CompletedValue").Value.ToString.Replace(",", "")) > 0 And Val(r.Cells("CompletedValue").Value.ToString.Replace(",", "")) < Val(r.Cells("OrderValue").Value.ToString.Replace(",", ""))) Then
                            r.Cells("PF").Value = "PF"
                        Else
                            r.Cells("PF").Value = ""
                        End If
                    End If

                    'status
                    r.Cells("NewStatus").Appearance.Reset()
                    ' The Status text picks the NewStatus background colour: Open blue, Executed
                    ' green, Cancelled orange, Expired red. Any other status keeps the appearance
                    ' reset just above.
                    If r.Cells("Status").Value.ToString = "Open" Then
                        r.Cells("NewStatus").Appearance.BackColor = Color.Blue
                        r.Cells("NewStatus").Appearance.BackColor2 = Color.Transparent
                        r.Cells("NewStatus").Appearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
                        r.Cells("NewStatus").Appearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize

                        r.Cells("NewStatus").Appearance.FontData.Bold = DefaultableBoolean.True
                        r.Cells("NewStatus").Appearance.BackGradientStyle = CType(35, GradientStyle)
                    ElseIf r.Cells("Status").Value.ToString = "Executed" Then
                        r.Cells("NewStatus").Appearance.BackColor = Color.Green
                        r.Cells("NewStatus").Appearance.BackColor2 = Color.Transparent
                        r.Cells("NewStatus").Appearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
                        r.Cells("NewStatus").Appearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize

                        r.Cells("NewStatus").Appearance.FontData.Bold = DefaultableBoolean.True
                        r.Cells("NewStatus").Appearance.BackGradientStyle = CType(35, GradientStyle)
                    ElseIf r.Cells("Status").Value.ToString = "Cancelled" Then
                        r.Cells("NewStatus").Appearance.BackColor = Color.Orange
                        r.Cells("NewStatus").Appearance.BackColor2 = Color.Transparent
                        r.Cells("NewStatus").Appearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
                        r.Cells("NewStatus").Appearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
                        r.Cells("NewStatus").Appearance.FontData.Bold = DefaultableBoolean.True
                        r.Cells("NewStatus").Appearance.BackGradientStyle = CType(35, GradientStyle)
                    ElseIf r.Cells("Status").Value.ToString = "Expired" Then
                        r.Cells("NewStatus").Appearance.BackColor = Color.Red
                        r.Cells("NewStatus").Appearance.BackColor2 = Color.Transparent
                        r.Cells("NewStatus").Appearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
                        r.Cells("NewStatus").Appearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
                        r.Cells("NewStatus").Appearance.FontData.Bold = DefaultableBoolean.True
                        r.Cells("NewStatus").Appearance.BackGradientStyle = CType(35, GradientStyle)
                    End If
                    ' This test runs after the Status colours, so a NewStatus value of "New"
                    ' overrides them with NewStatusColor.
                    If r.Cells("NewStatus").Value.ToString = "New" Then
                        r.Cells("NewStatus").Appearance.BackColor = Me.NewStatusColor
                        r.Cells("NewStatus").Appearance.BackColor2 = Color.Transparent
                        r.Cells("NewStatus").Appearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
                        r.Cells("NewStatus").Appearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize


                        r.Cells("NewStatus").Appearance.FontData.Bold = DefaultableBoolean.True
                        r.Cells("NewStatus").Appearance.BackGradientStyle = CType(35, GradientStyle)
                    End If
                    'variance 
                    If Val(r.Cells("Variance").Value) > 0 Then
                        ' The sign of Variance picks the template's up, down or no-change
                        ' foreground colour; the text is bold in all three cases.
                        r.Cells("Variance").Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                        r.Cells("Variance").Appearance.FontData.Bold = DefaultableBoolean.True
                    ElseIf Val(r.Cells("Variance").Value) < 0 Then
                        r.Cells("Variance").Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                        r.Cells("Variance").Appearance.FontData.Bold = DefaultableBoolean.True
                    Else
                        r.Cells("Variance").Appearance.ForeColor = Master.WLtemplateDefault.PRowNoChangeForeColor
                        r.Cells("Variance").Appearance.FontData.Bold = DefaultableBoolean.True
                    End If
                    'From ARR
                    If Val(r.Cells("PercentFromArrival").Value) > 0 Then
                        ' PercentFromArrival follows the same sign rule as Variance.
                        r.Cells("PercentFromArrival").Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                        r.Cells("PercentFromArrival").Appearance.FontData.Bold = DefaultableBoolean.True
                    ElseIf Val(r.Cells("PercentFromArrival").Value) < 0 Then
                        r.Cells("PercentFromArrival").Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                        r.Cells("PercentFromArrival").Appearance.FontData.Bold = DefaultableBoolean.True
                    Else
                        r.Cells("PercentFromArrival").Appearance.ForeColor = Master.WLtemplateDefault.PRowNoChangeForeColor
                        r.Cells("PercentFromArrival").Appearance.FontData.Bold = DefaultableBoolean.True
                    End If

                    ' The image is cleared for any value other than 1, so a stale ok icon does not
                    ' stay when a row is reused.
                    If Val(r.Cells("IsSentToOtherSystem").Value) = 1 Then
                        r.Cells("SentToOtherSystem").Appearance.Image = My.Resources.ok
                    Else
                        r.Cells("SentToOtherSystem").Appearance.Image = Nothing
                    End If
                    Catch rowEx As Exception
                        ' A failed row only writes to the debug output; the loop moves on to the
                        ' next row.
                        System.Diagnostics.Debug.WriteLine("Row formatting skipped: " & rowEx.Message)
                    End Try
                End While
            Catch ex As Exception

            Finally
                ' Runs even if formatting throws, so painting and layout always resume. A row that
                ' throws is skipped and the remaining rows are still formatted.
                iGridMultiOrders2.ResumeRowSynchronization()
                iGridMultiOrders2.ResumeLayout()
                iGridMultiOrders2.EndUpdate()
            End Try

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs one full refresh in a fixed order. Appearance comes first, then the other refresh steps
    ''' and the tab counts. SortGrid runs only when Master reports new orders and
    ''' AutoSortLatestFirst is on. Filtering follows, and the appearance flag is cleared last.
    ''' </summary>
    Public Sub ContinueGridFillingAndFixing()
        FixGridAppearence()
        RefillSymbols()
        RefreshLockedBy()
        CountFilteredTabs()
        If (Master.MultiOrdersHasNewOrders And AutoSortLatestFirst) Then SortGrid()

        DoParentFilter()
        ' Clearing the flag here is what lets the next FixGridAppearence call run at all.
        FixingAppearence = False
        If Not IsNothing(Selected_Row) Then
            ' The filter key is "ZT_MULTI_" plus the selected row's ID with spaces removed; for
            ' example, ID "12 34" gives "ZT_MULTI_1234". Rows without an ID column are skipped.
            If Selected_Row.Cells.Contains("ID") Then DoFiltier("ZT_MULTI_" + Selected_Row.Cells("ID").Value.ToString.Replace(" ", ""))
        End If
    End Sub

    ''' <summary>
    ''' Puts the live grid into a neutral state and then saves its display layout. Column filters
    ''' are cleared, and hot-track, active and selected appearances are reset and disabled, so these
    ''' transient states are not written to the file. The visible grid keeps these changes after the
    ''' save.
    ''' </summary>
    Public Sub SaveParentLayOut()
        Dim GridOrderList As UltraGrid = iGridMultiOrders2
        GridOrderList.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
        GridOrderList.DisplayLayout.Override.ResetHotTrackCellAppearance()
        GridOrderList.DisplayLayout.Override.ResetHotTrackRowAppearance()
        GridOrderList.DisplayLayout.Override.ResetHotTrackRowSelectorAppearance()
        GridOrderList.DisplayLayout.Override.ResetHotTrackRowSelectorAppearance()
        GridOrderList.DisplayLayout.Override.ResetActiveRowAppearance()
        GridOrderList.DisplayLayout.Override.ResetActiveCellAppearance()
        GridOrderList.DisplayLayout.Override.ResetSelectedRowAppearance()
        GridOrderList.DisplayLayout.Override.ResetSelectedCellAppearance()

        GridOrderList.DisplayLayout.Override.ResetSelectedAppearancesEnabled()

        GridOrderList.DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False


        GridOrderList.DisplayLayout.SelectionOverlayBorderColor = SystemColors.Highlight
        GridOrderList.DisplayLayout.Override.SelectedAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
        GridOrderList.DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False

        ' Only the local reference is dropped; the grid itself is untouched.
        GridOrderList = Nothing

        Try

            ' A failed save is ignored. The file name matches the one GetParentLayOut reads.
            iGridMultiOrders2.DisplayLayout.Save(Master.MyDataPath & "MultiOrder.8.norvarel", CType(-1, Infragistics.Win.UltraWinGrid.PropertyCategories))
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Restores the saved layout if the file exists; otherwise it writes the current layout out, so
    ''' later starts find a file. It then adjusts the NinNo and LockedBy columns and refreshes the
    ''' template view.
    ''' </summary>
    Public Sub GetParentLayOut()
        Try
            ' Column moving is limited to within a group before the layout loads; a loaded layout
            ' that sets this property replaces the value.
            iGridMultiOrders2.DisplayLayout.Override.AllowColMoving = AllowColMoving.WithinGroup
            If IO.File.Exists(Master.MyDataPath & "MultiOrder.8.norvarel") Then
                Using myfile As IO.FileStream = IO.File.OpenRead(Master.MyDataPath & "MultiOrder.8.norvarel")
                    ' Sizing the stream first makes GetBuffer return an array at least as long as
                    ' the file, so that Read can fill it directly.
                    ManagedOrderLayOut.SetLength(myfile.Length)

                    myfile.Read(ManagedOrderLayOut.GetBuffer, 0, CInt(Fix(myfile.Length)))
                End Using
                ' The layout comes from the in-memory copy, so the file is already closed when the
                ' grid parses it.
                iGridMultiOrders2.DisplayLayout.Load(ManagedOrderLayOut)

                iGridMultiOrders2.DisplayLayout.PerformAutoResizeColumns(False, PerformAutoSizeType.None, CType(7, AutoResizeColumnWidthOptions))

                iGridMultiOrders2.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
            ElseIf IO.File.Exists(Master.MyDataPath & "MultiOrder.8.norvarel") Then
                Using myfile As IO.FileStream = IO.File.OpenRead(Master.MyDataPath & "MultiOrder.8.norvarel")
                    ManagedOrderLayOut.SetLength(myfile.Length)

                    myfile.Read(ManagedOrderLayOut.GetBuffer, 0, CInt(Fix(myfile.Length)))
                End Using


                iGridMultiOrders2.DisplayLayout.Load(ManagedOrderLayOut, CType(1, Infragistics.Win.UltraWinGrid.PropertyCategories))

                iGridMultiOrders2.DisplayLayout.PerformAutoResizeColumns(False, PerformAutoSizeType.None, CType(7, AutoResizeColumnWidthOptions))

                iGridMultiOrders2.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns

                SaveParentLayOut()
            Else
                ' With no saved file, the current layout is saved, and the next call takes the
                ' first branch.
                iGridMultiOrders2.DisplayLayout.Save(Master.MyDataPath & "MultiOrder.8.norvarel")
            End If
            Try
                Dim cola As UltraGridColumn
                ' A layout without a NinNo column throws here, and the error is swallowed without
                ' affecting the LockedBy setup below.
                cola = iGridMultiOrders2.DisplayLayout.Bands(0).Columns("NinNo")

                cola.CellAppearance.TextHAlign = HAlign.Center
                cola.CellAppearance.TextVAlign = VAlign.Middle
                cola.Header.Caption = "Nin No"
                cola = Nothing
            Catch ex As Exception

            End Try


            Try
                ' Enables filtering on LockedBy, and filters apply across all rows of the band
                ' rather than per group.
                iGridMultiOrders2.DisplayLayout.Bands(0).Columns("LockedBy").AllowRowFiltering = DefaultableBoolean.True
                iGridMultiOrders2.DisplayLayout.Bands(0).Override.RowFilterMode = RowFilterMode.AllRowsInBand
            Catch
            End Try
        Catch ex As Exception

        End Try
        ' Called outside the Try, so the template view is refreshed even when the layout restore
        ' failed.
        ReflictTemplateView()
    End Sub

    ''' <summary>
    ''' Builds tab captions from Master's statistics. Headers and values are parallel collections
    ''' read by the same index. A missing or short value list throws inside the Try, and in that
    ''' case no captions are committed.
    ''' </summary>
    Private Sub CountFilteredTabs()
        Try
            ' The dictionary is new on each call, so the ContainsKey branches only matter when a
            ' header repeats; the later value then wins.
            Dim mytabs As New Dictionary(Of String, String)

            ' The counts default to "0", so the combined tabs still show "(0/0)" when their
            ' headers are absent.
            Dim tmpAllTotal As String = "0"
            Dim tmpUnlockedTotal As String = "0"
            Dim tmpLockedTotal As String = "0"
            Dim TmpNewTotal As String = "0"

            Dim tmpOpenTotal As String = "0"
            Dim tmpExpiredTotal As String = "0"
            Dim tmpCancelledTotal As String = "0"
            Dim tmpExecutedTotal As String = "0"
            Dim tmpPartialFillTotal As String = "0"

            For i = 0 To Master.MultiOrdersStatisticsHeaders.Count - 1
                ' Headers are matched after lowercasing and trimming, so " All " and "ALL" both
                ' reach the "all" case. Unknown headers are ignored.
                Select Case Master.MultiOrdersStatisticsHeaders.ElementAt(i).ToLower.Trim
                    Case "all"
                        tmpAllTotal = Master.MultiOrdersStatisticsValues.ElementAt(i)
                        If mytabs.ContainsKey("All") Then
                            mytabs("All") = "All (" + tmpAllTotal + ")"
                        Else
                            mytabs.Add("All", "All (" + tmpAllTotal + ")")
                        End If
                    Case "unlocked"
                        tmpUnlockedTotal = Master.MultiOrdersStatisticsValues.ElementAt(i)
                        If mytabs.ContainsKey("Unlocked") Then
                            mytabs("Unlocked") = "Unlocked (" + tmpUnlockedTotal + ")"
                        Else
                            mytabs.Add("Unlocked", "Unlocked (" + tmpUnlockedTotal + ")")
                        End If
                    Case "lockedbyme"
                        tmpLockedTotal = Master.MultiOrdersStatisticsValues.ElementAt(i)
                        If mytabs.ContainsKey("Locked By Me") Then
                            mytabs("Locked By Me") = "Locked By Me (" + tmpLockedTotal + ")"
                        Else
                            mytabs.Add("Locked By Me", "Locked By Me (" + tmpLockedTotal + ")")
                        End If
                    Case "executed"
                        tmpExecutedTotal = Master.MultiOrdersStatisticsValues.ElementAt(i)
                        If mytabs.ContainsKey("Executed") Then
                            mytabs("Executed") = "Executed (" + tmpExecutedTotal + ")"
                        Else
                            mytabs.Add("Executed", "Executed (" + tmpExecutedTotal + ")")
                        End If
                    Case "partialfill"
                        tmpPartialFillTotal = Master.MultiOrdersStatisticsValues.ElementAt(i)
                        If mytabs.ContainsKey("Partial Filled") Then
                            mytabs("Partial Filled") = "Partial Filled (" + tmpPartialFillTotal + ")"
                        Else
                            mytabs.Add("Partial Filled", "Partial Filled (" + tmpPartialFillTotal + ")")
                        End If
                    ' Open, New, Expired and Cancelled only record their counts; they appear later
                    ' in the two combined captions.
                    Case "open"
                        tmpOpenTotal = Master.MultiOrdersStatisticsValues.ElementAt(i)
                    Case "new"
                        TmpNewTotal = Master.MultiOrdersStatisticsValues.ElementAt(i)
                    Case "expired"
                        tmpExpiredTotal = Master.MultiOrdersStatisticsValues.ElementAt(i)
                    Case "cancelled"
                        tmpCancelledTotal = Master.MultiOrdersStatisticsValues.ElementAt(i)
                End Select
            Next
            ' The two combined tabs are always added. For example, headers New and Open with
            ' values "2" and "5" give "New/Open (2/5)", and with no cancelled or expired headers
            ' the caption is "Cancelled/Expired (0/0)".
            If mytabs.ContainsKey("New/Open") Then
                mytabs("New/Open") = "New/Open (" + TmpNewTotal + "/" + tmpOpenTotal + ")"
            Else
                mytabs.Add("New/Open", "New/Open (" + TmpNewTotal + "/" + tmpOpenTotal + ")")
            End If

            If mytabs.ContainsKey("Cancelled/Expired") Then
                mytabs("Cancelled/Expired") = "Cancelled/Expired (" + tmpCancelledTotal + "/" + tmpExpiredTotal + ")"
            Else
                mytabs.Add("Cancelled/Expired", "Cancelled/Expired (" + tmpCancelledTotal + "/" + tmpExpiredTotal + ")")
            End If
            ' Tabs whose headers did not appear (All, Unlocked, Locked By Me, Executed, Partial
            ' Filled) are absent from the dictionary passed here.
            CommitValuesToTabs(mytabs)
        Catch ex As Exception

        Finally
        End Try
    End Sub
End Class
End Namespace
