''' <summary>
''' Asks for a template name: fileName holds the name shown at start and, after OK, the name typed.
''' </summary>
Public Class FileSaveDG
    Inherits Form

    Public fileName As String = ""
    Private ReadOnly txtName As New TextBox With {.Left = 12, .Top = 30, .Width = 260}
    Private ReadOnly lblName As New Label With {.Left = 12, .Top = 10, .AutoSize = True, .Text = "Template name:"}
    Private ReadOnly btnOK As New Button With {.Text = "OK", .Left = 116, .Top = 62, .DialogResult = DialogResult.OK}
    Private ReadOnly btnCancel As New Button With {.Text = "Cancel", .Left = 197, .Top = 62, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Save template"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MinimizeBox = False
        MaximizeBox = False
        ClientSize = New Size(284, 97)
        Controls.AddRange(New Control() {lblName, txtName, btnOK, btnCancel})
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        txtName.Text = fileName
        txtName.SelectAll()
    End Sub

    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        If DialogResult = DialogResult.OK Then
            ' An empty name cannot be saved, so the dialog stays open.
            If txtName.Text.Trim = "" Then
                e.Cancel = True
                Return
            End If
            fileName = txtName.Text.Trim
        End If
        MyBase.OnFormClosing(e)
    End Sub
End Class
