Namespace CYBENIX
''' <summary>
''' The large-order warning of the consoles: Label1 holds the message that the caller sets.
''' Continue returns OK, Cancel (or Escape, or closing the box) returns Cancel and stops the order.
''' </summary>
Public Class frmWarning
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As New Label
    Friend WithEvents cmdOK As New Button
    Friend WithEvents cmdCancel As New Button

    Public Sub New()
        Text = "Warning"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterScreen
        TopMost = True
        ClientSize = New Size(400, 130)
        Label1.SetBounds(12, 12, 376, 64)
        Label1.ForeColor = Color.DarkRed
        cmdOK.Text = "Continue"
        cmdOK.DialogResult = DialogResult.OK
        cmdOK.SetBounds(220, 88, 80, 28)
        cmdCancel.Text = "Cancel"
        cmdCancel.DialogResult = DialogResult.Cancel
        cmdCancel.SetBounds(308, 88, 80, 28)
        Controls.AddRange(New Control() {Label1, cmdOK, cmdCancel})
        AcceptButton = cmdOK
        CancelButton = cmdCancel
    End Sub
End Class
End Namespace
