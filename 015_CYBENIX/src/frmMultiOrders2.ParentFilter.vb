' Filters the multi-order parent grid and refits its right-click menu to the selected parent.
' DoParentFilter runs on the grid's thread, sending itself there with Invoke when called from
' another thread. While holding MultiOrdersListDS, it rebuilds every column filter of the first
' band from the form's F-prefixed flags and search boxes. Its Finally block then calls
' AfterSelectingRow. AfterSelectingRow passes the selected parent's session key to DoFiltier, can
' record the parent's customer, and shows or hides each menu item by status, lock owner and fill
' progress. It uses HasChildOrders to decide whether Modify and Cancel stay visible. Option
' Compare Text makes the plain string comparisons with = in this file case-insensitive.
Option Compare Text

Imports System.Drawing.Text
Imports System.ServiceModel.Channels
Imports System.Windows
Imports Excel
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinMaskedEdit
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win
Imports System.Windows.Controls
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Excel
Imports Infragistics.Win.CalcEngine
Imports Infragistics.Win.Misc
Imports ZalriVio

Namespace CYBENIX
Partial Public Class frmMultiOrders2
    Inherits System.Windows.Forms.Form

#Region "Methods"

    ''' <summary>
    ''' Returns True when at least one order in the master order list belongs to the selected parent
    ''' and is still working. Child orders are linked through IDMASession, built as ZT_MULTI_ plus
    ''' the parent ID with spaces removed, so parent 100 matches session ZT_MULTI_100. With no
    ''' selected row the result is False.
    ''' </summary>
    Private Function HasChildOrders() As Boolean
        If IsNothing(Selected_Row) Then Return False
        Dim Temp As String = ""
        Dim ID As String = "ZT_MULTI_" + Selected_Row.Cells("ID").Value.ToString.Replace(" ", "")
        Dim List = From item In Master.objMasterAPIConnection.OrderList
                   Where item.IDMASession = ID
                   Select item
        For Each tmpOrder In List
            ' Only the Active and Pending states and their two non-English status texts count.
            ' Executed, Cancelled or any other status leaves the child out. The collected ID list
            ' is only tested for being non-empty.
            If tmpOrder.Status = "Active" Or tmpOrder.Status = "Pending" Or tmpOrder.Status = "فعّال" _
        Or tmpOrder.Status = "قيد التنفيذ" Then
                Temp = tmpOrder.OrderID & "," & Temp
            End If
        Next
        If Temp.Length = 0 Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Refreshes the child view and the context menu for Selected_Row. It quits silently, leaving
    ''' the menu as it was, when the form has no handle yet, the grid is disposed or the row is
    ''' deleted.
    ''' </summary>
    Private Sub AfterSelectingRow()
        If Not Me.IsHandleCreated Then Exit Sub
        If iGridMultiOrders2.IsDisposed Then Exit Sub
        If Not IsNothing(Selected_Row) Then
            If Selected_Row.IsDeleted Then Exit Sub

            Try
                ' The child view is keyed by the same ZT_MULTI_ session string that HasChildOrders
                ' uses. If the row's ID cell cannot be read, the child view is cleared instead.
                Dim ID As String = "ZT_MULTI_" + Selected_Row.Cells("ID").Value.ToString.Replace(" ", "")
                DoFiltier(ID)
            Catch ex As Exception
                DoFiltier("")
            End Try
            ' When enabled, records the parent's customer before GetMultiOrdersCustomers is
            ' called. A UserID of multi records the parent ID in MultiOrdersIDsWithMultiCustomers.
            ' A single customer, lower-cased and trimmed, is queued once, and only if it is not
            ' already in the connection's filter list. Any failure here is swallowed so the menu
            ' is still refitted.
            If OptionGetMultiClientsOnSelectRow Then
                Try
                    Dim strUserID = Selected_Row.Cells("UserID").Value.ToString.ToLower.Trim
                    Dim strMultiOrderID = CStr(Selected_Row.Cells("ID").Value)
                    If strUserID = "multi" Then
                        If Not MultiOrdersIDsWithMultiCustomers.ContainsKey(strMultiOrderID) Then MultiOrdersIDsWithMultiCustomers.Add(strMultiOrderID, 0)
                    Else
                        If Not objMasterAPIConnection.CurrentListOfCustomersToFilter.Contains(strUserID) Then
                            If Not ListOfMultiOrdersCustomers.Contains(strUserID) Then
                                ListOfMultiOrdersCustomers.Add(strUserID)
                            End If
                        End If
                    End If
                    GetMultiOrdersCustomers()
                Catch ex As Exception

                End Try
            End If
        Else
            ' With no selected parent the child view is emptied and the menu keeps the items set
            ' for the previous selection.
            DoFiltier("")
            Exit Sub
        End If

        ' Layout is suspended while many items change visibility and resumed once at the end.
        ContextM.SuspendLayout()
        ' The menu's title names the parent, as "100 - EMAAR".
        OrderNumSymbolToolStripMenuItem.Text = Selected_Row.Cells("ID").Value.ToString & " - " & Selected_Row.Cells("Symbol").Value.ToString

        If Selected_Row.Cells("Status").Value.ToString = "Executed" Then
            ToolStripSeparator5.Visible = True
            CopyOrderFillDetailsToolStripMenuItem.Visible = True
        Else
            ToolStripSeparator5.Visible = False
            CopyOrderFillDetailsToolStripMenuItem.Visible = False
        End If

        ' Val reads an empty or non-numeric cell as 0, so such rows also hide the cost breakdown
        ' entry.
        If Val(Selected_Row.Cells("Average").Value) = 0 Then
            ViewAverageCostBreakdownToolStripMenuItem.Visible = False
            ToolStripSeparator6.Visible = False
        Else
            ViewAverageCostBreakdownToolStripMenuItem.Visible = True
            ToolStripSeparator6.Visible = True
        End If
        Try
            ' The market-making entry shows only when the setting exists and equals 1. A missing
            ' key or any other value hides it, and a failed lookup leaves it as it was.
            If SystemSettings.ContainsKey("ENABLE_MARKET_MAKING") Then
                If SystemSettings.Item("ENABLE_MARKET_MAKING") = "1" Then
                    NewMarketMakingAlgoToolStripMenuItem.Visible = True
                    NewMarketMakingAlgoToolStripMenuItem.Text = "Market Making Trade Station"
                Else
                    NewMarketMakingAlgoToolStripMenuItem.Visible = False
                End If
            Else
                NewMarketMakingAlgoToolStripMenuItem.Visible = False
            End If
        Catch ex As Exception
        End Try
        ' The row can be acted on when the current user holds the lock or nobody does. A row
        ' locked by another broker falls to the Else branch, which offers only Unlock.
        If Selected_Row.Cells("LockedByBrokerID").Value.ToString = tmpUserID.ToString Or Selected_Row.Cells("LockedBy").Value.ToString.ToUpper = "NONE" Then

            If Selected_Row.Cells("LockedBy").Value.ToString.ToUpper = "NONE" Then
                UnlockToolStripMenuItem.Visible = False
                LockOrderToolStripMenuItem.Visible = True
            Else
                LockOrderToolStripMenuItem.Visible = False
                UnlockToolStripMenuItem.Visible = True
            End If

            ' Open parents get every action, and Force Send appears only while the parent is
            ' partly filled. RejectCancelRequest is not set in this branch and keeps its last
            ' state.
            If Selected_Row.Cells("Status").Value.ToString = "Open" Then
                NewChildOrderToolStripMenuItem.Visible = True
                ModifyOrderToolStripMenuItem.Visible = True
                CancelOrderToolStripMenuItem.Visible = True
                ReAllocateToolStripMenuItem.Visible = True
                NewAlgorithmToolStripMenuItem.Visible = True
                EndOfDayToolStripMenuItem.Visible = True
                ExpireParentOrderToolStripMenuItem.Visible = True
                ' ByValue 0 measures progress in quantity; any other value measures it in order
                ' value. Commas are stripped because Val stops at the first comma, so Val of 1,500
                ' is 1. With 500 of 1,000 done, 500 > 0 and 500 < 1000, so Force Send shows. At 0
                ' or at 1,000 done it hides.
                If Selected_Row.Cells("ByValue").Value.ToString = "0" Then
                    If Val(Selected_Row.Cells("CompletedQuantity").Value.ToString.Replace(",", "")) > 0 And Val(Selected_Row.Cells("CompletedQuantity").Value.ToString.Replace(",", "")) < Val(Selected_Row.Cells("Total").Value.ToString.Replace(",", "")) Then
                        ForceSendToIntegrationBridgeToolStripMenuItem.Visible = True
                    Else
                        ForceSendToIntegrationBridgeToolStripMenuItem.Visible = False
                    End If
                Else
                    If Val(Selected_Row.Cells("CompletedValue").Value.ToString.Replace(",", "")) > 0 And Val(Selected_Row.Cells("CompletedValue").Value.ToString.Replace(",", "")) < Val(Selected_Row.Cells("OrderValue").Value.ToString.Replace(",", "")) Then
                        ForceSendToIntegrationBridgeToolStripMenuItem.Visible = True
                    Else
                        ForceSendToIntegrationBridgeToolStripMenuItem.Visible = False
                    End If
                End If

            ElseIf Selected_Row.Cells("Status").Value.ToString = "Executed" Then
                ' Executed parents keep only Force Send among the order actions.
                NewChildOrderToolStripMenuItem.Visible = False
                ModifyOrderToolStripMenuItem.Visible = False
                CancelOrderToolStripMenuItem.Visible = False
                ReAllocateToolStripMenuItem.Visible = False
                NewAlgorithmToolStripMenuItem.Visible = False
                ForceSendToIntegrationBridgeToolStripMenuItem.Visible = True
                EndOfDayToolStripMenuItem.Visible = False
                ExpireParentOrderToolStripMenuItem.Visible = False
                RejectCancelRequestToolStripMenuItem.Visible = False
            ElseIf Selected_Row.Cells("Status").Value.ToString = "Cancelled" Or Selected_Row.Cells("Status").Value.ToString = "Expired" Then
                NewChildOrderToolStripMenuItem.Visible = False
                ModifyOrderToolStripMenuItem.Visible = False
                CancelOrderToolStripMenuItem.Visible = False
                ReAllocateToolStripMenuItem.Visible = False
                NewAlgorithmToolStripMenuItem.Visible = False
                EndOfDayToolStripMenuItem.Visible = False
                ForceSendToIntegrationBridgeToolStripMenuItem.Visible = False
                ExpireParentOrderToolStripMenuItem.Visible = False
                RejectCancelRequestToolStripMenuItem.Visible = False
            End If

            ' Modify and Cancel need at least one working child order. Without one they are
            ' hidden, whatever the status branch set.
            If HasChildOrders() Then
            Else
                ModifyOrderToolStripMenuItem.Visible = False
                CancelOrderToolStripMenuItem.Visible = False
            End If
            InvisibleToolStripMenuItem.Visible = True
        Else
            ' Locked by someone else: only Unlock stays, and Lock is hidden because the row
            ' already has an owner.
            UnlockToolStripMenuItem.Visible = True
            LockOrderToolStripMenuItem.Visible = False
            NewChildOrderToolStripMenuItem.Visible = False
            ModifyOrderToolStripMenuItem.Visible = False
            CancelOrderToolStripMenuItem.Visible = False
            ReAllocateToolStripMenuItem.Visible = False
            NewAlgorithmToolStripMenuItem.Visible = False
            EndOfDayToolStripMenuItem.Visible = False
            ForceSendToIntegrationBridgeToolStripMenuItem.Visible = False
            InvisibleToolStripMenuItem.Visible = False
            ExpireParentOrderToolStripMenuItem.Visible = False
            RejectCancelRequestToolStripMenuItem.Visible = False
        End If

        ContextM.ResumeLayout()
    End Sub
    ''' <summary>
    ''' Rebuilds the first band's row filters from the form's filter flags and text boxes. Called
    ''' from another thread, it re-enters itself on the grid's thread through Invoke and does
    ''' nothing else there, since its Finally block acts only when no invoke is needed.
    ''' </summary>
    Private Sub DoParentFilter()
        If Not Me.IsHandleCreated Then Exit Sub
        If iGridMultiOrders2.IsDisposed Then Exit Sub
        Try
            If iGridMultiOrders2.InvokeRequired Then
                iGridMultiOrders2.Invoke(New Action(AddressOf DoParentFilter))
            Else
                ' A closing form or an empty grid skips the rebuild, but the Finally block still
                ' runs.
                If IsClosing = True Then Exit Sub
                IsFiltering = True
                If iGridMultiOrders2.Rows.Count = 0 Then Exit Sub
                ' MultiOrdersListDS stays locked for the whole rebuild, so code that locks the
                ' same object cannot change the bound list while filters are applied. Row
                ' synchronisation and layout stay suspended until the Finally block.
                SyncLock MultiOrdersListDS
                    Dim band As Infragistics.Win.UltraWinGrid.UltraGridBand = iGridMultiOrders2.DisplayLayout.Bands(0)
                    iGridMultiOrders2.SuspendRowSynchronization()
                    iGridMultiOrders2.SuspendLayout()

                    ' Every pass starts from no conditions, so each flag adds its condition at
                    ' most once per call. Each column below sits in its own Try, so a missing
                    ' column or bad input skips only that filter.
                    band.ColumnFilters.ClearAllFilters()

                    Try
                        band.Columns("CXLReq").AllowRowFiltering = DefaultableBoolean.True
                        band.Override.RowFilterMode = RowFilterMode.AllRowsInBand
                        band.ColumnFilters("CXLReq").FilterConditions.Clear()
                        band.ColumnFilters("CXLReq").LogicalOperator = FilterLogicalOperator.And
                        ' Most conditions are added only when Lang is 0, because they match
                        ' English cell texts such as CXL Req, Buy or Executed. With any other Lang
                        ' those filters stay empty and hide nothing.
                        If FCXLReq = False Then
                            If Lang = 0 Then
                                band.ColumnFilters("CXLReq").FilterConditions.Add(FilterComparisionOperator.NotLike, "CXL Req")
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    ' PF rows are hidden when FPFill is off. FPExecutedTab adds a Like PF
                    ' condition to the same column, so with both set the column holds both
                    ' conditions.
                    Try
                        If FPFill = False Then
                            If Lang = 0 Then
                                band.ColumnFilters("PF").FilterConditions.Add(FilterComparisionOperator.NotLike, "PF")
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                    Try
                        If FPExecutedTab = True Then
                            If Lang = 0 Then
                                band.ColumnFilters("PF").FilterConditions.Add(FilterComparisionOperator.Like, "PF")
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                    ' Type uses And, so clearing both FBuy and FSell excludes Buy rows and Sell
                    ' rows together.
                    Try
                        band.ColumnFilters("Type").LogicalOperator = FilterLogicalOperator.And
                        If FBuy = False Then
                            If Lang = 0 Then
                                band.ColumnFilters("Type").FilterConditions.Add(FilterComparisionOperator.NotLike, "Buy")
                            End If

                        End If
                    Catch ex As Exception
                    End Try
                    Try

                        If FSell = False Then
                            If Lang = 0 Then
                                band.ColumnFilters("Type").FilterConditions.Add(FilterComparisionOperator.NotLike, "Sell")
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        ' With FSentToOtherSystem off, only rows whose IsSentToOtherSystem is 0
                        ' remain.
                        If FSentToOtherSystem = False Then
                            If Lang = 0 Then
                                band.ColumnFilters("IsSentToOtherSystem").FilterConditions.Add(FilterComparisionOperator.Like, "0")
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    ' Status conditions combine with And, and each unchecked status adds one
                    ' exclusion. With FExecuted and FCancelled off and the rest on, a row must be
                    ' neither Executed nor Cancelled, so Open and Expired rows remain.
                    Try
                        band.ColumnFilters("Status").LogicalOperator = FilterLogicalOperator.And
                        If FExecuted = False Then
                            If Lang = 0 Then
                                band.ColumnFilters("Status").FilterConditions.Add(FilterComparisionOperator.NotLike, "Executed")
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        band.ColumnFilters("Status").LogicalOperator = FilterLogicalOperator.And
                        If FCancelled = False Then
                            If Lang = 0 Then
                                band.ColumnFilters("Status").FilterConditions.Add(FilterComparisionOperator.NotLike, "Cancelled")
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        If FOpen = False Then
                            If Lang = 0 Then
                                band.ColumnFilters("Status").FilterConditions.Add(FilterComparisionOperator.NotLike, "Open")
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        If FExpired = False Then
                            If Lang = 0 Then
                                band.ColumnFilters("Status").FilterConditions.Add(FilterComparisionOperator.NotLike, "Expired")
                            End If

                        End If
                    Catch ex As Exception
                    End Try
                    ' The conditions below treat 0 in LockedByBrokerID as unlocked and tmpUserID
                    ' as the current user's lock. Each combination of FLockedByMe, FlockedByOthers
                    ' and FUnLocked maps to its own condition set. With all three on, no condition
                    ' is added.
                    Try
                        band.ColumnFilters("LockedByBrokerID").FilterConditions.Clear()
                        ' With none selected, a Like condition with an empty pattern is added
                        ' instead of leaving the column unfiltered.
                        If FLockedByMe = False And FlockedByOthers = False And FUnLocked = False Then
                            If Lang = 0 Then
                                band.ColumnFilters("LockedByBrokerID").FilterConditions.Add(FilterComparisionOperator.Like, "")
                            End If
                        ElseIf FLockedByMe = False And FlockedByOthers = False And FUnLocked = True Then
                            If Lang = 0 Then
                                band.ColumnFilters("LockedByBrokerID").FilterConditions.Add(FilterComparisionOperator.Like, "0")
                            End If
                        ElseIf FLockedByMe = False And FlockedByOthers = True And FUnLocked = False Then
                            ' Others only: NotLike 0 joined by And with NotLike tmpUserID drops
                            ' both unlocked rows and the user's own rows.
                            band.ColumnFilters("LockedByBrokerID").LogicalOperator = FilterLogicalOperator.And
                            If Lang = 0 Then
                                band.ColumnFilters("LockedByBrokerID").FilterConditions.Add(FilterComparisionOperator.NotLike, "0")
                                band.ColumnFilters("LockedByBrokerID").FilterConditions.Add(FilterComparisionOperator.NotLike, tmpUserID)
                            End If
                        ElseIf FLockedByMe = False And FlockedByOthers = True And FUnLocked = True Then
                            If Lang = 0 Then
                                band.ColumnFilters("LockedByBrokerID").FilterConditions.Add(FilterComparisionOperator.NotLike, tmpUserID)
                            End If
                        ElseIf FLockedByMe = True And FlockedByOthers = False And FUnLocked = False Then
                            If Lang = 0 Then
                                band.ColumnFilters("LockedByBrokerID").FilterConditions.Add(FilterComparisionOperator.Like, tmpUserID)
                            End If
                        ElseIf FLockedByMe = True And FlockedByOthers = False And FUnLocked = True Then
                            ' Mine plus unlocked needs Or, because one row cannot match both
                            ' tmpUserID and 0.
                            band.ColumnFilters("LockedByBrokerID").LogicalOperator = FilterLogicalOperator.Or
                            If Lang = 0 Then
                                band.ColumnFilters("LockedByBrokerID").FilterConditions.Add(FilterComparisionOperator.Like, tmpUserID)
                                band.ColumnFilters("LockedByBrokerID").FilterConditions.Add(FilterComparisionOperator.Like, "0")
                            End If
                        ElseIf FLockedByMe = True And FlockedByOthers = True And FUnLocked = False Then
                            ' Mine plus others: excluding 0 keeps every locked row. This branch
                            ' adds its condition whatever Lang is.
                            band.ColumnFilters("LockedByBrokerID").FilterConditions.Add(FilterComparisionOperator.NotLike, "0")
                        ElseIf FLockedByMe = True And FlockedByOthers = True And FUnLocked = True Then

                        End If

                    Catch ex As Exception
                    End Try
                    Try

                        ' A chosen LockedBy name overrides all three lock flags. Their broker-ID
                        ' conditions are cleared, and only rows whose LockedBy matches the
                        ' CboLockedBy text remain.
                        If FLockedBy = True Then
                            band.ColumnFilters("LockedByBrokerID").FilterConditions.Clear()
                            band.ColumnFilters("LockedBy").FilterConditions.Clear()
                            band.ColumnFilters("LockedBy").FilterConditions.Add(FilterComparisionOperator.Like, CboLockedBy.Text)
                        Else
                            band.ColumnFilters("LockedBy").FilterConditions.Clear()
                        End If
                    Catch ex As Exception
                    End Try
                    ' Symbol, ISIN, BBG, parent ID and client reference each clear their own
                    ' conditions and add one only while their flag is set. The text-box searches
                    ' upper-case the input and match by prefix, so ISIN text us12 keeps ISINs
                    ' starting with US12.
                    Try
                        band.Columns("Symbol").AllowRowFiltering = DefaultableBoolean.True
                        band.ColumnFilters("Symbol").FilterConditions.Clear()
                        If FSymbol Then band.ColumnFilters("Symbol").FilterConditions.Add(FilterComparisionOperator.Like, cbSymbols.Text)
                    Catch ex As Exception
                    End Try
                    Try
                        band.ColumnFilters("ISIN").LogicalOperator = FilterLogicalOperator.Or
                        band.Columns("ISIN").AllowRowFiltering = DefaultableBoolean.True
                        band.ColumnFilters("ISIN").FilterConditions.Clear()
                        If FISIN Then band.ColumnFilters("ISIN").FilterConditions.Add(FilterComparisionOperator.StartsWith, txtISIN.Text.ToUpper)
                    Catch ex As Exception
                    End Try
                    Try
                        band.ColumnFilters("BBG").LogicalOperator = FilterLogicalOperator.Or
                        band.Columns("BBG").AllowRowFiltering = DefaultableBoolean.True
                        band.ColumnFilters("BBG").FilterConditions.Clear()
                        If FBBG Then band.ColumnFilters("BBG").FilterConditions.Add(FilterComparisionOperator.StartsWith, txtBBG.Text.ToUpper)
                    Catch ex As Exception
                    End Try
                    Try
                        band.ColumnFilters("ID").LogicalOperator = FilterLogicalOperator.Or
                        band.Columns("ID").AllowRowFiltering = DefaultableBoolean.True
                        band.ColumnFilters("ID").FilterConditions.Clear()
                        If FParentID Then band.ColumnFilters("ID").FilterConditions.Add(FilterComparisionOperator.StartsWith, txtParentID.Text.ToUpper)

                    Catch ex As Exception
                    End Try
                    Try
                        ' A child order ID search finds the child's parent and filters the grid to
                        ' it, replacing any parent ID condition set just above. CInt throws on
                        ' non-numeric text, which skips this block.
                        If FChildID Then
                            Dim ID As String = "ZT_MULTI_"
                            Dim objOrder1 = (From item In Master.objMasterAPIConnection.OrderList
                                 Where item.OrderID = CInt(txtChildID.Text.Trim)
                                 Select item)
                            Dim iii As Integer = 0
                            Dim arr() As String
                            For Each tmpOrd1 In objOrder1
                                ' IDMASession has the form ZT_MULTI_ plus the parent ID, so
                                ' splitting on underscores puts the parent ID at index 2, and
                                ' ZT_MULTI_100 gives 100. When several orders match, the last one
                                ' wins.
                                arr = tmpOrd1.IDMASession.Split("_"c)
                                iii = iii + 1
                            Next
                            If iii > 0 Then
                                band.ColumnFilters("ID").LogicalOperator = FilterLogicalOperator.Or
                                band.Columns("ID").AllowRowFiltering = DefaultableBoolean.True
                                band.ColumnFilters("ID").FilterConditions.Clear()
                                band.ColumnFilters("ID").FilterConditions.Add(FilterComparisionOperator.Like, arr(2))
                                ' The first row left visible becomes the selection, and the child
                                ' view is loaded for its session. If no parent row survives the
                                ' other filters, the selection and the child view are cleared.
                                If iGridMultiOrders2.Rows.FilteredInRowCount > 0 Then
                                    Selected_Row = iGridMultiOrders2.Rows.GetFilteredInNonGroupByRows(0)
                                    DoFiltier(ID & arr(2))
                                Else
                                    Selected_Row = Nothing
                                    DoFiltier("")
                                End If
                            Else
                                Selected_Row = Nothing
                                DoFiltier("")
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                    Try
                        band.ColumnFilters("ClientRef").LogicalOperator = FilterLogicalOperator.Or
                        band.Columns("ClientRef").AllowRowFiltering = DefaultableBoolean.True
                        band.ColumnFilters("ClientRef").FilterConditions.Clear()
                        If FClientRef Then band.ColumnFilters("ClientRef").FilterConditions.Add(FilterComparisionOperator.StartsWith, txtClientRef.Text.ToUpper)

                    Catch ex As Exception
                    End Try
                    Try
                        ' Security type matches the first cell of the combo's selected row. With
                        ' nothing selected the lookup throws, and this filter is skipped after its
                        ' conditions were cleared.
                        band.Columns("SecurityTypeId").AllowRowFiltering = DefaultableBoolean.True
                        band.ColumnFilters("SecurityTypeId").FilterConditions.Clear
                        If FSecurityType Then band.ColumnFilters("SecurityTypeId").FilterConditions.Add(FilterComparisionOperator.Like, CBSecurityType.SelectedRow.Cells(0).Value.ToString)
                    Catch ex As Exception
                    End Try


                End SyncLock
            End If
        Catch ex As Exception
        Finally
            ' Runs on every exit path on the grid's thread, so the context menu is always refitted
            ' to the row selected after filtering.
            If Not iGridMultiOrders2.InvokeRequired Then
                ' IsFiltering is lowered first. AfterSelectingRow then reloads the child view and
                ' menu for whichever row is now selected, including one chosen by the child ID
                ' search, before the suspended row synchronisation and layout resume.
                IsFiltering = False
                AfterSelectingRow()
                iGridMultiOrders2.ResumeRowSynchronization()
                iGridMultiOrders2.ResumeLayout()
            End If
        End Try
    End Sub
#End Region


End Class
End Namespace
