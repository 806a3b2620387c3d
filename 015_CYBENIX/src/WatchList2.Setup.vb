' Sets up and tears down a watchlist grid control. It builds comma-separated symbol and ticker
' lists from the grid rows, registers them with the connection manager, and attaches or removes
' event handlers. It also reorders rows by drag and drop and persists the layout. addHandlers
' reads every grid row, so the grid must be filled before it runs. CloseWatchlistFrom undoes its
' subscriptions and asks the connection manager to drop the market. Option Compare Text makes
' every = string comparison in the file case-insensitive, so "my web watchlist" matches the
' web-watchlist checks.
Option Compare Text
Imports System.Text
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinGrid
Imports System.Threading.Tasks
Imports Infragistics.Win
Imports System.IO
Imports System.Linq
Imports Infragistics.Win.UltraWinToolTip
Imports Infragistics.Win.UltraWinPopupMenu
Imports System.Xml
Namespace CYBENIX
Partial Public Class WatchList2
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Creates the EditorCache on first read and returns that same backing instance on every later
    ''' read.
    ''' </summary>
    Private ReadOnly Property EditorCache() As EditorCache
        Get
            If MyeditorCache2 Is Nothing Then
                MyeditorCache2 = New EditorCache()
            End If
            Return MyeditorCache2
        End Get
    End Property

    Friend Sub SetProcessWorkingSetSize()

        Try
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Disconnects by passing False to do_con.
    ''' </summary>
    Public Sub sockout()


        do_con(False)
    End Sub
    Public Sub SaveSettings()
        ' Writes the grid layout to a file named after the market, e.g. MarketName "ABC" gives
        ' MyDataPath & "ABC.wls". MyDataPath is joined without a separator, so it must already end
        ' with one.
        WlGrid.DisplayLayout.Save(MyDataPath & MarketName & ".wls", CType(256, Infragistics.Win.UltraWinGrid.PropertyCategories))
    End Sub
    Private Sub UltraGrid1_SelectionDrag(ByVal sender As Object, ByVal e As CancelEventArgs) Handles WlGrid.SelectionDrag
        Try
            ' Starts a move drag that carries the grid's SelectedRowsCollection, which
            ' UltraGrid1_DragDrop reads back by that same type.
            Me.WlGrid.DoDragDrop(WlGrid.Selected.Rows, DragDropEffects.Move)
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try

    End Sub
    Private Sub UltraGrid1_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles WlGrid.DragOver
        Try
            ' Drag over. Enable the move mouse pointer by default, then scroll when near the top or bottom edge.
            e.Effect = DragDropEffects.Move
            Dim grid As Infragistics.Win.UltraWinGrid.UltraGrid = TryCast(sender, Infragistics.Win.UltraWinGrid.UltraGrid)

            ' DragEventArgs gives screen coordinates, so they are turned into grid client
            ' coordinates before testing the 20-pixel edge bands.
            Dim pt As Point = grid.PointToClient(New Point(e.X, e.Y))

            ' DragOver keeps firing while the pointer is held still, so resting within 20 pixels
            ' of either edge scrolls one line per event in that direction.
            If (pt.Y < 20) Then
                WlGrid.ActiveRowScrollRegion.Scroll(Infragistics.Win.UltraWinGrid.RowScrollAction.LineUp)
            ElseIf (pt.Y > (grid.Height - 20)) Then
                WlGrid.ActiveRowScrollRegion.Scroll(Infragistics.Win.UltraWinGrid.RowScrollAction.LineDown)
            End If


        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try

    End Sub
    Private Sub UltraGrid1_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles WlGrid.DragDrop
        Dim targetRow As Integer

        ' Hit-tests the layout's UI elements at the drop point and walks up to the containing
        ' UltraGridRow. A drop on a header or empty area gives Nothing, and the drop is ignored.
        Dim clickedElement As UIElement = WlGrid.DisplayLayout.UIElement.ElementFromPoint(WlGrid.PointToClient(New Point(e.X, e.Y)))
        Dim row As UltraGridRow = TryCast(clickedElement.GetContext(GetType(Infragistics.Win.UltraWinGrid.UltraGridRow), True), Infragistics.Win.UltraWinGrid.UltraGridRow)

        If Not row Is Nothing Then

            ' The target index is read once, so every selected row is moved to that same index,
            ' one after another in enumeration order.
            targetRow = row.Index

            Dim sourceRows As Infragistics.Win.UltraWinGrid.SelectedRowsCollection = DirectCast(e.Data.GetData(GetType(Infragistics.Win.UltraWinGrid.SelectedRowsCollection)), Infragistics.Win.UltraWinGrid.SelectedRowsCollection)
            ' Data of any other type, such as a drag from another application, gives Nothing and
            ' ends the drop without moving anything.
            If sourceRows Is Nothing Then Exit Sub
            Dim qr As Infragistics.Win.UltraWinGrid.RowEnumerator = sourceRows.GetEnumerator()

            While (qr.MoveNext)
                Dim qrow As UltraGridRow = qr.Current
                WlGrid.Rows.Move(qrow, targetRow)
            End While
        End If

    End Sub
    Private Function CheckSetFile() As Boolean

        Try
            ' Reports whether SysSet.xml exists under MyDataPath. Any exception during the check
            ' also yields False.
            If File.Exists(MyDataPath & "SysSet.xml") Then

                Return True
            Else
                Return False
            End If
        Catch ex As Exception

        End Try
        Return False
    End Function
    Public Sub FixScrolling()
        With WlGrid.DisplayLayout
            .ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
            .Scrollbars = Infragistics.Win.UltraWinGrid.Scrollbars.Both
            ' Each column-scrollbar arrow click moves by 100.
            .ColumnScrollbarSmallChange = 100
            .UseScrollWindow = CType(0, Infragistics.Win.UltraWinGrid.UseScrollWindow)
            .UseFixedHeaders = True
            .ScrollBarLook.MinMaxButtonsVisible = True
            .ScrollBarLook.ScrollBarArrowStyle = CType(2, Infragistics.Win.UltraWinScrollBar.ScrollBarArrowStyle)
        End With
    End Sub
    Private Function CheckMktSetFile() As Boolean

        Try
            ' Same check as CheckSetFile, but for SysSetMkt.xml.
            If File.Exists(MyDataPath & "SysSetMkt.xml") Then

                Return True
            Else
                Return False
            End If
        Catch ex As Exception

        End Try
        Return False
    End Function

    ''' <summary>
    ''' Saves settings first, then removes the three handlers that addHandlers attaches along with
    ''' three others. Finally it passes myIds to RemoveSMkt so the connection manager drops this
    ''' market.
    ''' </summary>
    Public Sub CloseWatchlistFrom()

        SaveWlSettings()

        RemoveHandler objfrmConnectionManager.WatchlistData, AddressOf ExtraWL
        RemoveHandler objfrmConnectionManager.connectionStatus, AddressOf Checkstat
        RemoveHandler UpdateTickerSuspenedStatus, AddressOf UpdateTickerSuspenedStatusHandler
        RemoveHandler objfrmConnectionManager.watchlistMsg, AddressOf WatchlistMsgHnadler
        RemoveHandler Master.RefilctTemplateToAllWL, AddressOf ReflictTemplate
        RemoveHandler Master.GetNewSavedTemplates, AddressOf GetNewlySaved
        If isCustomeWatchlist = False Then
            objfrmConnectionManager.RemoveSMkt(MarketName, False, myIds)
        Else

            objfrmConnectionManager.RemoveSMkt(MarketName, False, myIds)
        End If

    End Sub
    Public Sub AddMarketToMenu2()
        Try

            CboMkts.Items.Clear()
            ' Starts at index 1, so element 0 of arrMarkets is never listed. A one-element array
            ' gives cnt 0 and adds nothing.
            Dim cnt As Integer = Master.arrMarkets.Length - 1
            For i As Integer = 1 To cnt
                CboMkts.Items.Add(Master.arrMarkets(i).MarketSymbol)

            Next
        Catch ex As Exception

        End Try
    End Sub
    Public Sub AddMarketToMenu(ByVal X As String, ByVal y As String)
        Try

            ' Each add only happens when X is new, so repeated calls with the same X keep the
            ' first y stored in myhash.
            If Not CboWl.Items.Contains(X) Then
                CboWl.Items.Add(X)
            End If

            If Not myhash.ContainsKey(X) Then
                myhash.Add(X, y)

            End If
        Catch ex As Exception

        End Try
    End Sub
    Public Sub addHandlers()
        Dim listOfSymbol As New StringBuilder()
        Dim listOfTickers As New StringBuilder()
        Try

            AddHandler UpdateTickerSuspenedStatus, AddressOf UpdateTickerSuspenedStatusHandler

            ' The ticker list starts with "2" and each ticker follows a comma, e.g. tickers 15 and
            ' 40 give "2,15,40".
            listOfTickers = New StringBuilder("2")

            ' Falls back to MarketName when MKTName is unset. If neither is set, the problem is
            ' logged on a background task.
            If MKTName Is Nothing Then
                If Not MarketName Is Nothing Then
                    MKTName = MarketName
                Else
                    Task.Run(Sub()
                                 Logger("Addhandlers()", Now, "MKTName is null! .....")

                             End Sub)
                End If
            End If
            ' A name shorter than two characters stops setup before the connection-manager
            ' handlers are attached or the market is registered.
            If MKTName.Length < 2 Then Exit Sub

            AddHandler objfrmConnectionManager.WatchlistData, AddressOf ExtraWL
            AddHandler objfrmConnectionManager.connectionStatus, AddressOf Checkstat

            If isCustomeWatchlist = False Then

                ' Each row adds "cell1@market," to the symbol list, with the market looked up from
                ' the row's ticker id in Master.TidVsMKT. For example, cell 1 "ABC" with ticker 15
                ' mapped to "XYZ" adds "ABC@XYZ," and ",15". The symbol list therefore ends with a
                ' trailing comma, and the ticker list does not.
                For i As Integer = 0 To WlGrid.Rows.Count - 1

                    Dim X As String = Master.TidVsMKT.Item(CInt(WlGrid.Rows(i).Cells(17).Value.ToString))
                    listOfSymbol.Append(WlGrid.Rows(i).Cells(1).Value.ToString & "@" & X & ",")
                    listOfTickers.Append("," & WlGrid.Rows(i).Cells(17).Value.ToString)
                    ' The web watchlist's rows are the symbols that addMarkets streams for it
                    ' (ConnectMyWatchlist reads MyWebSymbolsHash).
                    If MarketName = "My Web Watchlist" AndAlso Not Master.MyWebSymbolsHash.ContainsKey(WlGrid.Rows(i).Cells(1).Value.ToString & "@" & X) Then Master.MyWebSymbolsHash.Add(WlGrid.Rows(i).Cells(1).Value.ToString & "@" & X, 1)
                    Try
                        ' MyWLTickers gains each ticker only once, even when several rows share
                        ' it.
                        If Not MyWLTickers.Contains(CStr(WlGrid.Rows(i).Cells(17).Value)) Then
                            MyWLTickers.Add(CStr(WlGrid.Rows(i).Cells(17).Value))
                        End If
                    Catch ex As Exception

                    End Try
                Next
                Me.listOfSymbol = listOfSymbol.ToString
                Me.listOfTickers = listOfTickers.ToString

                ' myIds keeps this ticker list so that CloseWatchlistFrom can pass it to
                ' RemoveSMkt.
                myIds = listOfTickers.ToString
                If MarketName = "My Web Watchlist" Then Master.MyWebSymbols = Me.listOfSymbol
                objfrmConnectionManager.addMarkets(MarketName, listOfSymbol.ToString, listOfTickers.ToString)
            Else
                ' A custom watchlist builds symbols from the rows in the same way, but its ticker
                ' list starts empty instead of with "2". Val turns non-numeric ticker text into 0
                ' rather than throwing.
                listOfSymbol = New StringBuilder("")

                listOfTickers = New StringBuilder("")
                For i As Integer = 0 To WlGrid.Rows.Count - 1
                    Dim X As String = Master.TidVsMKT.Item(CInt(Val((WlGrid.Rows(i).Cells(17).Value.ToString))))
                    listOfSymbol.Append(WlGrid.Rows(i).Cells(1).Value.ToString & "@" & X & ",")

                Next
                ' Tickers come from the WLTickers keys, not the rows, so FillWLTickers must run
                ' first for the list to match the grid.
                For Each k As Integer In WLTickers.Keys
                    listOfTickers.Append("," & CStr(k))
                Next
                Me.listOfSymbol = listOfSymbol.ToString
                Me.listOfTickers = listOfTickers.ToString
                objfrmConnectionManager.addMarkets(MarketName, listOfSymbol.ToString, listOfTickers.ToString)
            End If
            If Not isLoadingFromFiles Then
                Try
                    ' Builds links on a background task unless loading from files. The surrounding
                    ' try only covers starting the task, since errors inside MakeLinks stay inside
                    ' the task.
                    Task.Run(AddressOf MakeLinks)
                Catch ex As Exception

                End Try

            End If

        Catch ex As Exception
            Logger(" Watchlist ", Now, ex.ToString())

        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds both collections from scratch and skips any ticker id already seen, so they stay
    ''' parallel. For example, ids 15, 15, 40 give two entries in each. An exception partway through
    ''' leaves them partly filled.
    ''' </summary>
    Public Sub FillWLTickers()
        Try
            WLTickers.Clear()
            WLSymbolAtMkt.Clear()
            For i As Integer = 0 To WlGrid.Rows.Count - 1

                If Not WLTickers.ContainsKey(CInt(WlGrid.Rows(i).Cells("TickerID").Value)) Then
                    WLTickers.Add(CInt(WlGrid.Rows(i).Cells("TickerID").Value), 1)
                    WLSymbolAtMkt.Add(WlGrid.Rows(i).Cells("SymbolAlias").Value.ToString & "@" & WlGrid.Rows(i).Cells("Market").Value.ToString)
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub
    Public Sub DisableExtraSettings()
        ' Only hides the trading and research menu entries; nothing here makes them visible again.
        If IsTradingDisabled Then
            BuyOpt.Visible = False
            SellOpt.Visible = False
            ToolStripSeparator1.Visible = False
            tlContract.Visible = False
            FinancalInfoToolStripMenuItem.Visible = False
            ToolStripMenuItem5.Visible = False
            ResearchToolStripMenuItem.Visible = False
            ToolStripSeparator3.Visible = False

        End If
    End Sub

    Private Sub ConfigureHighLow()
        Try
            If WatchlistDocked Then
                ' SHL.txt is a relative path, so it is read from the current working directory. A
                ' missing file throws into the catch and leaves the columns unchanged.
                Dim fs As New FileStream("SHL.txt", FileMode.Open)
                Dim sr As New StreamReader(fs)
                Dim stat As String = sr.ReadToEnd
                sr.Close()
                ' Only content exactly equal to "0" hides columns 5 and 6. Content such as "0"
                ' followed by a line break does not match, so the columns are shown at width 50.
                If stat = "0" Then ' hide
                    WlGrid.DisplayLayout.Bands(0).Columns(5).Hidden = True
                    WlGrid.DisplayLayout.Bands(0).Columns(6).Hidden = True
                Else
                    WlGrid.DisplayLayout.Bands(0).Columns(5).Hidden = False
                    WlGrid.DisplayLayout.Bands(0).Columns(6).Hidden = False
                    WlGrid.DisplayLayout.Bands(0).Columns(5).Width = 50
                    WlGrid.DisplayLayout.Bands(0).Columns(6).Width = 50
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Public Sub Checkstat(ByVal state As Boolean)

    End Sub

End Class
End Namespace
