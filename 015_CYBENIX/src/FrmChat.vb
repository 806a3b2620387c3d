' Loads a ticker's chat page into the form's embedded browser and keeps any popup it opens inside
' that same browser; Option Compare Text makes the user-type check case-insensitive.
Option Compare Text

Namespace CYBENIX
Public Class frmchat

    Public Sub Chat(tid As String)


        ' "Client" or "CLIENT" also takes the client page; any other value, including empty, takes
        ' the broker page.
        If UserType = "client" Then
            webBrowser1.Navigate(ServerPath & "/clients/chat_action.php?tickerId=" & tid)
        Else
            webBrowser1.Navigate(ServerPath & "/brokers/chat_action.php?tickerId=" & tid)
        End If

    End Sub
    Private Sub ExBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs)

    End Sub
    Private Sub webBrowser1_DocumentCompleted(sender As Object, e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles webBrowser1.DocumentCompleted

    End Sub


    ''' <summary>
    ''' The popup's address replaces the chat page in this control.
    ''' </summary>
    Private Sub webBrowser1_StartNewWindow(ByVal sender As Object, ByVal e As ExtendedWebBrowser2.BrowserExtendedNavigatingEventArgs) Handles webBrowser1.StartNewWindow
        ' Cancel the new Popup-window
        e.Cancel = True
        'Open the popup destination in the current Browser window instead

        Call Me.webBrowser1.Navigate(e.Url)

    End Sub

End Class
End Namespace
