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

        Private Sub UltraStatusBar1_PanelClick(sender As Object, e As Infragistics.Win.UltraWinStatusBar.PanelClickEventArgs) Handles UltraStatusBar1.PanelClick
            If e.Panel.Index <> 0 Then Return
            TopMost = Not TopMost
            e.Panel.Checked = TopMost
            e.Panel.Appearance.Image = If(TopMost, My.Resources.pinfinal1, My.Resources.pinfinal2)
        End Sub
    End Class
End Namespace
