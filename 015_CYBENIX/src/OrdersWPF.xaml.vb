' Code-behind for a WPF user control whose Loaded handler does nothing.
Imports System.Windows
Imports System.Windows.Controls

Namespace CYBENIX
Public Class OrdersWPF

    Private Sub UserControl_Loaded(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles MyBase.Loaded

    End Sub
End Class
End Namespace
