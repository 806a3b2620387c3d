' Handles the filter inputs above the multi-order grid, plus sort and column-chooser events and
' the styling of the tab buttons. Most filter handlers set a Boolean flag named after their box
' (FISIN, FSymbol, FLockedBy and so on) to True for a real value and False for blank or "All",
' then call DoParentFilter. Focus handlers select the box's text and call SelectCustomTab. Option
' Compare Text makes every = and Select Case string test here case-insensitive, so typing "all"
' counts as "All".
Option Compare Text
Imports Infragistics.Win.UltraWinGrid
Imports System.Windows.Forms
Imports Infragistics.Win


Namespace CYBENIX
Partial Public Class frmMultiOrders2
    Inherits System.Windows.Forms.Form

    Private Sub txtBBG_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBBG.Enter
        txtBBG.TextRenderingMode = TextRenderingMode.GDI
        ' Selecting all text on entry means the next keystroke replaces the old filter value
        ' instead of appending to it.
        txtBBG.SelectAll()
        SelectCustomTab()
    End Sub


    Private Sub txtClientRef_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClientRef.TextChanged
        ' Only an empty string or exactly one space counts as blank. Two spaces, or any other
        ' text, sets FClientRef to True.
        If txtClientRef.Text = "" Or txtClientRef.Text = " " Then
            FClientRef = False
        Else
            FClientRef = True
        End If

        DoParentFilter()

    End Sub

    Private Sub txtISIN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtISIN.TextChanged
        ' Uses the same blank rule as the client-reference box, written as one negated expression.
        ' FISIN is True unless the text is "" or a single space.
        FISIN = Not (txtISIN.Text = "" Or txtISIN.Text = " ")
        DoParentFilter()
    End Sub

    Private Sub txtBBG_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBBG.TextChanged
        FBBG = Not (txtBBG.Text = "" Or txtBBG.Text = " ")
        DoParentFilter()
    End Sub

    Private Sub txtParentID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtParentID.TextChanged
        FParentID = Not (txtParentID.Text = "" Or txtParentID.Text = " ")
        DoParentFilter()
    End Sub

    ''' <summary>
    ''' This handler serves both the ISIN and parent-ID boxes, so it casts the sender instead of
    ''' naming one control.
    ''' </summary>
    Private Sub txtISIN_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtISIN.Enter, txtParentID.Enter
        CType(sender, Infragistics.Win.UltraWinEditors.UltraTextEditor).SelectAll()
        SelectCustomTab()
    End Sub

    ''' <summary>
    ''' The symbol filter, as the security type's: "All Symbols" or blank shows every symbol.
    ''' </summary>
    Private Sub cbSymbols_RowSelected(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSymbols.RowSelected, cbSymbols.Leave
        ' While UpdatingSymbols is set, both selection and leaving are ignored. FSymbol and the
        ' grid filter stay as they were.
        If UpdatingSymbols Then Exit Sub
        ' Trim makes whitespace of any length count as blank here, unlike the text boxes. Blank
        ' text and "all symbols" in any case are both rewritten to the canonical "All Symbols".
        If cbSymbols.Text = "All Symbols" Or cbSymbols.Text.Trim.Length = 0 Then
            cbSymbols.Text = "All Symbols"
            FSymbol = False
        Else
            FSymbol = True
        End If
        DoParentFilter()
    End Sub

    Private Sub cbSymbols_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbSymbols.KeyDown
        ' Enter and Tab reuse the RowSelected logic, so a typed symbol is applied without picking
        ' a row. The KeyEventArgs is passed on as plain EventArgs.
        If e.KeyCode.Equals(Keys.Enter) Or e.KeyCode.Equals(Keys.Tab) Then cbSymbols_RowSelected(sender, e)
    End Sub

    Private Sub cbSymbols_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSymbols.GotFocus
        cbSymbols.Textbox.SelectAll()
        SelectCustomTab()
    End Sub

    Private Sub txtClientRef_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClientRef.Enter
        txtClientRef.TextRenderingMode = TextRenderingMode.GDI
        txtClientRef.SelectAll()
        SelectCustomTab()
    End Sub

    Private Sub iGridMultiOrders2_AfterSortChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BandEventArgs) Handles iGridMultiOrders2.AfterSortChange

        Try
            ' Only a sort on exactly one column, other than CreationDate, scrolls the grid back to
            ' its first row. A sort on CreationDate, or on several columns, leaves the scroll
            ' position unchanged.
            If e.Band.SortedColumns.Count = 1 Then
                If e.Band.SortedColumns.Item(0).Key <> "CreationDate" Then
                    StartUpdate()
                    ' Because of the Finally, StopUpdate runs even when the scroll throws. That
                    ' exception is then discarded by the outer Catch.
                    Try
                        ' Locking the grid object serialises this scroll with any other code that
                        ' locks the same grid.
                        SyncLock iGridMultiOrders2
                            iGridMultiOrders2.ActiveRowScrollRegion.ScrollRowIntoView(iGridMultiOrders2.Rows(0))
                        End SyncLock
                    Finally
                        StopUpdate()
                    End Try
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ShowColumnChooserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowColumnChooserToolStripMenuItem.Click
        Try
            ' The back request is sent before the modal column chooser opens, and the front
            ' request only after it closes without an exception. Using disposes the dialog when it
            ' closes.
            Master.BroadCastBackRequest()
            Using CH As New dlgColumnCh
                CH.colCh.SourceGrid = iGridMultiOrders2
                CH.ShowDialog()
            End Using
            Master.BroadCastFrontRequiest()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CBSecurityType_RowSelected(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles CBSecurityType.RowSelected
        ' Only an empty string or "All" clears the flag here. A single space sets FSecurityType to
        ' True, although KeyDown and Leave treat a single space as blank.
        If CBSecurityType.Text = "All" Or CBSecurityType.Text.Length = 0 Then
            CBSecurityType.Text = "All"
            FSecurityType = False

        Else
            FSecurityType = True
        End If
        DoParentFilter()
    End Sub

    Private Sub CBSecurityType_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBSecurityType.GotFocus
        Try


            CBSecurityType.TextRenderingMode = TextRenderingMode.GDI
            CBSecurityType.Textbox.SelectAll()
            SelectCustomTab()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub CBSecurityType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBSecurityType.KeyDown
        Try


            If e.KeyCode.Equals(Keys.Enter) Or e.KeyCode.Equals(Keys.Tab) Then
                ' Enter or Tab applies the typed text directly. "", one space or "All" resets the
                ' box to "All", and anything else turns the security-type filter on.
                If CBSecurityType.Text.Length = 0 Or CBSecurityType.Text = " " Or CBSecurityType.Text = "All" Then

                    CBSecurityType.Text = "All"
                    FSecurityType = False

                Else
                    FSecurityType = True
                End If
                DoParentFilter()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CBSecurityType_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBSecurityType.Leave

        Try

            ' Finds security types whose Sec_Type_Desc equals the box text, compared without
            ' regard to case. For example, a description typed in lower case still matches its
            ' row.
            Dim dr As EnumerableRowCollection(Of DsObjects.DtSecurity_TypesRow) = From item In Master.ObjDsAll.DtSecurity_Types.Where(Function(item) item.Sec_Type_Desc = CBSecurityType.Text)



            ' Text that matches no security type, or is blank or "All", falls back to "All" and
            ' refilters. Matching text is left alone, so the flag keeps whatever RowSelected or
            ' KeyDown last set.
            If dr.Count = 0 Or CBSecurityType.Text = "" Or CBSecurityType.Text = " " Or CBSecurityType.Text = "All" Then
                CBSecurityType.Text = "All"
                FSecurityType = False
                DoParentFilter()

            End If

        Catch ex As Exception

        End Try
        Try

            ' This second, separate Try still resets blank text when the lookup above throws, for
            ' example when the data set cannot be read.
            If CBSecurityType.Text = "" Or CBSecurityType.Text = " " Then
                CBSecurityType.Text = "All"
                FSecurityType = False
                DoParentFilter()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CboLockedBy_RowSelected(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboLockedBy.RowSelected

        ' While IsLockedByUpdating is set, selections are ignored and FLockedBy is left unchanged.
        If IsLockedByUpdating Then Exit Sub
        ' Only "All", in any case, clears the flag. Assigning it back normalises the case, so
        ' "all" becomes "All". Blank text sets FLockedBy to True here.
        If CboLockedBy.Text = "All" Then
            CboLockedBy.Text = "All"
            FLockedBy = False

        Else
            FLockedBy = True
        End If
        DoParentFilter()

    End Sub

    Private Sub CboLockedBy_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboLockedBy.Leave

        Try
            Dim FFound As Boolean = False

            ' Compares the first column of each MyLockedByUsers row with the box text and stops at
            ' the first match.
            For i As Integer = 0 To MyLockedByUsers.Rows.Count - 1
                If MyLockedByUsers.Rows(i)(0) = CboLockedBy.Text Then FFound = True : Exit For
            Next


            ' Text that is not in the user list, or is "All", resets the box to "All" and
            ' refilters. Exit Sub then skips the two blocks below.
            If Not FFound Or CboLockedBy.Text = "All" Then

                CboLockedBy.Text = "All"
                FLockedBy = False
                DoParentFilter()
                Exit Sub
            End If

        Catch ex As Exception

        End Try
        Try


            ' This is reached only when the text matched a listed user or the scan threw. It
            ' catches blank text in either case.
            If CboLockedBy.Text = "" Or CboLockedBy.Text = " " Then

                CboLockedBy.Text = "All"
                FLockedBy = False
                DoParentFilter()
                Exit Sub
            End If
        Catch ex As Exception

        End Try
        Try
            ' This is reached for text that names a listed user, so the locked-by filter is
            ' switched on and the grid refiltered.
            FLockedBy = True

            DoParentFilter()

        Catch ex As Exception

        End Try


    End Sub

    Private Sub CboLockedBy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboLockedBy.KeyDown
        Try


            If e.KeyCode.Equals(Keys.Enter) Or e.KeyCode.Equals(Keys.Tab) Then
                ' Enter or Tab with blank text or "All" only resets the box and clears FLockedBy.
                ' No filter is run here, and other text is left unchanged, so the cleared flag
                ' takes effect at the next DoParentFilter call.
                If CboLockedBy.Text.Length = 0 Or CboLockedBy.Text = " " Or CboLockedBy.Text = "All" Then
                    CboLockedBy.Text = "All"
                    FLockedBy = False

                Else

                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Clears FCXLReqTab and FPExecutedTab on every call. It then uses the caption in Text to bold
    ''' one tab button and uncheck the rest.
    ''' </summary>
    Private Sub ResetButtonTabsAppearence(ByVal [Text] As String)
        ' Every tab is first reset to regular Tahoma 8, so a Text that matches no case below
        ' leaves no tab bold and no check state changed.
        BtnTabAll.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        BtnTabCancelled.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        BtnTabExecuted.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        btnTabOpen.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        BtnTabPF.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        BtnTabUnlocked.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        BtnTabCustom.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        BtnTabLockedByMe.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        FCXLReqTab = False
        FPExecutedTab = False

        ' Each case bolds its own button and unchecks every other tab. The matching button's own
        ' check state is not touched.
        Select Case [Text]

            Case "All"
                BtnTabAll.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
                ' VB evaluates chained = from left to right on Booleans, as ((a = b) = c) and so
                ' on. Whatever this yields, the next line leaves the button unchecked.
                BtnTabCancelled.Checked = Not (BtnTabExecuted.Checked = btnTabOpen.Checked = BtnTabPF.Checked = BtnTabUnlocked.Checked = BtnTabCustom.Checked = BtnTabLockedByMe.Checked)
                BtnTabCancelled.CheckState = CheckState.Unchecked
                BtnTabExecuted.CheckState = CheckState.Unchecked
                btnTabOpen.CheckState = CheckState.Unchecked
                BtnTabPF.CheckState = CheckState.Unchecked
                BtnTabUnlocked.CheckState = CheckState.Unchecked
                BtnTabCustom.CheckState = CheckState.Unchecked
                BtnTabLockedByMe.CheckState = CheckState.Unchecked

            Case "Unlocked"
                BtnTabUnlocked.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
                ' In every case except "All", the chained result is written to BtnTabAll, and the
                ' line after then unchecks it.
                BtnTabAll.Checked = Not (BtnTabCancelled.Checked = BtnTabExecuted.Checked = btnTabOpen.Checked = BtnTabPF.Checked = BtnTabCustom.Checked = BtnTabLockedByMe.Checked)
                BtnTabAll.CheckState = CheckState.Unchecked
                BtnTabCancelled.CheckState = CheckState.Unchecked
                BtnTabExecuted.CheckState = CheckState.Unchecked
                btnTabOpen.CheckState = CheckState.Unchecked
                BtnTabPF.CheckState = CheckState.Unchecked
                BtnTabCustom.CheckState = CheckState.Unchecked
                BtnTabLockedByMe.CheckState = CheckState.Unchecked

            Case "New/Open"
                btnTabOpen.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
                BtnTabAll.Checked = Not (BtnTabCancelled.Checked = BtnTabExecuted.Checked = BtnTabPF.Checked = BtnTabUnlocked.Checked = BtnTabCustom.Checked = BtnTabLockedByMe.Checked)
                BtnTabAll.CheckState = CheckState.Unchecked
                BtnTabCancelled.CheckState = CheckState.Unchecked
                BtnTabExecuted.CheckState = CheckState.Unchecked
                BtnTabPF.CheckState = CheckState.Unchecked
                BtnTabUnlocked.CheckState = CheckState.Unchecked
                BtnTabCustom.CheckState = CheckState.Unchecked
                BtnTabLockedByMe.CheckState = CheckState.Unchecked

            Case "Executed"
                BtnTabExecuted.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
                BtnTabAll.Checked = Not (BtnTabCancelled.Checked = btnTabOpen.Checked = BtnTabPF.Checked = BtnTabUnlocked.Checked = BtnTabCustom.Checked = BtnTabLockedByMe.Checked)
                BtnTabAll.CheckState = CheckState.Unchecked
                BtnTabCancelled.CheckState = CheckState.Unchecked
                btnTabOpen.CheckState = CheckState.Unchecked
                BtnTabPF.CheckState = CheckState.Unchecked
                BtnTabUnlocked.CheckState = CheckState.Unchecked
                BtnTabCustom.CheckState = CheckState.Unchecked
                BtnTabLockedByMe.CheckState = CheckState.Unchecked

            Case "Partial Filled"
                BtnTabPF.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
                BtnTabAll.Checked = Not (BtnTabCancelled.Checked = BtnTabExecuted.Checked = btnTabOpen.Checked = BtnTabUnlocked.Checked = BtnTabCustom.Checked = BtnTabLockedByMe.Checked)
                BtnTabAll.CheckState = CheckState.Unchecked
                BtnTabCancelled.CheckState = CheckState.Unchecked
                BtnTabExecuted.CheckState = CheckState.Unchecked
                btnTabOpen.CheckState = CheckState.Unchecked
                BtnTabUnlocked.CheckState = CheckState.Unchecked
                BtnTabCustom.CheckState = CheckState.Unchecked
                BtnTabLockedByMe.CheckState = CheckState.Unchecked

            Case "Cancelled/Expired"
                BtnTabCancelled.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
                BtnTabAll.Checked = Not (BtnTabExecuted.Checked = btnTabOpen.Checked = BtnTabPF.Checked = BtnTabUnlocked.Checked = BtnTabCustom.Checked = BtnTabLockedByMe.Checked)
                BtnTabAll.CheckState = CheckState.Unchecked
                BtnTabExecuted.CheckState = CheckState.Unchecked
                btnTabOpen.CheckState = CheckState.Unchecked
                BtnTabPF.CheckState = CheckState.Unchecked
                BtnTabUnlocked.CheckState = CheckState.Unchecked
                BtnTabCustom.CheckState = CheckState.Unchecked
                BtnTabLockedByMe.CheckState = CheckState.Unchecked

            Case "Custom"
                BtnTabCustom.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
                BtnTabAll.Checked = Not (BtnTabCancelled.Checked = BtnTabExecuted.Checked = btnTabOpen.Checked = BtnTabPF.Checked = BtnTabUnlocked.Checked = BtnTabLockedByMe.Checked)
                BtnTabAll.CheckState = CheckState.Unchecked
                BtnTabCancelled.CheckState = CheckState.Unchecked
                BtnTabExecuted.CheckState = CheckState.Unchecked
                btnTabOpen.CheckState = CheckState.Unchecked
                BtnTabPF.CheckState = CheckState.Unchecked
                BtnTabUnlocked.CheckState = CheckState.Unchecked
                BtnTabLockedByMe.CheckState = CheckState.Unchecked

            Case "Locked By Me"
                BtnTabLockedByMe.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
                ' The "Locked By Me" case follows the same pattern, leaving only BtnTabLockedByMe
                ' bold and its check state as it was.
                BtnTabAll.Checked = Not (BtnTabCancelled.Checked = BtnTabExecuted.Checked = btnTabOpen.Checked = BtnTabPF.Checked = BtnTabUnlocked.Checked = BtnTabCustom.Checked)
                BtnTabAll.CheckState = CheckState.Unchecked
                BtnTabCancelled.CheckState = CheckState.Unchecked
                BtnTabExecuted.CheckState = CheckState.Unchecked
                btnTabOpen.CheckState = CheckState.Unchecked
                BtnTabPF.CheckState = CheckState.Unchecked
                BtnTabUnlocked.CheckState = CheckState.Unchecked
                BtnTabCustom.CheckState = CheckState.Unchecked

        End Select
    End Sub

End Class
End Namespace
