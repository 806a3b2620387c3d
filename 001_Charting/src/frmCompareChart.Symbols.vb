' Loads the symbol list into the compare chart's combo box in the background and lets the user add
' more symbols to the comparison. When the form is shown, default periods are set and a background
' worker starts. Its DoWork hands FillDtSymbols to the combo's UI thread, which binds
' ChartMaster.DtSymbols and then replays a key-up through TryFixSymbols to refresh the list.
' AddSymbol_Click reads the selected row, rejects duplicates and any series past five, maps the
' minor period tag to an InnerPeriods value and fetches data for series slots 3 to 5. ShowWaiting
' and HideWaiting toggle the loading spinner and the shared IsWorking flag, moving to the UI
' thread when needed.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Globalization
Imports MRG.Controls.UI
Imports ZalriVio
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports System.ComponentModel
Imports Infragistics.Win.Misc
Imports CheckComboBoxControl

Partial Public Class frmCompareChart
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "locale "
    ''' <summary>
    ''' Applies localized resources to a menu item and then, recursively, to its dropdown items,
    ''' skipping separators. Each call has its own Try, so a failing child is skipped while its
    ''' siblings are still processed. A failure on the item itself skips that item's whole subtree.
    ''' </summary>
    Private Sub ApplyLocaleToContextToolStripItem(item As Object, component_resource_manager As ComponentModel.ComponentResourceManager, culture_info As CultureInfo)
        Try
            ' Name is read late-bound on Object, and it serves as the resource key prefix.
            component_resource_manager.ApplyResources(item, CType(item.[Name], String), culture_info)

            If TypeOf item Is System.Windows.Forms.ToolStripMenuItem Then
                Dim menuItem As ToolStripMenuItem = CType(item, ToolStripMenuItem)

                For Each subItem In menuItem.DropDownItems

                    If TypeOf subItem Is ToolStripSeparator Then
                        Continue For
                    End If

                    ApplyLocaleToContextToolStripItem(subItem, component_resource_manager, culture_info)
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ChangeLanguage(language As String)


        Try
            TLLabel.Text = "أختر لتزيل:"
            TLLabel.Font = New Font("Times New Roman", 9, FontStyle.Bold)

            AddSymbol.Text = "أضف"
            AddSymbol.Font = New Font("Times New Roman", 9, FontStyle.Bold)
            ' Places the crosshair label 10 px right of and 42 px below the chart's top-left
            ' corner. A chart at (0, 30) puts it at (10, 72).
            CrossHairLable.Location = New Point(Chart1.Left + 10, Chart1.Top + 42)
        Catch ex As Exception

        End Try
    End Sub

#End Region
#Region "update combo symbols"
    ''' <summary>
    ''' Fires the combo's key-up handler with a synthetic key and no sender, pumping messages so the
    ''' combo finishes reacting before its text is cleared. Callers pass Keys.A after binding and
    ''' Keys.OemMinus after rejecting a symbol.
    ''' </summary>
    Private Sub TryFixSymbols(e As KeyEventArgs)
        Try
            ToolStripUltraCombo.cbSymbols_KeyUp(Nothing, e)
            Application.DoEvents()
            ToolStripUltraCombo.cbSymbols.Text = ""
            Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub
#End Region
    Private Sub ShowWaiting()
        Try
            ' BeginInvoke queues this same method on the UI thread and returns at once, so
            ' IsWorking is set only when the queued call runs.
            If loadingCircle1.InvokeRequired Then
                loadingCircle1.BeginInvoke(New Action(AddressOf ShowWaiting))
            Else
                loadingCircle1.Active = True
                loadingCircle1.BringToFront()
                loadingCircle1.Show()
                loadingCircle1.BackColor = Color.Transparent
                loadingCircle1.InnerCircleRadius = 10
                ' Offsets by 28 from the form's centre. An 800×600 form gives (372, 272).
                loadingCircle1.Location = New Point(((Width \ 2) - 28), ((Height \ 2) - 28))
                loadingCircle1.NumberSpoke = 17
                loadingCircle1.OuterCircleRadius = 25
                loadingCircle1.RotationSpeed = 95
                loadingCircle1.SpokeThickness = 4


                IsWorking = True
                Application.DoEvents()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub HideWaiting()
        Try
            If loadingCircle1.InvokeRequired Then
                loadingCircle1.BeginInvoke(New Action(AddressOf HideWaiting))
            Else
                loadingCircle1.Active = False
                loadingCircle1.SendToBack()
                loadingCircle1.Hide()
                IsWorking = False
            End If
        Catch ex As Exception

        End Try
    End Sub

