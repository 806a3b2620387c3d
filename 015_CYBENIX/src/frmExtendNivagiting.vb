' Hosts an extended web browser in a form. It cancels navigation to pages ending in home.php and
' opens each new-window request in a fresh copy of the form. It closes when the browser quits.
Option Compare Text

Namespace CYBENIX
Partial Public Class frmExtendNivagiting
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

  Private Sub ExtendedWebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles ExBrowser1.DocumentCompleted

    ' Each completed document widens the form by one pixel, so repeated loads keep growing it.
    Me.Size = New Size(Me.Width + 1, Me.Height)

  End Sub
    Private Sub ExBrowser1_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles ExBrowser1.Navigated

    End Sub
    Private Sub ExBrowser1_Navigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles ExBrowser1.Navigating

        If LCase(Microsoft.VisualBasic.Right(e.Url.ToString, 8)) = "home.php" Then
            e.Cancel = True
        End If
    End Sub
    Private Sub ExBrowser1_NewWindow(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ExBrowser1.NewWindow

    End Sub

    Private Sub ExtendedWebBrowser1_Quit(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExBrowser1.Quit
        ' Quit closes only this form, not the copies it opened.
        Close()
    End Sub

  Private Sub ExBrowser1_StartNewWindow(ByVal sender As Object, _
  ByVal e As ExtendedWebBrowser2.BrowserExtendedNavigatingEventArgs) _
  Handles ExBrowser1.StartNewWindow
    Dim oForm As New frmExtendNivagiting()
    ' The new form's browser object is handed back as the automation object for the requested
    ' window.
    e.AutomationObject = oForm.ExBrowser1.Application
        ' This suppresses script errors on the current form's browser, not on oForm's.
        ExBrowser1.ScriptErrorsSuppressed = True
        oForm.Show()
    oForm.ExBrowser1.Navigate(e.Url)
  End Sub

    Private Sub frmExtendNivagiting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
