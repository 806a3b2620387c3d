' Sets up and maintains a grid-based watchlist control. It saves the grid layout and row data per
' market, sets up layout, scrolling and column order when the list loads, and lets the user
' reorder rows by dragging selected rows onto another row. It ties the control to a shared
' connection manager: it builds symbol and ticker lists from the grid rows and registers them,
' then detaches its handlers and removes the market on close or disposal. LoadWL sets MKTName,
' which addHandlers needs before it does anything, and FillWLTickers fills WLTickers, whose keys
' addHandlers sends as the ticker list. It also keeps a per-market copy of the grid table in a
' shared snapshot and rebuilds the templates menu.
Option Compare Text

Imports System.IO
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports System.Threading
Imports System.ComponentModel

Namespace CYBENIX
Partial Public Class LineWatchlist
    Inherits System.Windows.Forms.UserControl

    Public Event PopupMe As PopupMeEventHandler

    'V4.5.3.0
    Public Sub SaveSettings()

        ' Both file names are MyDataPath followed directly by MarketName, so MyDataPath must end
        ' with a path separator; for market ABC the layout goes to ABC.wls and the table to
        ' ABC.wlsDT in the same folder.
        WlGrid.DisplayLayout.Save(MyDataPath & MarketName & ".wls", CType(256, PropertyCategories))
        WLDT.WriteXml(MyDataPath & MarketName & ".wlsDT")

    End Sub

    Public Sub LoadSettings()
    End Sub

#Region "Sort By Drag & Drop"
    Private Sub UltraGrid1_SelectionDrag(ByVal sender As Object, ByVal e As CancelEventArgs) Handles WlGrid.SelectionDrag
        Try
            ' The selected rows collection itself is the drag payload; UltraGrid1_DragDrop reads
            ' it back by that exact type, so the two handlers must agree on it.
            Me.WlGrid.DoDragDrop(WlGrid.Selected.Rows, DragDropEffects.Move)
        Catch ex As Exception
            Console.WriteLine(ex.ToString())
        End Try
    End Sub

    Private Sub UltraGrid1_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles WlGrid.DragOver
        Try
            ' Move is allowed anywhere over the grid; UltraGrid1_DragDrop decides whether the drop
            ' actually landed on a row.
            e.Effect = DragDropEffects.Move

            Dim grid As UltraGrid = TryCast(sender, UltraGrid)
            ' mouse location in grid coords
            Dim p As Point = grid.PointToClient(New Point(e.X, e.Y))
            ' e.X and e.Y are screen coordinates, hence the conversion. Within 20 pixels of either
            ' edge, each DragOver event scrolls one line; in a 300-pixel-high grid, for example, a
            ' point at Y 285 (past 280) scrolls down.
            If p.Y < 20 Then
                ' Scroll up.
                WlGrid.ActiveRowScrollRegion.Scroll(RowScrollAction.LineUp)
            ElseIf p.Y > (grid.Height - 20) Then
                ' Scroll down.
                WlGrid.ActiveRowScrollRegion.Scroll(RowScrollAction.LineDown)
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString())

        End Try

    End Sub

    ''' <summary>
    ''' Finds the row under the drop point and moves each dragged row to that row's index; a drop on
    ''' empty space or a payload of another type ends without changes.
    ''' </summary>
    Private Sub UltraGrid1_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles WlGrid.DragDrop
        ' Retrieve the client coordinates of the drop location.
        Dim targetPoint As Point = WlGrid.PointToClient(New Point(e.X, e.Y))
        Dim selectedRows As SelectedRowsCollection
        Dim dragRow As UltraGridRow
        Dim dropIndex As Integer

        ' Retrieve the row where the user dropped the item.
        Dim ui As UIElement = WlGrid.DisplayLayout.UIElement.ElementFromPoint(targetPoint)
        ' GetContext with True also searches the element's ancestors, so a drop on a cell or its
        ' text still resolves to the owning row.
        Dim row As UltraGridRow = TryCast(ui.GetContext(GetType(UltraGridRow), True), UltraGridRow)
        If row Is Nothing Then
            Exit Sub
        End If

        ' The target index is read once, before any move, so every dragged row is moved to the
        ' same index in selection order.
        dropIndex = row.Index

        selectedRows = CType(e.Data.GetData(GetType(SelectedRowsCollection)), SelectedRowsCollection)
        If selectedRows Is Nothing Then
            Exit Sub
        End If

        ' Move the item to its new location.
        Dim enumerator As RowEnumerator = selectedRows.GetEnumerator()
        While enumerator.MoveNext()
            dragRow = enumerator.Current
            WlGrid.Rows.Move(dragRow, dropIndex)
        End While
    End Sub
