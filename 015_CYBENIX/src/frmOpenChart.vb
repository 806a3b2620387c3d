' Lets the user pick a row from Master.DtSymbols in a combo grid, then stores the chosen ticker ID
' and symbol text in Master.chrTid and Master.chrSymbol and closes with OK. Cancel closes without
' setting them. Option Compare Text makes string comparisons such as the title check
' case-insensitive.
Option Compare Text

Namespace CYBENIX
Public Class frmOpenChart
    Public Structure data
        Public TicID As String
        Public symbolname As String
    End Structure
    Public Event ChartEvent(ByVal SymbolName As String, ByVal TickerID As String)
    Private Sub frmOpenChart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cbSymbols.DataSource = Master.DtSymbols
        cbSymbols.DisplayMember = "Symbol"
        ' Column 0 holds the ticker ID read back on OK, so it is hidden from view.
        cbSymbols.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbSymbols.DisplayLayout.Bands(0).Columns(1).Hidden = False
    End Sub
    Private Sub cbSymbols_GotFocus(sender As Object, e As EventArgs) Handles cbSymbols.GotFocus
        Try
            cbSymbols.TextRenderingMode = Infragistics.Win.TextRenderingMode.GDI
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
            If cbSymbols.Text = "" Then
                Exit Sub
            End If
            ' Detaching the handler stops a second click from running this again; the catch block
            ' removes, then re-adds it, so it is attached exactly once.
            RemoveHandler UltraButton1.Click, AddressOf UltraButton1_Click
            Dim str_FullSymbol As String = cbSymbols.Text

            ' With no row selected, SelectedRow is Nothing and the error lands in the catch.
            Dim str_TickerID As String = cbSymbols.SelectedRow.Cells(0).Value
            UltraButton1.Enabled = False
            Master.chrTid = str_TickerID
            Master.chrSymbol = str_FullSymbol
            DialogResult = DialogResult.OK
            Me.Close()

        Catch ex As Exception
            UltraButton1.Enabled = True
            RemoveHandler UltraButton1.Click, AddressOf UltraButton1_Click
            AddHandler UltraButton1.Click, AddressOf UltraButton1_Click

        End Try

    End Sub

    Private Sub cbSymbols_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSymbols.InitializeLayout

    End Sub

    Private Sub cbSymbols_RowSelected(sender As Object, e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles cbSymbols.RowSelected
        Try
            If Text = "Open a new char" Then
                Text = Text & "- " & e.Row.Cells(1).Value & "@" & e.Row.Cells(2).Value
            Else
                ' Keeps the text before the first "-", so "Open a new char- A@B" becomes "Open a
                ' new char- C@D" on the next row.
                Dim chid As String() = Text.Split("-")
                Text = chid(0) & "- " & e.Row.Cells(1).Value & "@" & e.Row.Cells(2).Value
            End If
        Catch ex As Exception

        End Try

    End Sub
End Class
End Namespace
