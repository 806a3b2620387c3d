' Drives the look and the context-menu actions of the watchlist grid WlGrid. Row activation and
' cell updates set colours from row parity, from the old and new cell values, and from the
' WLtemplateDefault palette. The menu items open the heat map, a column chooser, a font dialog and
' the watchlist options, or add a symbol to the custom list for the current MarketName.
' Background-thread cell writes are sent back to the grid's thread before they touch a cell. The
' order of calls matters in places: BroadCastBackRequest and BroadCastFrontRequiest bracket the
' modal column chooser, and SaveWLLayoutOnFile runs before the options form is shown.
Option Compare Text
Imports System.Windows.Forms.Integration
Imports System.Data.DataTable
Imports System.Data.SqlClient
Imports Infragistics.Win
Imports CYBENIX

Namespace CYBENIX
Partial Public Class WatchList2
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Colours the selected row by the parity of its index, so the selection keeps its stripe
    ''' colour: row 4 gives Lavender and row 5 gives White. The colour goes on the grid-wide
    ''' Override, so each activation replaces it for every selected row. sender is used late-bound
    ''' and must be the grid that raised the event.
    ''' </summary>
    Private Sub WlGrid_BeforeRowActivate(sender As Object, e As Infragistics.Win.UltraWinGrid.RowEventArgs) Handles WlGrid.BeforeRowActivate
        Dim index As Integer
        index = e.Row.Index
        Dim clr As Color
        If index Mod 2 = 0 Then
            clr = Color.Lavender
        Else
            clr = Color.White
        End If
        ' Cloning gives the selected-row appearance its own object, so the colour changes below do
        ' not also change the hot-track header appearance.
        sender.DisplayLayout.Override.SelectedRowAppearance = sender.DisplayLayout.Override.HotTrackHeaderAppearance.Clone()
        sender.DisplayLayout.Override.SelectedRowAppearance.ForeColor = Color.Black
        sender.DisplayLayout.Override.SelectedRowAppearance.BackColor = clr
        sender.DisplayLayout.Override.SelectedRowAppearance.BackColor2 = clr
    End Sub
    ''' <summary>
    ''' Opens the heat map as a modeless form and wires each of its request events to a handler on
    ''' Master or Master.frm, so actions picked in the heat map run in the main window. Any
    ''' exception, including one from GetMarketID, is swallowed and the form is then never shown.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        Try
            Dim frm As New HeatMap
            AddHandler frm.CallingBuy, AddressOf Master.frm.WatchList1_BuyEvent
            AddHandler frm.CallingSell, AddressOf Master.frm.WatchList1_SellEvent
            AddHandler frm.CallingTriggers, AddressOf Master.frm.ManageTriggersAlerts
            AddHandler frm.CallingMktDepth, AddressOf Master.frm.HeatMapMktDepth
            AddHandler frm.CallingTrades, AddressOf Master.frm.HeatMapFullQoute
            AddHandler frm.CallingChart, AddressOf Master.frm.CallChart
            AddHandler frm.CallingSymbolInfo, AddressOf Master.frm.FinancalInfo
            AddHandler frm.CallingSymbolNews, AddressOf Master.OpenNews
            AddHandler frm.CallingTechEvents, AddressOf Master.OpenTechInsigt
            AddHandler frm.CallingValueAnalysis, AddressOf Master.OpenValueAnlyaser
            AddHandler frm.CallingSymbolDiscuss, AddressOf Master.frm.SymbolDiscussion
            AddHandler frm.CallingLiveChat, AddressOf Master.openChat

            ' The heat map starts on the market this watchlist is showing, resolved from
            ' MarketName before the form is displayed.
            frm.DefaultMktID = GetMarketID(MarketName)
            frm.StartPosition = FormStartPosition.CenterParent
            frm.Show()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs when this control raises UpdateGridCellValue. Off the UI thread, BeginInvoke queues
    ''' this same method with the same cell and value and returns at once. The queued call then
    ''' finds InvokeRequired false and writes the cell on the grid's thread.
    ''' </summary>
    Private Sub UpdateGridCellValueHandler(ByVal cell As UltraWinGrid.UltraGridCell, ByVal value As String) Handles Me.UpdateGridCellValue
        Try
            If WlGrid.InvokeRequired Then
                WlGrid.BeginInvoke(New Action(Of UltraWinGrid.UltraGridCell, String)(AddressOf UpdateGridCellValueHandler), cell, value)
            Else
                cell.SetValue(value, False)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Recolours a cell before the grid commits its new value by comparing the incoming e.NewValue
    ''' with the current e.Cell.Value. The column key picks one of three rules. Option Compare Text
    ''' makes the string tests here case-insensitive.
    ''' </summary>
    Private Sub WlGrid_BeforeCellUpdate(sender As Object, e As Infragistics.Win.UltraWinGrid.BeforeCellUpdateEventArgs) Handles WlGrid.BeforeCellUpdate

        Try
            Dim currentFieldName As String = e.Cell.Column.Key.ToLower()

            ' High and low cells always get the fixed high/low background and go through SetValue,
            ' whatever the direction of the change.
            If currentFieldName = "high" Or currentFieldName = "low" Then
                e.Cell.Appearance.BackColor = WLtemplateDefault.PHighLowBackColor
                SetValue(e.Cell)
            ElseIf currentFieldName = "bidvolume" Or currentFieldName = "askvolume" Or currentFieldName = "bid" Or currentFieldName = "ask" Or currentFieldName = "last" Then


                ' For bid and ask, a move between two placeholder values leaves the colour alone:
                ' "MKT", 99999 or a negative number, old and new. For example, old "MKT" and new
                ' "-1" returns here. Old "12.5" and new "MKT" goes on, and since Val("MKT") is 0
                ' it counts as a fall.
                If e.Cell.Column.Key.ToLower() = "bid" Or e.Cell.Column.Key.ToLower() = "ask" Then
                    If Not IsDBNull(e.NewValue) And Not IsDBNull(e.Cell.Value) Then
                        If Val(e.NewValue.ToString.Replace(",", "")) = 99999 Or Val(e.NewValue.ToString.Replace(",", "")) < 0 Or e.NewValue.ToString = "MKT" Then
                            If e.Cell.Value.ToString = "MKT" Or Val(e.Cell.Value.ToString.Replace(",", "")) = 99999 Or Val(e.Cell.Value.ToString.Replace(",", "")) < 0 Then
                                Return
                            End If
                        End If
                    End If
                End If

                Dim x As Object
                Dim x1 As Object


                ' Turns the new value into a number. DBNull, "" or " " gives 0; otherwise
                ' thousands separators are stripped and Val reads the leading number, so
                ' "1,234.50" becomes 1234.5 and text with no leading digits becomes 0.
                If Not IsDBNull(e.NewValue) Then
                    If (e.NewValue = "" Or e.NewValue = " ") Then
                        x1 = 0
                    Else
                        If IsDBNull(e.NewValue) Then
                            x1 = 0
                        Else
                            x1 = Val(e.NewValue.ToString.Replace(",", ""))
                        End If
                    End If
                Else
                    x1 = 0
                End If

                ' The current cell value goes through the same steps, so both sides of the
                ' comparison below are plain numbers.
                If Not IsDBNull(e.Cell.Value) Then
                    If (e.Cell.Value = "" Or e.Cell.Value = " ") Then
                        x = 0
                    Else
                        If IsDBNull(e.Cell.Value) Then
                            x = 0
                        Else
                            x = Val(e.Cell.Value.ToString.Replace(",", ""))
                        End If
                    End If
                Else
                    x = 0
                End If
                ' Recolouring happens only while Q2 holds fewer than 100 items; at 100 or more the
                ' value still updates but its colours stay as they are.
                If Q2.Count < 100 Then



                    ' A rise uses the up colours, a fall the down colours, and an equal value
                    ' changes nothing: x = 10.2 and x1 = 10.3 is a rise. IsSwitchBlinkingModeON
                    ' chooses whether the background or the foreground changes. The colour is set
                    ' and SetValue called only when the cell is not already that colour, so
                    ' repeated rises skip the call.
                    If Val(x) < Val(x1) Then

                        If Not IsSwitchBlinkingModeON Then

                            If Not e.Cell.Appearance.BackColor = WLtemplateDefault.PBlinkingUpBackColor Then
                                e.Cell.Appearance.BackColor = WLtemplateDefault.PBlinkingUpBackColor
                                SetValue(e.Cell)
                            End If
                        Else


                            If Not e.Cell.Appearance.ForeColor = WLtemplateDefault.PBlinkingUpForeColor Then
                                e.Cell.Appearance.ForeColor = WLtemplateDefault.PBlinkingUpForeColor
                                SetValue(e.Cell)
                            End If
                        End If




                    ElseIf Val(x) > Val(x1) Then



                        ' The mirror of the rise branch for a falling value, with the same
                        ' background-or-foreground choice and the same guard against setting a
                        ' colour already in place.
                        If Not IsSwitchBlinkingModeON Then
                            If Not e.Cell.Appearance.BackColor = WLtemplateDefault.PBlinkingDownBackColor Then
                                e.Cell.Appearance.BackColor = WLtemplateDefault.PBlinkingDownBackColor
                                SetValue(e.Cell)
                            End If

                        Else
                            If Not e.Cell.Appearance.ForeColor = WLtemplateDefault.PBlinkingDownForeColor Then
                                e.Cell.Appearance.ForeColor = WLtemplateDefault.PBlinkingDownForeColor
                                SetValue(e.Cell)
                            End If
                        End If
                    End If
                End If
            ElseIf currentFieldName = "percent" Or currentFieldName = "change" Then
                ' Percent and change cells use the same number conversion, but their colour
                ' depends only on the sign of the new value.
                Dim x As Object
                Dim x1 As Object
                If Not IsDBNull(e.NewValue) Then
                    If (e.NewValue = "" Or e.NewValue = " ") Then
                        x1 = 0
                    Else
                        If IsDBNull(e.NewValue) Then
                            x1 = 0
                        Else
                            x1 = Val(e.NewValue.ToString.Replace(",", ""))
                        End If
                    End If
                Else
                    x1 = 0
                End If

                If Not IsDBNull(e.Cell.Value) Then
                    If (e.Cell.Value = "" Or e.Cell.Value = " ") Then
                        x = 0
                    Else
                        If IsDBNull(e.Cell.Value) Then
                            x = 0
                        Else
                            x = Val(e.Cell.Value.ToString.Replace(",", ""))
                        End If
                    End If
                Else
                    x = 0
                End If

                ' Only a strictly positive new value gets the up foreground: "0.75" is up, while
                ' "0" and "-0.75" both get the down colour. No SetValue call is made for these
                ' columns.
                If Val(x1) > 0 Then

                    If Not e.Cell.Appearance.ForeColor = WLtemplateDefault.PBlinkingUpForeColor Then
                        e.Cell.Appearance.ForeColor = WLtemplateDefault.PBlinkingUpForeColor
                    End If
                Else


                    If Not e.Cell.Appearance.ForeColor = WLtemplateDefault.PBlinkingDownForeColor Then
                        e.Cell.Appearance.ForeColor = WLtemplateDefault.PBlinkingDownForeColor
                    End If
                End If
            End If
        Catch ex As Exception
        Finally


        End Try

    End Sub
    ''' <summary>
    ''' Shows the built-in column chooser centred on the screen at 200 by 300, listing only hidden
    ''' columns so the user picks which ones to bring back. The dialog is disposed when it closes.
    ''' </summary>
    Private Sub WlGrid_BeforeColumnChooserDisplayed(sender As Object, e As Infragistics.Win.UltraWinGrid.BeforeColumnChooserDisplayedEventArgs) Handles WlGrid.BeforeColumnChooserDisplayed
        Try
            e.Dialog.StartPosition = FormStartPosition.CenterScreen
            e.Dialog.Size = New Size(200, 300)
            e.Dialog.DisposeOnClose = Infragistics.Win.DefaultableBoolean.True
            e.Dialog.ColumnChooserControl.MultipleBandSupport = Infragistics.Win.UltraWinGrid.MultipleBandSupport.ShowBandSelectionUI
            e.Dialog.ColumnChooserControl.Style = Infragistics.Win.UltraWinGrid.ColumnChooserStyle.HiddenColumnsOnly
        Catch ex As Exception
        End Try


    End Sub
    ''' <summary>
    ''' Shows the column chooser as a modal dialog bound to WlGrid and disposes it once it closes.
    ''' BroadCastBackRequest runs before it opens; BroadCastFrontRequiest runs only after ShowDialog
    ''' returns.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ShowColumnChooserToolStripMenuItem3.Click
        BroadCastBackRequest()
        Dim frm As New dlgColumnCh
        frm.colCh.SourceGrid = WlGrid
        frm.ShowDialog()
        frm.Dispose()
        BroadCastFrontRequiest()
    End Sub

    ''' <summary>
    ''' Always returns Nothing.
    ''' </summary>
    Public Function getname() As String
        Return Nothing
    End Function

    ''' <summary>
    ''' Each MouseEnter and MouseLeave pair below follows this pattern: the item under the mouse
    ''' goes to ChangeToolStripColor on enter and to ChangeBackToolStripColor on leave. The CType
    ''' result is stored back into the Object parameter, so the helpers get the same menu item.
    ''' </summary>
    Private Sub MktOpt_MouseEnter(sender As Object, e As EventArgs) Handles MktOpt.MouseEnter
        sender = CType(sender, ToolStripMenuItem)
        ChangeToolStripColor(sender)
    End Sub

    Private Sub MktOpt_MouseLeave(sender As Object, e As EventArgs) Handles MktOpt.MouseLeave
        sender = CType(sender, ToolStripMenuItem)
        ChangeBackToolStripColor(sender)
    End Sub

    Private Sub SymName_MouseEnter(sender As Object, e As EventArgs) Handles SymName.MouseEnter
        sender = CType(sender, ToolStripMenuItem)
        ChangeToolStripColor(sender)
    End Sub

    Private Sub SymName_MouseLeave(sender As Object, e As EventArgs) Handles SymName.MouseLeave
        sender = CType(sender, ToolStripMenuItem)
        ChangeBackToolStripColor(sender)
    End Sub

    Private Sub BuyOpt_MouseEnter(sender As Object, e As EventArgs) Handles BuyOpt.MouseEnter
        sender = CType(sender, ToolStripMenuItem)
        ChangeToolStripColor(sender)
    End Sub

    Private Sub BuyOpt_MouseLeave(sender As Object, e As EventArgs) Handles BuyOpt.MouseLeave
        sender = CType(sender, ToolStripMenuItem)
        ChangeBackToolStripColor(sender)
    End Sub

    Private Sub SellOpt_MouseEnter(sender As Object, e As EventArgs) Handles SellOpt.MouseEnter
        sender = CType(sender, ToolStripMenuItem)
        ChangeToolStripColor(sender)
    End Sub

    Private Sub SellOpt_MouseLeave(sender As Object, e As EventArgs) Handles SellOpt.MouseLeave
        sender = CType(sender, ToolStripMenuItem)
        ChangeBackToolStripColor(sender)
    End Sub
    Private Sub ChartOpt_MouseEnter(sender As Object, e As EventArgs) Handles ChartOpt.MouseEnter
        sender = CType(sender, ToolStripMenuItem)
        ChangeToolStripColor(sender)
    End Sub

    Private Sub ChartOpt_MouseLeave(sender As Object, e As EventArgs) Handles ChartOpt.MouseLeave
        sender = CType(sender, ToolStripMenuItem)
        ChangeBackToolStripColor(sender)
    End Sub
    Private Sub PreviousTradesOpt_MouseEnter(sender As Object, e As EventArgs) Handles PreviousTradesOpt.MouseEnter
        sender = CType(sender, ToolStripMenuItem)
        ChangeToolStripColor(sender)
    End Sub

    Private Sub PreviousTradesOpt_MouseLeave(sender As Object, e As EventArgs) Handles PreviousTradesOpt.MouseLeave
        sender = CType(sender, ToolStripMenuItem)
        ChangeBackToolStripColor(sender)
    End Sub

    Private Sub ToolStripMenuItem2_MouseEnter(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.MouseEnter
        sender = CType(sender, ToolStripMenuItem)
        ChangeToolStripColor(sender)
    End Sub

    Private Sub ToolStripMenuItem2_MouseLeave(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.MouseLeave
        sender = CType(sender, ToolStripMenuItem)
        ChangeBackToolStripColor(sender)
    End Sub
    Private Sub AddToMyWatchlist_MouseEnter(sender As Object, e As EventArgs) Handles AddToMyWatchlist.MouseEnter
        sender = CType(sender, ToolStripMenuItem)
        ChangeToolStripColor(sender)
    End Sub

    Private Sub AddToMyWatchlist_MouseLeave(sender As Object, e As EventArgs) Handles AddToMyWatchlist.MouseLeave
        sender = CType(sender, ToolStripMenuItem)
        ChangeBackToolStripColor(sender)
    End Sub
    Private Sub RemoveOpt_MouseEnter(sender As Object, e As EventArgs) Handles RemoveOpt.MouseEnter
        sender = CType(sender, ToolStripMenuItem)
        ChangeToolStripColor(sender)
    End Sub

    Private Sub RemoveOpt_MouseLeave(sender As Object, e As EventArgs) Handles RemoveOpt.MouseLeave
        sender = CType(sender, ToolStripMenuItem)
        ChangeBackToolStripColor(sender)
    End Sub
    Private Sub ToolStripMenuItem3_MouseEnter(sender As Object, e As EventArgs) Handles ShowColumnChooserToolStripMenuItem3.MouseEnter
        sender = CType(sender, ToolStripMenuItem)
        ChangeToolStripColor(sender)
    End Sub

    Private Sub ToolStripMenuItem3_MouseLeave(sender As Object, e As EventArgs) Handles ShowColumnChooserToolStripMenuItem3.MouseLeave
        sender = CType(sender, ToolStripMenuItem)
        ChangeBackToolStripColor(sender)
    End Sub

    Private Sub EditMyWatchlistToolStripMenuItem_MouseEnter(sender As Object, e As EventArgs) Handles EditMyWatchlistToolStripMenuItem.MouseEnter
        sender = CType(sender, ToolStripMenuItem)
        ChangeToolStripColor(sender)
    End Sub

    Private Sub EditMyWatchlistToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles EditMyWatchlistToolStripMenuItem.MouseLeave
        sender = CType(sender, ToolStripMenuItem)
        ChangeBackToolStripColor(sender)
    End Sub

    Private Sub FinancalInfoToolStripMenuItem_MouseEnter(sender As Object, e As EventArgs) Handles FinancalInfoToolStripMenuItem.MouseEnter
        sender = CType(sender, ToolStripMenuItem)
        ChangeToolStripColor(sender)
    End Sub
    Private Sub FinancalInfoToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles FinancalInfoToolStripMenuItem.MouseLeave
        sender = CType(sender, ToolStripMenuItem)
        ChangeBackToolStripColor(sender)
    End Sub

    Private Sub ToolStripMenuItem4_MouseEnter(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.MouseEnter
        sender = CType(sender, ToolStripMenuItem)
        ChangeToolStripColor(sender)
    End Sub

    Private Sub ToolStripMenuItem4_MouseLeave(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.MouseLeave
        sender = CType(sender, ToolStripMenuItem)
        ChangeBackToolStripColor(sender)
    End Sub

    Private Sub CompanyProfileToolStripMenuItem_MouseEnter(sender As Object, e As EventArgs) Handles CompanyProfileToolStripMenuItem.MouseEnter
        sender = CType(sender, ToolStripMenuItem)
        ChangeToolStripColor(sender)
    End Sub

    Private Sub CompanyProfileToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles CompanyProfileToolStripMenuItem.MouseLeave
        sender = CType(sender, ToolStripMenuItem)
        ChangeBackToolStripColor(sender)
    End Sub
    ''' <summary>
    ''' The four research handlers from here on have no Handles clause, so they run only if attached
    ''' with AddHandler.
    ''' </summary>
    Private Sub ResearchTechnicalInsightToolStripMenuItem_MouseEnter(sender As Object, e As EventArgs)
        sender = CType(sender, ToolStripMenuItem)
        ChangeToolStripColor(sender)
    End Sub

    Private Sub ResearchTechnicalInsightToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs)
        sender = CType(sender, ToolStripMenuItem)
        ChangeBackToolStripColor(sender)
    End Sub

    Private Sub ResearchValueAnalyzerToolStripMenuItem_MouseEnter(sender As Object, e As EventArgs)
        sender = CType(sender, ToolStripMenuItem)
        ChangeToolStripColor(sender)
    End Sub

    Private Sub ResearchValueAnalyzerToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs)
        sender = CType(sender, ToolStripMenuItem)
        ChangeBackToolStripColor(sender)
    End Sub

    ''' <summary>
    ''' Change and percent are exclusive toggles. This one shows column 16, hides column 13 and
    ''' right-aligns both. Clicking an item that is already checked does nothing, so one of the two
    ''' always stays checked. The columns are found by position in band 0, so reordering that band's
    ''' columns changes which ones are toggled.
    ''' </summary>
    Private Sub ShowChangeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowChangeToolStripMenuItem.Click
        If Not ShowChangeToolStripMenuItem.Checked Then
            ShowChangeToolStripMenuItem.Checked = True
            ShowPercentToolStripMenuItem.Checked = False

            WlGrid.DisplayLayout.Bands(0).Columns(16).Hidden = False
            WlGrid.DisplayLayout.Bands(0).Columns(13).Hidden = True

            WlGrid.DisplayLayout.Bands(0).Columns(16).CellAppearance.TextHAlign = HAlign.Right
            WlGrid.DisplayLayout.Bands(0).Columns(13).CellAppearance.TextHAlign = HAlign.Right

            WlGrid.DisplayLayout.Bands(0).Columns(13).AutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.VisibleRows
        End If
    End Sub

    ''' <summary>
    ''' The reverse of the change toggle: column 13 is shown and column 16 hidden.
    ''' </summary>
    Private Sub ShowPercentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowPercentToolStripMenuItem.Click
        If Not ShowPercentToolStripMenuItem.Checked Then
            ShowPercentToolStripMenuItem.Checked = True
            ShowChangeToolStripMenuItem.Checked = False

            WlGrid.DisplayLayout.Bands(0).Columns(16).Hidden = True
            WlGrid.DisplayLayout.Bands(0).Columns(13).Hidden = False

            WlGrid.DisplayLayout.Bands(0).Columns(16).CellAppearance.TextHAlign = HAlign.Right
            WlGrid.DisplayLayout.Bands(0).Columns(13).CellAppearance.TextHAlign = HAlign.Right

            WlGrid.DisplayLayout.Bands(0).Columns(16).AutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.VisibleRows

        End If
    End Sub
    ''' <summary>
    ''' Opens chat for the symbol currently held in Cticker.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        openChat(Cticker.TickerID)

    End Sub
    Private Sub CboWl_SizeChanged(sender As Object, e As EventArgs) Handles CboWl.SizeChanged

    End Sub

    Private Sub MarketRealTimeTradesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarketRealTimeTradesToolStripMenuItem.Click
    End Sub
    ''' <summary>
    ''' Applies the chosen font to the whole grid only when the dialog returns OK. With no Handles
    ''' clause, this runs only if attached elsewhere.
    ''' </summary>
    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs)
        Dim FontChooser As New FontDialog
        Dim res As DialogResult = FontChooser.ShowDialog()
        If res = DialogResult.OK Then
            WlGrid.Font = FontChooser.Font

        End If
    End Sub
    ''' <summary>
    ''' Writes the grid layout to disk before the options form opens, so the file matches the grid
    ''' as it is at that moment.
    ''' </summary>
    Private Sub WatchListOprionsToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim frm As New frmWLOptions
        SaveWLLayoutOnFile()
        frm.Show()
    End Sub
    ''' <summary>
    ''' Writes every layout property category to TEMP.WLT in Master.SetFolder. FileMode.Create
    ''' overwrites any earlier file. The name is joined by plain concatenation, so SetFolder must
    ''' end with a path separator.
    ''' </summary>
    Sub SaveWLLayoutOnFile()
        Dim fs As New IO.FileStream(Master.SetFolder & "TEMP.WLT", IO.FileMode.Create)
        WlGrid.DisplayLayout.Save(fs, Infragistics.Win.UltraWinGrid.PropertyCategories.All)
        fs.Close()
    End Sub
    Private Sub CybenixTraderTemplateToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub BlackToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Adds a symbol through a hidden custom-watchlist form. It loads the list for MarketName, adds
    ''' the row for the given id, then saves under the same market name. The load must come first so
    ''' the new row goes into that market's list before the save.
    ''' </summary>
    Public Sub ADDSymbolsToWatchlist(tickerName As String, Tide As Integer)
        Dim frmADDSYMB As New frmCustomeWatchlist

        frmADDSYMB.loadfrmText(MarketName)
        frmADDSYMB.AddRowbyId(Tide)
        frmADDSYMB.savwWL(MarketName)
    End Sub

End Class
End Namespace
