Namespace Global.WindowsProgressRingSample
    ''' <summary>
    ''' Small borderless WPF window with a busy indicator, shown on its own thread while a chart loads.
    ''' </summary>
    Public Class MainWindow
        Inherits System.Windows.Window

        Public Sub New()
            Width = 120
            Height = 40
            WindowStyle = System.Windows.WindowStyle.None
            ResizeMode = System.Windows.ResizeMode.NoResize
            ShowInTaskbar = False
            WindowStartupLocation = System.Windows.WindowStartupLocation.CenterScreen
            Content = New System.Windows.Controls.ProgressBar() With {.IsIndeterminate = True}
        End Sub
    End Class
End Namespace
