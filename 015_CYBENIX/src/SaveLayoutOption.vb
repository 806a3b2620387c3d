' Lets the user pick how layouts are saved: ask, always save or never save. Load checks the option
' matching the stored AlwaysSaveLayout value, OK stores the checked option with the same "0", "1",
' "2" mapping, and Cancel closes without storing.
Option Compare Text

Namespace CYBENIX
Public Class SaveLayoutOption

    Dim state As String

    Private Sub SaveLayoutOption_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With no stored value, the default "0" selects the ask-me option.
        state = GetSetting("NORVAREL", "Setting", "AlwaysSaveLayout", "0")

        If state = "0" Then
            askme.Checked = True
        ElseIf state = "1" Then
            saveit.Checked = True
        Else
            NeverSave.Checked = True
        End If
        If Master.Lang = 1 Then
            ChangeLanguage("ar-JO")
        End If
    End Sub


    Private Sub ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok.Click
        If askme.Checked Then
            SaveSetting("NORVAREL", "Setting", "AlwaysSaveLayout", "0")


        ElseIf saveit.Checked Then
            SaveSetting("NORVAREL", "Setting", "AlwaysSaveLayout", "1")
        Else
            SaveSetting("NORVAREL", "Setting", "AlwaysSaveLayout", "2")
        End If

        Me.Close()
    End Sub

    Private Sub cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel.Click

        Me.Close()
    End Sub

    Private Sub ChangeLanguage(ByVal lang As String)
        For Each ctl As Control In Me.Controls
            ' Only the form's direct children are walked, so controls nested inside containers
            ' keep their current text.
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SaveLayoutOption))
            resources.ApplyResources(ctl, ctl.Name, New System.Globalization.CultureInfo(lang))
        Next
    End Sub
End Class
End Namespace
