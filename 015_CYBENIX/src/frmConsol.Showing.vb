' Finishes setting up the console form after it appears. The Shown handler subscribes to watchlist
' data, may fill in the broker's last customer, then starts a thread whose only job is to call
' showinDiffrentThread, which marshals itself back onto the UI thread. That method localizes the
' grid headers, fills the date and order combos and starts BackgroundWorker1. When Tag is "Called"
' it also preloads the symbol for CalledSymid and runs the combo's selection and leave handlers.
' Option Compare Text makes string tests such as Tag = "Called" and UserType = "client" ignore
' case.
Option Compare Text

Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports ZalriVio

Namespace CYBENIX
Partial Public Class frmConsol
    Inherits System.Windows.Forms.Form



    Public Sub showinDiffrentThread()
        Dim i As Integer
        ' Invoke is synchronous, so the starting thread waits here until the whole UI-thread run
        ' has finished.
        If Me.InvokeRequired Then
            Dim d As New Definitions.GeneralDelegate(AddressOf showinDiffrentThread)
            Me.Invoke(d)
        Else

            ' Skips all work once isclosed is set, including when it was set between starting the
            ' thread and this call.
            If isclosed Then Exit Sub

            ' Only code that also locks this same cbSymbols instance is held off while loading
            ' runs.
            SyncLock cbSymbols
                Try
                    ' For Lang 1 the three headers get Arabic captions in non-bold Tahoma. A
                    ' missing column throws, and the empty Catch leaves the remaining headers
                    ' unchanged.
                    If Master.Lang = 1 Then
                        Try
                            UltraGrid2.DisplayLayout.Bands(0).Columns("CurrencySymbol").Header.Caption = "العملة"
                            UltraGrid2.DisplayLayout.Bands(0).Columns("Amount").Header.Caption = "المبلغ"
                            UltraGrid2.DisplayLayout.Bands(0).Columns("Type").Header.Caption = "النوع"
                            UltraGrid2.DisplayLayout.Bands(0).Columns("CurrencySymbol").Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False
                            UltraGrid2.DisplayLayout.Bands(0).Columns("Amount").Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False
                            UltraGrid2.DisplayLayout.Bands(0).Columns("Type").Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False

                            UltraGrid2.DisplayLayout.Bands(0).Columns("CurrencySymbol").Header.Appearance.FontData.Name = "Tahoma"
                            UltraGrid2.DisplayLayout.Bands(0).Columns("Amount").Header.Appearance.FontData.Name = "Tahoma"
                            UltraGrid2.DisplayLayout.Bands(0).Columns("Type").Header.Appearance.FontData.Name = "Tahoma"
                        Catch ex As Exception

                        End Try
                    End If
                    Application.DoEvents()
                    isLoading = True
                    ' While modifying, the binding source keeps its current DataSource and cboDays
                    ' is left unfilled.
                    If Not isModifying Then DsObjectsBindingSource.DataSource = Master.ObjDsAll
                    Dim NewObjDS As New DsObjects
                    Dim n = Now
                    Dim j As Integer
                    Dim weekend As Boolean
                    Dim month As Boolean
                    If isModifying Then
                    Else
                        ' Lists the next 99 days, starting tomorrow. With FirstDayOfWeek.Saturday,
                        ' Saturday counts as 1, so 6 is Thursday, and only the first Thursday gets
                        ' "W ". A day whose next day has a smaller day number, such as day 31
                        ' followed by day 1, is a month end, and the first one gets "M ". Because
                        ' of the ElseIf, a month end that is also the first Thursday gets only "W
                        ' ", and the next month end is marked instead.
                        For j = 1 To 99
                            If Weekday(n.AddDays(j), FirstDayOfWeek.Saturday) = 6 And Not weekend Then
                                cboDays.Items.Add("W " & Format(n.AddDays(j), "dd-MM-yyyy"))
                                weekend = True
                            ElseIf n.AddDays(j + 1).Day < n.AddDays(j).Day And Not month Then
                                cboDays.Items.Add("M " & Format(n.AddDays(j), "dd-MM-yyyy"))
                                month = True
                            Else
                                cboDays.Items.Add("  " & Format(n.AddDays(j), "dd-MM-yyyy"))
                            End If
                        Next
                        cboDays.SelectedIndex = 0
                    End If

                    ' Column 1 of each order source row supplies the item text. If the table is
                    ' empty, SelectedIndex = 0 throws and the Catch ends this block silently.
                    For Each Row As DataRow In Master.ObjDsAll.Dtordersource.Rows
                        cboOrders.Items.Add(Row(1))
                    Next

                    cboOrders.SelectedIndex = 0
                Catch ex As Exception

                End Try

                If Master.CurrentSelectedSymbol <> "" Then Me.Text = Me.Text & "~" & Master.CurrentSelectedSymbol : Me.cbSymbols.Text = Master.CurrentSelectedSymbol

                ' RunWorkerAsync throws if the worker is already running, so the IsBusy test
                ' prevents a second start.
                If Not BackgroundWorker1.IsBusy = True Then
                    ' Start the asynchronous operation.
                    BackgroundWorker1.RunWorkerAsync()
                End If

                Try
                Catch ex As Exception

                End Try
                If Master.UserType = "client" And Me.Tag <> "Called" Then cbSymbols.Focus()


                Try

                    If Me.Tag = "Called" Then

                        If txtqty.Text = "" Then

                        End If
                        ' Val turns CalledSymid into the numeric TID, while the raw string keys
                        ' the TIDVSSymbol lookup. DoEvents lets the combo absorb the new text
                        ' before its handlers are called directly with Nothing arguments.
                        Dim tidd = Val(CalledSymid)
                        SelectedTID = tidd
                        Dim symbol As String = Master.TIDVSSymbol(CalledSymid)
                        cbSymbols.SelectedText = symbol
                        cbSymbols.Text = cbSymbols.Text.ToUpper
                        Application.DoEvents()
                        Try
                            cbSymbols_RowSelected(Nothing, Nothing)
                        Catch ex As Exception
                            Master.Logger("Show Console  ", Now, ex.ToString)
                        End Try

                        ' When no symbol maps to the TID, the title uses myselectedS instead. Both
                        ' branches then run cbSymbols_Leave.
                        If IsNothing(symbol) Then
                            symbol = myselectedS
                            Me.Text = Me.Text & "~" & symbol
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

                    Else
                        gf = True
                    End If

                    If Trim(txtUName.Text) = "" Then
                        txtUName.Focus()
                    Else
                        cbSymbols.Focus()
                    End If
                Catch ex As Exception
                    Master.Logger("Show Console 2  ", Now, ex.ToString)
                End Try


                Try
                    ' Every Holding column selects the whole row on click.
                    For i = 0 To Holding.DisplayLayout.Bands(0).Columns.Count - 1
                        Holding.DisplayLayout.Bands(0).Columns(i).CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
                    Next
                    UltraGrid2.DisplayLayout.Bands(0).Columns(4).CellAppearance.TextHAlign = HAlign.Right
                Catch ex As Exception

                End Try


                ' Overrides the earlier focus choice with a numeric test. A name that Val reads as
                ' 0, whether blank or non-numeric, keeps focus on txtUName.
                If Val(txtUName.Text) = 0 Then
                    txtUName.Focus()
                Else
                    cbSymbols.Focus()
                End If
                isLoading = False
            End SyncLock
        End If
    End Sub
    Private Sub frmConsol_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        If isclosed Then Exit Sub
        AddHandler Master.objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
        ' Only brokers with SelectLastCustomerinConsole on and a positive mappedUserId get the
        ' customer filled in and its leave handler run, and not while modifying.
        If Master.UserType = "broker" Then
            If Master.SelectLastCustomerinConsole Then
                If Val(Master.mappedUserId) > 0 Then
                    If isModifying Then

                    Else
                        txtUName.Text = Master.mappedUserId
                        txtUName_Leave(Nothing, Nothing)

                        cbSymbols.Focus()
                    End If
                End If
            End If
        End If

        ' The new thread immediately Invokes back onto the UI thread, so Shown returns before the
        ' loading work runs.
        Dim t As New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf showinDiffrentThread))
        t.Start()
    End Sub


    Private Sub NewBuyWindowToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If isclosed Then Exit Sub
        ' The mode is set before Show, so it is already in place when the new window's Shown
        ' handler runs.
        Dim form As New frmConsol
        form.setBuyMode()
        form.Show()

    End Sub

    Private Sub NewSellWindowToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If isclosed Then Exit Sub
        ' Same as the buy window, but the new console is put in sell mode before it is shown.
        Dim form As New frmConsol
        form.setSellMode()
        form.Show()

    End Sub


End Class
End Namespace
