Namespace CYBENIX
Partial Class frmWLOptions
    ''' <summary>Bid/ask in their own colours: the box's state goes into the template and the demo grid is repainted.</summary>
    Private Sub CheckBox1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox1.Click
        CurrentTemplate.IsBidAskHaveDiffrentColor = CheckBox1.Checked
        ApplyTemplateToDemo()
    End Sub

    ''' <summary>Blinking mode: the box's state goes into the template and the demo grid is repainted.</summary>
    Private Sub ChkSwitchBlinking_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkSwitchBlinking.CheckedChanged
        If CurrentTemplate Is Nothing Then Exit Sub
        CurrentTemplate.IsSwitchBlinkingModeON = ChkSwitchBlinking.Checked
        ApplyTemplateToDemo()
    End Sub
End Class
End Namespace
