' Shows a bound list of orders in a grid and lets the user tick some and send them back to the
' server for re-activation or resubmission. The Load handler binds ListOfOrdersToResubmit to the
' grid and styles it from Master.WLtemplateDefault. It subscribes to Master.ReflictTemplateToTabs
' so the styling is reapplied when the master raises it, and FormClosing removes that
' subscription. Clicking a cell toggles its row's selection and its Selected value. The send
' routines read the ticked rows that are not filtered out, call a server API, and write a message
' back into each affected row.
Option Compare Text

Imports System.ComponentModel
Imports Newtonsoft.Json

Namespace CYBENIX
Public Class frmResubmitMany
    ''' <summary>
    ''' Public so the caller can fill it before the form loads. Being a BindingList, additions and
    ''' edits to the list show up in the bound grid.
    ''' </summary>
    Public ListOfOrdersToResubmit As New BindingList(Of ClsOfOrdersToResubmit)
    ''' <summary>
    ''' Maps an OrderID to the grid row index it was first seen at. AfterRowUpdate fills it, and
    ''' OldResubmit_Click reads it to find the row for each order the server returns.
    ''' </summary>
    Dim IndexList As New Dictionary(Of Integer, Integer)
    ''' <summary>
    ''' The template is applied once here, then again every time the master raises
    ''' ReflictTemplateToTabs. Any exception is swallowed, so the form still opens with a partly
    ''' styled grid.
    ''' </summary>
    Private Sub frmResubmitMany_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            iGridResubmit.DataSource = ListOfOrdersToResubmit
            iGridResubmit.DataBind()
            ReflictTemplateView()
            ' The master keeps a reference to this handler until FormClosing removes it, so the
            ' two must stay paired.
            AddHandler Master.ReflictTemplateToTabs, AddressOf ReflictTemplateView
        Catch ex As Exception

        End Try
    End Sub

    Private Sub iGridResubmit_MouseClick(sender As Object, e As MouseEventArgs) Handles iGridResubmit.MouseClick
        Try

            Dim allowSelection As Boolean = True

            Dim element As Infragistics.Win.UIElement = iGridResubmit.DisplayLayout.UIElement.ElementFromPoint(e.Location)
            Dim cellRow As Infragistics.Win.UltraWinGrid.UltraGridRow = Nothing
            Dim cellColumn As Infragistics.Win.UltraWinGrid.UltraGridColumn = Nothing

            While Not element Is Nothing

                If TypeOf element Is Infragistics.Win.UltraWinGrid.HeaderUIElement Then
                    Dim header As Infragistics.Win.UltraWinGrid.HeaderUIElement = element
                    If TypeOf header.Header Is Infragistics.Win.UltraWinGrid.ColumnHeader Then
                    Else
                    End If
                End If
                element = element.Parent
            End While

            ' A click anywhere on a data cell toggles both the row's selection and the Selected
            ' checkbox value, so a single click marks a row for sending.
            Dim grid As Infragistics.Win.UltraWinGrid.UltraGrid = DirectCast(sender, Infragistics.Win.UltraWinGrid.UltraGrid)
            Dim point As New Point(e.X, e.Y)

            Dim uiElement As Infragistics.Win.UIElement = DirectCast(grid.DisplayLayout.UIElement, Infragistics.Win.UIElement).ElementFromPoint(point)

            ' Clicks on a scroll arrow are ignored so that scrolling does not toggle a row. Under
            ' Option Compare Text this comparison ignores case.
            If uiElement.GetType().ToString() <> "Infragistics.Win.UltraWinScrollBar.ScrollArrowUIElement" Then
                Dim cell As Infragistics.Win.UltraWinGrid.UltraGridCell
                ' GetContext walks up from the element to the cell that contains it. It returns
                ' Nothing for headers or empty grid area, and then nothing is toggled.
                cell = uiElement.GetContext(GetType(Infragistics.Win.UltraWinGrid.UltraGridCell))

                If cell IsNot Nothing Then
                    'Toggle cell, row and column selection
                    cell.Row.Selected = Not cell.Row.Selected

                    ' Only a click in the Selected column flips the stored value. Clicks in other
                    ' columns change only the row highlight, which the send routines do not read.
                    If cell.Column.Key.ToString().ToLower() = "selected" Then
                        cell.Value = Not CBool(cell.Value)
                    End If
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Wired to BtnClose. Closing raises FormClosing, which unsubscribes from the master event.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies fonts and colours from Master.WLtemplateDefault onto the first band, fixes column
    ''' widths, turns on filtering and sets value-based colours for the Type and Selected columns.
    ''' It depends on the columns OrderID, type, InvNo, Symbol, Market, Quantity, Price, NewOrderID,
    ''' Message and Selected existing. A missing one throws, and the catch stops the rest of the
    ''' styling.
    ''' </summary>
    Private Sub ReflictTemplateView()
        Try
            With Me.iGridResubmit
                .DisplayLayout.Bands(0).Override.RowAppearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
                .DisplayLayout.Bands(0).Override.RowAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
                .DisplayLayout.Bands(0).Override.RowAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                .DisplayLayout.Bands(0).Override.RowAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
                .DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
                .DisplayLayout.Bands(0).Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
                .DisplayLayout.Bands(0).Override.BorderStyleCell = Master.WLtemplateDefault.BorderStyle
                .DisplayLayout.Bands(0).Override.HeaderAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                .DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
                .DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor2 = Master.WLtemplateDefault.PRowBackground
                .DisplayLayout.Bands(0).Override.HeaderAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
                .DisplayLayout.Appearance.BackColor = Master.WLtemplateDefault.AreaBehindGrid
                .DisplayLayout.Appearance.BackColor2 = Master.WLtemplateDefault.AreaBehindGrid2
                .DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
                .DisplayLayout.Override.SelectedAppearancesEnabled = Infragistics.Win.DefaultableBoolean.True
                .DisplayLayout.Override.HotTrackRowCellAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
                .DisplayLayout.Override.HotTrackRowCellAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                .DisplayLayout.Override.HotTrackRowCellAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
                .DisplayLayout.Override.ResetHotTrackCellAppearance()
                .DisplayLayout.Override.ResetHotTrackRowAppearance()
                .DisplayLayout.Override.ResetHotTrackRowSelectorAppearance()
                .DisplayLayout.Override.ResetHotTrackRowSelectorAppearance()
                .DisplayLayout.Override.ResetActiveRowAppearance()
                .DisplayLayout.Override.ResetActiveCellAppearance()
                .DisplayLayout.Override.ResetSelectedRowAppearance()
                .DisplayLayout.Override.ResetSelectedCellAppearance()
                .DisplayLayout.Override.ResetSelectedAppearancesEnabled()
                .DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
                .DisplayLayout.SelectionOverlayBorderColor = SystemColors.Highlight
                ' This and the next line override the earlier SelectedAppearancesEnabled = True
                ' and the reset above, so selected and active rows get no special look. Row
                ' highlighting then comes only from the Selected column's value-based appearance.
                .DisplayLayout.Override.SelectedAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
                .DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
                ' Auto-sizing runs first, and the fixed widths below then replace it for the
                ' listed columns. ExtendLastColumn stretches the last column to fill any space
                ' left over.
                .DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows, True)
                .DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
                .DisplayLayout.Bands(0).Columns("OrderID").Width = 85
                .DisplayLayout.Bands(0).Columns("type").Width = 85
                .DisplayLayout.Bands(0).Columns("InvNo").Width = 85
                .DisplayLayout.Bands(0).Columns("Symbol").Width = 85
                .DisplayLayout.Bands(0).Columns("Market").Width = 85
                .DisplayLayout.Bands(0).Columns("Quantity").Width = 85
                .DisplayLayout.Bands(0).Columns("Price").Width = 85
                .DisplayLayout.Bands(0).Columns("NewOrderID").Width = 85
                .DisplayLayout.Bands(0).Columns("OrderID").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                .DisplayLayout.Bands(0).Columns("type").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                .DisplayLayout.Bands(0).Columns("InvNo").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                .DisplayLayout.Bands(0).Columns("Symbol").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                .DisplayLayout.Bands(0).Columns("Market").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                .DisplayLayout.Bands(0).Columns("NewOrderID").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                .DisplayLayout.Bands(0).Columns("Message").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                ' Filters apply across every row in the band. The send routines skip rows with
                ' IsFilteredOut, so only ticked rows that are visible are sent.
                .DisplayLayout.Bands(0).Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand

                Dim BuyPremium As New Infragistics.Win.Appearance
                Dim BuyNonPremium As New Infragistics.Win.Appearance
                Dim SellPremium As New Infragistics.Win.Appearance
                Dim SellNonPremium As New Infragistics.Win.Appearance

                BuyPremium.BackColor = Color.Green
                BuyPremium.BackColor2 = Color.Transparent
                BuyPremium.BackGradientStyle = Infragistics.Win.GradientStyle.DarkDiagonalRight
                BuyPremium.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                BuyNonPremium.BackColor = Color.Green
                BuyNonPremium.BackColor2 = Color.Transparent
                BuyNonPremium.BackGradientStyle = Infragistics.Win.GradientStyle.DarkDiagonalRight
                BuyNonPremium.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                SellPremium.BackColor = Color.Red
                SellPremium.BackColor2 = Color.Transparent
                SellPremium.BackGradientStyle = Infragistics.Win.GradientStyle.DarkDiagonalRight

                SellPremium.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                SellNonPremium.BackColor = Color.Red
                SellNonPremium.BackColor2 = Color.Transparent
                SellNonPremium.BackGradientStyle = Infragistics.Win.GradientStyle.DarkDiagonalRight

                SellNonPremium.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                ' Conditions and appearances pair up by position. A Type value matching the first
                ' or second condition gets a green diagonal background, and one matching the third
                ' or fourth gets a red one, all bold.
                Dim CVAType As New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Like, "Buy", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Like, "شراء", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Like, "Sell", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Like, "بيع", False, GetType(String))},
                                                                       New Infragistics.Win.Appearance() {BuyPremium, BuyNonPremium, SellPremium, SellNonPremium})

                .DisplayLayout.Bands(0).Columns("Type").ValueBasedAppearance = CVAType


                'use header selected column as filter for tabs
                Dim CVSelected As New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, True, False, GetType(Boolean)),
                                                                         New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, False, False, GetType(Boolean))},
                                                                          New Infragistics.Win.Appearance() {New Infragistics.Win.Appearance With {.BackColor = SystemColors.Highlight},
                                                                         New Infragistics.Win.Appearance With {.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground}})


                .DisplayLayout.Bands(0).Columns("Selected").ValueBasedAppearance = CVSelected


            End With

        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmResubmitMany_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        RemoveHandler Master.ReflictTemplateToTabs, AddressOf ReflictTemplateView
    End Sub

    ''' <summary>
    ''' Collects the OrderIDs of ticked, visible rows into a comma-separated list. After
    ''' confirmation it requests the resubmit API with a GET and writes each returned message and
    ''' new order ID into the matching row. For example, rows holding 101 and 205 produce
    ''' orderId=101,205.
    ''' </summary>
    Private Sub OldResubmit_Click(sender As Object, e As EventArgs)
        Try
            ' The whole form is disabled during the blocking request. The Finally block re-enables
            ' it on every path, including the Exit Sub on a No answer.
            Me.Enabled = False
            Dim sOrderList As String = ""
            Dim sconcat As String = ""
            Dim SelectedOrdersCount As Integer = 0

            For iRowIndex As Integer = 0 To iGridResubmit.Rows.Count - 1
                Dim CurrRow As Infragistics.Win.UltraWinGrid.UltraGridRow = iGridResubmit.Rows(iRowIndex)
                If CurrRow.IsFilteredOut = False Then
                    If CurrRow.Cells.Item("Selected").Value = True Then
                        sOrderList = sOrderList & sconcat & CurrRow.Cells.Item("OrderID").Value.ToString()
                        sconcat = ","
                        SelectedOrdersCount = SelectedOrdersCount + 1
                    End If
                End If
            Next
            If SelectedOrdersCount > 0 Then
                If Windows.Forms.MessageBox.Show("Are you sure you want to resubmit all selected orders? ", "Resubmit Many Rejected Orders", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
                Dim API As String = Master.ServerPath & "/API/ResubmitOrdersAPI.php?orderId=" & sOrderList
                ' A Nothing response is treated as failure, and the grid is left unchanged.
                Dim JsonString As String = Master.GetSKPage(API, False, "", 0, "", "", "", 10000, False, False)
                If JsonString IsNot Nothing Then
                    ' The response text is wrapped as the value of a Data property so it
                    ' deserializes into RootResubmit and its Data collection.
                    JsonString = "{""Data"":" & JsonString & "}"
                    Dim RootResubmit As RootResubmit = JsonConvert.DeserializeObject(Of RootResubmit)(JsonString)
                    If RootResubmit.Data.Count > 0 Then
                        For index = 0 To RootResubmit.Data.Count - 1
                            ' A returned orderId that AfterRowUpdate never recorded throws here.
                            ' The outer Catch then stops all remaining row updates.
                            Dim iGridRowIndex As Integer = IndexList(RootResubmit.Data(index).orderId)
                            Me.iGridResubmit.Rows(iGridRowIndex).Cells.Item("Message").Value = RootResubmit.Data(index).message
                            Me.iGridResubmit.Rows(iGridRowIndex).Cells.Item("NewOrderID").Value = RootResubmit.Data(index).newOrderId
                            ' ResubmittedOrders keeps every new ID per original order. A second
                            ' resubmit of order 300 that returns 401 turns an existing "350" into
                            ' "350,401".
                            If Master.ResubmittedOrders.ContainsKey(RootResubmit.Data(index).orderId) Then
                                Master.ResubmittedOrders(RootResubmit.Data(index).orderId) = Master.ResubmittedOrders(RootResubmit.Data(index).orderId) & "," & RootResubmit.Data(index).newOrderId
                            Else
                                Master.ResubmittedOrders.Add(RootResubmit.Data(index).orderId, RootResubmit.Data(index).newOrderId)
                            End If

                        Next
                    End If
                Else
                    Me.Enabled = True
                    Exit Sub
                End If
            Else

                Windows.Forms.MessageBox.Show("Please select at least one order to resubmit. ", "Resubmit Many Rejected Orders", MessageBoxButtons.OK)
                Me.Enabled = True
                Exit Sub
            End If

        Catch ex As Exception
        Finally
            Me.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Records an order's row index the first time one of its rows commits an edit. Later updates
    ''' for the same OrderID keep the first index. A non-numeric OrderID makes CInt throw, and the
    ''' exception is swallowed.
    ''' </summary>
    Private Sub iGridResubmit_AfterRowUpdate(sender As Object, e As Infragistics.Win.UltraWinGrid.RowEventArgs) Handles iGridResubmit.AfterRowUpdate
        Try
            If Not IndexList.ContainsKey(CInt(e.Row.Cells("OrderID").Value)) Then
                IndexList.Add(CInt(e.Row.Cells("OrderID").Value), e.Row.Index)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Posts the OrderIDs of ticked, visible rows to the re-activation API, then marks those rows
    ''' with a "request sent" message. The button is disabled for the duration. It is re-enabled on
    ''' a No answer, an empty selection or a failed post, but left disabled after a successful send.
    ''' </summary>
    Private Sub btnReActivate_Click(sender As Object, e As EventArgs) Handles btnReActivate.Click
        Try
            btnReActivate.Enabled = False
            ' SelectedOrders holds the POST fields, keyed data[rowIndex], for example data[0]=101
            ' and data[2]=205. SelectedOrders2 keys the same OrderIDs by row index so the rows can
            ' be found again after the post.
            Dim SelectedOrders As New Dictionary(Of String, String)
            Dim SelectedOrders2 As New Dictionary(Of String, String)

            For iRowIndex As Integer = 0 To iGridResubmit.Rows.Count - 1
                Dim CurrRow As Infragistics.Win.UltraWinGrid.UltraGridRow = iGridResubmit.Rows(iRowIndex)
                If CurrRow.IsFilteredOut = False Then
                    If CurrRow.Cells.Item("Selected").Value = True Then
                        SelectedOrders.Add("data[" & iRowIndex & "]", iGridResubmit.Rows(iRowIndex).Cells.Item("OrderID").Value.ToString)
                        SelectedOrders2.Add(iRowIndex.ToString, iGridResubmit.Rows(iRowIndex).Cells.Item("OrderID").Value.ToString)
                    End If
                End If
            Next



            If SelectedOrders.Count > 0 Then
                If Windows.Forms.MessageBox.Show("Are you sure you want to resubmit all selected orders? ", "Resubmit Many Rejected Orders", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    btnReActivate.Enabled = True
                    Exit Sub
                End If

                ''--- API -----
                Dim SK as String= Master.PostSKPage(Master.ServerPath.ToString & "/api/ReActivateRejectedOrders.php", SelectedOrders)
                ' A Nothing result from PostSKPage counts as failure, and no row messages are
                ' written.
                If SK IsNot Nothing Then
                    Windows.Forms.MessageBox.Show("Your request was sent, please wait a few seconds and check the order status.", "Resubmit Many Rejected Orders", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    btnReActivate.Enabled = True
                    Exit Sub
                End If
                For Each key As String In SelectedOrders2.Keys
                    ' The message is written only if that row still holds the order that was sent.
                    ' The comparison is between the cell value and the OrderID string captured
                    ' before the post.
                    If iGridResubmit.Rows(CInt(key)).Cells("OrderID").Value = SelectedOrders2(key) Then
                        iGridResubmit.Rows(CInt(key)).Cells("Message").Value = "Request to re-activate was sent for this order."
                    End If
                Next

            Else
                Windows.Forms.MessageBox.Show("Please select at least one order to resubmit. ", "Resubmit Many Rejected Orders", MessageBoxButtons.OK)
                btnReActivate.Enabled = True
                Exit Sub
            End If


        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
