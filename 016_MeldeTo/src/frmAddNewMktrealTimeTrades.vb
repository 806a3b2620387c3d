' Dialog for picking a market to add. On load it fills the combo box with full market names in
' English or Arabic, depending on the current language. Choosing an entry stores a space-free
' value in MarketToAdd, which the caller reads after the dialog closes with OK.
Imports System.Windows.Forms

Public Class frmAddNewMktrealTimeTrades

    Public MarketToAdd As String = ""
    ''' <summary>
    ''' Set only while the load handler fills the list, so the selection handler ignores changes
    ''' raised during filling.
    ''' </summary>
    Dim isLoading As Boolean = False
    Private Sub BtnAdd_Click(sender As System.Object, e As System.EventArgs) Handles BtnAdd.Click
        Try
            DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnCancel_Click(sender As System.Object, e As System.EventArgs) Handles BtnCancel.Click


        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmAddNewMktrealTimeTrades_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try

            isLoading = True
            For Each item In Definitions.MktsVsMKTFullName.Keys

                If Master.lang = enumLanguage.English Then
                    txtSymbol.Items.Add(Definitions.MktsVsMKTFullName(item))
                Else

                    txtSymbol.Items.Add(Definitions.MKtsVsMKTFullArName(item))
                End If
            Next
            txtSymbol.Focus()
        Catch ex As Exception

        Finally
            isLoading = False
        End Try

    End Sub

    Private Sub txtSymbol_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtSymbol.SelectedIndexChanged
        If Not isLoading Then
            ' Maps the shown name back through Definitions.hsh; for example, a result of " A B"
            ' becomes "AB" once trimmed and its spaces removed.
            Dim SelectedMkt = Definitions.hsh(txtSymbol.Text)
            MarketToAdd = Trim(SelectedMkt)
            MarketToAdd = MarketToAdd.Replace(" ", "")
            MarketToAdd = MarketToAdd.TrimStart
        End If
    End Sub

    Private Sub txtSymbol_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSymbol.KeyDown
        e.Handled = True
    End Sub

    Private Sub txtSymbol_KeyUp(sender As Object, e As KeyEventArgs) Handles txtSymbol.KeyUp
        e.Handled = True
    End Sub
End Class
