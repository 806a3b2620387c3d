Namespace CYBENIX
''' <summary>
''' Shown modally by the web windows when a page falls back to the login page: it logs in again
''' with the saved credentials (Master.Relogin) so the page can be opened again with a fresh
''' session, then closes.
''' </summary>
Public Class frmRef
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As New Label

    Public Sub New()
        Text = "CybenixTrader"
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        ControlBox = False
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(300, 60)
        Label1.Dock = DockStyle.Fill
        Label1.TextAlign = ContentAlignment.MiddleCenter
        Label1.Text = If(Master.Lang = 0, "Refreshing your session, please wait...", "جاري تحديث الجلسة، الرجاء الانتظار...")
        Controls.Add(Label1)
    End Sub

    Private Sub frmRef_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Application.DoEvents()
        Try
            Master.Relogin()
        Catch ex As Exception
            Master.Logger(Name, Now, ex.ToString)
        End Try
        Close()
    End Sub
End Class
End Namespace
