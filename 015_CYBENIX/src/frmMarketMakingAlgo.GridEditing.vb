' Handles the market-making form's editable bid and ask grids, and lets the form dock into or
' undock from the main MDI window. The ask grid's KeyDown handler moves focus around a five-row
' price/volume ladder with wrap-around, and can jump across to the bid grid. The edit-mode
' handlers strip commas when a cell starts editing and re-apply price or quantity formatting when
' editing ends, so the user always types raw numbers. Every grid handler first checks the shared
' isClosed flag, which FormClosing sets before it detaches events and disposes the depth controls.
' Option Compare Text makes the "=" comparisons on column keys and cell text case-insensitive.
Option Compare Text

Imports ZalriVio

Namespace CYBENIX
Partial Public Class frmMarketMakingAlgo
    Inherits System.Windows.Forms.Form


#Region "Tabs Functions"
    ''' <summary>
    ''' Each click flips the form between being an MDI child of Master.frm and a free-floating
    ''' window.
    ''' </summary>
    Private Sub SetAsTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetAsTabToolStripMenuItem.Click

        If Me.MdiParent Is Nothing Then
            Me.MdiParent = Master.frm
        Else
            Me.MdiParent = Nothing
        End If
    End Sub
#End Region




#Region "Grid KeyUp"
    ''' <summary>
    ''' Row indices are hard-coded as 0 to 4, so this assumes the ask grid shows exactly five rows.
    ''' Any exception, such as when there is no active cell, is swallowed by the empty Catch.
    ''' </summary>
    Private Sub iGridAsk_KeyDown(sender As Object, e As KeyEventArgs) Handles iGridAsk.KeyDown
        If isClosed Then Exit Sub
        Try
            ' Tab moves from Price to Volume. From Volume it goes to the next row's Price, or back
            ' to this row's Price if no price has been entered. NewPrice and NewVolume just toggle
            ' with each other.
            If e.KeyCode = Keys.Tab Then
                If iGridAsk.ActiveCell.Column.Key = "Price" Then
                    iGridAsk.ActiveCell = iGridAsk.Rows(iGridAsk.ActiveCell.Row.Index).Cells("Volume")
                    iGridAsk.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                ElseIf iGridAsk.ActiveCell.Column.Key = "Volume" Then
                    ' Val of comma-stripped text gives 0 for an empty or non-numeric price, so the
                    ' user is sent back to fill the price first. For example, "1,250.5" becomes
                    ' "1250.5", which is 1250.5, so the cursor moves on.
                    If Val(NoCommas(iGridAsk.Rows(iGridAsk.ActiveCell.Row.Index).Cells("Price").Value.ToString)) = 0 Then
                        iGridAsk.ActiveCell = iGridAsk.Rows(iGridAsk.ActiveCell.Row.Index).Cells("Price")
                        iGridAsk.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                    ElseIf Val(NoCommas(iGridAsk.Rows(iGridAsk.ActiveCell.Row.Index).Cells("Price").Value.ToString)) > 0 And iGridAsk.ActiveCell.Row.Index < 4 Then
                        iGridAsk.ActiveCell = iGridAsk.Rows(iGridAsk.ActiveCell.Row.Index + 1).Cells("Price")
                        iGridAsk.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                    ElseIf Val(NoCommas(iGridAsk.Rows(iGridAsk.ActiveCell.Row.Index).Cells("Price").Value.ToString)) > 0 And iGridAsk.ActiveCell.Row.Index = 4 Then
                        iGridAsk.ActiveCell = iGridAsk.Rows(0).Cells("Price")
                        iGridAsk.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                    End If
                ElseIf iGridAsk.ActiveCell.Column.Key = "NewVolume" Then
                    iGridAsk.ActiveCell = iGridAsk.Rows(iGridAsk.ActiveCell.Row.Index).Cells("NewPrice")
                    iGridAsk.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                ElseIf iGridAsk.ActiveCell.Column.Key = "NewPrice" Then
                    iGridAsk.ActiveCell = iGridAsk.Rows(iGridAsk.ActiveCell.Row.Index).Cells("NewVolume")
                    iGridAsk.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode, False, False)

                End If

                ' The key is marked handled for every Tab, even in other columns, so the grid's
                ' own tab navigation never runs here.
                e.Handled = True
            ElseIf e.KeyCode = Keys.Up Then

                ' Up from row 0 wraps to row 4 in the same column. Down from row 4 wraps to row 0.
                If iGridAsk.ActiveCell.Row.Index <= 0 Then
                    iGridAsk.ActiveCell = iGridAsk.Rows(4).Cells(iGridAsk.ActiveCell.Column.Key)
                    iGridAsk.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                ElseIf iGridAsk.ActiveCell.Row.Index > 0 Then
                    iGridAsk.ActiveCell = iGridAsk.Rows(iGridAsk.ActiveCell.Row.Index - 1).Cells(iGridAsk.ActiveCell.Column.Key)
                    iGridAsk.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                End If

                e.Handled = True
            ElseIf e.KeyCode = Keys.Down Then

                If iGridAsk.ActiveCell.Row.Index >= 4 Then
                    iGridAsk.ActiveCell = iGridAsk.Rows(0).Cells(iGridAsk.ActiveCell.Column.Key)
                    iGridAsk.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                ElseIf iGridAsk.ActiveCell.Row.Index < 4 Then
                    iGridAsk.ActiveCell = iGridAsk.Rows(iGridAsk.ActiveCell.Row.Index + 1).Cells(iGridAsk.ActiveCell.Column.Key)
                    iGridAsk.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                End If

                e.Handled = True
            ElseIf e.KeyCode = Keys.Left And My.Computer.Keyboard.CtrlKeyDown Then
                If iGridAsk.ActiveCell.Column.Key = "Price" Then
                    iGridBid.ActiveCell = iGridBid.Rows(iGridAsk.ActiveCell.Row.Index).Cells(iGridAsk.ActiveCell.Column.Key)
                    iGridBid.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                ElseIf iGridAsk.ActiveCell.Column.Key = "Volume" Then
                    iGridAsk.ActiveCell = iGridAsk.Rows(iGridAsk.ActiveCell.Row.Index).Cells("Price")
                    iGridAsk.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode, False, False)
                End If

                e.Handled = True
            ElseIf e.KeyCode = Keys.Right And My.Computer.Keyboard.CtrlKeyDown Then
                If iGridAsk.ActiveCell.Column.Key = "Price" Then
                    iGridAsk.ActiveCell = iGridAsk.Rows(iGridAsk.ActiveCell.Row.Index).Cells("Volume")
                    iGridAsk.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode, False, False)

                End If

                e.Handled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' isClosed is set first so grid events raised during teardown return early. The handlers are
    ''' removed from IgroupMM and the Master events so those publishers stop calling into this
    ''' closed form.
    ''' </summary>
    Private Sub frmMarketMakingAlgo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        isClosed = True
        RemoveHandler IgroupMM.TemplateChanged, AddressOf Me.FixIgroupTemplate
        RemoveHandler IgroupMM.FullQouteRequest, AddressOf Master.frm.WatchList1_FullQouteRequest
        RemoveHandler IgroupMM.MarketDepthEvent, AddressOf Master.frm.WatchList1_MarketDepthEvent
        RemoveHandler IgroupMM.PreTradesEvent, AddressOf Master.frm.WatchList1_PreTradesEvent
        RemoveHandler Master.ReflictTemplateToTabs, AddressOf IgroupMM.ReflictTemplateView
        RemoveHandler Master.ReflictTemplateToTabs, AddressOf Me.FixIgroupTemplate
        IgroupMM.StopTimerObject()

        RemoveHandler Master.StartUpdateManageOrder, AddressOf IgroupMM.StartUpdate
        RemoveHandler Master.StopUpdateManageOrder, AddressOf IgroupMM.StopUpdate
        ' Both controls are closed before being disposed. Each Dispose has its own Try, so a
        ' failure in the first does not skip the second.
        SuperMDP1.Closeme()
        Mdp1.Closeme()
        Try
            SuperMDP1.Dispose()
        Catch ex As Exception

        End Try
        Try
            Mdp1.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub iGridBid_KeyUp(sender As Object, e As KeyEventArgs) Handles iGridBid.KeyUp
    End Sub

#End Region

#Region "Format Functions"
    ''' <summary>
    ''' Reformats a price cell while it is being typed. It leaves the text alone if it contains a
    ''' "." (so fraction digits can still be typed) or is exactly "0". Otherwise it formats with
    ''' FormatSmartly2 at PriceDecimals. The Finally block puts the caret at the end whenever the
    ''' text is longer than one character.
    ''' </summary>
    Private Sub ContinuousFormatPrice(ByVal Cell As Infragistics.Win.UltraWinGrid.UltraGridCell, ByVal PriceDecimals As Integer)
        Dim x As String
        Try
            If Cell.Text Is Nothing Then Exit Sub
            For i = 1 To Len(Cell.Text.ToString)
                x = Mid(Cell.Text, i, 1)
                If x = "." Then Exit Sub
            Next
            If Cell.Text = "0" Then Exit Sub
            Cell.Value = FormatSmartly2(NoCommas(Cell.Text), PriceDecimals)
        Catch ex As Exception

        Finally
            If Len(Cell.Text) > 1 Then
                Cell.SelStart = Len(Cell.Text)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' The loop reads the last character on every pass, so it only bails out when the text ends in
    ''' ".". For example, "12." is left for further typing, while "12.5" is reformatted. Commas are
    ''' removed before Val, so "1,234" is read as 1234 and then formatted with QtyFormatString.
    ''' </summary>
    Private Sub ContinuousFormatQty(ByVal Cell As Infragistics.Win.UltraWinGrid.UltraGridCell, ByVal QtyFormatString As String)
        Dim x As String
        Try
            If Cell.Text Is Nothing Then Exit Sub
            For i = 1 To Len(Cell.Text.ToString)
                x = Mid(Cell.Text, Len(Cell.Text.ToString), 1)
                If x = "." Then Exit Sub
            Next
            If Cell.Text = "0" Then Exit Sub
            Cell.Value = Format(Val(Replace(Cell.Text, ",", "")), QtyFormatString)
        Catch ex As Exception

        Finally
            If Len(Cell.Text) > 1 Then
                Cell.SelStart = Len(Cell.Text)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Applies display formatting once editing ends. Price columns are formatted to
    ''' ThisTickPriceDecimal places, and volume columns use QtyDecimalsFormatString. An empty volume
    ''' goes through Val as 0 and is shown as a formatted zero.
    ''' </summary>
    Private Sub iGridBid_AfterExitEditMode(sender As Object, e As EventArgs) Handles iGridBid.AfterExitEditMode
        Try
            If isClosed Then Exit Sub
            If iGridBid.ActiveCell Is Nothing Then Exit Sub
            If iGridBid.ActiveCell.Column.Key = "Price" Or iGridBid.ActiveCell.Column.Key = "NewPrice" Then
                iGridBid.ActiveCell.Value = FormatSmartly2(NoCommas(iGridBid.ActiveCell.Text), ThisTickPriceDecimal)
                If Len(iGridBid.ActiveCell.Text) > 1 Then
                    iGridBid.ActiveCell.SelStart = Len(iGridBid.ActiveCell.Text)
                End If
            ElseIf iGridBid.ActiveCell.Column.Key = "Volume" Or iGridBid.ActiveCell.Column.Key = "NewVolume" Then
                iGridBid.ActiveCell.Value = Format(Val(NoCommas(iGridBid.ActiveCell.Text)), QtyDecimalsFormatString)
                If Len(iGridBid.ActiveCell.Text) > 1 Then
                    iGridBid.ActiveCell.SelStart = Len(iGridBid.ActiveCell.Text)
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Strips thousands separators when editing starts, so the user edits the bare number that
    ''' AfterExitEditMode reformats later. The caret is moved to the end so typing adds to the
    ''' value.
    ''' </summary>
    Private Sub iGridBid_AfterEnterEditMode(sender As Object, e As EventArgs) Handles iGridBid.AfterEnterEditMode
        Try
            If isClosed Then Exit Sub
            If iGridBid.ActiveCell Is Nothing Then Exit Sub
            If iGridBid.ActiveCell.Column.Key = "Price" Or iGridBid.ActiveCell.Column.Key = "NewPrice" Or iGridBid.ActiveCell.Column.Key = "Volume" Or iGridBid.ActiveCell.Column.Key = "NewVolume" Then

                iGridBid.ActiveCell.Value = NoCommas(iGridBid.ActiveCell.Text)
                If Len(iGridBid.ActiveCell.Text) > 1 Then
                    iGridBid.ActiveCell.SelStart = Len(iGridBid.ActiveCell.Text)
                End If

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Mirrors iGridBid_AfterExitEditMode for the ask grid, using the same price decimals and
    ''' quantity format.
    ''' </summary>
    Private Sub iGridAsk_AfterExitEditMode(sender As Object, e As EventArgs) Handles iGridAsk.AfterExitEditMode
        Try

            If isClosed Then Exit Sub
            If iGridAsk.ActiveCell Is Nothing Then Exit Sub
            If iGridAsk.ActiveCell.Column.Key = "Price" Or iGridAsk.ActiveCell.Column.Key = "NewPrice" Then

                iGridAsk.ActiveCell.Value = FormatSmartly2(NoCommas(iGridAsk.ActiveCell.Text), ThisTickPriceDecimal)
                If Len(iGridAsk.ActiveCell.Text) > 1 Then
                    iGridAsk.ActiveCell.SelStart = Len(iGridAsk.ActiveCell.Text)
                End If
            ElseIf iGridAsk.ActiveCell.Column.Key = "Volume" Or iGridAsk.ActiveCell.Column.Key = "NewVolume" Then

                iGridAsk.ActiveCell.Value = Format(Val(NoCommas(iGridAsk.ActiveCell.Text)), QtyDecimalsFormatString)
                If Len(iGridAsk.ActiveCell.Text) > 1 Then
                    iGridAsk.ActiveCell.SelStart = Len(iGridAsk.ActiveCell.Text)
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Mirrors iGridBid_AfterEnterEditMode for the ask grid, removing commas so editing starts from
    ''' raw digits.
    ''' </summary>
    Private Sub iGridAsk_AfterEnterEditMode(sender As Object, e As EventArgs) Handles iGridAsk.AfterEnterEditMode
        Try
            If isClosed Then Exit Sub
            If iGridAsk.ActiveCell.Column.Key = "Price" Or iGridAsk.ActiveCell.Column.Key = "NewPrice" Or iGridAsk.ActiveCell.Column.Key = "Volume" Or iGridAsk.ActiveCell.Column.Key = "NewVolume" Then
                iGridAsk.ActiveCell.Value = NoCommas(iGridAsk.ActiveCell.Text)
                If Len(iGridAsk.ActiveCell.Text) > 1 Then
                    iGridAsk.ActiveCell.SelStart = Len(iGridAsk.ActiveCell.Text)
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' A grid filter condition that keeps a row when cell 17 contains "Completed", or the first
    ''' Arabic string. It also keeps a row when cell 17 contains "Active", or the second Arabic
    ''' string, and cell 25 contains "PF". Cells are read by position, so reordering the grid's
    ''' columns changes what is tested.
    ''' </summary>
    Private Class CybenixCustomExecutedFilter
        Inherits Infragistics.Win.UltraWinGrid.FilterCondition

        ''' <summary>
        ''' Serialization constructor, passed straight to the base so saved filter conditions can be
        ''' restored.
        ''' </summary>
        Public Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

        ''' <summary>
        ''' The column, operator and value are only stored by the base. MeetsCriteria never uses
        ''' them, so only the fixed tests below decide the result.
        ''' </summary>
        Public Sub New(ByVal column As Infragistics.Win.UltraWinGrid.UltraGridColumn, ByVal comparisionOperator As Infragistics.Win.UltraWinGrid.FilterComparisionOperator, ByVal compareValue As Object)
            MyBase.New(column, comparisionOperator, compareValue)
        End Sub

        ''' <summary>
        ''' The null checks run first, so ToString is never called on an empty cell. String.Contains
        ''' is ordinal and case-sensitive, which Option Compare Text does not change.
        ''' </summary>
        Public Overrides Function MeetsCriteria(ByVal row As Infragistics.Win.UltraWinGrid.UltraGridRow) As Boolean
            If row Is Nothing Then
                Return False
            ElseIf row.Cells(17).Value Is Nothing Then
                Return False
            ElseIf row.Cells(25).Value Is Nothing Then
                Return False
            ElseIf row.Cells(17).Value.ToString.Contains("Completed") Or row.Cells(17).Value.ToString.Contains("منجز") Or ((row.Cells(17).Value.ToString.Contains("Active") Or row.Cells(17).Value.ToString.Contains("فعّال")) And row.Cells(25).Value.ToString.Contains("PF")) Then
                Return True
            Else
                Return False
            End If
        End Function
    End Class

End Class
End Namespace
