Namespace CYBENIX
''' <summary>
''' Asks the logged-in user to type the user name and password again before a protected action
''' (cancel all orders or triggers, turning the protection off). OK only when both match the
''' credentials of this session; a wrong pair, Cancel or closing the box returns Cancel, which the
''' callers count as a failed try.
''' </summary>
Public Class FrmCheckCredentials
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblUser As New Label
    Friend WithEvents txtUserName As New TextBox
    Friend WithEvents lblPass As New Label
    Friend WithEvents txtPassword As New TextBox
    Friend WithEvents cmdOK As New Button
    Friend WithEvents cmdCancel As New Button

    Public Sub New()
        Text = "Check Credentials"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(300, 120)
        lblUser.Text = "User name"
        lblUser.SetBounds(12, 15, 80, 20)
        txtUserName.SetBounds(100, 12, 188, 20)
        lblPass.Text = "Password"
        lblPass.SetBounds(12, 45, 80, 20)
        txtPassword.SetBounds(100, 42, 188, 20)
        txtPassword.UseSystemPasswordChar = True
        cmdOK.Text = "OK"
        cmdOK.SetBounds(120, 80, 80, 28)
        cmdCancel.Text = "Cancel"
        cmdCancel.DialogResult = DialogResult.Cancel
        cmdCancel.SetBounds(208, 80, 80, 28)
        Controls.AddRange(New Control() {lblUser, txtUserName, lblPass, txtPassword, cmdOK, cmdCancel})
        AcceptButton = cmdOK
        CancelButton = cmdCancel
    End Sub

    ''' <summary>True when the pair is the one this session logged in with (user name in any case).</summary>
    Public Shared Function CredentialsMatch(ByVal user As String, ByVal pass As String) As Boolean
        If String.IsNullOrEmpty(user) OrElse String.IsNullOrEmpty(pass) Then Return False
        Return String.Equals(user, Master.UserName, StringComparison.OrdinalIgnoreCase) AndAlso
               String.Equals(pass, PublicDiff.pass, StringComparison.Ordinal)
    End Function

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        DialogResult = If(CredentialsMatch(txtUserName.Text, txtPassword.Text), DialogResult.OK, DialogResult.Cancel)
    End Sub
End Class
End Namespace
