' Provides a dialog for choosing a symbol from a dropdown bound to Definitions.DtSymbols.
' Confirming with a selected row writes the row's ticker ID, symbol text and market into the
' shared variables changedMKT, checngedID and changedSymbol, then closes with DialogResult.OK so
' the caller can read them. Cancelling closes with DialogResult.Cancel. Selecting a row also
' rewrites the window title. Option Compare Text makes string comparisons here case-insensitive.
Option Compare Text

Public Class frmOpenChart
    Public Structure data
        Public TicID As String
        Public symbolname As String
    End Structure
    Public Event ChartEvent(SymbolName As String, TickerID As String)

    Private Sub frmOpenChart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cbSymbols.DataSource = Definitions.DtSymbols
        cbSymbols.DisplayMember = "Symbol"
        ' Hiding the Tid column leaves only symbol names visible, while the ID can still be read
        ' through Cells(0).
        cbSymbols.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbSymbols.DisplayLayout.Bands(0).Columns(1).Hidden = False
    End Sub
    Private Sub cbSymbols_GotFocus(sender As Object, e As EventArgs) Handles cbSymbols.GotFocus
        Try
            cbSymbols.TextRenderingMode = Infragistics.Win.TextRenderingMode.GDI
            ' Selecting all text on focus lets typing replace the current entry; any rendering
            ' error is ignored.
            cbSymbols.Textbox.SelectAll()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub UltraButton2_Click(sender As Object, e As EventArgs) Handles UltraButton2.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub UltraButton1_Click(sender As Object, e As EventArgs) Handles UltraButton1.Click
        Try
            ' An empty entry leaves the dialog open, with nothing stored.
            If cbSymbols.Text = "" Then Exit Sub
            ' Detaching the handler stops repeated clicks from running this again while the form
            ' closes.
            RemoveHandler UltraButton1.Click, AddressOf UltraButton1_Click
            Dim symbolname As String = cbSymbols.Text
            ' Text typed without picking a list row leaves SelectedRow as Nothing.
            If Not IsNothing(cbSymbols.SelectedRow) Then
                ' Cell indexes follow the column order Tid, Symbol, Market of
                ' DtSymbols; reordering the table's columns breaks them.
                Dim TickerID = CStr(cbSymbols.SelectedRow.Cells(0).Value)
                changedMKT = CStr(cbSymbols.SelectedRow.Cells(2).Value)
                Me.UltraButton1.Enabled = False
                checngedID = TickerID
                changedSymbol = symbolname
                DialogResult = DialogResult.OK
                Me.Close()
            Else
                MsgBox("You must select a valid ticker name from list")
                AddHandler UltraButton1.Click, AddressOf UltraButton1_Click
                DialogResult = DialogResult.Cancel
                Me.Close()
            End If
        Catch ex As Exception
            ' Removing a handler that is not attached does nothing, so remove-then-add always
            ' leaves exactly one handler attached.
            RemoveHandler UltraButton1.Click, AddressOf UltraButton1_Click
            AddHandler UltraButton1.Click, AddressOf UltraButton1_Click
            UltraButton1.Enabled = True
        End Try
    End Sub

    Private Sub cbSymbols_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSymbols.InitializeLayout

    End Sub

    Private Sub cbSymbols_RowSelected(sender As Object, e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles cbSymbols.RowSelected
        Try
            ' On the first selection the title gains "- Symbol@Market". Later selections keep only
            ' the text before the first dash, so "Open a new char- ABC@X" becomes "Open a new
            ' char- DEF@Y".
            If Me.Text = "Open a new char" Then
                Me.Text = Me.Text & "- " & e.Row.Cells(1).Value & "@" & e.Row.Cells(2).Value
            Else
                Dim HeaderA = Me.Text.Split("-"c)
                Me.Text = HeaderA(0) & "- " & e.Row.Cells(1).Value & "@" & e.Row.Cells(2).Value

            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
