' Gives Text1 a hover highlight: entering border1 makes it white, slightly larger and semi-bold,
' and leaving sets it back to black, size 14, normal weight.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Media
Imports WIE2
Namespace CYBENIX
Public Class AnnounceWPF
    Inherits UserControl

    Private Sub border1_MouseEnter(sender As Object, e As MouseEventArgs) Handles border1.MouseEnter
        Text1.Foreground = System.Windows.Media.Brushes.White
        Text1.FontSize = 14.2
        Text1.FontWeight = FontWeights.SemiBold
    End Sub

    ''' <summary>
    ''' Sets fixed values rather than ones saved on enter, so any other styling Text1 had before is
    ''' replaced.
    ''' </summary>
    Private Sub border1_MouseLeave(sender As Object, e As MouseEventArgs) Handles border1.MouseLeave
        Text1.Foreground = System.Windows.Media.Brushes.Black
        Text1.FontSize = 14
        Text1.FontWeight = FontWeights.Normal
    End Sub
End Class
End Namespace
