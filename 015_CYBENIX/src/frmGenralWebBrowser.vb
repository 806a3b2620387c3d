' A browser window that sizes itself from its caption and turns right-to-left when Master.Lang is
' not zero. Every .php navigation is forced to carry flags that hide the page's header, menu,
' breadcrumbs and spacing. Pop-up requests open in a fresh instance of this same form. While the
' progress bar is visible, a timer keeps it cycling.
Imports Infragistics.Win.UltraWinProgressBar

Namespace CYBENIX
Public Class frmGenralWebBrowser

    Private Sub Timer22_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

    End Sub

    Private Sub WebBrowser1_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.LocationChanged

        Dim x As Integer = 9

    End Sub


    Private Sub WebBrowser1_Navigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles WebBrowser1.Navigated
        PictureBox1.Visible = False

    End Sub

    Private Sub frmFinanicalInfo_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize

    End Sub

    Private Sub WebBrowser1_Navigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating
        PictureBox1.Visible = False

    End Sub

    Private Sub frmGenralWebBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The caption tests run in order and are case-sensitive, and the first substring found
        ' wins. A caption with none of these phrases gets 1030 by 600, the same size as "Technical
        ' Event" and "Value Lookup".
        Dim TT As String = Me.Text

        If InStr(TT, "Technical Event", CompareMethod.Binary) > 0 Then
            Me.Width = 1030
            Me.Height = 600
        ElseIf InStr(TT, "User Profile Information", CompareMethod.Binary) > 0 Then
            Me.Width = 770
            Me.Height = 600
        ElseIf InStr(TT, "Company Financials", CompareMethod.Binary) > 0 Then
            Me.Width = 910
            Me.Height = 600
        ElseIf InStr(TT, "Company Profile", CompareMethod.Binary) > 0 Then
            Me.Width = 1133
            Me.Height = 600
        ElseIf InStr(TT, "GPRV Analysis", CompareMethod.Binary) > 0 Then
            Me.Width = 725
            Me.Height = 595
        ElseIf InStr(TT, "Value Lookup", CompareMethod.Binary) > 0 Then
            Me.Width = 1030
            Me.Height = 600
        ElseIf InStr(TT, "Contract Specification", CompareMethod.Binary) > 0 Then
            Me.Width = 1200
            Me.Height = 462
        Else
            Me.Width = 1030
            Me.Height = 600

        End If
        ' Centering comes after the size is set, so it uses the final dimensions.
        Me.CenterToScreen()
    End Sub

    ''' <summary>
    ''' This handler is wired to Timer3, not Timer2. The value climbs to 97 and then wraps to 1, so
    ''' the bar loops while visible.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        If UltraProgressBar1.Visible = True Then
            If UltraProgressBar1.Value < 97 Then
                UltraProgressBar1.Value += 1

            Else
                UltraProgressBar1.Value = 1


            End If

        End If

    End Sub
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' This runs after InitializeComponent, so the form already exists when its layout is
        ' mirrored.
        If Master.Lang <> 0 Then
            Call ChangeLanguage()
        End If


        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub ChangeLanguage()
        Me.RightToLeft = Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True

    End Sub

    Private Sub WebBrowser1_NavigatingExtended(ByVal sender As Object, ByVal e As CYBENIX.exBrowser.WebBrowserNavigatingExtendedEventArgs) Handles WebBrowser1.NavigatingExtended
        ' A .php URL without displayHeader is cancelled and requested again with the flags
        ' appended. "&" is used if a query already exists, otherwise "?". For example,
        ' page.php?id=5 becomes
        ' page.php?id=5&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0. The
        ' rewritten URL then contains displayHeader, so the second pass takes the first branch and
        ' the rewriting does not loop.
        If InStr(e.Url, ".php", CompareMethod.Text) > 0 Then


            If InStr(e.Url, "displayHeader", CompareMethod.Text) > 0 Then
                Me.UltraProgressBar1.Visible = False
                Me.UltraProgressBar1.Text = "Loading...."

            Else
                e.Cancel = True
                Dim mm As String = e.Url
                mm = mm & If(InStr(mm, "?") > 0, "&", "?") & "displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
                Me.WebBrowser1.ScriptErrorsSuppressed = False
                WebBrowser1.Navigate(mm)

            End If

        End If
    End Sub

    Private Sub WebBrowser1_NewWindowExtended(ByVal sender As Object, ByVal e As CYBENIX.exBrowser.WebBrowserNewWindowExtendedEventArgs) Handles WebBrowser1.NewWindowExtended
        ' The pop-up is cancelled and its URL is loaded in a new form instead. Show fires that
        ' form's Load, which sizes it from its own caption, before Navigate2 starts the page.
        e.Cancel = True
        Dim Pg As String = e.Url
        Dim ee As New frmGenralWebBrowser
        ee.StartPosition = FormStartPosition.CenterScreen
        ee.WebBrowser1.ScriptErrorsSuppressed = False


        ee.Show()
        ee.WebBrowser1.Navigate2(Pg)
        PictureBox1.Visible = False

    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

    End Sub


End Class
End Namespace
