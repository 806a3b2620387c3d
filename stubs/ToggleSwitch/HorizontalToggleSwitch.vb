' Stand-in for the WPF ToggleSwitch library (assembly ToggleSwitch): the horizontal on/off switch that
' 016_MeldeTo's UserControl2 XAML places. A plain WPF ToggleButton, on when IsChecked.
Namespace ToggleSwitch
    Public Class HorizontalToggleSwitch
        Inherits System.Windows.Controls.Primitives.ToggleButton
    End Class
End Namespace
