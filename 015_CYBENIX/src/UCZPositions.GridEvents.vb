' Handles events for the UltraGrid2 grid of positions and keeps its layout and context menu in
' step with the user's actions. Mouse and row-activation handlers store the clicked row in
' Selected_Row and show its symbol in SymName. The right-click path also decides which MenStrp
' items are visible before the menu opens. searchForSymbolInMyWatchlist reads the grid's symbol
' and market columns and passes them to objfrmConnectionManager, guarded by the portFolioCalled
' flag. Option Compare Text makes the string comparisons below case-insensitive.
Option Compare Text

Imports System.IO
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Newtonsoft.Json
Imports ZalriVio

Namespace CYBENIX
Partial Public Class UCZPositions
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Builds a list such as "A@DFM,B@ADX," from columns 1 and 2 of each row. Once updatelist has
    ''' run, portFolioCalled makes every later call exit at once. If a cell is Nothing, the loop
    ''' stops at that row and the list gathered so far is still sent.
    ''' </summary>
    Public Sub searchForSymbolInMyWatchlist(ByVal obj As Object)
        If portFolioCalled = True Then Exit Sub
        Dim i As Integer
        Dim IsSymbolfound As Boolean = False
        Dim strSymbolList As String = ""
        Try

            For i = 0 To UltraGrid2.Rows.Count - 1
                Dim str As String = UltraGrid2.Rows(i).Cells(1).Value.ToString
                Dim str2 As String = UltraGrid2.Rows(i).Cells(2).Value.ToString
                strSymbolList = strSymbolList & str & "@" & str2 & ","
            Next
        Catch ex1 As Exception

        End Try
        ' An empty grid calls AddPortfolio with a fixed symbol and market instead, and leaves
        ' portFolioCalled False, so the next call checks the grid again.
        If UltraGrid2.Rows.Count = 0 Then
            objfrmConnectionManager.AddPortfolio("Emaar", "DFM")
            Exit Sub


        End If
        objfrmConnectionManager.updatelist(strSymbolList, obj)
        portFolioCalled = True
        Exit Sub

    End Sub


    ''' <summary>
    ''' Only sets UltraGrid2 scrolling properties; ColumnScrollbarSmallChange sets the step of the
    ''' horizontal scrollbar's arrow buttons to 100.
    ''' </summary>
    Public Sub FixScrolling()
        With UltraGrid2
            'Fix the scrollbar
            .DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Deferred
            .DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
            .DisplayLayout.Scrollbars = Infragistics.Win.UltraWinGrid.Scrollbars.Automatic
            .DisplayLayout.ColumnScrollbarSmallChange = 100
            .DisplayLayout.UseScrollWindow = Infragistics.Win.UltraWinGrid.UseScrollWindow.None
            .DisplayLayout.ScrollBarLook.ScrollBarArrowStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarArrowStyle.BothAtLeftTop
        End With
    End Sub

    ''' <summary>
    ''' Keeps Selected_Row in step when a row is activated without going through the MouseDown path.
    ''' </summary>
    Private Sub UltraGrid2_AfterRowActivate(sender As Object, e As EventArgs) _
        Handles UltraGrid2.AfterRowActivate
        Selected_Row = UltraGrid2.ActiveRow
    End Sub
    ''' <summary>
    ''' For the three price columns, both values are compared after removing thousands separators.
    ''' For example, an old "1,250.5" (1250.5) and a new "1,251" (1251) give the up colour. Equal
    ''' values leave the colour unchanged, and Val reads a blank value as 0.
    ''' </summary>
    Private Sub UltraGrid2_BeforeCellUpdate(sender As Object, e As Infragistics.Win.UltraWinGrid.BeforeCellUpdateEventArgs) _
       Handles UltraGrid2.BeforeCellUpdate
        Dim key$ = e.Cell.Column.Key.ToLower
        If key = "lastbid" OrElse key = "lastask" OrElse key = "price" Then
            If Val(e.NewValue.ToString.Replace(",", "")) > Val(e.Cell.Value.ToString.Replace(",", "")) Then
                e.Cell.Appearance.BackColor = WLtemplateDefault.PBlinkingUpBackColor
                SetValue(e.Cell.Row.Index, e.Cell.Column.Index)
            ElseIf Val(e.NewValue.ToString.Replace(",", "")) < Val(e.Cell.Value.ToString.Replace(",", "")) Then
                e.Cell.Appearance.BackColor = WLtemplateDefault.PBlinkingDownBackColor
                SetValue(e.Cell.Row.Index, e.Cell.Column.Index)
            End If
        End If
    End Sub



    ''' <summary>
    ''' Cancelling suppresses the grid's own error display for data errors.
    ''' </summary>
    Private Sub UltraGrid2_Error(sender As Object, e As Infragistics.Win.UltraWinGrid.ErrorEventArgs) _
        Handles UltraGrid2.Error
        e.Cancel = True
    End Sub


    ''' <summary>
    ''' Copies the default layout file over the working file and reloads it. A failure is logged and
    ''' the method carries on. The overrides set at the end always apply, even after a failed load.
    ''' </summary>
    Public Sub ResetLayout()
        Try
            File.Copy(MyDataPath & "PosDEFN.17.xml", MyDataPath & "Pos.17.xml", True)
            UltraGrid2.DisplayLayout.Load(MyDataPath & "Pos.17.xml", PropertyCategories.All)
        Catch ex As Exception
            Logger(Name, Now, ex.ToString)
        End Try
        Try
            ReflictTemplateView()
        Catch ex As Exception

        End Try
        UltraGrid2.DisplayLayout.Override.AllowColMoving = AllowColMoving.WithinBand
        UltraGrid2.DisplayLayout.Override.AllowRowLayoutColMoving = Infragistics.Win.Layout.GridBagLayoutAllowMoving.AllowAll
        UltraGrid2.DisplayLayout.Bands(0).LevelCount = 1
        UltraGrid2.DisplayLayout.Bands(0).RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.None
    End Sub
    Private Sub UltraGrid2_ExternalSummaryValueRequested(sender As Object, e As Infragistics.Win.UltraWinGrid.ExternalSummaryValueEventArgs) _
        Handles UltraGrid2.ExternalSummaryValueRequested


    End Sub
    ''' <summary>
    ''' The late-bound sender copies the selected-cell appearance onto selected rows, so a
    ''' right-clicked row looks like a selected cell.
    ''' </summary>
    Private Sub UltraGrid2_MouseClick(sender As Object, e As MouseEventArgs) Handles UltraGrid2.MouseClick

        If e.Button = Windows.Forms.MouseButtons.Right Then

            sender.DisplayLayout.Override.SelectedRowAppearance = sender.DisplayLayout.Override.SelectedCellAppearance
        End If
    End Sub
    ''' <summary>
    ''' Both buttons hit-test the click point to find the cell and row, toggle that row's selection,
    ''' and set Selected_Row and SymName. A click outside any cell leaves Cell as Nothing; the outer
    ''' Try then catches the exception and skips the rest.
    ''' </summary>
    Private Sub UltraGrid2_MouseDown(sender As Object, e As MouseEventArgs) _
                                    Handles UltraGrid2.MouseDown

        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then

                UltraGrid2.Selected.Rows.Clear()
                ' Processes pending window messages, which can run other handlers, before the
                ' layouts are reset and the hit test runs.
                Application.DoEvents()
                UltraGrid2.ResetLayouts()
                Dim MousePoint As New Point(e.X, e.Y)
                Dim Element As UIElement = CType(sender, UltraWinGrid.UltraGrid).DisplayLayout.UIElement.ElementFromPoint(MousePoint)
                Dim Cell As Infragistics.Win.UltraWinGrid.UltraGridCell = DirectCast(Element.GetContext(GetType(UltraGridCell)), UltraGridCell)
                Cell.Row.Selected = Not Cell.Row.Selected
                Selected_Row = DirectCast(Element.GetContext(GetType(UltraGridRow)), UltraGridRow)
                Me.SymName.Text = CType(Selected_Row.Cells(1).Value, String)
                sender.DisplayLayout.Override.SelectedRowAppearance = sender.DisplayLayout.Override.SelectedCellAppearance

                Try



                    ' Shows the futures item when a matching ticker has HasFutures "1". If several
                    ' tickers match, the last one decides. If none match, the item keeps its
                    ' previous visibility.
                    Dim SymbolID, mktd As String
                    SymbolID = Selected_Row.Cells("Symbol").Value.ToString
                    mktd = Selected_Row.Cells("MKT").Value.ToString

                    Dim ticker As Integer
                    ticker = ModAll.GetTickerID(SymbolID, "0", mktd)
                    Dim vrx As IEnumerable(Of Tickers) = From item In MyTickers Where item.TickerID = ticker Select item
                    For Each res As Tickers In vrx
                        If res.HasFutures = "1" Then

                            Me.ShowFuturesContractsToolStripMenuItem.Visible = True
                        Else
                            Me.ShowFuturesContractsToolStripMenuItem.Visible = False
                        End If
                    Next

                Catch ex As Exception

                End Try
                Try
                    ' Hides the clear item only when both quantities read as zero; blank cells
                    ' count as zero through Val. The And operator evaluates both sides.
                    If Val(Me.Selected_Row.Cells("SLQty").Value.ToString.Replace(",", "")) = 0 And Val(Me.Selected_Row.Cells("TPQty").Value.ToString.Replace(",", "")) = 0 Then
                        ClearSLTPTriggersToolStripMenuItem.Visible = False
                    Else
                        ClearSLTPTriggersToolStripMenuItem.Visible = True

                    End If
                Catch ex As Exception

                End Try
                Try
                    ' Holding Ctrl during the right-click reveals the full-columns reset item.
                    If My.Computer.Keyboard.CtrlKeyDown Then
                        ResetLayoutFullColumnsToolStripMenuItem.Visible = True
                    Else
                        ResetLayoutFullColumnsToolStripMenuItem.Visible = False
                    End If
                Catch ex As Exception

                End Try

                ' The menu opens before tlcontract's visibility is set. The later lookup uses "1"
                ' rather than "0" and trimmed cell values, and shows tlcontract when a
                ' ContractSize is above 1.
                MenStrp.Show(Cursor.Position.X, Cursor.Position.Y)
                Dim tickerID As String = ModAll.GetTickerID(Me.Selected_Row.Cells(1).Value.ToString.Trim, "1", Me.Selected_Row.Cells(2).Value.ToString.Trim).ToString
                Try


                    Dim res As IEnumerable(Of Tickers) = From item In MyTickers Where item.TickerID = tickerID Select item
                    For Each st As Tickers In res
                        Try
                            If st.ContractSize > 1 Then
                                Me.tlcontract.Visible = True
                            Else
                                Me.tlcontract.Visible = False
                            End If
                        Catch ex As Exception
                        End Try

                    Next
                Catch ex As Exception

                End Try

            ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
                ' A left click repeats the selection steps but sets no menu items, and it reads
                ' the symbol through ToString rather than CType.
                UltraGrid2.Selected.Rows.Clear()
                Application.DoEvents()
                UltraGrid2.ResetLayouts()
                Dim MousePoint As New Point(e.X, e.Y)
                Dim Element As UIElement = CType(sender, UltraWinGrid.UltraGrid).DisplayLayout.UIElement.ElementFromPoint(MousePoint)
                Dim Cell As Infragistics.Win.UltraWinGrid.UltraGridCell = DirectCast(Element.GetContext(GetType(UltraGridCell)), UltraGridCell)
                Cell.Row.Selected = Not Cell.Row.Selected
                Selected_Row = DirectCast(Element.GetContext(GetType(UltraGridRow)), UltraGridRow)
                Me.SymName.Text = Selected_Row.Cells(1).Value.ToString
                sender.DisplayLayout.Override.SelectedRowAppearance = sender.DisplayLayout.Override.SelectedCellAppearance

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Releasing the button clears the drag rectangle and the dragged item, so any drag tracking
    ''' starts fresh on the next press.
    ''' </summary>
    Private Sub UltraGrid2_MouseUp(sender As Object, e As MouseEventArgs) Handles UltraGrid2.MouseUp
        dragBoxFromMouseDown = Rectangle.Empty
        DrgItm = Nothing
    End Sub

End Class
End Namespace
