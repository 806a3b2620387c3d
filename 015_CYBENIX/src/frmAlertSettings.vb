' Lets the user set how long each of three alert kinds stays open before closing itself, whether
' completed-order alerts show at all, and how often approved orders are checked. Load reads the
' stored values into fields and controls, and the check-box handlers enable each seconds box and
' refill it from those fields. Apply validates each seconds box, writes the seconds to the
' registry and the matching milliseconds or flag to Master, one alert after another. The per-key
' filters and Leave checks keep the boxes to digits within a range before Apply runs.
Option Compare Text

Namespace CYBENIX
Public Class frmAlertSettings

    ''' <summary>
    ''' Values as loaded from the registry; the CheckedChanged handlers copy them back into the text
    ''' boxes, so re-ticking a box restores the stored delay rather than whatever was typed before
    ''' unticking.
    ''' </summary>
    Dim A1Auto, A2Auto, A3Auto As Boolean
    Dim A1Delay, A2Delay, A3Delay, ApproveOrdersTime As Integer

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each alert is validated and saved in turn, so an invalid value in alert 2 exits after alert
    ''' 1 is already written to the registry and Master. An unticked alert saves only its AutoClose
    ''' flag as False and leaves its stored delay untouched.
    ''' </summary>
    Private Sub BtnApply_Click(sender As Object, e As EventArgs) Handles BtnApply.Click
        Try

            'Save the time in ( Miliseconds )
            If ChkAlert1.Checked = True Then
                ' Val gives 0 for empty or non-numeric text, so the range test alone also rejects
                ' those cases; digits-only input from the KeyPress filter lets CInt parse what
                ' passes.
                If txtSecAlert1.Text = "" Or Val(txtSecAlert1.Text) < 1 Or Val(txtSecAlert1.Text) > 3600 Then
                    MessageBox.Show("You need to set a time between 1 and 3600 seconds (1 hour) as a delay time before the Alert disappears!", "Invalid Value", MessageBoxButtons.OK)
                    txtSecAlert1.Focus()
                    Exit Sub
                Else
                    ' The registry key is built from Master.UserType and Master.IsOCLVersion, so
                    ' each combination of those values keeps its own settings. The registry holds
                    ' seconds while Master holds milliseconds, e.g. 5 is stored as "5" and Master
                    ' gets 5000.
                    SaveSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Alert1ClosingDely", CInt(txtSecAlert1.Text).ToString)
                    Master.Alert1ClosingDely = CInt(txtSecAlert1.Text) * 1000
                End If
            End If


            SaveSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Alert1AutoClose", ChkAlert1.Checked.ToString)
            Master.Alert1AutoClose = ChkAlert1.Checked


            If chkAlert2.Checked = True Then
                If txtSecAlert2.Text = "" Or Val(txtSecAlert2.Text) < 1 Or Val(txtSecAlert2.Text) > 3600 Then
                    MessageBox.Show("You need to set a time between 1 and 3600 seconds (1 hour) as a delay time before the Alert disappears!", "Invalid Value", MessageBoxButtons.OK)
                    txtSecAlert2.Focus()
                    Exit Sub
                Else
                    SaveSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Alert2ClosingDely", CInt(txtSecAlert2.Text).ToString)
                    Master.Alert2ClosingDely = CInt(txtSecAlert2.Text) * 1000
                End If
            End If

            SaveSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Alert2AutoClose", chkAlert2.Checked.ToString)
            Master.Alert2AutoClose = chkAlert2.Checked


            If ChkAlertComplete.Checked = True Then
                If txtSecAlertComplete.Text = "" Or Val(txtSecAlertComplete.Text) < 1 Or Val(txtSecAlertComplete.Text) > 3600 Then
                    MessageBox.Show("You need to set a time between 1 and 3600 seconds (1 hour) as a delay time before the Alert disappears!", "Invalid Value", MessageBoxButtons.OK)
                    txtSecAlertComplete.Focus()
                    Exit Sub
                Else
                    SaveSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Alert1ClosingDely4Completed", CInt(txtSecAlertComplete.Text).ToString)
                    Master.Alert1ClosingDely4Completed = CInt(txtSecAlertComplete.Text) * 1000
                End If
            End If


            SaveSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Alert1AutoClose4Completed", ChkAlertComplete.Checked.ToString)
            Master.Alert1AutoClose4Completed = ChkAlertComplete.Checked


            ' When ticked, the text box already holds "60" from chkApproveOrders_CheckedChanged,
            ' so the saved value and Master both end up 60. When unticked the typed value is saved
            ' as is, and empty text makes CInt throw into the Catch below.
            If chkApproveOrders.Checked = True Then

                SaveSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "SecondsToCheckForApporveOrdersAlert", CInt(txtApproveOrdersTime.Text).ToString)
                Master.SecondsToCheckForApporveOrdersAlert = 60
            Else
                SaveSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "SecondsToCheckForApporveOrdersAlert", CInt(txtApproveOrdersTime.Text).ToString)
                Master.SecondsToCheckForApporveOrdersAlert = CInt(txtApproveOrdersTime.Text)
            End If

        Catch ex As Exception
            ' Any parse or registry failure lands here; settings saved earlier in this handler
            ' remain in effect.
            MessageBox.Show(ex.Message, "Invalid Value", MessageBoxButtons.OK)
        End Try
    End Sub

    Private Sub ChkAlert1_CheckedChanged(sender As Object, e As EventArgs) Handles ChkAlert1.CheckedChanged
        If ChkAlert1.Checked = False Then
            txtSecAlert1.Enabled = False
            txtSecAlert1.Text = ""
        Else
            txtSecAlert1.Enabled = True
            txtSecAlert1.Text = A1Delay.ToString
        End If
    End Sub

    Private Sub chkAlert2_CheckedChanged(sender As Object, e As EventArgs) Handles chkAlert2.CheckedChanged
        If chkAlert2.Checked = False Then
            txtSecAlert2.Enabled = False
            txtSecAlert2.Text = ""
        Else
            txtSecAlert2.Enabled = True
            txtSecAlert2.Text = A2Delay.ToString
        End If
    End Sub

    Private Sub ChkAlertComplete_CheckedChanged(sender As Object, e As EventArgs) Handles ChkAlertComplete.CheckedChanged
        If ChkAlertComplete.Checked = False Then
            txtSecAlertComplete.Enabled = False
            txtSecAlertComplete.Text = ""
        Else
            txtSecAlertComplete.Enabled = True
            txtSecAlertComplete.Text = A3Delay.ToString
        End If
    End Sub

    ''' <summary>
    ''' The delays must be read before the CheckedChanged handlers run, because those handlers fill
    ''' the text boxes from A1Delay, A2Delay and A3Delay. Defaults apply when a key is absent: alert
    ''' 1 not auto-closing, the other two auto-closing, delays of 5, 5 and 6 seconds, and a 60
    ''' second check interval.
    ''' </summary>
    Private Sub frmAlertSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            ' GetSetting returns a string such as "True" or "False"; it is converted implicitly to
            ' Boolean on assignment.
            A1Auto = GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Alert1AutoClose", "False")
            A2Auto = GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Alert2AutoClose", "True")
            A3Auto = GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Alert1AutoClose4Completed", "True")

            A1Delay = CInt(GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Alert1ClosingDely", "5"))
            A2Delay = CInt(GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Alert2ClosingDely", "5"))
            A3Delay = CInt(GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Alert1ClosingDely4Completed", "6"))

            ApproveOrdersTime = CInt(GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "SecondsToCheckForApporveOrdersAlert", "60"))

            ChkAlert1.Checked = A1Auto
            ' Setting Checked raises CheckedChanged only when the value changes, so the handler is
            ' called directly to sync the text box even when the stored flag equals the designer
            ' state.
            ChkAlert1_CheckedChanged(Nothing, Nothing)

            chkAlert2.Checked = A2Auto
            chkAlert2_CheckedChanged(Nothing, Nothing)

            ChkAlertComplete.Checked = A3Auto
            ChkAlertComplete_CheckedChanged(Nothing, Nothing)

            ' This flag lives under a different application and section name from the other
            ' settings, so it is shared across all UserType and IsOCLVersion combinations.
            Master.StopShowingCompletedAlerts = GetSetting("CybenixTrader", "Options", "StopShowingCompletedAlerts", "False")

            ' Changing Checked here runs ChkDontShowAlert_CheckedChanged, which writes the flag
            ' straight back and enables or disables the completed-alert controls.
            ChkDontShowAlert.Checked = Master.StopShowingCompletedAlerts

            ' A stored value of exactly 60 is shown as the ticked default option; any other value,
            ' e.g. 30, unticks the box and shows 30 for editing. Both assignments to Checked run
            ' chkApproveOrders_CheckedChanged, which also sets the text.
            If ApproveOrdersTime = 60 Then
                chkApproveOrders.Checked = True
                txtApproveOrdersTime.Text = "60"
            Else
                chkApproveOrders.Checked = False
                txtApproveOrdersTime.Text = ApproveOrdersTime
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Only digits, Backspace and Tab get through; setting Handled stops any other character from
    ''' reaching the box.
    ''' </summary>
    Private Sub txtSecAlert1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSecAlert1.KeyPress
        Dim val As String = "0123456789"
        If e.KeyChar <> ControlChars.Back Then
            If e.KeyChar <> ControlChars.Tab Then
                If val.IndexOf(e.KeyChar) = -1 Then

                    e.Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub txtSecAlert2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSecAlert2.KeyPress
        Dim val As String = "0123456789"
        If e.KeyChar <> ControlChars.Back Then
            If e.KeyChar <> ControlChars.Tab Then
                If val.IndexOf(e.KeyChar) = -1 Then

                    e.Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub txtSecAlertComplete_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSecAlertComplete.KeyPress
        Dim val As String = "0123456789"
        If e.KeyChar <> ControlChars.Back Then
            If e.KeyChar <> ControlChars.Tab Then
                If val.IndexOf(e.KeyChar) = -1 Then

                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rejects empty text and values outside 1 to 3600 seconds and puts focus back in the box, the
    ''' same range Apply enforces.
    ''' </summary>
    Private Sub txtSecAlert1_Leave(sender As Object, e As EventArgs) Handles txtSecAlert1.Leave
        If txtSecAlert1.Text = "" Or Val(txtSecAlert1.Text) < 1 Or Val(txtSecAlert1.Text) > 3600 Then
            MessageBox.Show("You need to set a time between 1 and 3600 seconds (1 hour) as a delay time before the Alert disappears!", "Invalid Value", MessageBoxButtons.OK)
            txtSecAlert1.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtSecAlert2_Leave(sender As Object, e As EventArgs) Handles txtSecAlert2.Leave
        If txtSecAlert2.Text = "" Or Val(txtSecAlert2.Text) < 1 Or Val(txtSecAlert2.Text) > 3600 Then
            MessageBox.Show("You need to set a time between 1 and 3600 seconds (1 hour) as a delay time before the Alert disappears!", "Invalid Value", MessageBoxButtons.OK)
            txtSecAlert2.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtSecAlertComplete_Leave(sender As Object, e As EventArgs) Handles txtSecAlertComplete.Leave
        If txtSecAlertComplete.Text = "" Or Val(txtSecAlertComplete.Text) < 1 Or Val(txtSecAlertComplete.Text) > 3600 Then
            MessageBox.Show("You need to set a time between 1 and 3600 seconds (1 hour) as a delay time before the Alert disappears!", "Invalid Value", MessageBoxButtons.OK)
            txtSecAlertComplete.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Takes effect immediately, without Apply, both in Master and in the registry. While completed
    ''' alerts are hidden, their auto-close controls are locked; when shown again, the seconds box
    ''' follows the state of its own check box.
    ''' </summary>
    Private Sub ChkDontShowAlert_CheckedChanged(sender As Object, e As EventArgs) Handles ChkDontShowAlert.CheckedChanged
        Master.StopShowingCompletedAlerts = ChkDontShowAlert.Checked
        SaveSetting("CybenixTrader", "Options", "StopShowingCompletedAlerts", Master.StopShowingCompletedAlerts.ToString)

        If Master.StopShowingCompletedAlerts = True Then
            ChkAlertComplete.Enabled = False
            txtSecAlertComplete.Enabled = False
        Else
            ChkAlertComplete.Enabled = True
            txtSecAlertComplete.Enabled = ChkAlertComplete.Checked
        End If
    End Sub

    ''' <summary>
    ''' Ticked means the fixed 60 second interval with the box locked; unticked restores the loaded
    ''' ApproveOrdersTime, converted implicitly to text, and moves focus there for editing.
    ''' </summary>
    Private Sub chkApproveOrders_CheckedChanged(sender As Object, e As EventArgs) Handles chkApproveOrders.CheckedChanged
        If chkApproveOrders.Checked = True Then
            txtApproveOrdersTime.Enabled = False
            txtApproveOrdersTime.Text = "60"
        Else
            txtApproveOrdersTime.Enabled = True
            txtApproveOrdersTime.Text = ApproveOrdersTime
            txtApproveOrdersTime.Focus()
        End If
    End Sub

    Private Sub txtApproveOrdersTime_Enter(sender As Object, e As EventArgs) Handles txtApproveOrdersTime.Enter
        ' Selecting everything on entry lets a new number replace the old one as soon as it is
        ' typed.
        txtApproveOrdersTime.SelectAll()
    End Sub

    Private Sub txtApproveOrdersTime_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtApproveOrdersTime.KeyPress
        Dim val As String = "0123456789"
        If e.KeyChar <> ControlChars.Back Then
            If e.KeyChar <> ControlChars.Tab Then
                If val.IndexOf(e.KeyChar) = -1 Then

                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The check interval has a lower bound of 5 seconds, unlike the alert delays, which accept 1.
    ''' </summary>
    Private Sub txtApproveOrdersTime_Leave(sender As Object, e As EventArgs) Handles txtApproveOrdersTime.Leave
        If txtApproveOrdersTime.Text = "" Or Val(txtApproveOrdersTime.Text) < 5 Or Val(txtApproveOrdersTime.Text) > 3600 Then
            MessageBox.Show("You need to set a time between 5 and 3600 seconds (1 hour) as a delay time between every check!", "Invalid Value", MessageBoxButtons.OK)
            txtApproveOrdersTime.Focus()
            Exit Sub
        End If
    End Sub

End Class
End Namespace
