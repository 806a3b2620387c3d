' Holds min and max values and a static-scale flag for a panel, kept in two text boxes and a check
' box. The caller sets the properties, shows the dialog, checks its DialogResult and then reads
' the properties back, since each getter reads the control directly.
Namespace CYBENIX
Public Class PanelMinMaxDialog

    Public Property MinValue() As Double
        Get
            ' The text is parsed again on every read, so text that isn't a number makes
            ' Double.Parse throw.
            Return Double.Parse(txtMin.Text)
        End Get
        Set(ByVal value As Double)
            txtMin.Text = value.ToString
        End Set
    End Property
    Public Property MaxValue() As Double
        Get
            Return Double.Parse(txtMax.Text)
        End Get
        Set(ByVal value As Double)
            txtMax.Text = value.ToString
        End Set
    End Property
    Public Property PanelHasStaticScale() As Boolean
        Get
            Return chkStaticScale.Checked
        End Get
        Set(ByVal value As Boolean)
            chkStaticScale.Checked = value
        End Set
    End Property

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' OK tells the caller to read the entered values.
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
End Namespace
