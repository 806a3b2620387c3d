Namespace CYBENIX
Partial Module Master
    ''' <summary>
    ''' Opens a server page in a modal FrmOutofMDI window of the given height and width (both -1:
    ''' the window's own size), pinned on top as the OpenWebPageInTopMostMode option says. Titles
    ''' arrive with "_" for spaces.
    ''' </summary>
    Public Sub OpenSimpleWebPageInFullQ(ByVal Url As String, ByVal title As String, ByVal H As Integer, ByVal w As Integer)
        Try
            Dim frm As New FrmOutofMDI
            frm.StartPosition = FormStartPosition.CenterScreen
            If Not (w = -1) Or Not (H = -1) Then frm.Size = New Drawing.Size(w, H)
            frm.Text = title.Replace("_", " ")
            frm.myurl = Url
            frm.isDialogMode = True
            frm.TopMost = GetSetting("CybenixTrader", "Options", "OpenWebPageInTopMostMode", "True")
            frm.UltraStatusBar1.Panels(0).Checked = frm.TopMost
            frm.UltraStatusBar1.Panels(0).Appearance.Image = If(frm.TopMost, My.Resources.pinfinal1, My.Resources.pinfinal2)
            frm.Activate()
            frm.ShowDialog()
        Catch ex As Exception
        End Try
    End Sub
End Module
End Namespace
