Namespace Global.OwnTitleBar
    ''' <summary>
    ''' Base form of the tool windows (frmHostChart, frmTickerBar, frmManagePOPUP): a plain form whose lblSwitch
    ''' label and RestDepth and pictureBox2 pictures the derived designers place on the title area.
    ''' </summary>
    Public Class Form1
        Inherits System.Windows.Forms.Form

        Public WithEvents lblSwitch As System.Windows.Forms.Label
        Public WithEvents RestDepth As New System.Windows.Forms.PictureBox With {.Name = "RestDepth", .Size = New System.Drawing.Size(16, 16)}
        Public WithEvents pictureBox2 As New System.Windows.Forms.PictureBox With {.Name = "pictureBox2", .Size = New System.Drawing.Size(16, 16)}

        Public Sub New()
            lblSwitch = New System.Windows.Forms.Label()
            lblSwitch.Name = "lblSwitch"
            lblSwitch.AutoSize = True
            lblSwitch.Location = New System.Drawing.Point(0, 0)
            Controls.Add(lblSwitch)
            Controls.Add(RestDepth)
            Controls.Add(pictureBox2)
        End Sub

        ''' <summary>Keeps the window over the others (frmConsoleHolder on load).</summary>
        Public Sub loadasTopMost()
            TopMost = True
        End Sub

        ''' <summary>Takes away the maximize button.</summary>
        Public Sub Diablemax()
            MaximizeBox = False
        End Sub
    End Class
End Namespace
