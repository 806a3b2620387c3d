Namespace CYBENIX
''' <summary>
''' Asks frmWLOptions for a watchlist template name: the caller puts the proposed name in
''' ComboBox1.Text and, after OK, reads the name typed there.
''' </summary>
Public Class FileSaveDG2
    Inherits System.Windows.Forms.Form

    Public WithEvents ComboBox1 As New ComboBox
    Friend WithEvents cmdOK As New Button
    Friend WithEvents cmdCancel As New Button

    Public Sub New()
        Text = "Save template"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MinimizeBox = False
        MaximizeBox = False
        ClientSize = New Size(284, 80)
        ComboBox1.SetBounds(12, 12, 260, 24)
        cmdOK.Text = "OK"
        cmdOK.DialogResult = DialogResult.OK
        cmdOK.SetBounds(116, 44, 75, 26)
        cmdCancel.Text = "Cancel"
        cmdCancel.DialogResult = DialogResult.Cancel
        cmdCancel.SetBounds(197, 44, 75, 26)
        Controls.AddRange(New Control() {ComboBox1, cmdOK, cmdCancel})
        AcceptButton = cmdOK
        CancelButton = cmdCancel
    End Sub
End Class
End Namespace