#End Region 'Sort By Drag & Drop

    ''' <summary>
    ''' If an exception is caught, execution falls off the end of the function, which then returns
    ''' the default False.
    ''' </summary>
    Private Function CheckSetFile() As Boolean

        Try

            If IO.File.Exists(MyDataPath & "SysSet.xml") Then

                Return True
            Else
                Return False
            End If

        Catch ex As Exception

        End Try

    End Function

    Public Sub FixScrolling()

        With Me.WlGrid

            ' The enum settings are given as numeric casts. LoadWL sets UseFixedHeaders to False
            ' at its start and end, so the final value depends on which of the two methods runs
            ' last.
            .DisplayLayout.ScrollStyle = CType(1, ScrollStyle)
            .DisplayLayout.Scrollbars = CType(4, Scrollbars)
            .DisplayLayout.ColumnScrollbarSmallChange = 100
            .DisplayLayout.UseScrollWindow = CType(0, UseScrollWindow)
            .DisplayLayout.UseFixedHeaders = True
            .DisplayLayout.ScrollBarLook.MinMaxButtonsVisible = True
            .DisplayLayout.ScrollBarLook.ScrollBarArrowStyle = CType(2, Infragistics.Win.UltraWinScrollBar.ScrollBarArrowStyle)


        End With

    End Sub

    ''' <summary>
    ''' Same check as CheckSetFile, for SysSetMkt.xml under the same MyDataPath.
    ''' </summary>
    Private Function CheckMktSetFile() As Boolean

        Try

            If IO.File.Exists(MyDataPath & "SysSetMkt.xml") Then

                Return True
            Else
                Return False
            End If

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Detaches the connection manager and template handlers that this control registers, then
    ''' drops the market's subscription through RemoveSMkt with myIds, whichever kind of watchlist
    ''' this is.
    ''' </summary>
    Public Sub CloseWatchlistFrom()
        RemoveHandler objfrmConnectionManager.WatchlistData, AddressOf ExtraWL
        RemoveHandler objfrmConnectionManager.watchlistMsg, AddressOf WatchlistMsgHnadler
        RemoveHandler objfrmConnectionManager.connectionStatus, AddressOf Checkstat
        RemoveHandler RefilctTemplateToAllWL, AddressOf ReflictTemplate
        RemoveHandler GetNewSavedTemplates, AddressOf GetNewlySaved

        If isCustomeWatchlist = False Then
            objfrmConnectionManager.RemoveSMkt(MarketName, False, myIds)
        Else
            objfrmConnectionManager.RemoveSMkt(MarketName, False, myIds)
        End If
    End Sub
    'V4.5.3.0
    Public Sub AddMarketToMenu2()

        Dim id As Integer

        Try
            CboMkts.Items.Clear()
            ' Index 0 of arrMarkets is skipped, so an array of length 0 or 1 leaves the combo
            ' empty and sets no selection; any exception, such as arrMarkets being Nothing, leaves
            ' the combo as far as it got.
            For id = 1 To arrMarkets.Length - 1

                CboMkts.Items.Add(arrMarkets(id).MarketSymbol)

            Next

            If CboMkts.Items.Count > 0 Then CboMkts.SelectedIndex = 0

        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    'V4.5.3.8
    Public Sub IntilizeForOnce()
        ' Each call adds another subscription, so calling this twice would deliver every
        ' WatchlistData and connectionStatus event twice; CloseWatchlistFrom removes only one of
        ' each.
        AddHandler objfrmConnectionManager.WatchlistData, AddressOf ExtraWL
        AddHandler objfrmConnectionManager.connectionStatus, AddressOf Checkstat
    End Sub
    ''' <summary>
    ''' Set by the first con call; from the second call on, con calls ConnectToSolvovia instead.
    ''' </summary>
    Private adb As Boolean
    Public Sub addHandlers()
        Try

            Dim key As String

            key = "2"
            ' MKTName is assigned by LoadWL, so this method does nothing until the list has been
            ' loaded.
            If MKTName Is Nothing Then Exit Sub
            Dim tempS As String = ""
            Dim tempT As String = ""
            ' Builds a comma-terminated symbol@market list from cell 1 and the market that
            ' TidVsMKT gives for the number in cell 17; rows AAA and BBB in market M give
            ' AAA@M,BBB@M,.
            For match As Integer = 0 To WlGrid.Rows.Count - 1
                Dim mkt = TidVsMKT(Val(WlGrid.Rows(match).Cells(17).Value))
                tempS += WlGrid.Rows(match).Cells(1).Value.ToString() + "@" + mkt + ","
            Next
            ' The ticker list instead puts the comma before each key, so keys 5 and 7 give ,5,7;
            ' both strings are also kept in listOfSymbol and listOfTickers.
            For Each objKey As Object In WLTickers.Keys
                tempT += "," + objKey.ToString()
            Next

            listOfSymbol = tempS
            listOfTickers = tempT


            objfrmConnectionManager.addMarkets(MarketName, tempS, tempT)
            ' The ticker request runs on its own thread with the ticker string as its argument,
            ' and is skipped while the list is being restored from files.
            If isLoadingFromFiles = False Then

                Try
                    Dim mythread As Thread = New Thread(AddressOf objfrmConnectionManager.GetTickerWatchlist)
                    mythread.Start(tempT)
                Catch ex As Exception
                End Try

            End If

        Catch ex As Exception
            Master.Logger(" Watchlist ", Now, ex.ToString)
        End Try
    End Sub

    Public Sub FillWLTickers()
        Try

            WLTickers.Clear()

            ' For custom lists, grid row i is paired with objTbl row i, so both must hold the same
            ' rows in the same order; each matching ticker also overwrites that row's TickerID
            ' cell.
            If isCustomeWatchlist = True Then

                For i As Integer = 0 To WlGrid.Rows.Count - 1
                    Dim ft As String = WlGrid.Rows(i).Cells("SymbolAlias").Value & ("@") & objTbl.Rows(i).Item(1)
                    Dim tid As String = TidVsMKT(objTbl.Rows(i).Item(0))

                    ' Under Option Compare Text, this alias@market comparison ignores case.
                    Dim it As Object = From item In MyTickers Where item.SymbolAlias & "@" & item.MarketSymbol = WlGrid.Rows(i).Cells("SymbolAlias").Value & "@" & tid
                                   Select item

                    For Each jjj As ZalriVio.Tickers In it
                        Dim ftid As Integer = jjj.TickerID
                        ' A duplicate ticker id keeps a single entry.
                        WLTickers(ftid) = 1
                        WlGrid.Rows(i).Cells("TickerID").Value = ftid.ToString()
                    Next
                Next


            Else
                For i As Integer = 0 To WlGrid.Rows.Count - 1

                    ' A row whose TickerID cell does not convert with CInt is logged and
                    ' skipped.
                    Try
                        WLTickers.Add(CInt(WlGrid.Rows(i).Cells("TickerID").Value), 1)
                    Catch ex As Exception
                        Master.Logger(" Watchlist ", Now, ex.ToString)
                    End Try
                Next
            End If
        Catch ex As Exception
            Master.Logger(" Watchlist ", Now, ex.ToString)
        End Try
    End Sub

#Region "CTRT Click"
    ''' <summary>
    ''' Only hides the trading and company-info menu items; nothing here shows them again when
    ''' IsTradingDisabled is False.
    ''' </summary>
    Public Sub DisableExtraSettings()
        If IsTradingDisabled Then
            BuyOpt.Visible = False
            SellOpt.Visible = False
            ToolStripSeparator1.Visible = False
            tlContract.Visible = False
            FinancalInfoToolStripMenuItem.Visible = False
            CompanyProfileToolStripMenuItem.Visible = False
            ToolStripMenuItem5.Visible = False
            ResearchToolStripMenuItem.Visible = False
            ToolStripSeparator3.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Normalises MarketName, then applies the column layout in stages: docked reordering, the
    ''' index-list layout, alignment and percentage format, language adjustments, and finally the
    ''' user template through CallRefilctTemplateToAllWL.
    ''' </summary>
    Public Sub LoadWL(ByVal WlTypeDocked As Boolean)
        Try
            lstSortingTime = Now
            DisableExtraSettings()
            Dim fulldtata As String
            MarketName = Trim(MarketName)
            MKTName = MarketName
            ' A trimmed name shorter than two characters ends the load before any layout is
            ' applied, leaving MKTName set but the grid untouched.
            If MKTName.Length < 2 Then Exit Sub
            Dim obj As New NORVARELCompare
            Try
                PopulateOneLineTicker(TickerID)
            Catch ex As Exception
            End Try

            If ChkZeroValues.Checked = True Then ClearEmptyFields()
            HideExtraColumns(WatchlistDocked)
            drawchecks()

            WlGrid.DisplayLayout.UseFixedHeaders = False

            If WatchlistDocked Then
                WlGrid.DisplayLayout.Bands(0).Columns(7).Header.VisiblePosition = 3
                WlGrid.DisplayLayout.Bands(0).Columns(9).Header.VisiblePosition = 4
                WlGrid.DisplayLayout.Bands(0).Columns(2).Hidden = False
                WlGrid.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
            End If

            DockedWatchlistLoadedLoaded = True
            HeadersDone = True

            Try
                If isCustomeWatchlist = True Then
                    For match As Integer = 0 To WlGrid.Rows.Count - 1
                        Dim mkt = TidVsMKT(Val(WlGrid.Rows(match).Cells(17).Value))
                        fulldtata += WlGrid.Rows(match).Cells(1).Value & "@" & mkt & ","
                    Next

                End If

            Catch ex As Exception
                Master.Logger(" Watchlist Load WL Function ", Now(), ex.Message & ControlChars.NewLine & ex.StackTrace)
            End Try

            Try
                If WatchlistDocked = False Then

                    ' For the undocked list only, the stored Version setting (default 1 when
                    ' absent) is compared, ignoring case, with AppVersion, and AppVersion is then
                    ' written back.
                    Dim str As String = GetSetting("TradeMidEast", "Watchlist", "Version", "1")
                    If str <> AppVersion.ToString Then

                        Try
                        Catch ex As Exception

                        End Try
                    End If

                    SaveSetting("TradeMidEast", "Watchlist", "Version", AppVersion)

                End If

            Catch ex As Exception

            End Try

        Catch ex As Exception
            Master.Logger(" Watchlist ", Now, ex.ToString)
        End Try
        ' This block and the rest of the method run outside the outer Try, so they still apply
        ' after an earlier step threw, and an exception from here on is not caught.
        If IsIndicesWL Then
            WlGrid.DisplayLayout.Bands(0).Columns(39).Header.VisiblePosition = 1
            WlGrid.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 2
            WlGrid.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 3
            WlGrid.DisplayLayout.Bands(0).Columns(11).Header.VisiblePosition = 4
            WlGrid.DisplayLayout.Bands(0).Columns(16).Header.VisiblePosition = 5

            WlGrid.DisplayLayout.Bands(0).Columns(2).AutoSizeMode = CType(2, ColumnAutoSizeMode)
            WlGrid.DisplayLayout.Bands(0).Columns(39).AutoSizeMode = CType(2, ColumnAutoSizeMode)

            WlGrid.DisplayLayout.Bands(0).Columns(39).CellAppearance.ImageHAlign = HAlign.Center
            WlGrid.DisplayLayout.Bands(0).Columns(39).CellAppearance.ImageVAlign = VAlign.Middle
            WlGrid.DisplayLayout.Bands(0).Columns(39).Header.Caption = ""
            WlGrid.DisplayLayout.CaptionVisible = DefaultableBoolean.False
            WlGrid.DisplayLayout.Bands(0).ColHeadersVisible = False
        End If

            If WatchlistDocked = False Then
                WlGrid.DisplayLayout.Bands(0).Columns(22).CellAppearance.TextHAlign = HAlign.Right
                WlGrid.DisplayLayout.Bands(0).Columns(22).CellAppearance.TextVAlign = VAlign.Middle


                WlGrid.DisplayLayout.Bands(0).Columns(23).CellAppearance.TextHAlign = HAlign.Right
                WlGrid.DisplayLayout.Bands(0).Columns(23).CellAppearance.TextVAlign = VAlign.Middle

            End If
            ' The % in this .NET custom format multiplies the value by 100, so 0.0125 shows as
            ' 1.250 % .
            WlGrid.DisplayLayout.Bands(0).Columns(13).Format = "##0.000 % "

            If Lang = 1 Then
                ChanLang(2)
                WlGrid.DisplayLayout.Bands(0).Columns(0).CellAppearance.TextHAlign = HAlign.Center
                WlGrid.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = HAlign.Center
                WlGrid.DisplayLayout.Bands(0).Columns(3).CellAppearance.TextHAlign = HAlign.Center
            End If

        If IsIndicesWL = False Then WlGrid.DisplayLayout.Bands(0).ColHeadersVisible = True

        AppliedTemplate = "0"


        ' The template is applied after all the layout above, so any setting it makes overrides
        ' the earlier ones.
        CallRefilctTemplateToAllWL(WLUserTemplate)

        WlGrid.DisplayLayout.Override.ActiveAppearancesEnabled = DefaultableBoolean.False
        WlGrid.DisplayLayout.Override.SelectedAppearancesEnabled = DefaultableBoolean.True

        Try
        Catch ex As Exception

        End Try
        WlGrid.DisplayLayout.UseFixedHeaders = False


    End Sub

    Private Sub ConfigureHighLow()
        Try
        If WatchlistDocked Then
            ' SHL.txt is opened relative to the current working directory; if it is missing, the
            ' exception is swallowed and the checkbox and columns keep their state.
            Dim fs1 As New FileStream("SHL.txt", FileMode.Open)
            Dim reader1 As New StreamReader(fs1)
            Dim val3 As String = reader1.ReadToEnd()
            reader1.Close()
            ' Only content of exactly 0 hides columns 5 and 6; anything else, even 0 followed by a
            ' newline, shows them at width 50.
            If val3 = "0" Then
                HighLowOption.Checked = False
                WlGrid.DisplayLayout.Bands(0).Columns(5).Hidden = True
                WlGrid.DisplayLayout.Bands(0).Columns(6).Hidden = True

            Else
                HighLowOption.Checked = True
                WlGrid.DisplayLayout.Bands(0).Columns(5).Hidden = False
                WlGrid.DisplayLayout.Bands(0).Columns(6).Hidden = False
                WlGrid.DisplayLayout.Bands(0).Columns(5).Width = 50
                WlGrid.DisplayLayout.Bands(0).Columns(6).Width = 50

            End If
        End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub Checkstat(state As Boolean)

    End Sub
    Public Sub con()

        If adb = False Then

            adb = True

        Else

            Call ConnectToSolvovia()

        End If

    End Sub
    ''' <summary>
    ''' Stores a copy of the grid's table in objWlSnap under MarketName, replacing any table of that
    ''' name, since adding a second table with the same name to the Tables collection throws.
    ''' </summary>
    Public Sub UpdateCash()

        For t As Integer = 0 To objWlSnap.Tables.Count - 1

            If objWlSnap.Tables.Item(t).TableName = MarketName Then

                ' Returning right after the removal avoids continuing the For loop, whose upper
                ' bound was fixed before the collection shrank.
                objWlSnap.Tables.Remove(MarketName)

                Dim tmp As DataTable = New DataTable(MarketName)
                ' UpdateData commits pending grid edits into WLDT first, so the copy includes
                ' them.
                WlGrid.UpdateData()
                tmp = WLDT.Clone
                tmp = WLDT.Copy()
                tmp.TableName = MarketName
                objWlSnap.Tables.Add(tmp)

                Exit Sub

            End If

        Next

        Dim tmpp As DataTable = New DataTable(MarketName)

        WlGrid.UpdateData()
        tmpp = WLDT.Clone
        tmpp = WLDT.Copy()
        tmpp.TableName = MarketName
        objWlSnap.Tables.Add(tmpp)
    End Sub


