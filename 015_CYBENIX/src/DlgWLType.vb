' Dialog for picking the watchlist type with radio buttons. The constructor checks the button that
' matches Master.WatchlistType, and OK maps the checked button back to 1, 2 or 3 in
' Master.WatchlistType. Cancel closes without touching it.
Option Compare Text

Namespace CYBENIX
''' <summary>
''' Watchlist type, asked when a watchlist's layout is reset to its default: Regular, Forex or
''' Bonds. OK stores the choice in Master.WatchlistType (1, 2, 3), which picks the template file
''' (DEFWL2, FXDEFWL2, BONDSWL2) that the caller copies.
''' </summary>
Public Class DlgWLType
    Inherits System.Windows.Forms.Form

    Friend WithEvents rbRegular As New RadioButton
    Friend WithEvents rbForex As New RadioButton
    Friend WithEvents rbBonds As New RadioButton
    Friend WithEvents OK_Button As New Button
    Friend WithEvents Cancel_Button As New Button

    Public Sub New()
        Text = "Watchlist Type"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(260, 130)
        rbRegular.Text = "Regular"
        rbRegular.Location = New Point(12, 12)
        rbForex.Text = "Forex"
        rbForex.Location = New Point(12, 37)
        rbBonds.Text = "Bonds"
        rbBonds.Location = New Point(12, 62)
        ' Regular is checked for any value other than 2 or 3, such as 0 or 1, so exactly one
        ' button starts checked.
        rbRegular.Checked = (Master.WatchlistType <> 2 AndAlso Master.WatchlistType <> 3)
        rbForex.Checked = (Master.WatchlistType = 2)
        rbBonds.Checked = (Master.WatchlistType = 3)
        OK_Button.Text = "OK"
        OK_Button.Location = New Point(89, 95)
        Cancel_Button.Text = "Cancel"
        Cancel_Button.Location = New Point(170, 95)
        Controls.AddRange(New Control() {rbRegular, rbForex, rbBonds, OK_Button, Cancel_Button})
        AcceptButton = OK_Button
        CancelButton = Cancel_Button
    End Sub

    ''' <summary>
    ''' Regular is the fallback: with neither Forex nor Bonds checked, the type becomes 1.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        If rbForex.Checked Then
            Master.WatchlistType = 2
        ElseIf rbBonds.Checked Then
            Master.WatchlistType = 3
        Else
            Master.WatchlistType = 1
        End If
        ' The OK result tells the caller of ShowDialog that a new type has been stored and can be
        ' used to pick the template.
        DialogResult = DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' Cancel leaves Master.WatchlistType unchanged, so the caller still sees the earlier value.
    ''' </summary>
    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
End Namespace
