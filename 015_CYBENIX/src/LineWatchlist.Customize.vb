' Sets up and maintains the look of the watchlist grid. CustomizeAll loads a saved or default
' layout file chosen by language and market, then restyles headers, alignment and the CMAP
' progress-bar column, and sets Customized so later calls return at once. The cell-update handler
' colours a changed cell by comparing its new and original numeric values and blanks zero values,
' while ResetBC restores back colours from the template or from a reference cell of the same row.
' KeyUp copies the selected row into Cticker and PublicDiff, and Enter raises BuyEvent from
' Cticker. Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text
Imports ZalriVio.CybenixLib
Imports ZalriVio
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports System.Windows
Imports System.IO
Namespace CYBENIX
Partial Public Class LineWatchlist
    Inherits UserControl


    ''' <summary>
    ''' Runs its body once per control: Customized is set only near the end of the outer Try, so if
    ''' anything before that throws, the next call repeats the whole setup.
    ''' </summary>
    Public Sub CustomizeAll()
        If Customized Then
            Exit Sub
        End If
        ' HeadersDone stays False while the layout is rebuilt and returns to True only after the
        ' headers are styled; an exception before that point leaves it False.
        HeadersDone = False
        Try

            ' Indices watchlists skip layout loading and keep their current layout. Lang 1 selects
            ' the AR-suffixed files and any other value selects the plain ones; in both cases a
            ' saved console layout wins over the defaults.
            If Not IsIndicesWL Then
                If Master.Lang = 1 Then
                    If File.Exists(Master.SetFolder + "WLSettings2\ConsoleWLAR2.SET") Then
                        WlGrid.DisplayLayout.Load(Master.SetFolder + "WLSettings2\ConsoleWLAR2.SET")
                        If indicateToHideSec = True Then
                            indicateToHideSec = False
                        End If
                    Else
                        ' Compared case-insensitively under Option Compare Text, so "fxcom" also
                        ' selects the FX default.
                        If MarketName = "FXCOM" Then

                            ' The default files are loaded without an existence check; if one
                            ' fails to load, the empty Catch below absorbs it and the method
                            ' continues with the grid's current layout.
                            WlGrid.DisplayLayout.Load(Master.SetFolder + "WLSettings2\FXDEFWLAR2.SET")
                        Else
                            WlGrid.DisplayLayout.Load(Master.SetFolder + "WLSettings2\DEFWLAR2.SET")
                        End If
                    End If
                Else
                    If File.Exists(Master.SetFolder + "WLSettings2\ConsoleWL2.SET") Then
                        WlGrid.DisplayLayout.Load(Master.SetFolder + "WLSettings2\ConsoleWL2.SET")
                        If indicateToHideSec = True Then
                            indicateToHideSec = False
                        End If
                    Else
                        If MarketName = "FXCOM" Then

                            WlGrid.DisplayLayout.Load(Master.SetFolder + "WLSettings2\FXDEFWL2.SET")
                        Else
                            WlGrid.DisplayLayout.Load(Master.SetFolder + "WLSettings2\DEFWL2.SET")
                            ' Only the non-AR, non-FX default is copied, overwriting any earlier
                            ' copy; for example, MKTName "ABC" writes WLSettings2\ABCWL2.SET.
                            File.Copy(Master.SetFolder + "WLSettings2\DEFWL2.SET", Master.SetFolder + "WLSettings2\" & Me.MKTName & "WL2.SET", True)
                        End If


                    End If
                    ' AutoFitStyle is set only in the non-AR branch, so AR layouts keep whatever
                    ' fit style their file carries.
                    WlGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns


                End If
            End If

        Catch ex As Exception

        End Try


        ' Runs whether or not loading succeeded; the Reset calls return hover row, cell and header
        ' styling to the grid defaults, replacing whatever the loaded layout set.
        WlGrid.AllowDrop = True
        WlGrid.DisplayLayout.Override.ResetHotTrackRowAppearance()
        WlGrid.DisplayLayout.Override.ResetHotTrackRowCellAppearance()

        WlGrid.DisplayLayout.Override.ResetHotTrackHeaderAppearance()


        Try

            ' ClearHeaders runs after implementOurSort and removes the header images of columns 0
            ' to 18 and any sorted columns present at that point; a failure in either call is
            ' ignored.
            implementOurSort()
            ClearHeaders(True)
        Catch ex As Exception

        End Try
        Try
            ' Column 2's caption is blanked so that its header shows only the dir4 image assigned
            ' further down.
            DirectCast(WlGrid.DisplayLayout.Bands(0).Columns(2).Header, Infragistics.Win.UltraWinGrid.HeaderBase).Caption = ""
            DirectCast(WlGrid.DisplayLayout.Bands(0).Columns(22).Header, Infragistics.Win.UltraWinGrid.HeaderBase).Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            DirectCast(WlGrid.DisplayLayout.Bands(0).Columns(22).Header, Infragistics.Win.UltraWinGrid.HeaderBase).Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
            DirectCast(WlGrid.DisplayLayout.Bands(0).Columns(23).Header, Infragistics.Win.UltraWinGrid.HeaderBase).Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            DirectCast(WlGrid.DisplayLayout.Bands(0).Columns(23).Header, Infragistics.Win.UltraWinGrid.HeaderBase).Appearance.TextVAlign = Infragistics.Win.VAlign.Middle

            ' Columns 22 and 23 are right-aligned in ordinary watchlists and hidden in indices
            ' watchlists.
            If Not IsIndicesWL Then
                WlGrid.DisplayLayout.Bands(0).Columns(22).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                WlGrid.DisplayLayout.Bands(0).Columns(22).CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
                WlGrid.DisplayLayout.Bands(0).Columns(23).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                WlGrid.DisplayLayout.Bands(0).Columns(23).CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
            Else
                WlGrid.DisplayLayout.Bands(0).Columns(23).Hidden = True
                WlGrid.DisplayLayout.Bands(0).Columns(22).Hidden = True
            End If
            DirectCast(WlGrid.DisplayLayout.Bands(0).Columns(2).Header, Infragistics.Win.UltraWinGrid.HeaderBase).Appearance.Image = My.Resources.dir4
            DirectCast(WlGrid.DisplayLayout.Bands(0).Columns(2).Header, Infragistics.Win.UltraWinGrid.HeaderBase).Appearance.ImageHAlign = Infragistics.Win.HAlign.Center
            DirectCast(WlGrid.DisplayLayout.Bands(0).Columns(2).Header, Infragistics.Win.UltraWinGrid.HeaderBase).Appearance.ImageVAlign = Infragistics.Win.VAlign.Middle


            Try

                ' One progress-bar instance becomes the editor for every CMAP cell. The green fill
                ' is drawn over the red background, and the text template shows the cell value
                ' followed by %. If the CMAP column is absent, only this inner block is skipped.
                Dim progress As New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
                progress.Text = "[Value] %"
                progress.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
                progress.UseAppStyling = False
                progress.FillAppearance.BackColor = Color.Green
                progress.Appearance.BackColor = Color.Red
                progress.Appearance.ForeColor = Color.White

                WlGrid.DisplayLayout.Bands(0).Columns("CMAP").CellAppearance.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
                WlGrid.DisplayLayout.Bands(0).Columns("CMAP").CellAppearance.BackColor = Color.Red
                WlGrid.DisplayLayout.Bands(0).Columns("CMAP").CellAppearance.BorderColor = Color.White
                progress.Appearance.BackColor = Color.Red
                WlGrid.DisplayLayout.Bands(0).Columns("CMAP").EditorComponent = progress

            Catch ex As Exception

            End Try


            WlGrid.DisplayLayout.Bands(0).Override.AllowRowLayoutColMoving = CType(3, Infragistics.Win.Layout.GridBagLayoutAllowMoving)

            ' The override sets the default header alignment, and the loop below also sets it on
            ' each column header, so alignments loaded from the layout file are replaced.
            WlGrid.DisplayLayout.Override.HeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            WlGrid.DisplayLayout.Override.HeaderAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
            Dim col As UltraGridColumn
            For Each col In WlGrid.DisplayLayout.Bands(0).Columns
                DirectCast(col.Header, Infragistics.Win.UltraWinGrid.HeaderBase).Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
                DirectCast(col.Header, Infragistics.Win.UltraWinGrid.HeaderBase).Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            Next

            Try
                ' Once this is set, CustomizeAll returns immediately on every later call.
                Customized = True
                WlGrid.AllowDrop = True
            Catch ex As Exception

            End Try
            HeadersDone = True
            WlGrid.DisplayLayout.UseFixedHeaders = False
            WlGrid.AllowDrop = True
            WlGrid.AllowDrop = True
            ' Clicking any cell selects its whole row, and WlGrid_KeyUp reads the selection
            ' through Selected.Rows.
            WlGrid.DisplayLayout.Override.CellClickAction = CellClickAction.RowSelect
        Catch EX As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Returns True only when light.txt in the current directory contains exactly "T", matched
    ''' case-insensitively, so "t" also counts but "T" followed by a newline does not. If the file
    ''' cannot be opened, the exception is caught and the function reaches its end, returning the
    ''' Boolean default False.
    ''' </summary>
    Private Function ChkIfLight() As Boolean
        Try
            Using fs As New System.IO.FileStream(Environment.CurrentDirectory + "\light.txt", FileMode.Open)
                Using s As New System.IO.StreamReader(fs)
                    If s.ReadToEnd = "T" Then
                        Return True
                    Else
                        Return False
                    End If
                End Using
            End Using
        Catch ex As Exception

        End Try


    End Function


    Private Sub RedrawDirection()
    End Sub

    ''' <summary>
    ''' r and c are untyped, so they arrive as Object and the comparisons are late-bound. Examples:
    ''' ResetBC(3, 9) with distinct bid/ask colours gives row 3, column 9 PAskBackColor; ResetBC(3,
    ''' 12) copies cell 0's back colour of row 3. An out-of-range row or column is swallowed by the
    ''' Catch.
    ''' </summary>
    Private Sub ResetBC(ByVal r, ByVal c)
        Try
            'this sub is for setting back the bc of bid or ask and volumes bid or ask to the default mode. 
            'pramters that it gets  r as the number of row that we need to reset back.    c the number of columns.
            If (c = 9 Or c = 10 Or c = 7 Or c = 8) Then
                If Master.WLtemplateDefault.IsBidAskHaveDiffrentColor Then
                    Select Case c
                        Case 7
                            WlGrid.Rows(r).Cells(c).Appearance.BackColor = Master.WLtemplateDefault.PBidBackColor
                        Case 8
                            WlGrid.Rows(r).Cells(c).Appearance.BackColor = Master.WLtemplateDefault.PBidVolBackColor
                        Case 9
                            WlGrid.Rows(r).Cells(c).Appearance.BackColor = Master.WLtemplateDefault.PAskBackColor
                        Case 10
                            WlGrid.Rows(r).Cells(c).Appearance.BackColor = Master.WLtemplateDefault.PAskVolBackColor
                    End Select

                Else
                    WlGrid.Rows(r).Cells(c).Appearance.BackColor = WlGrid.Rows(r).Cells(1).Appearance.BackColor
                End If
            Else
                WlGrid.Rows(r).Cells(c).Appearance.BackColor = WlGrid.Rows(r).Cells(0).Appearance.BackColor
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ResetBC2(ByVal r, ByVal c)
    End Sub
    ''' <summary>
    ''' The loop assumes at least 19 columns; with fewer, it throws at the first missing index and
    ''' SortedColumns.Clear is skipped.
    ''' </summary>
    Private Sub ClearHeaders(ByVal InDec As Boolean)

        Try

            For i As Integer = 0 To 18
                DirectCast(WlGrid.DisplayLayout.Bands(0).Columns(i).Header, Infragistics.Win.UltraWinGrid.HeaderBase).Appearance.Image = Nothing
            Next

            WlGrid.DisplayLayout.Bands(0).SortedColumns.Clear()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Two separate Try blocks let the zero-blanking below run even if the colouring block throws.
    ''' Columns 5 and 6 turn light yellow on every update, whatever the value.
    ''' </summary>
    Private Sub WlGrid_AfterCellUpdate2(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs)
        Try
            Select Case e.Cell.Column.Index
                Case 5, 6
                    e.Cell.Appearance.BackColor = Color.LightYellow
                    SetValue(e.Cell.Row.Index, e.Cell.Column.Index)


                Case 7, 9, 10, 8, 11
                    Dim oVal
                    Dim nVal

                    ' DBNull, "" and " " count as 0. Other values go through Val, which reads the
                    ' leading number: "12.5x" gives 12.5 and "abc" gives 0.
                    If Not IsDBNull(e.Cell.Value) Then


                        If e.Cell.Value = "" Or e.Cell.Value = " " Then
                            nVal = 0
                        Else
                            If IsDBNull(e.Cell.Value) Then
                                nVal = 0
                            Else
                                nVal = Val(e.Cell.Value)
                            End If


                        End If
                    Else
                        nVal = 0
                    End If


                    If Not IsDBNull(e.Cell.OriginalValue) Then
                        If e.Cell.OriginalValue = "" Or e.Cell.OriginalValue = " " Then
                            oVal = 0
                        Else
                            If IsDBNull(e.Cell.OriginalValue) Then
                                oVal = 0
                            Else
                                oVal = Val(e.Cell.OriginalValue)
                            End If
                        End If

                    Else
                        oVal = 0
                    End If

                    ' For example, an original of "10" and a new value of "12.5" give 10 < 12.5,
                    ' so the cell turns light green. A fall turns it light red, and equal values
                    ' leave the colour unchanged without calling SetValue.
                    If oVal < nVal Then
                        e.Cell.Appearance.BackColor = Color.LightGreen
                        SetValue(e.Cell.Row.Index, e.Cell.Column.Index)

                    ElseIf oVal > nVal Then

                        e.Cell.Appearance.BackColor = Color.FromArgb(255, 192, 192)
                        SetValue(e.Cell.Row.Index, e.Cell.Column.Index)
                    End If
            End Select
        Catch ex As Exception

        End Try
        ' Column 11 is made bold and the other listed columns non-bold. In all of them, a value
        ' that Val reads as 0 is replaced with DBNull so the cell shows empty.
        Try
            Select Case e.Cell.Column.Index
                Case 11
                    e.Cell.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                    If Not IsDBNull(e.Cell.Value) Then
                        If Val(e.Cell.Value) = 0 Then
                            e.Cell.Value = DBNull.Value
                        End If
                    End If
                Case 4, 5, 6, 7, 8, 9, 10, 12, 13, 14, 15, 16, 18
                    e.Cell.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False
                    If Not IsDBNull(e.Cell.Value) Then
                        If Val(e.Cell.Value) = 0 Then
                            e.Cell.Value = DBNull.Value
                        End If
                    End If
            End Select
        Catch EX As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Up and Down copy the newly selected first row into Cticker and record its symbol and ticker
    ''' in PublicDiff for use elsewhere.
    ''' </summary>
    Private Sub WlGrid_KeyUp(sender As Object, e As KeyEventArgs) Handles WlGrid.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            If WlGrid.Selected.Rows.Count > 0 Then
                Cticker.SymbolName = WlGrid.Selected.Rows(0).Cells(1).Value
                Cticker.SymbolAlias = WlGrid.Selected.Rows(0).Cells(0).Value
                Cticker.TickerID = WlGrid.Selected.Rows(0).Cells(17).Value
                Cticker.ask = WlGrid.Selected.Rows(0).Cells(9).Value
                Cticker.bid = WlGrid.Selected.Rows(0).Cells(7).Value
                Cticker.trades = WlGrid.Selected.Rows(0).Cells(12).Value
                Cticker.vol = WlGrid.Selected.Rows(0).Cells(14).Value
                Cticker.last = WlGrid.Selected.Rows(0).Cells(11).Value
                Cticker.ch = WlGrid.Selected.Rows(0).Cells(16).Value
                Cticker.per = WlGrid.Selected.Rows(0).Cells(13).Value
                PublicDiff.LastSelectedSymbol = Cticker.SymbolName
                PublicDiff.LastSelectedTicker = Cticker.TickerID
            End If
        End If
        ' Enter does not reread the grid; it raises BuyEvent with whatever symbol and ticker
        ' Cticker holds at that moment.
        If e.KeyCode = Keys.Enter Then
            RaiseEvent BuyEvent(Cticker.SymbolName, Cticker.TickerID)
        End If

    End Sub


End Class

End Namespace
