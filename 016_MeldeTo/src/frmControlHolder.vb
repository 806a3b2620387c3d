' Each button click appends eleven rows to a data source, then opens the popup container at the
' mouse pointer unless it is already displayed.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Public Class frmControlHolder
    Private Sub frmControlHolder_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The bounds are inclusive, so 0 To 10 adds eleven rows, and rows from earlier clicks
        ' remain.
        For i = 0 To 10
            UltraDataSource1.Rows.Add(False, {"test", "1500"})
        Next
        If UltraPopupControlContainer1.IsDisplayed = False Then
            Dim popupLoc As Point = New Point(MousePosition)
            UltraPopupControlContainer1.Show(Me, popupLoc)
        End If
    End Sub
End Class