#End Region 'CTRT Click

    ''' <summary>
    ''' The timers are stopped with Change(Infinite, Infinite) before Dispose so no further
    ''' callbacks are scheduled; this path uses RemoveMkt, whereas CloseWatchlistFrom uses
    ''' RemoveSMkt.
    ''' </summary>
    Private Sub WatchList_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        RemoveHandler objfrmConnectionManager.connectionStatus, AddressOf Checkstat
        Master.objfrmConnectionManager.RemoveMkt(MarketName, False)
        OneMinuteTimer.Change(Timeout.Infinite, Timeout.Infinite)
        OneMinuteTimer.Dispose()
        RestCellsTimer.Change(Timeout.Infinite, Timeout.Infinite)
        RestCellsTimer.Dispose()
    End Sub

    'V4.5.3.0
    Public Sub GetNewlySaved()
        ' Clearing first lets this method run again on each GetNewSavedTemplates event without
        ' duplicating entries.
        TemplatesToolStripMenuItem.DropDownItems.Clear()
        Dim handler As New EventHandler(AddressOf WLTemplateHandler)

        Dim SortedFT = Master.SortHashtable(Master.WLFixedTemplateFiles)
        Dim SortedUT = Master.SortHashtable(Master.WLUserTemplateFiles)

        ' Fixed templates come first, then a separator, then user templates. Each item's Tag holds
        ' the hashtable value for its name, clicks go to WLTemplateHandler, and any item whose
        ' name equals the default template's gets the selected image, in either group.
        For p As Long = 0 To SortedFT.Count - 1
            Dim strKey As String = SortedFT.Item(p).Item("key")
            Dim FileInfo As FileInfo = New FileInfo(SortedFT.Item(p).Item("value"))
            TemplatesToolStripMenuItem.DropDownItems.Add(strKey, Nothing, handler)
            TemplatesToolStripMenuItem.DropDownItems(TemplatesToolStripMenuItem.DropDownItems.Count - 1).Tag = Master.WLFixedTemplateFiles.Item(strKey)


            If Master.WLtemplateDefault.PTemplateName = strKey Then
                TemplatesToolStripMenuItem.DropDownItems(TemplatesToolStripMenuItem.DropDownItems.Count - 1).Image = My.Resources.selected
            End If
        Next

        Dim seperator = New ToolStripSeparator
        TemplatesToolStripMenuItem.DropDownItems.Add(seperator)

        For j1 As Long = 0 To SortedUT.Count - 1
            Dim strKey As String = SortedUT.Item(j1).Item("key")
            Dim FileInfo As FileInfo = New FileInfo(SortedUT.Item(j1).Item("value"))
            TemplatesToolStripMenuItem.DropDownItems.Add(strKey, Nothing, handler)
            TemplatesToolStripMenuItem.DropDownItems(TemplatesToolStripMenuItem.DropDownItems.Count - 1).Tag = Master.WLUserTemplateFiles.Item(strKey)
            If Master.WLtemplateDefault.PTemplateName = strKey Then
                TemplatesToolStripMenuItem.DropDownItems(TemplatesToolStripMenuItem.DropDownItems.Count - 1).Image = My.Resources.selected
            End If
        Next
    End Sub


#Region "Event A"


#End Region

End Class
End Namespace
