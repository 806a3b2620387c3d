Namespace Global.CYBENIX
    ''' <summary>
    ''' Stand-alone web page window (outside the main MDI window): shows myurl, or what the caller
    ''' navigates webBrowser1 to. The first status bar panel is the pin: checked keeps the window on top.
    ''' </summary>
    Public Class FrmOutofMDI
        Inherits System.Windows.Forms.Form

        Public myurl As String = ""
        Public isDialogMode As Boolean = False
        Public WithEvents webBrowser1 As System.Windows.Forms.WebBrowser
        Public WithEvents UltraStatusBar1 As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        ''' <summary>Enabled by a caller whose page changes (the news page): reloads it every minute.</summary>
        Public WithEvents Timer1 As New System.Windows.Forms.Timer With {.Interval = 60000}
        ''' <summary>Why the window was opened (1: the password-expired page of the login).</summary>
        Public CalledFor As Integer = 0

        Public Sub New()
            webBrowser1 = New System.Windows.Forms.WebBrowser()
            UltraStatusBar1 = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar()
            webBrowser1.Dock = DockStyle.Fill
            webBrowser1.ScriptErrorsSuppressed = True
            UltraStatusBar1.Dock = DockStyle.Bottom
            UltraStatusBar1.Panels.Add("Pin")
            Size = New Size(800, 600)
            Controls.Add(webBrowser1)
            Controls.Add(UltraStatusBar1)
        End Sub

        Private Sub FrmOutofMDI_Shown(sender As Object, e As EventArgs) Handles Me.Shown
            If myurl <> "" Then webBrowser1.Navigate(myurl)
        End Sub

        ''' <summary>Records why the window was opened; the pin shows whether the caller keeps it on top.</summary>
        Public Sub Called(ByVal Reason As Integer)
            CalledFor = Reason
            UltraStatusBar1.Panels(0).Checked = TopMost
        End Sub

        Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
            webBrowser1.Refresh()
        End Sub

        Private Sub FrmOutofMDI_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
            Timer1.Enabled = False
        End Sub

        Private Sub UltraStatusBar1_PanelClick(sender As Object, e As Infragistics.Win.UltraWinStatusBar.PanelClickEventArgs) Handles UltraStatusBar1.PanelClick
            If e.Panel.Index <> 0 Then Return
            TopMost = Not TopMost
            e.Panel.Checked = TopMost
            e.Panel.Appearance.Image = If(TopMost, My.Resources.pinfinal1, My.Resources.pinfinal2)
        End Sub
    End Class
End Namespace
