' Shows a rolling tape of market trades in an Infragistics grid, one row per detected trade with
' the newest at the top. ExtraWL receives quote snapshots, packs them into a RowData and posts
' them to the UI thread. ActionProcessRow derives each trade's quantity by subtracting the
' symbol's last stored cumulative volume, colours the price cell by comparing it with the ticker's
' last price, and trims the table to about 200 rows. LoadMe sets the layout, subscribes to
' template changes and calls DoLookup to bind the grid. Option Compare Text makes string
' comparisons such as the language check and InStr case-insensitive.
Option Compare Text
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Namespace CYBENIX
Public Class MKTRealTimes
    Public LastTrades As Long
    Public LastOverallQty As Long
    Dim WinsockMessageQ As String
    Dim ds As New MpTrades
    Dim LastSelectedRow As Integer
    Dim LookupTickerID As Integer
    Public OutCalled As Boolean
    ''' <summary>
    ''' Maps each trimmed symbol to its last recorded cumulative volume, so the next snapshot's
    ''' volume minus this value gives the traded quantity.
    ''' </summary>
    Dim HTbl As New Hashtable()
    Public mymkt As String
    ''' <summary>
    ''' Maps each TickerId to its last price, used to choose the up or down colour for the next row
    ''' of that ticker.
    ''' </summary>
    Dim PriceHashTable As New Hashtable()
    Dim firstTime As Boolean = True

    Private dv As New DataView
    Private appearancePickerForm As frmAppearancePicker = Nothing
    Public CustomFilterOpened As Boolean = False

    ''' <summary>
    ''' Empties both tables before rebinding, so the tape and the volume baselines in the table
    ''' start fresh; column 3 is hidden again after binding.
    ''' </summary>
    Public Sub DoLookup()
        ds.Mtrades.Clear()
        ds.MkP.Clear()
        Igrid1.DataSource = ds.MkP

        Igrid1.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Igrid1.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Igrid1.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Igrid1.DisplayLayout.Bands(0).Columns(3).Hidden = True
    End Sub







    ''' <summary>
    ''' Runs on the feed's thread. Only the fields copied into RowData reach the grid. Snapshots
    ''' that arrive while the form is hidden are dropped, so their volume never becomes the stored
    ''' baseline.
    ''' </summary>
    Public Sub ExtraWL(ByVal strSymbol As String, ByVal strSymbolAlias As String, _
strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, _
    ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, _
    ByVal OfferVol As String, ByVal cPrice As String, _
    ByVal Trades As String, ByVal Percent As String, _
    ByVal mVolume As String, ByVal mValue As String, _
    ByVal vChange As Double, ByVal TickerID As Integer, ByVal AvgPrice As String, ByVal mkt As String, ByVal shares As String, ByVal avgcost As String, ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String)
        If Not Me.Visible Then Exit Sub
        Dim Rw As New WatchList2.RowData
        Rw.avgCost = avgcost
        Rw.AvgPrice = AvgPrice
        Rw.Bid = Bid
        Rw.BidVol = BidVol
        Rw.cPrice = cPrice
        Rw.desc = strDesc
        Rw.High = High
        Rw.Low = Low
        Rw.mValue = mValue
        Rw.mVolume = mVolume
        Rw.Offer = Offer
        Rw.OfferVol = OfferVol
        Rw.pClose = pClose
        Rw.Percent = Percent
        Rw.Shares = shares
        Rw.symbol = strSymbol
        Rw.SymbolAlias = strSymbolAlias
        Rw.TickerId = TickerID
        Rw.Trades = Trades
        Rw.vChange = vChange

        Try
            ' BeginInvoke queues the row on the UI thread and returns at once. Any exception it
            ' raises, such as when the window handle does not exist yet, is swallowed and that
            ' snapshot is lost.
            Me.BeginInvoke(New Action(Of WatchList2.RowData)(AddressOf ActionProcessRow), Rw)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Handles one snapshot. The first time a symbol is seen it only records the volume and price
    ''' baselines and adds no row. Later snapshots add a row only when the price is positive, the
    ''' ticker is not in GeneralIndexTable, the alias has no "^", and the volume grew.
    ''' </summary>
    Sub ActionProcessRow(ByVal Rw As WatchList2.RowData)
        ' Static, so the counter in column 5 keeps growing across calls for the life of the form.
        ' It rises by 4 for each added row, because of the two increments below.
        Static seqNo As Integer
        If Igrid1.InvokeRequired Then
            Igrid1.Invoke(New Definitions.GeneralDelegate3(AddressOf ActionProcessRow), Rw)
            Exit Sub
        End If
        Try
            ' Serialises access to the two hashtables and the grid if this is ever entered from
            ' more than one thread.
            SyncLock ds
                If HTbl.ContainsKey(Trim(Rw.symbol)) Then
                    Rw.SymbolAlias = Master.TIDVSSymbol(Rw.TickerId).ToString
                    Rw.desc = Master.TidVsDesc(Rw.TickerId).ToString
                    If Rw.desc Is Nothing Then Rw.desc = Rw.SymbolAlias
                    If Rw.desc.Length < 2 Then Rw.desc = Rw.SymbolAlias
                    ' Worked example: the stored volume is 10000 and the new mVolume is "10,500".
                    ' After NoCommas and Val the quantity is 10500 − 10000 = 500, formatted as
                    ' "500".
                    LastOverallQty = Val(HTbl(Trim(Rw.symbol)))
                    Dim strArr(5) As String
                    ' The time column is local time shifted by Master.DiffTime minutes.
                    strArr(0) = Now.AddMinutes(Master.DiffTime).ToString("HH:mm:ss")
                    strArr(1) = Rw.cPrice
                    strArr(2) = Format(Val(Master.NoCommas(Rw.mVolume)) - Me.LastOverallQty, "#,#0.########")
                    strArr(3) = Rw.SymbolAlias
                    strArr(4) = Rw.desc
                    ' Each early exit here happens before HTbl is updated. A skipped snapshot
                    ' therefore leaves the old baseline in place, and the next accepted row's
                    ' quantity also includes its volume.
                    If Val(strArr(1)) <= 0 Then Exit Sub
                    If Master.GeneralIndexTable.ContainsKey(Rw.TickerId) Then Exit Sub
                    If InStr(Rw.SymbolAlias, "^") > 0 Then
                        Rw.cPrice = ""
                        Exit Sub
                    End If
                    If strArr(2) Is Nothing Then Exit Sub
                    If Val(Master.NoCommas(strArr(2))) <= 0 Then Exit Sub

                    ' Cell order: 0 time, 1 price, 2 alias, 3 description (the hidden column), 4
                    ' quantity, 5 sequence number.
                    Dim r As UltraGridRow = Igrid1.DisplayLayout.Bands(0).AddNew
                    r.Cells(0).SetValue(strArr(0), False)
                    r.Cells(1).SetValue(CStr(strArr(1)), False)
                    r.Cells(2).SetValue(strArr(3), False)
                    r.Cells(3).SetValue(strArr(4), False)
                    r.Cells(4).SetValue(strArr(2), False)
                    r.Cells(5).SetValue(seqNo, False)

                    ' AddNew appends at the bottom; moving the row to index 0 puts the newest
                    ' trade at the top, and it is then scrolled into view.
                    r.ParentCollection.Move(r, 0)
                    Igrid1.ActiveRowScrollRegion.ScrollRowIntoView(r)
                    seqNo += 2
                    ' The volume baseline moves forward only after a row is actually added.
                    HTbl(Trim(Rw.symbol)) = Val(StripCommas(Rw.mVolume))
                    seqNo += 2
                    ' Once the bound table holds more than 200 rows, the oldest row at the
                    ' bottom is removed for every new trade, so the count stays near that limit.
                    If ds.MkP.Rows.Count > 200 Then
                        ' Deletes the last grid row, which is the oldest after the move above.
                        ' False suppresses the confirmation prompt.
                        Igrid1.Rows(Igrid1.Rows.Count - 1).Delete(False)
                    End If
                    ' Clears the activation and selection that AddNew leaves on the new row, so it
                    ' does not appear selected.
                    If Not Igrid1.ActiveRow Is Nothing Then
                        Igrid1.ActiveRow.Activated = False
                    End If


                    Igrid1.Selected.Rows.Clear()

                    If Me.firstTime = True Then
                        LastSelectedRow = 0
                        firstTime = False
                    End If

                    ' Keeps LastSelectedRow below the 200-row limit.
                    If LastSelectedRow >= 199 Then
                        LastSelectedRow = 195
                    End If

                    Dim prevPrice As Double
                    Dim currentPrice As Double
                    ' Example: a previous price of "1.20" and a current price of "1.25" take the
                    ' up branch and get PBlinkingUpBackColor. Equal prices leave the cell with the
                    ' band's default appearance.
                    prevPrice = Val(PriceHashTable.Item(Rw.TickerId).ToString().Replace(",", ""))
                    currentPrice = Val(Rw.cPrice.Replace(",", ""))

                    If prevPrice = currentPrice Then
                    ElseIf (prevPrice < currentPrice) Then
                        r.Cells(1).Appearance.BackColor = Master.WLtemplateDefault.PBlinkingUpBackColor
                        r.Cells(1).Appearance.BackColor2 = Color.Transparent
                        r.Cells(1).Appearance.BackGradientStyle = CType(8, GradientStyle)


                    Else
                        r.Cells(1).Appearance.BackColor = Master.WLtemplateDefault.PBlinkingDownBackColor
                        r.Cells(1).Appearance.BackColor2 = Color.Transparent
                        r.Cells(1).Appearance.BackGradientStyle = CType(8, GradientStyle)


                    End If

                    PriceHashTable.Item(Rw.TickerId) = currentPrice
                Else
                    ' First sighting of a symbol: both baselines are stored and no row is shown.
                    ' Add throws if the TickerId is already in PriceHashTable; the Catch below
                    ' logs it.
                    HTbl.Add(Trim(Rw.symbol), Val(StripCommas(Rw.mVolume)))
                    PriceHashTable.Add(Rw.TickerId, Val(Rw.cPrice.Replace(",", "")))
                End If
            End SyncLock



        Catch ex As Exception
            ' Every failure in this method goes only to the console, and that snapshot produces no
            ' row.
            Console.WriteLine("Problem  in Market Trades : " + ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Acts only for "ar-JO", matched case-insensitively under Option Compare Text; other values
    ''' change nothing.
    ''' </summary>
    Public Sub ChangeLanguage(ByVal lang As String)
        If lang = "ar-JO" Then
            Try
                Dim ct As Control
                For Each ct In Me.Controls
                    Dim ctlResources As _
                        New System.ComponentModel.ComponentResourceManager(GetType(frmMarketTrades))
                    ' Applies the frmMarketTrades resources for the new culture to each top-level
                    ' control, matched by control name.
                    ctlResources.ApplyResources(ct, ct.Name, New Globalization.CultureInfo(lang))
                Next
                Igrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "الوقت"
                Igrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "السعر"
                Igrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "الرمز"
                Igrid1.DisplayLayout.Bands(0).Columns(3).Header.Caption = "الاسم"
                Igrid1.DisplayLayout.Bands(0).Columns(4).Header.Caption = "الكمية"
                Dim newCulture As New Globalization.CultureInfo(lang)
                Dim resources As _
                        New System.ComponentModel.ComponentResourceManager(Me.GetType())
                ' Changes the culture of the calling thread, so later formatting and resource
                ' lookups on that thread use Arabic culture. The column captions are set directly
                ' above.
                Threading.Thread.CurrentThread.CurrentUICulture = newCulture
                Threading.Thread.CurrentThread.CurrentCulture = newCulture
            Catch ex As Exception
            End Try
        End If
    End Sub


    Private Sub MKTRealTimes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Applies the current template before first display; column 3 stays hidden.
        ReflictTemplateView()
        Igrid1.DisplayLayout.Bands(0).Columns(3).Hidden = True



    End Sub

    ''' <summary>
    ''' Each of the first three columns gets a quarter of the grid's current width. DoLookup runs
    ''' last, so the grid binding is rebuilt after this layout work.
    ''' </summary>
    Public Sub LoadMe()

        Igrid1.DisplayLayout.Bands(0).Columns(0).Width = Val(Igrid1.Width / 4)
        ' Removing before adding keeps exactly one subscription, even when LoadMe is called more
        ' than once.
        RemoveHandler Master.ReflictTemplateToMO, AddressOf ReflictTemplateView
        AddHandler Master.ReflictTemplateToMO, AddressOf ReflictTemplateView
        Igrid1.DisplayLayout.Bands(0).Columns(3).Hidden = True
        Igrid1.DisplayLayout.Bands(0).Columns(1).Width = Val(Igrid1.Width / 4)
        Igrid1.DisplayLayout.Bands(0).Columns(2).Width = Val(Igrid1.Width / 4)
        Igrid1.DisplayLayout.Bands(0).Columns(3).Hidden = True
        Igrid1.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        ' Arabic captions for the five columns, in the same order as the cell mapping in
        ' ActionProcessRow.
        If Master.Lang = enumLanguage.arabic Then
            Try
                Igrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "الوقت"
                Igrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "السعر"
                Igrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "الرمز"
                Igrid1.DisplayLayout.Bands(0).Columns(3).Header.Caption = "الاسم"
                Igrid1.DisplayLayout.Bands(0).Columns(4).Header.Caption = "الكمية"
            Catch ex As Exception
            End Try
        End If
        DoLookup()

    End Sub

    ''' <summary>
    ''' Copies the template's fonts, colours and borders to the grid; it runs at load and whenever
    ''' Master raises ReflictTemplateToMO. Filtered-in cells take the "down" blink colours. Any
    ''' failure is swallowed, leaving the settings applied up to that point.
    ''' </summary>
    Sub ReflictTemplateView()
        Try
            Igrid1.DisplayLayout.Bands(0).Override.RowAppearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
            Igrid1.DisplayLayout.Bands(0).Override.RowAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
            Igrid1.DisplayLayout.Bands(0).Override.RowAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            Igrid1.DisplayLayout.Bands(0).Override.RowAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
            Igrid1.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
            Igrid1.DisplayLayout.Bands(0).Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
            Igrid1.DisplayLayout.Bands(0).Override.BorderStyleCell = Master.WLtemplateDefault.BorderStyle

            Igrid1.DisplayLayout.Bands(0).Override.HeaderAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            Igrid1.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
            Igrid1.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor2 = Master.WLtemplateDefault.PRowBackground
            Igrid1.DisplayLayout.Override.FilteredInCellAppearance.BackColor = Master.WLtemplateDefault.PBlinkingDownBackColor
            Igrid1.DisplayLayout.Override.FilteredInCellAppearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
            Igrid1.DisplayLayout.Override.AllowRowLayoutCellSizing = CType(2, Infragistics.Win.UltraWinGrid.RowLayoutSizing)
            Igrid1.DisplayLayout.Appearance.BackColor = Master.WLtemplateDefault.AreaBehindGrid
            Igrid1.DisplayLayout.Appearance.BackColor2 = Master.WLtemplateDefault.AreaBehindGrid2
            Dim apr As New System.Windows.Forms.Appearance
            Igrid1.DisplayLayout.Override.ActiveAppearancesEnabled = DefaultableBoolean.False
            ' This True is overridden within the With block below, where selected and active
            ' appearances both end up disabled.
            Igrid1.DisplayLayout.Override.SelectedAppearancesEnabled = DefaultableBoolean.[True]
            Igrid1.DisplayLayout.Override.HotTrackRowCellAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
            Igrid1.DisplayLayout.Override.HotTrackRowCellAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            Igrid1.DisplayLayout.Override.HotTrackRowCellAppearance.BackGradientStyle = CType(11, Infragistics.Win.GradientStyle)


            ' Resets the hot-track, active and selected appearances to their defaults after the
            ' hot-track row colours are set above.
            With Me.Igrid1
                .DisplayLayout.Override.ResetHotTrackCellAppearance()
                .DisplayLayout.Override.ResetHotTrackRowAppearance()
                .DisplayLayout.Override.ResetHotTrackRowSelectorAppearance()
                .DisplayLayout.Override.ResetHotTrackRowSelectorAppearance()
                .DisplayLayout.Override.ResetActiveRowAppearance()
                .DisplayLayout.Override.ResetActiveCellAppearance()
                .DisplayLayout.Override.ResetSelectedRowAppearance()
                .DisplayLayout.Override.ResetSelectedCellAppearance()
                .DisplayLayout.Override.ResetSelectedAppearancesEnabled()
                .DisplayLayout.Override.ActiveAppearancesEnabled = DefaultableBoolean.[False]
                .DisplayLayout.SelectionOverlayBorderColor = System.Drawing.SystemColors.Highlight
                .DisplayLayout.Override.SelectedAppearancesEnabled = DefaultableBoolean.[False]
                .DisplayLayout.Override.ActiveAppearancesEnabled = DefaultableBoolean.[False]

            End With
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Closes and disposes any previous picker first, so at most one picker exists at a time.
    ''' </summary>
    Private Sub CreateAppearancePicker()
        If appearancePickerForm IsNot Nothing Then
            appearancePickerForm.Close()
            appearancePickerForm.Dispose()
        End If

        appearancePickerForm = New frmAppearancePicker()

    End Sub

    Private Sub FilteredInCellFormatToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FilteredInCellFormatToolStripMenuItem.Click
        Me.CreateAppearancePicker()

        ' Hands the live filtered-in and filtered-out appearance objects to the picker, so that
        ' edits made there apply to this grid.
        appearancePickerForm.ShowMe(Igrid1.DisplayLayout.Override.FilteredInCellAppearance, Igrid1.DisplayLayout.Override.FilteredOutCellAppearance, "Format Appearance")

    End Sub
    Private Sub FilteredOutCellFormatToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FilteredOutCellFormatToolStripMenuItem.Click
    End Sub

    Private Sub ResetAllFiltersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetAllFiltersToolStripMenuItem.Click
        'reset all filters for the given Band of this grid

        Dim columnFilters As ColumnFiltersCollection = Me.Igrid1.DisplayLayout.Bands(0).ColumnFilters
        ' Clears every column filter on band 0, the only band this grid binds.
        columnFilters.ClearAllFilters()
    End Sub

    Private Sub Igrid1_BeforeCustomRowFilterDialog(sender As Object, e As BeforeCustomRowFilterDialogEventArgs) Handles Igrid1.BeforeCustomRowFilterDialog
        ' Makes the custom filter dialog open above the other windows.
        CType(e.CustomRowFiltersDialog, Form).TopMost = True

    End Sub

    Private Sub Igrid1_AfterRowFilterChanged(sender As Object, e As AfterRowFilterChangedEventArgs) Handles Igrid1.AfterRowFilterChanged

    End Sub

    ''' <summary>
    ''' Detaches from Master's template event, so a disposed form is not called back or kept alive
    ''' by that subscription.
    ''' </summary>
    Private Sub MKTRealTimes_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler Master.ReflictTemplateToMO, AddressOf ReflictTemplateView

    End Sub
End Class
End Namespace
