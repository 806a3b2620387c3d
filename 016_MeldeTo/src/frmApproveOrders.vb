''' <summary>
''' Broker's order approval window (mode -250): the server's approve-orders page. IsEnabled tells
''' whether approval is switched on (registry CybenixTrader\Approve\State, "1" unless set).
''' </summary>
Public Class frmApproveOrders
    Inherits System.Windows.Forms.Form

    Friend WithEvents WebBrowser1 As New System.Windows.Forms.WebBrowser

    Public Sub New()
        Text = "Approve orders"
        Size = New Size(900, 600)
        WebBrowser1.Dock = DockStyle.Fill
        WebBrowser1.ScriptErrorsSuppressed = True
        Controls.Add(WebBrowser1)
    End Sub

    Public Function IsEnabled() As Boolean
        Return GetSetting("CybenixTrader", "Approve", "State", "1") = "1"
    End Function

    Private Sub frmApproveOrders_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        WebBrowser1.Navigate(Definitions.ServerPath & "/brokers/approve_orders.php?displayMenu=0")
    End Sub
End Class
