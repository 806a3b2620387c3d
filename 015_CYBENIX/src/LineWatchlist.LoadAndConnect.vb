' Runs the watchlist grid control: it builds the Templates menu, applies template colours and
' arrow images to grid rows, and takes streamed quote data into the grid. On Load it subscribes to
' Master's template events, builds the menu, which applies the selected template through
' WLTemplateHandler, and starts two timers. Each data update is passed to ProcessComingRows or
' ProcessDataForFirstTime, and then ColorAndAllign is queued on the UI thread. ConnectToSolvovia
' registers the grid's symbols with Master.objfrmConnectionManager. All of this relies on fixed
' column positions in band 0 and on Master.WLtemplateDefault and Master.WLUserTemplate. Option
' Compare Text makes string comparisons case-insensitive, so a stored template name "black"
' matches a menu item "Black".
Option Compare Text

Imports ZAGUI
Imports System.Windows
Imports System.Threading
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports System.Data
Imports System.Collections
Imports System.IO
Imports System.ServiceModel
Namespace CYBENIX
Partial Public Class LineWatchlist
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Formats every row in the current template. Columns 4 to 20 are right-aligned. Cell 2 gets an
    ''' arrow image from the sign of cell 16, and cells 13 and 16 get colours from their own signs.
    ''' Cells 7 to 10 get bid/ask backgrounds only when the template asks for them. Each row has its
    ''' own Try, so a failing row is skipped and the remaining rows are still formatted.
    ''' </summary>
    Public Sub FormatAfterImplemantWLTemplate()
        Try

            ' Needs at least 21 columns in band 0. With fewer, the exception jumps to the outer
            ' Catch and no row is formatted.
            For ColIndex As Integer = 4 To 20
                'leave the colors of upper and down triangles without changing
                Me.WlGrid.DisplayLayout.Bands(0).Columns(ColIndex).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            Next
            ' Rows are reached through Index, not the loop variable, so Index must advance once
            ' per pass to stay on the current row.
            Dim Index As Integer = 0
            For Each Row As UltraGridRow In Me.WlGrid.Rows
                Try
                    Me.WlGrid.Rows(Index).Cells(2).Appearance.ImageHAlign = Infragistics.Win.HAlign.Center

                    ' Cell 11 is cleared here and gets a colour again only when cell 13 is zero.
                    Me.WlGrid.Rows(Index).Cells(11).Appearance.Reset()
                    ' A blank, Nothing or "0" shows the equal image. For "-1.5", Val gives -1.5,
                    ' so the down image shows. For text such as "n/a", Val gives 0, which matches
                    ' neither sign test, so the cell keeps whatever image it already had.
                    If Me.WlGrid.Rows(Index).Cells(16).Value = " " Or IsNothing(Me.WlGrid.Rows(Index).Cells(16).Value) Or Me.WlGrid.Rows(Index).Cells(16).Value = "0" Then
                        Me.WlGrid.Rows(Index).Cells(2).Appearance.Image = Me.ImageEqual
                    ElseIf Val(Me.WlGrid.Rows(Index).Cells(16).Value) < 0 Then
                        Me.WlGrid.Rows(Index).Cells(2).Appearance.Image = Me.ImageDown
                    ElseIf Val(Me.WlGrid.Rows(Index).Cells(16).Value) > 0 Then
                        Me.WlGrid.Rows(Index).Cells(2).Appearance.Image = Me.ImageUp
                    End If
                    Me.WlGrid.Rows(Index).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True
                    ' When the template has no separate bid/ask colours, the four cells are reset
                    ' so colours from an earlier template do not remain.
                    If Master.WLtemplateDefault.IsBidAskHaveDiffrentColor Then
                        Me.WlGrid.Rows(Index).Cells(7).Appearance.BackColor = Master.WLtemplateDefault.PBidBackColor
                        Me.WlGrid.Rows(Index).Cells(8).Appearance.BackColor = Master.WLtemplateDefault.PBidVolBackColor
                        Me.WlGrid.Rows(Index).Cells(9).Appearance.BackColor = Master.WLtemplateDefault.PAskBackColor
                        Me.WlGrid.Rows(Index).Cells(10).Appearance.BackColor = Master.WLtemplateDefault.PAskVolBackColor

                    Else
                        Me.WlGrid.Rows(Index).Cells(7).Appearance.Reset()
                        Me.WlGrid.Rows(Index).Cells(8).Appearance.Reset()
                        Me.WlGrid.Rows(Index).Cells(9).Appearance.Reset()
                        Me.WlGrid.Rows(Index).Cells(10).Appearance.Reset()

                    End If


                    'Pchange
                    If Val(Me.WlGrid.Rows(Index).Cells(13).Value) < 0 Then
                        Me.WlGrid.Rows(Index).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                        Me.WlGrid.Rows(Index).Cells(16).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                    ElseIf Val(Me.WlGrid.Rows(Index).Cells(13).Value) > 0 Then
                        Me.WlGrid.Rows(Index).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                        Me.WlGrid.Rows(Index).Cells(16).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                    Else
                        ' Only in this zero branch does cell 11 get a colour.
                        Me.WlGrid.Rows(Index).Cells(11).Appearance.ForeColor = Master.WLtemplateDefault.PRowNoChangeForeColor
                        Me.WlGrid.Rows(Index).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PRowNoChangeForeColor
                        Me.WlGrid.Rows(Index).Cells(16).Appearance.ForeColor = Master.WLtemplateDefault.PRowNoChangeForeColor
                    End If

                    ' Cell 16's colour is set again from its own value, replacing the colour just
                    ' taken from cell 13. For example, with cell 13 at 2 and cell 16 at -1, cell
                    ' 16 ends with the down colour.
                    If Val(Me.WlGrid.Rows(Index).Cells(16).Value) > 0 Then
                        Me.WlGrid.Rows(Index).Cells(16).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                        Me.WlGrid.Rows(Index).Cells(16).Appearance.FontData.Bold = DefaultableBoolean.True
                    ElseIf Val(Me.WlGrid.Rows(Index).Cells(16).Value) < 0 Then
                        Me.WlGrid.Rows(Index).Cells(16).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                        Me.WlGrid.Rows(Index).Cells(16).Appearance.FontData.Bold = DefaultableBoolean.True
                    Else
                        Me.WlGrid.Rows(Index).Cells(16).Appearance.ForeColor = Master.WLtemplateDefault.PRowNoChangeForeColor
                        Me.WlGrid.Rows(Index).Cells(16).Appearance.FontData.Bold = DefaultableBoolean.True

                    End If

                    If Val(Me.WlGrid.Rows(Index).Cells(13).Value) > 0 Then
                        Me.WlGrid.Rows(Index).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                        Me.WlGrid.Rows(Index).Cells(13).Appearance.FontData.Bold = DefaultableBoolean.True


                    ElseIf Val(Me.WlGrid.Rows(Index).Cells(13).Value) < 0 Then
                        Me.WlGrid.Rows(Index).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                        Me.WlGrid.Rows(Index).Cells(13).Appearance.FontData.Bold = DefaultableBoolean.True
                    Else
                        Me.WlGrid.Rows(Index).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PRowNoChangeForeColor
                        Me.WlGrid.Rows(Index).Cells(13).Appearance.FontData.Bold = DefaultableBoolean.True

                    End If
                Catch ex As Exception
                End Try
                ' This runs outside the inner Try, so a row that threw still moves Index forward.
                Index += 1
            Next
            'Color Table
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Rebuilds the Templates menu: sorted fixed templates, then a separator, then sorted user
    ''' templates. If the stored template name is missing, it falls back to "Black". It ensures at
    ''' least four fixed templates exist, then marks the matching item and applies it with
    ''' WLTemplateHandler.
    ''' </summary>
    Public Sub LoadWLTemplates()
        Try
