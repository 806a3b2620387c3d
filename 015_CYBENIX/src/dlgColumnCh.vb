Namespace CYBENIX
''' <summary>
''' The column chooser the grids' "columns" menu items open: callers set colCh.SourceGrid to the grid,
''' then ShowDialog; ticking a column shows it in that grid, unticking hides it.
''' </summary>
Public Class dlgColumnCh
    Inherits System.Windows.Forms.Form

    Public WithEvents colCh As New Infragistics.Win.UltraWinGrid.UltraGridColumnChooser
    Friend WithEvents cmdOK As New Button

    Public Sub New()
        Text = "Columns"
        FormBorderStyle = FormBorderStyle.SizableToolWindow
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(240, 360)
        colCh.Dock = DockStyle.Fill
        cmdOK.Text = "OK"
        cmdOK.DialogResult = DialogResult.OK
        cmdOK.Dock = DockStyle.Bottom
        Controls.Add(colCh)
        Controls.Add(cmdOK)
        AcceptButton = cmdOK
        CancelButton = cmdOK
    End Sub
End Class
End Namespace
