' A symbol picker control built on an Infragistics combo. Each typed key uppercases the text,
' reloads matching rows from Master.DtSymbols through LoadItems and drops the list open. Picking a
' row copies its ticker id, symbol and market into the public fields. Enter or Tab only acts on
' its second consecutive press. Leaving SymbolTextBox21 raises OpenDialog with that box's selected
' row. Option Compare Text makes the = comparison in LoadItems ignore case.
Option Compare Text
Namespace CYBENIX
Public Class ToolUltraCombo
    Public Symbol As String
    Public TickerId As String
    Public Mkt As String
    Dim view1 As DataView
    ''' <summary>
    ''' Set by the first Enter or Tab and cleared by any other key, so the second consecutive Enter
    ''' or Tab picks a row.
    ''' </summary>
    Public test As Boolean = False
    Private Sub cbSymbols_KeyUp(sender As Object, e As KeyEventArgs) Handles cbSymbols.KeyUp
        Try
            If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Then
                If test = False Then
                    test = True
                    e.SuppressKeyPress = False
                    Exit Sub
                Else
                    If IsNothing(cbSymbols.SelectedRow) Then
                        ' With no rows, Rows(0) throws and the empty Catch absorbs it.
                        cbSymbols.Rows(0).Selected = True
                    End If
                End If
            Else
                test = False
                ' Up and Down are left to move through the open list without reloading it.
                If e.KeyData = Keys.Up Or e.KeyData = Keys.Down Then Exit Sub
                With cbSymbols
                    .Text = .Text.ToUpper
                    .AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
                    Me.LoadItems(Nothing)
                    Application.DoEvents()
                    .PerformAction(Infragistics.Win.UltraWinGrid.UltraComboAction.Dropdown)
                    .AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
                    Application.DoEvents()
                    ' For a single character, for example "a" becoming "A", the caret goes after
                    ' it with nothing selected.
                    If .Text.Length = 1 Then
                        .SelectionStart = .Text.Length
                        .SelectionLength = 0
                        Exit Sub
                    End If
                End With

            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cbSymbols_RowSelected(sender As Object, e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles cbSymbols.RowSelected
        Try
            ' Cell order follows the projection in LoadItems: 0 is Tid, 1 is symbol, 2 is Market.
            Symbol = CType(e.Row.Cells(1).Value, String)
            TickerId = CType(e.Row.Cells(0).Value, String)
            Mkt = CType(e.Row.Cells(2).Value, String)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cbSymbols_TextChanged(sender As Object, e As EventArgs) Handles cbSymbols.TextChanged
    End Sub

   

    Private Sub cbSymbols_GotFocus(sender As Object, e As EventArgs) Handles cbSymbols.GotFocus
        cbSymbols.SelectAll()
    End Sub
    Delegate Sub LoadDelegate(dd As Object)
    Sub LoadItems(ByVal gr As Object)
        ' Off the UI thread, the call is marshalled back through Invoke, and the row list passed
        ' as gr is not read by the UI-thread path.
        If Me.InvokeRequired Then
            Dim s = From q As DataRow In Master.DtSymbols.Rows Where q.Item(1).ToString = cbSymbols.Text
            Dim d As New LoadDelegate(AddressOf LoadItems)
            Me.Invoke(d, s.ToList)
            Exit Sub
        End If
        Dim x As String = cbSymbols.Text
        Dim prefix As String
        Try
            Dim mStr() As String = x.Split
            ' The space-split words are joined back with single spaces to form the prefix.
            For i As Integer = 0 To mStr.Length - 1
                If i > 0 Then prefix &= " "
                prefix &= mStr(i)
            Next
            x = prefix
        Catch ex As Exception

        End Try
        ' Rows whose second column starts with the prefix are listed, at most 100. Empty text
        ' matches every row, so the first 100 appear.
        Dim ss = (From dr In Master.DtSymbols Where dr.Field(Of String)(1).StartsWith(prefix) Select Id = dr.Field(Of String)("Tid"), Symbol = dr.Field(Of String)("symbol"), Market = dr.Field(Of String)("Market")).Take(100)
        Dim ext As New Extenders
        Dim db As New Tools.ToDb
        cbSymbols.DataSource = db.ConvertToDataTable(ss)
        ' The id column is hidden but still read on selection.
        cbSymbols.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbSymbols.DataBind()
    End Sub
    Public Event OpenDialog(ByVal ticker As Infragistics.Win.UltraWinGrid.UltraGridRow)

    ''' <summary>
    ''' The Leave2 event forwards the inner box's selected row to whoever handles OpenDialog.
    ''' </summary>
    Private Sub SymbolTextBox21_Leave2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SymbolTextBox21.Leave2
        RaiseEvent OpenDialog(Me.SymbolTextBox21.Selected_Row)
    End Sub

    Private Sub SymbolTextBox21_Load(sender As Object, e As EventArgs) Handles SymbolTextBox21.Load

    End Sub
End Class
End Namespace