#Region "async data retreive"


    ''' <summary>
    ''' Sets the default one-year master period and daily minor period before loading. The Finally
    ''' block focuses the combo and shows the wait cursor even if RunWorkerAsync throws, for example
    ''' when the worker is already busy.
    ''' </summary>
    Private Sub frmCompareChart_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            SelectedMasterPeriod = TPeriod1Y
            SelectedMinorPeriod = TD1

            BkWorkerFillSymbols.RunWorkerAsync()

        Catch ex As Exception

        Finally
            ToolStripUltraCombo.cbSymbols.Select()
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        End Try

    End Sub


    Private Sub BkWorkerFillSymbols_RunWorkerCompleted(sender As Object,
       e As ComponentModel.RunWorkerCompletedEventArgs) _
       Handles BkWorkerFillSymbols.RunWorkerCompleted

        ' Runs whether or not DoWork failed, because e.Error is not examined.
        HideWaiting()
    End Sub

    Private Sub BkWorkerFillSymbols_DoWork(sender As Object, e As ComponentModel.DoWorkEventArgs) _
        Handles BkWorkerFillSymbols.DoWork

        ' DoWork runs on a pool thread, so FillDtSymbols must marshal itself to the UI thread.
        FillDtSymbols()
    End Sub
#End Region

#Region "async data retrieve from DB"

    Private Sub FillDtSymbols()
        If ToolStripUltraCombo.cbSymbols.InvokeRequired Then
            ' Invoke blocks the worker until the UI-thread run finishes, so RunWorkerCompleted
            ' fires only after the binding is done.
            ToolStripUltraCombo.cbSymbols.Invoke(New Action(Sub() FillDtSymbols()))
            Exit Sub
        End If

        Try
            ToolStripUltraCombo.cbSymbols.BeginUpdate()
            ToolStripUltraCombo.cbSymbols.SuspendLayout()
            ToolStripUltraCombo.cbSymbols.SuspendRowSynchronization()
            SyncLock ToolStripUltraCombo.cbSymbols
                ToolStripUltraCombo.cbSymbols.DataSource = ChartMaster.DtSymbols
                ' Column 0 is hidden from view, but AddSymbol_Click still reads it as the symbol's
                ' id.
                ToolStripUltraCombo.cbSymbols.DisplayLayout.Bands(0).Columns(0).Hidden = True
            End SyncLock

            ToolStripUltraCombo.cbSymbols.Enabled = True
            ToolStripUltraCombo.cbSymbols.ResumeLayout()
            ToolStripUltraCombo.cbSymbols.ResumeRowSynchronization()
            ToolStripUltraCombo.cbSymbols.EndUpdate()
            Application.DoEvents()

            Dim e = New KeyEventArgs(Keys.A)
            TryFixSymbols(e)

        Catch ex As Exception
            ' Binding errors are logged instead of shown, and the combo may stay disabled.
            ChartMaster.Logger("CompareCharts : attache  symbols  ", Now, ex.ToString)
        End Try
    End Sub
#End Region

    Private Sub AddSymbol_Click()
        Dim SelectedPeriod As InnerPeriods
        Try
            ' If no row is selected, SelectedRow is Nothing and the outer Catch absorbs the
            ' exception. The Finally block still clears the text.
            If ToolStripUltraCombo.cbSymbols.SelectedRow.Cells(1).Value = "" Then
                Exit Sub
            End If

            If NumberOfSeries >= 5 Then
                ToolStripUltraCombo.cbSymbols.Text = ""
                Dim e = New KeyEventArgs(Keys.OemMinus)
                TryFixSymbols(e)
                MessageBox.Show("You can't compare more than five charts ", "Compare Chart", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If

            ' The duplicate key joins cells 1 and 2 with "@". Cells "A" and "B" give "A@B".
            SelectedSymbol = ToolStripUltraCombo.cbSymbols.SelectedRow.Cells(1).Value & "@" & ToolStripUltraCombo.cbSymbols.SelectedRow.Cells(2).Value

            If SeriesList.ContainsKey(SelectedSymbol) Then
                ToolStripUltraCombo.cbSymbols.Text = ""
                Dim e = New KeyEventArgs(Keys.OemMinus)
                TryFixSymbols(e)
                MessageBox.Show("You can't add an already existing Symbol !", "Compare Chart", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' A tag that matches no case leaves SelectedPeriod at its default zero value.
            Select Case SelectedMinorPeriod.Tag
                Case "D1"
                    SelectedPeriod = InnerPeriods._D1
                Case "H4"
                    SelectedPeriod = InnerPeriods._H4
                Case "H1"
                    SelectedPeriod = InnerPeriods._1H
                Case "M30"
                    SelectedPeriod = InnerPeriods._30M
                Case "M15"
                    SelectedPeriod = InnerPeriods._15M
                Case "M5"
                    SelectedPeriod = InnerPeriods._M5
                Case "M1"
                    SelectedPeriod = InnerPeriods._1M
            End Select

            ' The count is raised before the fetch, and the new count picks the slot. A count of 3
            ' fills TicId3/Symbol3, and so on. Counts below 3 match no case and fetch nothing.
            NumberOfSeries += 1

            Try
                Select Case NumberOfSeries
                    Case 3
                        SColor = AvailableColors(0)
                        TicId3 = ToolStripUltraCombo.cbSymbols.SelectedRow.Cells(0).Value
                        Symbol3 = ToolStripUltraCombo.cbSymbols.Text
                        GetNewSymbolData(TicId3, NumberOfRecords.ToString(), SelectedPeriod, SelectedMasterPeriod)
                    Case 4
                        SColor = AvailableColors(0)
                        TicId4 = ToolStripUltraCombo.cbSymbols.SelectedRow.Cells(0).Value
                        Symbol4 = ToolStripUltraCombo.cbSymbols.Text
                        GetNewSymbolData(TicId4, NumberOfRecords.ToString(), SelectedPeriod, SelectedMasterPeriod)
                    Case 5
                        SColor = AvailableColors(0)
                        TicId5 = ToolStripUltraCombo.cbSymbols.SelectedRow.Cells(0).Value
                        Symbol5 = ToolStripUltraCombo.cbSymbols.Text
                        GetNewSymbolData(TicId5, NumberOfRecords.ToString(), SelectedPeriod, SelectedMasterPeriod)
                End Select
            Catch ex As Exception
                ' Rolls the count back when the fetch fails, so a failed add does not use up one
                ' of the five slots.
                NumberOfSeries -= 1
            End Try

        Catch ex As Exception

        Finally
            ' Runs on every path, including the early exits, so the cursor is always restored and
            ' the combo cleared.
            System.Windows.Forms.Cursor.Current = Cursors.Default
            ToolStripUltraCombo.cbSymbols.Text = ""
        End Try
    End Sub
End Class
