' Colour picker built on an Infragistics combo editor that can only be changed by choosing from
' its list. Each selection recolours the control, stores the colour in Selected_Color and raises
' colorchanged. The item shown as "None" maps to Transparent.
Option Compare Text

Imports Infragistics.Win.UltraWinEditors


Namespace CYBENIX
Public Class mycolorpicker
    Public isWatchlist As Boolean = False
    Public Selected_Color As Color = Drawing.Color.Transparent
    Public Event colorchanged(ByVal mycolor As Color)
    Public Event ImReady()

    Private Sub UltraComboEditor1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UltraComboEditor1.KeyDown
        ' All three key events are marked handled, so typing never changes the value.
        e.Handled = True
    End Sub
    Private Sub UltraComboEditor1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles UltraComboEditor1.KeyPress
        e.Handled = True
    End Sub
    Private Sub UltraComboEditor1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UltraComboEditor1.KeyUp
        e.Handled = True
    End Sub
    Private Sub UltraComboEditor1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UltraComboEditor1.ValueChanged
        ' Raised before BackColor and Selected_Color are updated, so a handler that reads
        ' Selected_Color still sees the previous colour.
        RaiseEvent colorchanged(If(Me.UltraComboEditor1.SelectedItem.DisplayText <> "None", UltraComboEditor1.SelectedItem.Appearance.BackColor, Drawing.Color.Transparent))
        If Me.UltraComboEditor1.SelectedItem.DisplayText <> "None" Then
            Me.BackColor = Me.UltraComboEditor1.SelectedItem.Appearance.BackColor
        Else
            Me.BackColor = Drawing.Color.Transparent
        End If
        Selected_Color = Me.BackColor
    End Sub

    Private Sub mycolorpicker_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
