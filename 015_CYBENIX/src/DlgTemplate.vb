Namespace CYBENIX
''' <summary>
''' Reset layout: OK loads the first default layout, No the second (broker orders closed, fitted
''' to the monitor), Cancel leaves the layout as it is.
''' </summary>
Public Class DlgTemplate
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As New Label
    Friend WithEvents cmdLayout1 As New Button
    Friend WithEvents cmdLayout2 As New Button
    Friend WithEvents cmdCancel As New Button

    Public Sub New()
        Text = "Default Layout"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(380, 110)
        Label1.Text = "Choose the default layout to load."
        Label1.SetBounds(12, 12, 356, 40)
        cmdLayout1.Text = "Layout 1"
        cmdLayout1.DialogResult = DialogResult.OK
        cmdLayout1.SetBounds(116, 68, 80, 28)
        cmdLayout2.Text = "Layout 2"
        cmdLayout2.DialogResult = DialogResult.No
        cmdLayout2.SetBounds(202, 68, 80, 28)
        cmdCancel.Text = "Cancel"
        cmdCancel.DialogResult = DialogResult.Cancel
        cmdCancel.SetBounds(288, 68, 80, 28)
        Controls.AddRange(New Control() {Label1, cmdLayout1, cmdLayout2, cmdCancel})
        AcceptButton = cmdLayout1
        CancelButton = cmdCancel
    End Sub
End Class
End Namespace
