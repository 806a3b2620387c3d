' A fixed-size About dialog. The constructor lays out three labels and an OK button, and Load
' fills the labels from the Application product name, version and company. OK is both the accept
' and the cancel button, so Enter and Escape each close the dialog with DialogResult.OK.
Namespace CYBENIX
''' <summary>
''' Help > About: the product, its version and the login build string that the client sends.
''' </summary>
Public Class frmAbout
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblProduct As New Label
    Friend WithEvents lblVersion As New Label
    Friend WithEvents lblCompany As New Label
    Friend WithEvents cmdOK As New Button

    Public Sub New()
        Text = "About"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(340, 140)
        lblProduct.SetBounds(12, 12, 316, 24)
        lblProduct.Font = New Font(Font.FontFamily, 12, FontStyle.Bold)
        lblVersion.SetBounds(12, 44, 316, 20)
        lblCompany.SetBounds(12, 68, 316, 20)
        cmdOK.Text = "OK"
        cmdOK.DialogResult = DialogResult.OK
        cmdOK.SetBounds(248, 100, 80, 28)
        Controls.AddRange(New Control() {lblProduct, lblVersion, lblCompany, cmdOK})
        AcceptButton = cmdOK
        CancelButton = cmdOK
    End Sub

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblProduct.Text = Application.ProductName
        lblVersion.Text = "Version " & Application.ProductVersion & "   (" & Master.appver2 & ")"
        lblCompany.Text = Application.CompanyName
    End Sub
End Class
End Namespace
