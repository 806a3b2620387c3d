' Shows the current precision in a text box, or locks it at 5 while the default is in use.
' Keystrokes are filtered to digits, a period and backspace. OK validates the value, updates
' Master's AvgPrecision and UseDefaultAvgPrecision, and saves both registry values before closing.
' The checkbox handler keeps the text box in step.
Option Compare Text

Namespace CYBENIX
''' <summary>
''' Edits the average-price precision: either the default of 5 or a whole number from 2 to 10, saved
''' under CybenixTrader/Options.
''' </summary>
Public Class SetAvgPrecision
    Private OKTOClose As Boolean = True


    Private Sub ChkDefault_CheckedChanged(sender As Object, e As EventArgs) Handles ChkUseDefault.CheckedChanged
        If ChkUseDefault.Checked Then
            txtPrec.Text = "5"
            txtPrec.Enabled = False
        Else
            txtPrec.Text = ""
            txtPrec.Enabled = True
        End If
    End Sub

    Private Sub SetAvgPrecision_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim AvgPrecision As Integer

        ' The stored string is converted to Integer, and a missing value yields 5; the checkbox
        ' state comes from Master.UseDefaultAvgPrecision, not from the stored UseAveragePrecision
        ' value.
        AvgPrecision = GetSetting("CybenixTrader", "Options", "AveragePrecisionVal", "5")
        If Master.UseDefaultAvgPrecision Then
            txtPrec.Text = "5"
            ChkUseDefault.Checked = True
            txtPrec.Enabled = False
        Else
            txtPrec.Text = AvgPrecision.ToString

            ChkUseDefault.Checked = False
            txtPrec.Enabled = True
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If ChkUseDefault.Checked Then
            Master.AvgPrecision = 5
            Master.UseDefaultAvgPrecision = True

            SaveSetting("CybenixTrader", "Options", "UseAveragePrecision", "True")
            SaveSetting("CybenixTrader", "Options", "AveragePrecisionVal", "5")
            Me.Close()
            Exit Sub
        End If
        ' Val reads the leading number, so "12" shows the message and resets the box to 10, while
        ' an empty box gives 0 and resets to 2; the form stays open for another try.
        If Val(txtPrec.Text) > 10 Then
            MessageBox.Show("Value must be between 2 and 10")
            txtPrec.Text = "10"
            txtPrec.Focus()
            Exit Sub
        ElseIf Val(txtPrec.Text) < 2 Then
            MessageBox.Show("Value must be between 2 and 10")
            txtPrec.Text = "2"
            txtPrec.Focus()
            Exit Sub
        End If
        ' CInt rounds fractions, so "3.7" is stored as 4.
        Master.AvgPrecision = CInt(Val(txtPrec.Text))
        Master.UseDefaultAvgPrecision = False

        SaveSetting("CybenixTrader", "Options", "UseAveragePrecision", "False")
        SaveSetting("CybenixTrader", "Options", "AveragePrecisionVal", CInt(Val(txtPrec.Text)).ToString)
        Me.Close()
    End Sub

    Private Sub txtPrec_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPrec.KeyPress
        If Master.isClosed Then Exit Sub
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)

        If KeyAscii = System.Windows.Forms.Keys.Back Then Exit Sub
        ' Under Option Compare Text this one-character comparison rejects anything outside "0" to
        ' "9", and the period is then let through separately.
        If UCase(Chr(KeyAscii)) > "9" Or UCase(Chr(KeyAscii)) < "0" Then
            If eventArgs.KeyChar = "."c Then Exit Sub
            eventArgs.Handled = True
        End If
    End Sub


    Private Sub txtPrec_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPrec.LostFocus

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
End Namespace
