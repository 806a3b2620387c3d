' Empties the positions grid and summary labels, passes a user id and portfolio table to doPort3
' as one portfolio value, and sets the portFolioCalled flag.
Imports CYBENIX.ObjectsList
Imports CYBENIX.DsObjects


Namespace CYBENIX
Partial Public Class UCZPositions
    Inherits System.Windows.Forms.UserControl

    Public Sub ClearAcc()
        dsp.DtPositions.Rows.Clear()
        ' Rebinds the grid to the now empty table so it shows no rows.
        UltraGrid2.DataSource = dsp.DtPositions
        lblSummary1.Text = ""
        lblSummary2.Text = ""
        lblSummary3.Text = ""
        lblSummary4.Text = ""
        lblSummary5.Text = ""
    End Sub

    Public Sub GetPositions(userid As [String], dt As DtNewPortfDataTable)
        Dim p As frmNewMaster3.portfolio
        p.id = userid
        p.dt = dt
        doPort3(p)
    End Sub

    Public Sub IsPortfolioCalled(bool As Boolean)
        portFolioCalled = bool
    End Sub

End Class
End Namespace
