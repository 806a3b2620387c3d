Namespace Global.OwnTitleBar
    ''' <summary>
    ''' Base form of the tool windows (frmHostChart, frmTickerBar): a plain form whose lblSwitch label the
    ''' derived designers place on the title area.
    ''' </summary>
    Public Class Form1
        Inherits System.Windows.Forms.Form

        Friend WithEvents lblSwitch As System.Windows.Forms.Label

        Public Sub New()
            lblSwitch = New System.Windows.Forms.Label()
            lblSwitch.Name = "lblSwitch"
            lblSwitch.AutoSize = True
            lblSwitch.Location = New System.Drawing.Point(0, 0)
            Controls.Add(lblSwitch)
        End Sub
    End Class
End Namespace
