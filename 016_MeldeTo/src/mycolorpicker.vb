''' <summary>
''' Wraps a combo editor so that a colour can be picked from its list by mouse only, because every
''' key event on the editor is marked handled. Whenever the editor's value changes, the control
''' raises colorchanged to its host.
''' </summary>
Public Class mycolorpicker
    Public Event colorchanged(ByVal mycolor As Color)
    Public Event ImReady()
    Public isWatchlist As Boolean = False
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    Private Sub UltraColorPicker1_ColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' All three key handlers set Handled so keystrokes are not processed further, and typing
    ''' cannot alter the selection.
    ''' </summary>
    Private Sub UltraComboEditor1_KeyDown(sender As Object, e As KeyEventArgs) Handles UltraComboEditor1.KeyDown
        e.Handled = True
    End Sub

    Private Sub UltraComboEditor1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles UltraComboEditor1.KeyPress
        e.Handled = True
    End Sub

    Private Sub UltraComboEditor1_KeyUp(sender As Object, e As KeyEventArgs) Handles UltraComboEditor1.KeyUp
        e.Handled = True
    End Sub

    ''' <summary>
    ''' The colour sent is the selected item's appearance back colour, so each list item must carry
    ''' its colour as its background.
    ''' </summary>
    Private Sub UltraComboEditor1_ValueChanged(sender As Object, e As EventArgs) Handles UltraComboEditor1.ValueChanged
        RaiseEvent colorchanged(UltraComboEditor1.SelectedItem.Appearance.BackColor)
    End Sub

    Private Sub mycolorpicker_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
