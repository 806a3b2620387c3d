Namespace CYBENIX
''' <summary>
''' Edits two grid appearance objects in place (for the market trades grid: its filtered-in and
''' filtered-out cell appearance); a change shows in the grid as soon as it is made.
''' </summary>
Public Class frmAppearancePicker
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblFirst As New Label
    Friend WithEvents lblSecond As New Label
    Friend WithEvents PropertyGrid1 As New PropertyGrid
    Friend WithEvents PropertyGrid2 As New PropertyGrid
    Friend WithEvents cmdClose As New Button

    Public Sub New()
        ClientSize = New Size(560, 420)
        lblFirst.Text = "Filtered in"
        lblFirst.SetBounds(8, 6, 268, 18)
        lblSecond.Text = "Filtered out"
        lblSecond.SetBounds(284, 6, 268, 18)
        PropertyGrid1.SetBounds(8, 26, 268, 346)
        PropertyGrid2.SetBounds(284, 26, 268, 346)
        PropertyGrid1.ToolbarVisible = False
        PropertyGrid2.ToolbarVisible = False
        cmdClose.Text = "Close"
        cmdClose.SetBounds(472, 382, 80, 28)
        Controls.AddRange(New Control() {lblFirst, lblSecond, PropertyGrid1, PropertyGrid2, cmdClose})
        CancelButton = cmdClose
    End Sub

    ''' <summary>Shows the window editing the two appearances, with title as its caption.</summary>
    Public Sub ShowMe(ByVal appearance1 As Object, ByVal appearance2 As Object, ByVal title As String)
        Text = title
        PropertyGrid1.SelectedObject = appearance1
        PropertyGrid2.SelectedObject = appearance2
        TopMost = True
        Show()
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
End Namespace
