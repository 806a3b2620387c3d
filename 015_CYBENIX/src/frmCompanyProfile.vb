' Shows a ticker's message board page in an embedded browser once the form first appears, with
' PictureBox1 visible only while a navigation is under way.
Namespace CYBENIX
Public Class frmCompanyProfile
    Public Sym As String
    ''' <summary>
    ''' Must be set before the form is shown, because it is appended as is to the page address as
    ''' the tickerId value.
    ''' </summary>
    Public Tid As String
    Public MKT As String

    Private Sub frmCompanyProfile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

    Private Sub frmCompanyProfile_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Load does nothing, so navigation starts only after the form is displayed.
        Me.WebBrowser1.Navigate("http://www.tradingportal.example/messageboard/message_board.php?displayMenu=0&displayHeader=0&displaySpace=0&tickerId=" + Me.Tid)
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
    End Sub

    Private Sub WebBrowser1_Navigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles WebBrowser1.Navigated
        PictureBox1.Visible = False
    End Sub

    Private Sub WebBrowser1_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating
        ' Hidden again in WebBrowser1_Navigated.
        PictureBox1.Visible = True
    End Sub


End Class
End Namespace
