' Keeps a watchlist control's grid and context menu working. It stripes the selected row, colors
' cells as quotes arrive, toggles between two columns and opens other windows through Master using
' the current ticker (Cticker) and MarketName. WlGrid_BeforeCellUpdate compares each incoming
' value with the value the cell still holds, so tick direction decides the color. Every menu
' MouseEnter/MouseLeave handler passes its item to Master.ChangeBackToolStripColor, so hover
' styling lives in one place. Option Compare Text makes the "=" string tests below
' case-insensitive, so Key = "Bid" also matches "bid".
Option Compare Text
Imports System.Threading.Thread
Imports System.Drawing.Text
Imports System.IO
Imports System.Drawing
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinStatusBar
Imports Infragistics
Imports Microsoft.Win32
Imports Infragistics.Win.UltraWinProgressBar
Imports log4net

Namespace CYBENIX
Partial Public Class LineWatchlist
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Picks a stripe color from the row's parity (index 0 gives Lavender, index 3 gives White) and
    ''' pushes it into the layout-wide selected-row appearance. The selected row then keeps its
    ''' stripe color instead of a uniform highlight. The grid is reached through the untyped sender
    ''' by late binding, so this only works while sender is an UltraGrid.
    ''' </summary>
    Private Sub WlGrid_BeforeRowActivate(sender As Object, e As RowEventArgs) Handles WlGrid.BeforeRowActivate
        Dim CellColor As Color
        Dim rowIndex As Integer = e.Row.Index

        If rowIndex Mod 2 = 0 Then
            CellColor = Color.Lavender
        Else
            CellColor = Color.White
        End If
        ' A fresh clone is assigned on each activation, so the color writes below change this copy
        ' and not the shared hot-track header appearance.
        sender.DisplayLayout.Override.SelectedRowAppearance = sender.DisplayLayout.Override.HotTrackHeaderAppearance.Clone()
        sender.DisplayLayout.Override.SelectedRowAppearance.ForeColor = Color.Black
        sender.DisplayLayout.Override.SelectedRowAppearance.BackColor = CellColor
        sender.DisplayLayout.Override.SelectedRowAppearance.BackColor2 = CellColor
    End Sub

    ''' <summary>
    ''' Builds a heat map window and routes its twelve request events to existing handlers on
    ''' Master.frm or Master before showing it. An event raised after Show then already reaches its
    ''' handler. Any exception is swallowed, so a failed hookup just leaves no window and no
    ''' message.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        Try
            Dim frm As New HeatMap()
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

            ' The heat map opens on the market this watchlist shows, resolved from MarketName.
            frm.DefaultMktID = ModAll.GetMarketID(MarketName)
            frm.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs before a cell takes its new value, so e.NewValue is the incoming text and e.Cell.Value
    ''' is still the old one. Despite their names, "bid" holds the parsed new value and "ask" the
    ''' parsed old value. Both try blocks swallow every error, so a value the late-bound calls can't
    ''' handle simply leaves the cell uncolored.
    ''' </summary>
    Private Sub WlGrid_BeforeCellUpdate(sender As Object, e As BeforeCellUpdateEventArgs) Handles WlGrid.BeforeCellUpdate

        Try


            Try

                Dim ColName As String = e.Cell.Column.Key.ToLower
                Dim ask As Object
                Dim bid As Object
                ' High and low cells skip direction logic and always get the template's fixed
                ' high/low back color before SetValue is applied.
                Dim dft As Boolean = ColName = "high" OrElse ColName = "low"
                If (dft) Then

                    e.Cell.Appearance.BackColor = Master.WLtemplateDefault.PHighLowBackColor
                    SetValue(e.Cell)

                Else


                    ' Price and volume columns are colored by tick direction, new value against
                    ' old.
                    If ColName = "bidvolume" OrElse ColName = "askvolume" OrElse ColName = "bid" OrElse ColName = "ask" OrElse ColName = "last" Then

                        If Not IsDBNull(e.NewValue) Then
                            ' An empty or single-space value counts as 0. Otherwise commas are
                            ' stripped and Val parses the leading number: "1,234.5" gives 1234.5,
                            ' and text such as "MKT" gives 0.
                            If e.NewValue = "" Or e.NewValue = " " Then
                                bid = 0
                            Else
                                If IsDBNull(e.NewValue.ToString.Replace(",", "")) Then
                                    bid = 0

                                Else


                                    bid = Val(e.NewValue.Replace(",", ""))
                                End If
                            End If
                        Else
                            bid = 0
                        End If
                        ' A Bid cell whose current value parses to 99999 is rewritten to the text
                        ' "MKT" and given the editor cached under "MKT". Any other value gets the
                        ' editor cached under "d". The test reads the old value, not e.NewValue.
                        If e.Cell.Column.Key = "Bid" Then
                            If Val(e.Cell.Value.Replace(",", "")) = 99999 Then
                                e.Cell.SetValue("MKT", False)
                                Dim ss1 = "MKT"
                                Dim oEditor2 = Me.EditorCache.GetEditor(ss1)
                                e.Cell.Editor = oEditor2


                            Else

                                Dim ss2 = "d"
                                Dim oEditor3 = Me.EditorCache.GetEditor(ss2)
                                e.Cell.Editor = oEditor3

                            End If


                        End If
                        ' The Ask column uses the same scheme, but any negative current value is
                        ' shown as "MKT".
                        If e.Cell.Column.Key = "Ask" Then
                            If Val(e.Cell.Value.Replace(",", "")) < 0 Then
                                e.Cell.SetValue("MKT", False)
                                Dim ss1 = "MKT"
                                Dim oEditor2 = Me.EditorCache.GetEditor(ss1)
                                e.Cell.Editor = oEditor2

                            Else
                                Dim ss2 = "d"
                                Dim oEditor3 = Me.EditorCache.GetEditor(ss2)
                                e.Cell.Editor = oEditor3

                            End If
                        End If
                        ' The old value is parsed with the same rules as the new one. A cell now
                        ' reading "MKT" parses to 0, so any positive new value then compares as an
                        ' up tick.
                        If Not IsDBNull(e.Cell.Value) Then
                            If e.Cell.Value = "" Or e.Cell.Value = " " Then
                                ask = 0
                            Else
                                If IsDBNull(e.Cell.Value.Replace(",", "")) Then
                                    ask = 0

                                Else

                                    ask = Val(e.Cell.Value.Replace(",", ""))
                                End If
                            End If
                        Else
                            ask = 0
                        End If


                        ' Direction coloring runs only while Q2.Count is below 100; otherwise the
                        ' cell keeps its current colors.
                        If (Q2.Count < 100) Then


                            ' Worked example: old 10.50, new 10.75 gives ask 10.5 < bid 10.75, an
                            ' up tick. Old "1,200", new "1,150" gives a down tick. Equal values
                            ' match neither branch and leave the colors alone.
                            If ask < bid Then
                                ' With blinking-switch mode off the back color carries the
                                ' direction; with it on the fore color does. The inequality check
                                ' means SetValue runs only when the color actually changes.
                                If Not Master.IsSwitchBlinkingModeON Then
                                    If e.Cell.Appearance.BackColor <> Master.WLtemplateDefault.PBlinkingUpBackColor Then
                                        e.Cell.Appearance.BackColor = Master.WLtemplateDefault.PBlinkingUpBackColor

                                        SetValue(e.Cell)
                                    End If
                                Else
                                    If e.Cell.Appearance.ForeColor <> Master.WLtemplateDefault.PBlinkingUpForeColor Then
                                        e.Cell.Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor

                                        SetValue(e.Cell)
                                    End If
                                End If
                            ElseIf ask > bid Then
                                ' Down ticks mirror the up branch, using the template's down back
                                ' or fore color.
                                If Not Master.IsSwitchBlinkingModeON Then
                                    If e.Cell.Appearance.BackColor <> Master.WLtemplateDefault.PBlinkingDownBackColor Then
                                        e.Cell.Appearance.BackColor = Master.WLtemplateDefault.PBlinkingDownBackColor
                                        SetValue(e.Cell)
                                    End If
                                Else
                                    If e.Cell.Appearance.ForeColor <> Master.WLtemplateDefault.PBlinkingDownForeColor Then
                                        e.Cell.Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                                        SetValue(e.Cell)
                                    End If
                                End If
                            End If
                        End If

                    Else
                        ' Percent and change columns are colored by the sign of the incoming value
                        ' alone, always through the fore color.
                        dft = (ColName = "percent" OrElse ColName = "change")
                        If (dft) Then

                            Dim change As Object
                            Dim Pchange As Object
                            ' The incoming value is parsed like the price columns: blank or DBNull
                            ' gives 0, otherwise commas are stripped and Val reads it.
                            If Not IsDBNull(e.NewValue) Then
                                If e.NewValue = "" Or e.NewValue = " " Then
                                    change = 0
                                Else
                                    If IsDBNull(e.NewValue.ToString.Replace(",", "")) Then
                                        change = 0

                                    Else

                                        change = Val(e.NewValue.Replace(",", ""))
                                    End If
                                End If
                            Else
                                change = 0
                            End If
                            If Not IsDBNull(e.Cell.Value.Replace(",", "")) Then
                                If e.Cell.Value = "" Or e.Cell.Value = " " Then
                                    Pchange = 0
                                Else
                                    If IsDBNull(e.Cell.Value.Replace(",", "")) Then
                                        Pchange = 0

                                    Else

                                        Pchange = Val(e.Cell.Value.Replace(",", ""))
                                    End If
                                End If
                            Else
                                Pchange = 0
                            End If

                            ' Only a strictly positive value gets the up color; "0" and "-0.35"
                            ' both get the down color. The color is assigned only when it differs,
                            ' and no SetValue call follows here.
                            If change > 0 Then

                                If e.Cell.Appearance.ForeColor <> Master.WLtemplateDefault.PBlinkingUpForeColor Then
                                    e.Cell.Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor

                                End If
                            Else

                                If e.Cell.Appearance.ForeColor <> Master.WLtemplateDefault.PBlinkingDownForeColor Then
                                    e.Cell.Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor

                                End If
                            End If
                        End If

                    End If

                End If


            Catch ex As Exception

            End Try

        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Configures the grid's built-in column chooser each time it opens. It appears centered at 200
    ''' by 300, is disposed when closed, shows band selection and lists only hidden columns. Errors
    ''' are swallowed, so a dialog that isn't a Form simply opens with its defaults.
    ''' </summary>
    Private Sub WlGrid_BeforeColumnChooserDisplayed(sender As Object, e As BeforeColumnChooserDisplayedEventArgs) Handles WlGrid.BeforeColumnChooserDisplayed
        Try
            CType(e.Dialog, Form).StartPosition = FormStartPosition.CenterScreen
            CType(e.Dialog, Form).Size = New Size(200, 300)
            e.Dialog.DisposeOnClose = Infragistics.Win.DefaultableBoolean.True
            e.Dialog.ColumnChooserControl.MultipleBandSupport = Infragistics.Win.UltraWinGrid.MultipleBandSupport.ShowBandSelectionUI
            e.Dialog.ColumnChooserControl.Style = Infragistics.Win.UltraWinGrid.ColumnChooserStyle.HiddenColumnsOnly
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The Master broadcast calls bracket the modal dialog, back before and front after, and
    ''' ShowDialog blocks between them. The dialog's chooser is bound to WlGrid first so it edits
    ''' this grid's columns. Explicit Dispose is needed because a form shown with ShowDialog is not
    ''' disposed when it closes.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ShowColumnChooserToolStripMenuItem3.Click
        Master.BroadCastBackRequest()
        Dim ccder As New dlgColumnCh
        ccder.colCh.SourceGrid = WlGrid
        ccder.ShowDialog()
        ccder.Dispose()
        Master.BroadCastFrontRequiest()
    End Sub
    Public Function getname() As String

    End Function
    ''' <summary>
    ''' Each hover handler calls the same Master method on both MouseEnter and MouseLeave, so any
    ''' difference between entering and leaving must come from ChangeBackToolStripColor itself. The
    ''' implicit conversion of sender throws if the sender is not a ToolStripMenuItem.
    ''' </summary>
    Private Sub MktOpt_MouseEnter(sender As Object, e As EventArgs) Handles MktOpt.MouseEnter
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub MktOpt_MouseLeave(sender As Object, e As EventArgs) Handles MktOpt.MouseLeave
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub SymName_MouseEnter(sender As Object, e As EventArgs) Handles SymName.MouseEnter
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub SymName_MouseLeave(sender As Object, e As EventArgs) Handles SymName.MouseLeave
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub BuyOpt_MouseEnter(sender As Object, e As EventArgs) Handles BuyOpt.MouseEnter
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub BuyOpt_MouseLeave(sender As Object, e As EventArgs) Handles BuyOpt.MouseLeave
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub SellOpt_MouseEnter(sender As Object, e As EventArgs) Handles SellOpt.MouseEnter
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub SellOpt_MouseLeave(sender As Object, e As EventArgs) Handles SellOpt.MouseLeave
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub ChartOpt_MouseEnter(sender As Object, e As EventArgs) Handles ChartOpt.MouseEnter
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub ChartOpt_MouseLeave(sender As Object, e As EventArgs) Handles ChartOpt.MouseLeave
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub PreviousTradesOpt_MouseEnter(sender As Object, e As EventArgs) Handles PreviousTradesOpt.MouseEnter
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub PreviousTradesOpt_MouseLeave(sender As Object, e As EventArgs) Handles PreviousTradesOpt.MouseLeave
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub ToolStripMenuItem2_MouseEnter(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.MouseEnter
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub ToolStripMenuItem2_MouseLeave(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.MouseLeave
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub AddToMyWatchlist_MouseEnter(sender As Object, e As EventArgs) Handles AddToMyWatchlist.MouseEnter
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub AddToMyWatchlist_MouseLeave(sender As Object, e As EventArgs) Handles AddToMyWatchlist.MouseLeave
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub RemoveOpt_MouseEnter(sender As Object, e As EventArgs) Handles RemoveOpt.MouseEnter
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub RemoveOpt_MouseLeave(sender As Object, e As EventArgs) Handles RemoveOpt.MouseLeave
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub ToolStripMenuItem3_MouseEnter(sender As Object, e As EventArgs) Handles ShowColumnChooserToolStripMenuItem3.MouseEnter
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub ToolStripMenuItem3_MouseLeave(sender As Object, e As EventArgs) Handles ShowColumnChooserToolStripMenuItem3.MouseLeave
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub HighLowOption_MouseEnter(sender As Object, e As EventArgs) Handles HighLowOption.MouseEnter
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub HighLowOption_MouseLeave(sender As Object, e As EventArgs) Handles HighLowOption.MouseLeave
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub EditMyWatchlistToolStripMenuItem_MouseEnter(sender As Object, e As EventArgs) Handles EditMyWatchlistToolStripMenuItem.MouseEnter
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub EditMyWatchlistToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles EditMyWatchlistToolStripMenuItem.MouseLeave
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub FinancalInfoToolStripMenuItem_MouseEnter(sender As Object, e As EventArgs) Handles FinancalInfoToolStripMenuItem.MouseEnter
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub FinancalInfoToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles FinancalInfoToolStripMenuItem.MouseLeave
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub ToolStripMenuItem4_MouseEnter(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.MouseEnter
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub ToolStripMenuItem4_MouseLeave(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.MouseLeave
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub CompanyProfileToolStripMenuItem_MouseEnter(sender As Object, e As EventArgs) Handles CompanyProfileToolStripMenuItem.MouseEnter
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub CompanyProfileToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles CompanyProfileToolStripMenuItem.MouseLeave
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    ''' <summary>
    ''' These research-item hover handlers have no Handles clause, so they run only for items
    ''' attached to them with AddHandler.
    ''' </summary>
    Private Sub ResearchTechnicalInsightToolStripMenuItem_MouseEnter(sender As Object, e As EventArgs)
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub ResearchTechnicalInsightToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs)
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub ResearchValueAnalyzerToolStripMenuItem_MouseEnter(sender As Object, e As EventArgs)
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    Private Sub ResearchValueAnalyzerToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs)
        Dim menuItem As ToolStripMenuItem = sender
        Master.ChangeBackToolStripColor(menuItem)
    End Sub

    ''' <summary>
    ''' Columns 13 and 16 of band 0 are addressed by position, so reordering the band's columns
    ''' changes what this toggles. Selecting this item shows column 16 and hides 13; the Checked
    ''' guard makes a click on the already-checked item do nothing, so the two items act as a radio
    ''' pair.
    ''' </summary>
    Private Sub ShowChangeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowChangeToolStripMenuItem.Click
        If Not ShowChangeToolStripMenuItem.Checked Then
            ShowChangeToolStripMenuItem.Checked = True
            ShowPercentToolStripMenuItem.Checked = False
            WlGrid.DisplayLayout.Bands(0).Columns(16).Hidden = False
            WlGrid.DisplayLayout.Bands(0).Columns(13).Hidden = True
            WlGrid.DisplayLayout.Bands(0).Columns(16).CellAppearance.TextHAlign = HAlign.Center
            WlGrid.DisplayLayout.Bands(0).Columns(13).CellAppearance.TextHAlign = HAlign.Center
            WlGrid.DisplayLayout.Bands(0).Columns(13).AutoSizeMode = ColumnAutoSizeMode.VisibleRows

        End If
    End Sub

    ''' <summary>
    ''' Mirror of the change toggle: shows column 13, hides 16 and swaps the check marks.
    ''' </summary>
    Private Sub ShowPercentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowPercentToolStripMenuItem.Click
        If Not ShowPercentToolStripMenuItem.Checked Then
            ShowPercentToolStripMenuItem.Checked = True
            ShowChangeToolStripMenuItem.Checked = False
            WlGrid.DisplayLayout.Bands(0).Columns(16).Hidden = True
            WlGrid.DisplayLayout.Bands(0).Columns(13).Hidden = False
            WlGrid.DisplayLayout.Bands(0).Columns(16).CellAppearance.TextHAlign = HAlign.Center
            WlGrid.DisplayLayout.Bands(0).Columns(13).CellAppearance.TextHAlign = HAlign.Center
            WlGrid.DisplayLayout.Bands(0).Columns(16).AutoSizeMode = ColumnAutoSizeMode.VisibleRows
        End If
    End Sub

    ''' <summary>
    ''' Opens the chat window for the ticker currently selected in this watchlist.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        Master.openChat(Cticker.TickerID)
    End Sub


    Private Sub CboWl_SizeChanged(sender As Object, e As EventArgs)

    End Sub


    Private Sub MarketRealTimeTradesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarketRealTimeTradesToolStripMenuItem.Click
        ' Passes the current ticker id, converted with CInt, together with this watchlist's market
        ' to Master.Start_MDP. CInt throws if TickerID isn't numeric.
        Master.Start_MDP(CInt(Cticker.TickerID), "zxz", MarketName, 5)
    End Sub

    ''' <summary>
    ''' The chosen font applies to the whole grid only when the dialog returns OK; Cancel leaves the
    ''' font unchanged. With no Handles clause, it runs only if attached elsewhere.
    ''' </summary>
    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs)
        Dim fd As New FontDialog
        If fd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            WlGrid.Font = fd.Font

        End If

    End Sub

    ''' <summary>
    ''' The layout file is written before the options form is created and shown, so TEMP.WLT already
    ''' holds the current layout when the form appears.
    ''' </summary>
    Private Sub WatchListOprionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WatchListOprionsToolStripMenuItem.Click
        Dim frm As New frmWLOptions
        SaveWLLayoutOnFile()
        frm.Show()
    End Sub
    ''' <summary>
    ''' Writes the grid's full display layout to TEMP.WLT under Master.SetFolder. FileMode.Create
    ''' replaces any earlier file. The folder string is joined without a separator, so SetFolder
    ''' must already end with one.
    ''' </summary>
    Public Sub SaveWLLayoutOnFile()
        Dim wrtier As New System.IO.FileStream(Master.SetFolder + "TEMP.WLT", IO.FileMode.Create)
        WlGrid.DisplayLayout.Save(wrtier)
        wrtier.Close()
    End Sub

    Private Sub CybenixTraderTemplateToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub BlackToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Loads the saved custom watchlist for MarketName, appends the ticker id Tide as a string and
    ''' saves it back. Loading first keeps existing entries, and the save persists the change.
    ''' </summary>
    Public Sub ADDSymbolsToWatchlist(ByVal tickerName As String, ByVal Tide As Integer)
        Dim CustWL As New frmCustomeWatchlist
        CustWL.loadfrmText(MarketName)
        CustWL.AddRowbyId(CStr(Tide))
        CustWL.savwWL(MarketName)
    End Sub

    ''' <summary>
    ''' Opens the GPRV analysis for the current ticker, passing both its id and its symbol name.
    ''' </summary>
    Private Sub GPRVAnalysisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GPRVAnalysisToolStripMenuItem.Click
        Master.OpenGPRV(Cticker.TickerID, Cticker.SymbolName)
    End Sub


End Class
End Namespace
