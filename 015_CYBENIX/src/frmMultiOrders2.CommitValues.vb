' Refreshes parts of the multi-orders form from shared master data: the tab button captions, the
' symbol and locked-by combo lists, and the per-row status cells in the orders grid. Each method
' that touches controls first checks InvokeRequired and re-runs itself on the UI thread.
' ChildOrdersCount counts live orders per market symbol and passes "Open (n)" texts to
' CommitValuesToGrid. Option Compare Text makes every string comparison here case-insensitive,
' including the Select Case keys and the status checks. Exceptions are caught and discarded
' throughout, so a failure just leaves the display partly updated.
Option Compare Text
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports ZalriVio.MasterET
Imports Telerik.WinControls.Data
Imports ZalriVio

Namespace CYBENIX
Partial Public Class frmMultiOrders2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Maps each known key to one tab button and sets its caption. Unknown keys are ignored. The
    ''' Invoke is synchronous, so the caller waits until the captions are set.
    ''' </summary>
    Private Sub CommitValuesToTabs(values As Dictionary(Of String, String))
        If InvokeRequired Then
            Invoke(New Action(Of Dictionary(Of String, String))(AddressOf CommitValuesToTabs), values)
        Else
            Try

                For Each key As String In values.Keys
                    Select Case key
                        Case "All"
                            BtnTabAll.Text = values(key)
                        Case "Unlocked"
                            BtnTabUnlocked.Text = values(key)
                        Case "New/Open"
                            btnTabOpen.Text = values(key)
                        Case "Executed"
                            BtnTabExecuted.Text = values(key)
                        Case "Partial Filled"
                            BtnTabPF.Text = values(key)
                        Case "Cancelled/Expired"
                            BtnTabCancelled.Text = values(key)

                        Case "Locked By Me"
                            BtnTabLockedByMe.Text = values(key)
                    End Select
                Next
                StopWaitingIndicator()
                ' The flag is cleared after the first pass, so the form is activated only once,
                ' when the waiting indicator first goes away.
                If FirstTimeToHideWating Then
                    FirstTimeToHideWating = False
                    Activate()
                End If
            Catch ex As Exception
            End Try

        End If


    End Sub

    Private Sub RefillSymbols()
        ' UpdatingSymbols blocks re-entry while a rebuild is running. It is checked before
        ' marshalling, so a queued call is dropped if a rebuild is already under way.
        If UpdatingSymbols Then Return
        If cbSymbols.InvokeRequired Then
            cbSymbols.Invoke(New Action(AddressOf RefillSymbols))
            Return
        End If
        UpdatingSymbols = True
        Dim counter As Integer = 0


        SyncLock MyMultiOrdersSymbols
            Try

                cbSymbols.BeginUpdate()

                cbSymbols.SuspendLayout()
                cbSymbols.SuspendRowSynchronization()

                ' The list is rebuilt from scratch each time. Row 0, "All Symbols" / "All Markets"
                ' with ID 0, always comes first.
                MyMultiOrdersSymbols.Rows.Clear()
                MyMultiOrdersSymbols.Rows.Add(0, "All Symbols", "All Markets")

                For Each i As Integer In Master.MultiOrdersTickIDvsSymbol.Keys
                    ' Every tick ID must also exist in MultiOrdersTickIDvsMarketSymbol. A missing
                    ' key throws, and the catch leaves only the rows added up to that point.
                    MyMultiOrdersSymbols.Rows.Add(i, Master.MultiOrdersTickIDvsSymbol(i), Master.MultiOrdersTickIDvsMarketSymbol(i))
                Next
            Catch ex As Exception
            Finally
                ' The Finally block restores layout and row synchronization and clears the flag,
                ' even when filling fails.
                cbSymbols.ResumeLayout()
                cbSymbols.ResumeRowSynchronization()
                cbSymbols.EndUpdate()
                UpdatingSymbols = False
            End Try



        End SyncLock

    End Sub

    Private Sub RefreshLockedBy()


        Try
            IsLockedByUpdating = True
            If CboLockedBy.InvokeRequired Then
                ' BeginInvoke queues the rebuild on the UI thread and returns without waiting.
                CboLockedBy.BeginInvoke(New Action(AddressOf RefreshLockedBy))
                Return
            End If
            IsLockedByUpdating = True

            Dim counter As Integer = 0
            SyncLock MyLockedByUsers
                Try
                    ' The current text is saved and put back at the end, so clearing and refilling
                    ' the list does not lose the user's filter value.
                    Dim LockedBySearch As String = CboLockedBy.Text
                    CboLockedBy.BeginUpdate()

                    CboLockedBy.SuspendLayout()
                    CboLockedBy.SuspendRowSynchronization()

                    MyLockedByUsers.Rows.Clear()
                    MyLockedByUsers.Rows.Add("All")


                    For Each i As String In Master.MultiOrdersLockedBy
                        ' Empty names are skipped, so "All" is always the first row and no blank
                        ' entry appears.
                        If i <> "" Then
                            MyLockedByUsers.Rows.Add(i)
                        End If
                    Next
                    CboLockedBy.Text = LockedBySearch
                Catch ex As Exception
                Finally
                    CboLockedBy.ResumeLayout()
                    CboLockedBy.ResumeRowSynchronization()
                    CboLockedBy.EndUpdate()
                    IsLockedByUpdating = False
                End Try


            End SyncLock
        Catch ex As Exception
        Finally
            IsLockedByUpdating = False
        End Try

    End Sub

    Private Sub ChildOrdersCount()

        Try


            Dim strandtext As New Dictionary(Of String, String)
            Dim symbolcounts As New Dictionary(Of String, Integer)
            Dim activeorders As New List(Of Orders)

            activeorders.AddRange(Master.objMasterAPIConnection.OrderList)

            ' Keeps orders that have a session ID and an active or pending status, given either in
            ' English or as two Arabic status texts. It then groups them by session ID, sorted,
            ' with a count per session.
            Dim grp = From items In activeorders Where items.IDMASession <> "" And (items.Status = "Active" Or items.Status = "Pending" Or items.Status = "فعّال" Or items.Status = "قيد التنفيذ") Group items By key0 = items.IDMASession
                      Into Group
                      Order By key0
                      Select key0, ItemCount = Group.Count


            For Each item In grp
                ' The session ID must have at least three underscore-separated parts. For example,
                ' "a_b_XYZ" gives the market symbol "XYZ". With fewer parts the index throws, and
                ' the whole update is skipped.
                Dim array As String() = item.key0.ToString().Split("_")
                Dim marketsymbol As String = array(2)
                If symbolcounts.ContainsKey(marketsymbol) Then
                    ' Sessions that share a market symbol are added together. Counts of 3 and 2
                    ' for "XYZ" end as "Open (5)", because later sessions overwrite the earlier
                    ' text.
                    symbolcounts(marketsymbol) += item.ItemCount
                Else
                    symbolcounts(marketsymbol) = item.ItemCount
                End If
                strandtext(marketsymbol) = "Open" & " (" & symbolcounts(marketsymbol).ToString & ")"

            Next
            CommitValuesToGrid(strandtext)
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' The dictionary keys are compared with each row's TickerID text, and the values become the
    ''' row's NewStatus text.
    ''' </summary>
    Private Sub CommitValuesToGrid(Values As Dictionary(Of String, String))


        Try
            ' Nothing is done once the grid is disposed, the handle does not yet exist, or the
            ' form is closing.
            If Not IsHandleCreated Or iGridMultiOrders2.IsDisposed Then
                Return
            End If
            If IsClosing = True Then
                Return
            End If

            If iGridMultiOrders2.InvokeRequired Then
                iGridMultiOrders2.Invoke(New Action(Of Dictionary(Of String, String))(AddressOf CommitValuesToGrid), Values)
            Else
                SyncLock iGridMultiOrders2
                    If iGridMultiOrders2.Visible Then
                        For Each key As String In Values.Keys

                            Dim row As UltraGridRow = iGridMultiOrders2.Rows.Where(Function(r) CStr(r.Cells("TickerID").Value) = key).FirstOrDefault
                            If Not IsNothing(row) Then

                                ' Only rows whose Status is "Open" take the count text. Rows with
                                ' any other status keep their NewStatus.
                                If row.Cells("Status").Value.ToString = "Open" Then
                                    row.Cells("NewStatus").Value = Values(key)
                                End If

                            End If

                        Next

                        ' Rows whose NewStatus is still exactly "Open" are the ones that got no
                        ' count text. "Open (5)" does not match. These rows are relabelled "New"
                        ' and styled with NewStatusColor and the default template font. A null
                        ' NewStatus makes ToString throw and stops the restyling.
                        Dim rowsToUpdate = iGridMultiOrders2.Rows.Where(Function(r) r.Cells("NewStatus").Value.ToString = "Open").ToList()
                        For Each _uR As UltraGridRow In rowsToUpdate
                            _uR.Cells("NewStatus").Value = "New"
                            _uR.Cells("NewStatus").Appearance.BackColor = NewStatusColor
                            _uR.Cells("NewStatus").Appearance.BackColor2 = Color.Transparent
                            _uR.Cells("NewStatus").Appearance.FontData.Name = Master.WLtemplateDefault.PWLFontName

                            _uR.Cells("NewStatus").Appearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
                            _uR.Cells("NewStatus").Appearance.FontData.Bold = DefaultableBoolean.True
                            _uR.Cells("NewStatus").Appearance.BackGradientStyle = GradientStyle.HorizontalWithMirror

                        Next

                    End If
                End SyncLock
            End If
        Catch ex As Exception
        End Try

    End Sub


End Class
End Namespace
