' Prepares the order console once the form is shown. The Shown handler subscribes to watchlist
' data, may restore a broker's last customer, starts a token fetch and then starts a worker thread
' whose entry point marshals straight back to the UI thread. That call runs under a lock on
' cbSymbols: it localizes the grid headers, binds the shared dataset, fills the date and order
' lists, applies a preselected or called-in symbol and sets focus. isLoading stays True during
' that work and is cleared in the Finally block. Option Compare Text makes string tests such as
' Tag <> "Called" ignore case.
Option Compare Text

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
Partial Public Class frmConsol3
    Inherits Form


    ''' <summary>
    ''' Started on a worker thread from frmConsol_Shown. If not on the UI thread, it re-invokes
    ''' itself through Invoke, so the body runs on the UI thread while the worker waits. isclosed is
    ''' checked again inside because the form can close while the call is queued.
    ''' </summary>
    Public Sub showinDiffrentThread()

        If isclosed Then
            Exit Sub
        End If

        Try
            If Me.InvokeRequired Then

                Me.Invoke(New Definitions.GeneralDelegate(AddressOf showinDiffrentThread))

            Else
                If isclosed Then
                    Exit Sub
                End If
                ' Locking cbSymbols serializes this setup with any other block that locks the same
                ' control object.
                SyncLock cbSymbols
                    Try


                        ' With Lang = 1 the three headers get Arabic captions in plain Tahoma. A
                        ' missing column is swallowed by the empty Catch, which skips the header
                        ' changes after it.
                        If Master.Lang = 1 Then
                            Try
                                UltraGrid2.DisplayLayout.Bands(0).Columns.Item("CurrencySymbol").Header.Caption = "العملة"
                                UltraGrid2.DisplayLayout.Bands(0).Columns.Item("Amount").Header.Caption = "المبلغ"
                                UltraGrid2.DisplayLayout.Bands(0).Columns.Item("Type").Header.Caption = "النوع"

                                UltraGrid2.DisplayLayout.Bands(0).Columns.Item("CurrencySymbol").Header.Appearance.FontData.Bold = DefaultableBoolean.False
                                UltraGrid2.DisplayLayout.Bands(0).Columns.Item("Amount").Header.Appearance.FontData.Bold = DefaultableBoolean.False
                                UltraGrid2.DisplayLayout.Bands(0).Columns.Item("Type").Header.Appearance.FontData.Bold = DefaultableBoolean.False

                                UltraGrid2.DisplayLayout.Bands(0).Columns.Item("CurrencySymbol").Header.Appearance.FontData.Name = "Tahoma"
                                UltraGrid2.DisplayLayout.Bands(0).Columns.Item("Amount").Header.Appearance.FontData.Name = "Tahoma"
                                UltraGrid2.DisplayLayout.Bands(0).Columns.Item("Type").Header.Appearance.FontData.Name = "Tahoma"

                            Catch ex As Exception

                            End Try
                        End If

                        Application.DoEvents()

                        ' Stays True until the end of the locked block or the Finally block,
                        ' whichever comes first.
                        isLoading = True

                        ' When modifying an existing order, the binding source and the date picker
                        ' keep their current state.
                        If Not isModifying Then
                            DsObjectsBindingSource.DataSource = Master.ObjDsAll
                        End If


                        Dim objds As New DsObjects

                        If Not isModifying Then
                            Try

                                cboDays.Visible = False
                                cboDays.Value = Now.AddMinutes(-60)
                                cboDays.MinDate = Now.Date
                                ' The allowed range runs from today's date to 31 December of the
                                ' following year. For a current year Y, MaxDate is 31 December of
                                ' Y+1.
                                cboDays.MaxDate = New Date(Now.AddYears(1).Year, 12, 31)

                            Catch ex As Exception

                            End Try
                        End If


                        ' Column 1 of each Dtordersource row becomes an item. Selecting index 0
                        ' throws on an empty table, and that error is logged as "Show Console 0".
                        For Each Rw As DataRow In Master.ObjDsAll.Dtordersource.Rows
                            cboOrders.Items.Add(Rw.Item(1))

                        Next

                        cboOrders.SelectedIndex = 0


                    Catch ex As Exception
                        Master.Logger("Show Console 0  ", Now, ex.ToString)
                    End Try
                    ' A preselected symbol is appended to the caption after "~" and written into
                    ' the editor between disablechange and enablechange, the same pairing used for
                    ' a called symbol below.
                    If Not Master.CurrentSelectedSymbol = "" Then
                        Text = Text & "~" & Master.CurrentSelectedSymbol
                        cbSymbols.disablechange()
                        cbSymbols.UltraTextEditor1.Text = Master.CurrentSelectedSymbol
                        cbSymbols.enablechange()

                    End If

                    If Master.UserType = "client" And Me.Tag <> "Called" Then

                        cbSymbols.Focus()

                    End If


                    Try


                        ' A "Called" form targets the symbol id in CalledSymid. Val parses the
                        ' leading number, so "12abc" gives 12 and SelectedTID becomes "12".
                        ' TIDVSSymbol maps the integer id to the text shown. The RowSelected and
                        ' Leave handlers are then invoked directly with Nothing arguments.
                        If Me.Tag = "Called" Then

                            isLoading = False

                            Dim tmpSymid As Double
                            tmpSymid = Val(CalledSymid)
                            SelectedTID = CStr(tmpSymid)
                            Dim tmpTID As String = Master.TIDVSSymbol.Item(CInt(CalledSymid))
                            cbSymbols.disablechange()
                            cbSymbols.UltraTextEditor1.Text = tmpTID
                            cbSymbols.DoFilter()
                            cbSymbols.enablechange()
                            cbSymbols.StopTimer()

                            cbSymbols.ClosePopup()


                            cbSymbols.SearchForID(CStr(tmpSymid))

                            Application.DoEvents()
                            Try

                                cbSymbols_RowSelected(Nothing, Nothing)
                            Catch ex As Exception
                                Master.Logger("Show Console  ", Now, ex.ToString)
                            End Try
                            Application.DoEvents()

                            ' If the lookup returned Nothing, myselectedS supplies the caption
                            ' suffix instead. Both branches then run the Leave handler.
                            If IsNothing(tmpTID) Then
                                tmpTID = myselectedS
                                Text = Text & "~" & tmpTID

                                Try

                                    cbSymbols_Leave(Nothing, Nothing)

                                Catch ex As Exception

                                End Try
                            Else

                                Try

                                    cbSymbols_Leave(Nothing, Nothing)

                                Catch ex As Exception

                                End Try
                            End If

                            Application.DoEvents()
                        Else
                            ' gf is set only when the form was not opened as "Called".
                            gf = True
                        End If

                        ' Focus goes to the customer box when it is blank. Otherwise it goes to
                        ' the symbol editor, except on called forms.
                        If Trim(txtUName.Text) = "" Then
                            txtUName.Focus()
                        Else

                            If Me.Tag <> "Called" Then
                                cbSymbols.UltraTextEditor1.Focus()
                                cbSymbols.UltraTextEditor1.SelectAll()
                            End If
                        End If


                    Catch ex As Exception

                        Master.Logger("Show Console 2  ", Now, ex.ToString)

                    End Try


                    Try
                        ' Every Holding column selects the whole row on click, and column 4 of
                        ' UltraGrid2 is right-aligned.
                        For i = 0 To Holding.DisplayLayout.Bands(0).Columns.Count - 1
                            Holding.DisplayLayout.Bands(0).Columns(i).CellClickAction = CellClickAction.RowSelect

                        Next

                        UltraGrid2.DisplayLayout.Bands(0).Columns(4).CellAppearance.TextHAlign = HAlign.Right
                    Catch ex As Exception

                    End Try

                    ' Val returns 0 for empty or non-numeric text, so either case refocuses the
                    ' customer box.
                    If Val(txtUName.Text) = 0 Then
                        txtUName.Focus()
                    Else


                        cbSymbols.UltraTextEditor1.SelectAll()

                    End If

                    ' A form opened from a position also runs the position-closing path with the
                    ' stored quantity and customer.
                    If CalledFromPos Then

                        callFromPos()
                        CalledFromClosingPostionTab(qtyFromPos, CustFromPos)
                    End If

                    isLoading = False
                End SyncLock

                LinkAddNotes.Visible = True
            End If

        Catch ex As Exception
            Master.Logger("Show Console 3  ", Now, ex.ToString)
        Finally
            isLoading = False
            ' Finally runs on both the worker thread, after Invoke returns, and the UI thread. The
            ' InvokeRequired guard limits the checkbox change to the UI pass.
            If isMKTOrder AndAlso Not Me.InvokeRequired Then
                chkMarketValue.Checked = True
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Runs the synchronous setup first; the symbol-side setup then proceeds through the worker
    ''' thread started at the end.
    ''' </summary>
    Private Sub frmConsol_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        If isclosed Then
            Exit Sub
        End If
        AddHandler Master.objfrmConnectionManager.WatchlistData, AddressOf WatchlistData

        If Master.UserType = "broker" Then
            ' For a broker with SelectLastCustomerinConsole and a positive mappedUserId, a new
            ' order gets mappedOrignalId and runs the Leave handler as if the user had tabbed out.
            ' Without that setting, focus goes to the customer box.
            If Master.SelectLastCustomerinConsole Then
                If Val(Master.mappedUserId) > 0 Then

                    If Not isModifying Then
                        txtUName.Text = Master.mappedOrignalId

                        txtUName_Leave(Nothing, Nothing)
                        cbSymbols.Focus()
                    End If

                End If
            Else
                txtUName.Focus()
            End If

        End If

        ' The token is fetched on a task while the console setup continues.
        TokenTasksForCalling.StartNew(Sub() getToken())

        ' The thread only re-enters the UI thread through Invoke, so the Shown handler returns
        ' before that setup finishes.
        Dim ThreadConsole As New Threading.Thread(AddressOf showinDiffrentThread)
        ThreadConsole.Start()

    End Sub

    ''' <summary>
    ''' Opens an independent console in buy mode. The mode is set before Show so that the form's
    ''' Shown handling runs with it in place.
    ''' </summary>
    Private Sub NewBuyWindowToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If isclosed Then
            Exit Sub
        End If

        Dim objfrmConsol As New frmConsol3

        objfrmConsol.setBuyMode()
        objfrmConsol.Show()

    End Sub

    ''' <summary>
    ''' Same as the buy window, but setSellMode is applied before showing.
    ''' </summary>
    Private Sub NewSellWindowToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If isclosed Then
            Exit Sub
        End If
        Dim objfrmConsol As New frmConsol3

        objfrmConsol.setSellMode()
        objfrmConsol.Show()

    End Sub

End Class
End Namespace