' The GoTo below returns here after templates are saved, so the menu is cleared and built again.
' This repeats until there are at least four fixed templates.
Reload:
100:        Me.TemplatesToolStripMenuItem.DropDownItems.Clear()
            'User Template
            Dim WLToolStripMenuItemClickEventHandler As EventHandler = New EventHandler(AddressOf WLTemplateHandler)
            Dim templateloaded As Boolean = False

            Dim WLDVF As DataView = Master.SortHashtable(Master.WLFixedTemplateFiles)
            Dim WLDVU As DataView = Master.SortHashtable(Master.WLUserTemplateFiles)
            For LoopCounter As Int64 = 0 To WLDVF.Count - 1
                Dim key As String = CStr(WLDVF.Item(LoopCounter).Item("key"))
                Dim currfileinfo As New FileInfo(CStr((WLDVF.Item(LoopCounter).Item("value"))))
                Me.TemplatesToolStripMenuItem.DropDownItems.Add(key, Nothing, WLToolStripMenuItemClickEventHandler)
                ' The new item is the last one, so Count - 1 reaches it. Its Tag holds the
                ' hashtable entry for the key, looked up by key, not by position in the sorted
                ' view.
                Me.TemplatesToolStripMenuItem.DropDownItems(Me.TemplatesToolStripMenuItem.DropDownItems.Count - 1).Tag = Master.WLFixedTemplateFiles.Item(key)

                If Master.WLUserTemplate = key Then templateloaded = True
            Next
            Dim ToolStripSeparator1 = New ToolStripSeparator()
            Me.TemplatesToolStripMenuItem.DropDownItems.Add(ToolStripSeparator1)
            For LoopCounter As Int64 = 0 To WLDVU.Count - 1
                Dim key As String = CStr(WLDVU.Item(LoopCounter).Item("key"))
                Dim currfileinfo As New FileInfo(CStr((WLDVU.Item(LoopCounter).Item("value"))))
                Me.TemplatesToolStripMenuItem.DropDownItems.Add(key, Nothing, WLToolStripMenuItemClickEventHandler)
                Me.TemplatesToolStripMenuItem.DropDownItems(Me.TemplatesToolStripMenuItem.DropDownItems.Count - 1).Tag = Master.WLUserTemplateFiles.Item(key)

                If Master.WLUserTemplate = key Then templateloaded = True
            Next
            ' If no menu item is named "Black", the selection loop below finds no match and no
            ' template is applied.
            If Not templateloaded Then Master.WLUserTemplate = "Black"

            ' With fewer than four fixed templates, the layout is saved to file first. Then the
            ' options form saves the built-in template, and the menu is rebuilt.
            If Master.WLFixedTemplateFiles.Count < 4 Then

                Dim objfrmWLOptions As New frmWLOptions()
                ' The form is shown with zero size, no border and far off-screen, then hidden, and
                ' SaveCybenixTraderTemplate runs on this instance.
                objfrmWLOptions.Size = New System.Drawing.Size(0, 0)
                objfrmWLOptions.FormBorderStyle = FormBorderStyle.None
                objfrmWLOptions.Location = New System.Drawing.Point(7500, 7500)
                SaveWLLayoutOnFile()
                objfrmWLOptions.Show()
                objfrmWLOptions.Visible = False
                objfrmWLOptions.SaveCybenixTraderTemplate()
                GoTo Reload
            End If
            ' Only ToolStripMenuItem entries are checked, so the separator is skipped. The first
            ' item whose name matches gets the check image and is applied, and the method then
            ' returns.
            For Each Item As ToolStripItem In Me.TemplatesToolStripMenuItem.DropDownItems
                If TypeOf Item Is ToolStripMenuItem Then
                    If Item.Text = Master.WLUserTemplate Then
                        Item.Image = My.Resources.selected
                        WLTemplateHandler(Item, Nothing)
                        Exit Sub
                    End If
                End If

            Next

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Applies the stored template using the existing menu without rebuilding it. It clears every
    ''' check image, then marks and applies the first item whose text matches Master.WLUserTemplate.
    ''' If nothing matches, no template is applied.
    ''' </summary>
    Public Sub LoadWLDefaultTemplate()
        Dim index As Integer
        For index = 0 To Me.TemplatesToolStripMenuItem.DropDownItems.Count - 1
            Me.TemplatesToolStripMenuItem.DropDownItems(index).Image = Nothing 'removes any checks

        Next
        For index = 0 To Me.TemplatesToolStripMenuItem.DropDownItems.Count - 1
            If Master.WLUserTemplate = Me.TemplatesToolStripMenuItem.DropDownItems(index).Text Then
                Me.TemplatesToolStripMenuItem.DropDownItems(index).Image = My.Resources.selected 'add checks  

                WLTemplateHandler(Me.TemplatesToolStripMenuItem.DropDownItems(index), Nothing)
                Exit Sub
            End If
        Next

        Try


        Catch ex As Exception

        End Try
    End Sub

#Region "App Themes"


#End Region

    ''' <summary>
    ''' Load order: subscribe to template events, build the menu (which applies the template),
    ''' prepare ColOrderTable, set the font, then start the timers. Both timers are System.Threading
    ''' timers, so their callbacks run on thread-pool threads, not the UI thread.
    ''' </summary>
    Private Sub WatchList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Try
                AddHandler Master.RefilctTemplateToAllWL, AddressOf Me.ReflictTemplate
                AddHandler Master.GetNewSavedTemplates, AddressOf Me.GetNewlySaved
            Catch ex As Exception
            End Try

            LoadWLTemplates()

            ' Adds the two columns only when fewer than two exist, so a table that already has
            ' them gets no duplicate column names.
            If Me.ColOrderTable.Columns.Count < 2 Then
                Me.ColOrderTable.Columns.Add("ColName")
                Me.ColOrderTable.Columns.Add("ColIndex")
            End If

            Me.WlGrid.DisplayLayout.Appearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
            Me.WlGrid.DisplayLayout.Appearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
            Me.WatchlistDocked = False
            ' A period of -1 makes this timer fire once, after StartAfter milliseconds.
            Me.OneMinuteTimer = New System.Threading.Timer(AddressOf OneMinuteTimerCallback, Nothing, Me.StartAfter, -1)
            ' Fires every 2000 ms, with the first call 2000 ms after start.
            Me.RestCellsTimer = New System.Threading.Timer(AddressOf RestCellsTimerCallback, Nothing, 2000, 2000)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Passes the connection state from the connection event to do_con.
    ''' </summary>
    Private Sub EBConnection_Connected(sender As Object, connected As Boolean)
        do_con(connected)
    End Sub

    Public Sub do_con(connected As Object)
        If Me.InvokeRequired Then
            ' Invoke blocks the calling thread until do_con runs again on the UI thread, where
            ' InvokeRequired is False.
            Me.Invoke(New GeneralDelegate1(AddressOf do_con), New Object() {connected})
        Else
        End If
    End Sub


    ''' <summary>
    ''' In floating mode, only column 39 is shown, and only for an indices watchlist. In docked
    ''' mode, every column is hidden and then only symbol (0), arrow image (2) and bid/ask columns 7
    ''' and 9 are shown, and the side panel is hidden. Column 17 is hidden in both modes.
    ''' </summary>
    Private Sub HideExtraColumns(ByVal WlTypeDocked As Boolean)
        Try
            If WlTypeDocked = False Then 'For Floating Window
                If Me.IsIndicesWL Then
                    Me.WlGrid.DisplayLayout.Bands(0).Columns(39).Hidden = False
                End If

            Else
                For Index = 0 To Me.WlGrid.DisplayLayout.Bands(0).Columns.Count - 1
                    Me.WlGrid.DisplayLayout.Bands(0).Columns(Index).Hidden = True
                Next Index
                Me.WlGrid.DisplayLayout.Bands(0).Columns(0).Hidden = False
                Me.WlGrid.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Symbol"
                Me.WlGrid.DisplayLayout.Bands(0).Columns(0).Width = 75

                Me.WlGrid.DisplayLayout.Bands(0).Columns(2).Hidden = False
                Me.WlGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = " "
                Me.WlGrid.DisplayLayout.Bands(0).Columns(2).Width = 15

                Me.WlGrid.DisplayLayout.Bands(0).Columns(7).Hidden = False
                Me.WlGrid.DisplayLayout.Bands(0).Columns(7).Width = 68
                Me.WlGrid.DisplayLayout.Bands(0).Columns(9).Hidden = False
                Me.WlGrid.DisplayLayout.Bands(0).Columns(9).Width = 68
                Me.PnlMain.Visible = False

                ' The grid then resizes all columns to fill its width, starting from the widths
                ' set above.
                Me.WlGrid.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns


            End If

            Me.WlGrid.DisplayLayout.Bands(0).Columns(17).Hidden = True
        Catch ex As Exception

        End Try

    End Sub

    '    TickerID, strSymbol, strDesc, pClose, High, Low, Bid, BidVol, Offer, OfferVol, cPrice, Trades, Change, Percent, avgPrice, mVol, vChange, bidChange, askChange, openPositions, mValue
    Private Sub RearrangeColumns()

    End Sub

    ''' <summary>
    ''' On Error Resume Next skips any failing statement, so a bad update still reaches the
    ''' BeginInvoke below. Updates without a ticker ID are dropped. Rows with no alias go to
    ''' ProcessComingRows with -1, -1 and empty extra fields; rows with an alias go to
    ''' ProcessDataForFirstTime.
    ''' </summary>
    Public Sub Connection_WatchlistData(strSymbol As String, strSymbolAlias As String, strDesc As String, pClose As String, High As String, Low As String, Bid As String, BidVol As String, Offer As String, OfferVol As String, cPrice As String, Trades As String, Percent As String, mVolume As String, mValue As String, vChange As String, TickerID As String, AvgPrice As String, mkt As String, l52 As String, h52 As String, open As String)
        On Error Resume Next
        If TickerID = "" Then Exit Sub
        If strSymbolAlias = "" Then
            Me.ProcessComingRows(strSymbol, strSymbolAlias, strDesc, pClose, High, Low, Bid, BidVol, Offer, OfferVol, cPrice, Trades, Percent, mVolume, mValue, vChange, TickerID, AvgPrice, -1, -1, l52, h52, open, "", "", "", "", "", "", "", "")
        Else
            Me.ProcessDataForFirstTime(strSymbol, strSymbolAlias, strDesc, pClose, High, Low, Bid, BidVol, Offer, OfferVol, cPrice, Trades, Percent, mVolume, mValue, vChange, TickerID, AvgPrice, l52, h52, open)
        End If

        ' Each incoming update queues ColorAndAllign to run on the UI thread.
        Me.BeginInvoke(New System.Windows.Forms.MethodInvoker(AddressOf Me.ColorAndAllign))

    End Sub

    ''' <summary>
    ''' Returns False when the server, user name or user type is empty, or when the port is not
    ''' numeric. Otherwise it sends every grid row as "symbol@market," to the connection manager.
    ''' Symbols come from cell 1, and markets come from objTbl column 1 at the same row index, so
    ''' objTbl must list rows in grid order. For example, rows AAA/X and BBB/Y give "AAA@X,BBB@Y,".
    ''' </summary>
    Public Function ConnectToSolvovia() As Boolean
        Try
            If Master.StreamServer = "" OrElse Master.UserName = "" Then Return False
            If Master.UserType = "" Then Return False
            If Not IsNumeric(Master.StreamPort) Then Return False
            Dim markets As String
            If Not isCustomeWatchlist Then
                For marketCount = 0 To Me.WlGrid.Rows.Count - 1
                    markets += Me.WlGrid.Rows(marketCount).Cells(1).Value & "@" & Me.objTbl.Rows(marketCount).Item(1) & ","
                    ' Ticker IDs from cell 17 are appended to Me.ids with a leading comma. Me.ids
                    ' is not cleared first, so calling this again appends the same IDs a second
                    ' time. Tickers 5 and 7 add ",5,7".
                    Me.ids += "," & Me.WlGrid.Rows(marketCount).Cells(17).Value 'TICKER ID
                Next
                Me.listOfSymbol = markets
                Me.listOfTickers = Me.ids
                Master.objfrmConnectionManager.addMarkets(Me.MarketName, markets, Me.ids)
            Else
                For marketCount = 0 To Me.WlGrid.Rows.Count - 1
                    markets += Me.WlGrid.Rows(marketCount).Cells(1).Value & "@" & Me.objTbl.Rows(marketCount).Item(1) & ","
                Next
                Master.objfrmConnectionManager.addSMarket(Me.MarketName, markets)

            End If
            Return True
        Catch ex As Exception
            ' Any exception while building the lists or registering them returns False instead of
            ' propagating.
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Sets column-level appearance in band 0. Columns 0, 1, 11, 16 and 18 are bold at 8 pt. Bid
    ''' columns 7 and 8 are aqua, and ask columns 9 and 10 are red. Alignment depends on
    ''' Master.Lang: with 0, columns 0, 1 and 3 are left-aligned; otherwise they are centred. Column
    ''' 2 is always centred and every other column right-aligned.
    ''' </summary>
    Private Sub ColorAndAllign()
        Try
            Dim band As UltraGridBand
            band = Me.WlGrid.DisplayLayout.Bands(0)
            Dim Col As UltraGridColumn
            For Each Col In band.Columns
                If Col.Index = 11 Or Col.Index = 18 Or Col.Index = 16 Or Col.Index = 0 Or Col.Index = 1 Then
                    Col.CellAppearance.FontData.Bold = DefaultableBoolean.True
                    Col.CellAppearance.FontData.SizeInPoints = 8
                End If
                If Col.Index = 7 Or Col.Index = 8 Then
                    Col.CellAppearance.BackColor = Color.Aqua
                    Col.CellAppearance.BackColor2 = Color.Aqua
                End If
                If Col.Index = 9 Or Col.Index = 10 Then
                    Col.CellAppearance.BackColor = Color.Red
                    Col.CellAppearance.BackColor2 = Color.Red
                End If
                If Master.Lang = 0 Then
                    If Col.Index = 0 Or Col.Index = 1 Or Col.Index = 3 Then
                        Col.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
                    ElseIf Col.Index = 2 Then
                        Col.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                    Else
                        Col.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                    End If

                Else
                    If Col.Index = 0 Or Col.Index = 1 Or Col.Index = 3 Then
                        Col.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                    ElseIf Col.Index = 2 Then
                        Col.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                    Else
                        Col.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                    End If

                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Does nothing while docked. Otherwise it finds ColName in HiddenArr, unhides the column at
    ''' GetItemIndex(ColName) and removes the name from the list. The loop counter is the field HC,
    ''' so its value remains after the loop.
    ''' </summary>
    Private Sub DisplayHiddenColumn(ByVal ColName As String)
        If Me.WatchlistDocked = True Then Exit Sub
        For Me.HC = 0 To Me.HiddenArr.Count - 1
            If CStr(Me.HiddenArr(HC)) = ColName Then
                Me.WlGrid.DisplayLayout.Bands(0).Columns(Me.GetItemIndex(ColName)).Hidden = False
                Me.HiddenArr.RemoveAt(HC)
                ' Stopping right after RemoveAt avoids reading the list after its entries have
                ' shifted down by one.
                Exit For
            End If
        Next

    End Sub



End Class
End Namespace
