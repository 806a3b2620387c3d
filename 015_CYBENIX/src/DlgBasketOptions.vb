' Dialog for choosing the basket release mode. The constructor builds the list from MANUAL plus
' the current Master.BasketOption and selects that value, so the box opens on the stored choice.
' OK writes the shown text back to Master.BasketOption, and Cancel leaves it as it was.
Option Compare Text

Namespace CYBENIX
''' <summary>
''' Basket order options, asked when a console's basket box is ticked: the release mode sent as
''' apiBasketRelease. OK stores the choice in Master.BasketOption.
''' </summary>
Public Class DlgBasketOptions
    Inherits System.Windows.Forms.Form

    Friend WithEvents cboRelease As New ComboBox
    Friend WithEvents OK_Button As New Button
    Friend WithEvents Cancel_Button As New Button

    Public Sub New()
        Text = "Basket Options"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(260, 90)
        Dim lbl As New Label With {.Text = "Release", .Location = New Point(12, 15), .AutoSize = True}
        cboRelease.DropDownStyle = ComboBoxStyle.DropDownList
        cboRelease.Items.Add("MANUAL")
        cboRelease.Location = New Point(80, 12)
        cboRelease.Width = 165
        ' The stored option is added when it is missing so that SelectedItem can select it. With
        ' BasketOption "MANUAL" the list stays at one entry.
        If Not cboRelease.Items.Contains(Master.BasketOption) Then cboRelease.Items.Add(Master.BasketOption)
        cboRelease.SelectedItem = Master.BasketOption
        OK_Button.Text = "OK"
        OK_Button.Location = New Point(89, 52)
        Cancel_Button.Text = "Cancel"
        Cancel_Button.Location = New Point(170, 52)
        Controls.AddRange(New Control() {lbl, cboRelease, OK_Button, Cancel_Button})
        AcceptButton = OK_Button
        CancelButton = Cancel_Button
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' In DropDownList style, Text is the selected item's text, so only a listed value can be
        ' stored.
        Master.BasketOption = cboRelease.Text
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
End Namespace
