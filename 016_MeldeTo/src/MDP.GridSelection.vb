' Turns mouse actions on two market-depth grids into sell and buy requests: UltraGrid1 is read
' through its Bid column and raises DepthToSell, and UltraGrid2 is read through its Ask column and
' raises DepthToBuy, each with a price and a summed qty. A left mouse-down sets a per-grid pressed
' flag, and while it is set AfterSelectChange publishes a running average price and volume through
' ShowSelectionSummary. Mouse-up clears the flag, accepts only a selection that is an unbroken
' block starting at the top row, adds up its qty, clears the selection and raises the depth event.
' Double-clicking a row sends the qty of every row from the top down to that row instead. Volume1
' and Volume2 hold these sums between calls and are reset at the points noted below.
Option Compare Text
Option Strict Off
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports ZallaRex
Imports RenraZo.ClsGlobals
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraMessageBox
Imports System.Windows.Controls

Partial Public Class MDP
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Lets a click on any cell select the whole row, turns column selection off and allows
    ''' extended (multi-row) selection, which the drag-selection handlers depend on; any failure is
    ''' ignored.
    ''' </summary>
    Private Sub Fix4MultiSelect1()
        Try
            Me.UltraGrid1.DisplayLayout.Override.CellClickAction = CellClickAction.RowSelect
            Me.UltraGrid1.DisplayLayout.Override.SelectTypeCol = SelectType.None
            Me.UltraGrid1.DisplayLayout.Override.SelectTypeRow = SelectType.Extended
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Applies the same row-selection settings as Fix4MultiSelect1, but to UltraGrid2.
    ''' </summary>
    Private Sub Fix4MultiSelect2()
        Try
            Me.UltraGrid2.DisplayLayout.Override.CellClickAction = CellClickAction.RowSelect
            Me.UltraGrid2.DisplayLayout.Override.SelectTypeCol = SelectType.None
            Me.UltraGrid2.DisplayLayout.Override.SelectTypeRow = SelectType.Extended
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>As in SuperMDP, the depth rows' values are taken as they come.</summary>
    Private Sub UltraGrid1_BeforeCellUpdate(sender As Object, e As BeforeCellUpdateEventArgs) Handles UltraGrid1.BeforeCellUpdate
    End Sub
    ''' <summary>
    ''' Re-applies the multi-select layout each time a row is initialized, so every load of depth
    ''' rows keeps these settings.
    ''' </summary>
    Private Sub UltraGrid1_InitializeRow(sender As Object, e As InitializeRowEventArgs) Handles UltraGrid1.InitializeRow
        Fix4MultiSelect1()
    End Sub

    ''' <summary>
    ''' Marks that a left-button drag is in progress so UltraGrid1_AfterSelectChange reports live
    ''' totals; other buttons change nothing.
    ''' </summary>
    Private Sub UltraGrid1_MouseDown(sender As Object, e As MouseEventArgs) Handles UltraGrid1.MouseDown
        If e.Button = MouseButtons.Left Then
            GMouseDown1 = True
            If UltraGrid1.ActiveRow IsNot Nothing AndAlso UltraGrid1.ActiveRow.Index > 0 Then
                StartingWithRow1 = False
            Else
                StartingWithRow1 = True
                ' When there is no active row, or it is the top row, the volume sum restarts from
                ' zero.
                Volume1 = 0.0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True only if the selected rows are exactly indexes 0, 1, 2, … with no gap, which
    ''' means they are a block that starts at the top row; a selection of rows 0, 1, 3 fails when
    ''' row 3 is reached.
    ''' </summary>
    Private Function ValidateSelection(ByRef MyGrid As Infragistics.Win.UltraWinGrid.UltraGrid) As Boolean
        Dim i As Object
        Dim myr As UltraGridRow
        Try
            i = 0
            For Each myr In MyGrid.Rows
                If myr.Selected Then
                    If myr.Index <> i Then Return False
                    i = i + 1
                End If
            Next
            ' No selected rows also counts as valid, and the callers then find nothing to send.
            Return True
        Catch
            ' Any error while walking the rows is treated as an invalid selection.
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Ends a drag selection on UltraGrid1 and sends it as a sell request if it is valid and spans
    ''' more than one row.
    ''' </summary>
    Private Sub UltraGrid1_MouseUp(sender As Object, e As MouseEventArgs) Handles UltraGrid1.MouseUp
        Dim EB As UIElement

        Dim MyPoint As New Point(e.X, e.Y)
        EB = CType(sender, UltraGrid).DisplayLayout.UIElement.ElementFromPoint(MyPoint)

        ' A release over a scroll arrow or the scroll thumb is scrolling, not selecting, so the
        ' handler leaves before touching any flag or total.
        If EB IsNot Nothing AndAlso (EB.GetType().ToString = "Infragistics.Win.UltraWinScrollBar.ScrollArrowUIElement" Or EB.GetType().ToString = "Infragistics.Win.UltraWinScrollBar.ScrollThumbUIElement") Then
            Exit Sub
        End If
        Dim rowCount As Integer
        Dim thisrow As UltraGridRow

        If e.Button = MouseButtons.Left Then
            GMouseDown1 = False
            ' An invalid selection ends the handler at once, so the rows stay selected and neither
            ' the summary nor Volume1 is reset here.
            If Not ValidateSelection(UltraGrid1) Then Exit Sub
            rowCount = 0
            For Each thisrow In UltraGrid1.Rows
                If thisrow.Selected Then
                    rowCount = rowCount + 1
                    Volume1 += thisrow.Cells("qty").Value
                    ' Each counted row is deselected, so the next drag starts with no rows
                    ' selected.
                    thisrow.Selected = False
                End If
            Next
            ' A single selected row sends nothing; one row is sent by double-clicking it instead.
            If rowCount > 1 Then
                ' The selection is known to start at row 0, so rowCount - 1 is the deepest
                ' selected row; for rows 0–2 selected, the price is the Bid of Rows(2) with commas
                ' removed.
                Me.Price4Sell = UltraGrid1.Rows(rowCount - 1).Cells("Bid").Value.ToString.Replace(",", "")
                RaiseEvent DepthToSell(Price4Sell, Volume1)
            End If
        End If

        ' Runs for every release that passes the scroll check, even a non-left button: the start
        ' flag is cleared, the summary is hidden and the volume goes back to zero.
        StartingWithRow1 = False
        RaiseEvent HideSelectionSummary()
        Volume1 = 0.0
    End Sub

    ''' <summary>
    ''' Mirrors UltraGrid1_MouseDown for the ask grid, using GMouseDown2, StartingWith1stRow2 and
    ''' Volume2.
    ''' </summary>
    Private Sub UltraGrid2_MouseDown(sender As Object, e As MouseEventArgs) Handles UltraGrid2.MouseDown
        If e.Button = MouseButtons.Left Then
            GMouseDown2 = True
            If UltraGrid2.ActiveRow IsNot Nothing AndAlso UltraGrid2.ActiveRow.Index > 0 Then
                StartingWith1stRow2 = False
            Else
                StartingWith1stRow2 = True
                Volume2 = 0.0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors UltraGrid1_MouseUp for the ask grid: the price comes from the Ask column and the
    ''' request is raised as DepthToBuy.
    ''' </summary>
    Private Sub UltraGrid2_MouseUp(sender As Object, e As MouseEventArgs) Handles UltraGrid2.MouseUp
        Dim EB As UIElement

        Dim MyPoint As New Point(e.X, e.Y)
        EB = CType(sender, UltraGrid).DisplayLayout.UIElement.ElementFromPoint(MyPoint)

        If EB IsNot Nothing AndAlso (EB.GetType().ToString = "Infragistics.Win.UltraWinScrollBar.ScrollArrowUIElement" Or EB.GetType().ToString = "Infragistics.Win.UltraWinScrollBar.ScrollThumbUIElement") Then
            Exit Sub
        End If
        Dim rowCount As Integer
        Dim thisrow As UltraGridRow
        If e.Button = MouseButtons.Left Then
            GMouseDown2 = False
            If Not ValidateSelection(UltraGrid2) Then Exit Sub
            rowCount = 0
            For Each thisrow In UltraGrid2.Rows
                If thisrow.Selected Then
                    rowCount = rowCount + 1
                    Volume2 += thisrow.Cells("qty").Value
                    thisrow.Selected = False
                End If
            Next
            ' The price is the Ask of the deepest selected row, found the same way as on the bid
            ' side.
            If rowCount > 1 Then
                Me.Price4Buy = UltraGrid2.Rows(rowCount - 1).Cells("Ask").Value.ToString.Replace(",", "")
                RaiseEvent DepthToBuy(Price4Buy, Volume2)
            End If
        End If
        RaiseEvent HideSelectionSummary()
        StartingWith1stRow2 = False
        Volume2 = 0.0
    End Sub

    ''' <summary>
    ''' Sends a sell request for everything from the top row down to the double-clicked row; a
    ''' missing element or active row throws, and the error is swallowed.
    ''' </summary>
    Private Sub UltraGrid1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles UltraGrid1.MouseDoubleClick
        Dim EB As UIElement
        Dim MyPoint As New Point(e.X, e.Y)
        Try
            EB = CType(sender, UltraGrid).DisplayLayout.UIElement.ElementFromPoint(MyPoint)

            If EB.GetType().ToString = "Infragistics.Win.UltraWinScrollBar.ScrollArrowUIElement" Or EB.GetType().ToString = "Infragistics.Win.UltraWinScrollBar.ScrollThumbUIElement" Then
                Exit Sub
            End If

            ' For the top row only its own qty is added, and Volume1 is left as it is after the
            ' event.
            If UltraGrid1.ActiveRow.Index = 0 Then
                Volume1 += CDbl(UltraGrid1.ActiveRow.Cells("qty").Value.ToString.Replace(",", ""))
                Me.Price4Sell = UltraGrid1.ActiveRow.Cells("Bid").Value.ToString.Replace(",", "")
                RaiseEvent DepthToSell(Price4Sell, Volume1)
            ElseIf UltraGrid1.ActiveRow.Index > 0 Then
                Dim thiscell As Integer
                For thiscell = 0 To UltraGrid1.ActiveRow.Index
                    Volume1 += UltraGrid1.Rows(thiscell).Cells("qty").Value
                Next
                Me.Price4Sell = UltraGrid1.ActiveRow.Cells("Bid").Value.ToString.Replace(",", "")
                RaiseEvent DepthToSell(Price4Sell, Volume1)
                ' Clears the sum so that later clicks start from zero.
                Volume1 = 0.0
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors UltraGrid1_MouseDoubleClick for the ask grid, using Ask prices, Volume2 and
    ''' DepthToBuy.
    ''' </summary>
    Private Sub UltraGrid2_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles UltraGrid2.MouseDoubleClick
        Dim EB As UIElement
        Dim MyPoint As New Point(e.X, e.Y)
        Try
            EB = CType(sender, UltraGrid).DisplayLayout.UIElement.ElementFromPoint(MyPoint)

            If EB.GetType().ToString = "Infragistics.Win.UltraWinScrollBar.ScrollArrowUIElement" Or EB.GetType().ToString = "Infragistics.Win.UltraWinScrollBar.ScrollThumbUIElement" Then
                Exit Sub
            End If

            If UltraGrid2.ActiveRow.Index = 0 Then
                Volume2 += UltraGrid2.ActiveRow.Cells("qty").Value
                Me.Price4Buy = UltraGrid2.ActiveRow.Cells("Ask").Value.ToString.Replace(",", "")
                RaiseEvent DepthToBuy(Price4Buy, Volume2)
            ElseIf UltraGrid2.ActiveRow.Index > 0 Then
                Dim thiscell As Integer
                For thiscell = 0 To UltraGrid2.ActiveRow.Index
                    Volume2 += UltraGrid2.Rows(thiscell).Cells("qty").Value
                Next
                Me.Price4Buy = UltraGrid2.ActiveRow.Cells("Ask").Value.ToString.Replace(",", "")
                RaiseEvent DepthToBuy(Price4Buy, Volume2)
                Volume2 = 0.0
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the summary only while a left drag is in progress, so selection changes made in
    ''' code or by keyboard are ignored.
    ''' </summary>
    Private Sub UltraGrid1_AfterSelectChange(sender As Object, e As AfterSelectChangeEventArgs) Handles UltraGrid1.AfterSelectChange
        Try
            If GMouseDown1 Then
                Dim myr As UltraGridRow
                Dim BidSum As Double = 0.0
                ' CalcCount and CalcVolume are shared with the ask grid's handler and reset on
                ' every pass.
                CalcCount = 0
                CalcVolume = 0.0
                For Each myr In UltraGrid1.Rows
                    If myr.Selected Then
                        CalcVolume += CDbl(myr.Cells("qty").Value.ToString.Replace(",", ""))
                        BidSum += CDbl(myr.Cells("bid").Value.ToString.Replace(",", ""))
                        CalcCount += 1
                    End If
                Next
                ' The price shown is a plain mean of the selected Bid values, not weighted by qty;
                ' bids of 10.5 and 10.7 give 10.6.
                If CalcCount > 1 Then
                    CalcAvgPrice = BidSum / CalcCount
                    RaiseEvent ShowSelectionSummary(CalcAvgPrice, CalcVolume, False)
                ElseIf CalcCount = 1 Then
                    ' With one row selected the summary is hidden, and with none it is left as it
                    ' was.
                    RaiseEvent HideSelectionSummary()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors UltraGrid1_AfterSelectChange for the ask grid, averaging the Ask column.
    ''' </summary>
    Private Sub UltraGrid2_AfterSelectChange(sender As Object, e As AfterSelectChangeEventArgs) Handles UltraGrid2.AfterSelectChange
        Try
            If GMouseDown2 Then
                Dim myr As UltraGridRow
                Dim ASKSum As Double = 0.0
                CalcCount = 0
                CalcVolume = 0.0
                For Each myr In UltraGrid2.Rows
                    If myr.Selected Then
                        CalcVolume += CDbl(myr.Cells("qty").Value.ToString.Replace(",", ""))
                        ASKSum += CDbl(myr.Cells("ask").Value.ToString.Replace(",", ""))
                        CalcCount += 1
                    End If
                Next
                If CalcCount > 1 Then
                    CalcAvgPrice = ASKSum / CalcCount
                    RaiseEvent ShowSelectionSummary(CalcAvgPrice, CalcVolume, False)
                ElseIf CalcCount = 1 Then
                    RaiseEvent HideSelectionSummary()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Raises the summary with zero values and True when the pointer enters an element whose
    ''' top-left corner matches that of the first row's element.
    ''' </summary>
    Private Sub UltraGrid1_MouseEnterElement(sender As Object, e As UIElementEventArgs) Handles UltraGrid1.MouseEnterElement
        Try
            Dim thisel As UIElement
            thisel = e.Element
            ' The match is by position only, so any element that starts at the same point as row 0
            ' also triggers it; an empty grid throws, and the error is swallowed.
            If thisel.Rect.Location = UltraGrid1.Rows(0).GetUIElement.Rect.Location Then
                RaiseEvent ShowSelectionSummary(0.0, 0.0, True)
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Passes the leave event for the first row's position on to TTipGrid_MouseLeaveElement
    ''' unchanged.
    ''' </summary>
    Private Sub UltraGrid1_MouseLeaveElement(sender As Object, e As UIElementEventArgs) Handles UltraGrid1.MouseLeaveElement
        Try
            Dim thisel As UIElement
            thisel = e.Element
            If thisel.Rect.Location = UltraGrid1.Rows(0).GetUIElement.Rect.Location Then
                RaiseEvent TTipGrid_MouseLeaveElement(sender, e)
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same first-row hover check as UltraGrid1_MouseEnterElement, applied to the ask grid.
    ''' </summary>
    Private Sub UltraGrid2_MouseEnterElement(sender As Object, e As UIElementEventArgs) Handles UltraGrid2.MouseEnterElement
        Try
            Dim thisel As UIElement
            thisel = e.Element
            If thisel.Rect.Location = UltraGrid2.Rows(0).GetUIElement.Rect.Location Then
                RaiseEvent ShowSelectionSummary(0.0, 0.0, True)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same first-row leave forwarding as UltraGrid1_MouseLeaveElement, applied to the ask grid.
    ''' </summary>
    Private Sub UltraGrid2_MouseLeaveElement(sender As Object, e As UIElementEventArgs) Handles UltraGrid2.MouseLeaveElement
        Try
            Dim thisel As UIElement
            thisel = e.Element
            If thisel.Rect.Location = UltraGrid2.Rows(0).GetUIElement.Rect.Location Then
                RaiseEvent TTipGrid_MouseLeaveElement(sender, e)
            End If

        Catch ex As Exception
        End Try
    End Sub

End Class
