' A user control wrapping the cbSymbols combo that filters the rows of ChartMaster.DtSymbols as
' the user types. Each keystroke other than Enter, Tab or an arrow key uppercases the text,
' reloads up to 100 matching rows and opens the dropdown. Choosing a row copies its id, symbol and
' market into public fields. Enter or Tab raises EnterKeyPressed only on the second press in a
' row, and only while a row is selected. The test flag carries this state between key events.
Imports System
Imports System.Windows.Forms
Imports System.ComponentModel
Imports Tools


Public Class ToolUltraCombo
    Inherits UserControl

    Public Symbol As String
    Public TickerId As String
    Public Mkt As String
    ''' <summary>
    ''' True after one Enter or Tab. Any other key resets it, so the event needs two consecutive
    ''' presses.
    ''' </summary>
    Public test As Boolean = False
    Public Event EnterKeyPressed()
    Private view1 As DataView

    Public Sub cbSymbols_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cbSymbols.KeyUp

        Try
            If e.KeyData = Global.System.Windows.Forms.Keys.Enter Or e.KeyData = Global.System.Windows.Forms.Keys.Tab Then
                If test = False Then
                    test = True
                    e.SuppressKeyPress = False
                Else
                    If IsNothing(cbSymbols.SelectedRow) Then Exit Sub
                    RaiseEvent EnterKeyPressed()
                End If
            Else
                test = False
                ' Arrow keys move through the open list, so they must not rebuild it or change the
                ' text.
                If e.KeyData = Global.System.Windows.Forms.Keys.Up Or e.KeyData = Global.System.Windows.Forms.Keys.Down Then Exit Sub
                cbSymbols.Text = cbSymbols.Text.ToUpper
                cbSymbols.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
                LoadItems(Nothing)
                Application.DoEvents()
                cbSymbols.PerformAction(Infragistics.Win.UltraWinGrid.UltraComboAction.Dropdown)
                cbSymbols.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
                Application.DoEvents()
                ' Keeps the caret after a lone first character so the next keystroke appends to
                ' it.
                If cbSymbols.Text.Length = 1 Then
                    cbSymbols.SelectionStart = cbSymbols.Text.Length
                    cbSymbols.SelectionLength = 0
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Delegate Sub LoadDelegate(ByVal dd As Object)

    Public Sub LoadItems(gr As Object)
        ' Called from another thread, the method re-enters itself on the UI thread through Invoke,
        ' because the combo can only be touched there.
        If InvokeRequired Then
            Dim dd = From q As DataRow In ChartMaster.DtSymbols.Rows
                     Where q(1).ToString = cbSymbols.Text
                     Select q
            Dim d As New LoadDelegate(AddressOf LoadItems)
            Invoke(d, dd.ToList)
            Exit Sub
        End If
        Dim q2 = cbSymbols.Text
        Dim q3 As String = ""
        Try
            ' Split with no arguments breaks on any whitespace, so a tab becomes a space when
            ' rejoined: "AB\tC" gives "AB C".
            Dim fgh = q2.Split
            ' The whitespace-separated words are joined back with single spaces.
            For i = 0 To fgh.Length - 1
                If i > 0 Then q3 &= " "
                q3 = q3 & fgh(i)
            Next
            q2 = q3
        Catch ex As Exception
        End Try
        ' This is a prefix match on column 1. For example, typing "AB" lists rows whose value
        ' starts with "AB", capped at the first 100.
        Dim xx = ChartMaster.DtSymbols.AsEnumerable.Where(Function(dr) dr.Field(Of String)(1).StartsWith(q3)) _
            .Select(Function(dr) New With {.Id = dr.Field(Of String)("Tid"), .Symbol = dr.Field(Of String)("symbol"), .Market = dr.Field(Of String)("Market")}) _
            .Take(100)

        Dim converter As New ToDb
        cbSymbols.DataSource = converter.ConvertToDataTable(xx)
        ' Column 0 holds the Tid, which is hidden from view but still read by RowSelected.
        cbSymbols.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbSymbols.DataBind()
    End Sub

    Public Sub cbSymbols_RowSelected(sender As Object, e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles cbSymbols.RowSelected
        Try
            ' The cell indices follow the Id, Symbol, Market order of the projection in LoadItems.
            ' Any failure is swallowed, leaving the earlier values in place.
            Symbol = e.Row.Cells(1).Value
            TickerId = e.Row.Cells(0).Value
            Mkt = e.Row.Cells(2).Value
        Catch ex As Exception

        End Try
    End Sub

    Public Sub cbSymbols_TextChanged(sender As Object, e As EventArgs) Handles cbSymbols.TextChanged

    End Sub

    Public Sub cbSymbols_GotFocus(sender As Object, e As EventArgs) Handles cbSymbols.GotFocus

        ' Selecting all on focus lets new typing replace the previous symbol.
        cbSymbols.SelectAll()
    End Sub


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
