' Shows a security question fetched from the server, checks the typed answer with the server, and
' closes with OK or Cancel. On load, getQes splits the reply at commas into the question id, kept
' in id for checkanswer, and the text shown in lblQes. Button1 runs checkanswer, and Button2 sets
' Cancelled and closes with Cancel. On OK the user id is left in Master.qUid.
Namespace CYBENIX
Public Class SecurityForm
    Private id As String
    Private qes As String
    Public Cancelled As Boolean=False
    Dim closeing As Boolean

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams

        Get
            ' CS_NOCLOSE turns off the title bar close button, so the form can only be left
            ' through the two buttons.
            Const CS_NOCLOSE As Integer = &H200
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or CS_NOCLOSE
            Return cp
        End Get

    End Property
    Public Sub getQes()
        Try
            Dim url As String = Master.ServerPath.ToString & "/API/GetRandomSecurityQuestionAPI.php"
            Dim b = Master.GetSKPage(url, False, "", 0, "", "", "", 10000, False, False)
            ' Only the first two fields are used, so a question containing a comma is cut at that
            ' comma. A reply with no comma throws here, the error is logged, and the label keeps
            ' its old text.
            Dim ar As String() = b.Split(",")
            id = ar(0)
            qes = ar(1)
            lblQes.Text = qes

        Catch ex As Exception
            Master.Logger("SecurityForm", Now, ex.ToString)
        End Try

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Me.Hide()
        Try
            Cancelled = True
            Me.DialogResult = Windows.Forms.DialogResult.Cancel

            Me.Close()
        Catch ex As Exception
            Master.Logger("SecurityForm", Now, ex.ToString)
        End Try
    End Sub
    Private Sub SecurityForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub SecurityForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        getQes()

    End Sub

    Public Function checkanswer() As Boolean
        ' Encoding keeps spaces or ampersands in the answer from breaking the query string.
        Dim url As String = Master.ServerPath & "/API/CheckSecurityQuestionAnswerAPI.php?questionId=" & System.Net.WebUtility.UrlEncode(id) & "&answer=" & System.Net.WebUtility.UrlEncode(txtAnswer.Text.Trim)
        Dim b = Master.GetSKPage(url, False, "", 0, "", "", "", 10000, False, False)
        ' A reply above zero is taken as the user id and accepts the dialog; zero or below
        ' cancels. A non-numeric reply also cancels.
        Dim uid As Integer
        If Integer.TryParse(b, uid) AndAlso uid > 0 Then

            ' The raw reply is stored, so a reply of "42" stores "42".
            Master.qUid = b
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If

    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        checkanswer()
    End Sub

End Class
End Namespace
