' Code-behind for the UserControl2 XAML control; it adds no members.
Imports System.Windows
Imports System.Windows.Controls

Public Class UserControl2

End Class
