' A time-of-day picker built from three drop-down lists for hour, minute and second. It keeps the
' chosen parts as strings in public fields and shows them on a label as hours:minutes:seconds. On
' load, the lists are filled with 0–23 and 0–59 and set to the current time. Each list change
' rewrites its field and the label. Pressing Escape on the control or on any list raises
' EscapeTimePicker.
Option Compare Text

Namespace CYBENIX
Public Class UCTimePicker

    ''' <summary>
    ''' SetTimeOnLabel reads these fields, so each one must be set before the label is redrawn.
    ''' </summary>
    Public hours, minutes, seconds As String
    Dim hoursVals As New List(Of Integer)

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub setNow()
        Try
            hours = Now.ToString("HH")
            minutes = Now.ToString("mm")
            seconds = Now.ToString("ss")
            ' The two-digit string is converted to an index, and items start at 0, so index equals
            ' value: "07" selects the item 7. Any failure is swallowed by the empty Catch.
            cboHour.SelectedIndex = hours
            cboMin.SelectedIndex = minutes
            cboSec.SelectedIndex = seconds
            SetTimeOnLabel()
        Catch ex As Exception

        End Try

    End Sub
    Public Sub SetTimeOnLabel()
        lblTime.Text = hours & ":" & minutes & ":" & seconds
    End Sub

    Private Sub UCTimePicker_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The "0#" format pads single-digit values, so 7 is shown as 07.
        cboHour.Items.ValueList.FormatString = "0#"
        cboMin.Items.ValueList.FormatString = "0#"
        cboSec.Items.ValueList.FormatString = "0#"

        For w = 0 To 23
            cboHour.Items.Add(w)
        Next
        For w = 0 To 59
            cboMin.Items.Add(w)
            cboSec.Items.Add(w)
        Next
        setNow()
    End Sub

    Private Sub cboHour_ValueChanged(sender As Object, e As EventArgs) Handles cboHour.ValueChanged
        ' SelectedIndex is -1 when nothing is selected, and that would make the Items lookup fail.
        If cboHour.SelectedIndex < 0 Then Exit Sub
        hours = cboHour.Items(cboHour.SelectedIndex).ToString
        SetTimeOnLabel()
    End Sub

    Private Sub cboMin_ValueChanged(sender As Object, e As EventArgs) Handles cboMin.ValueChanged
        If cboMin.SelectedIndex < 0 Then Exit Sub
        minutes = cboMin.Items(cboMin.SelectedIndex).ToString
        SetTimeOnLabel()
    End Sub

    Private Sub cboSec_ValueChanged(sender As Object, e As EventArgs) Handles cboSec.ValueChanged
        If cboSec.SelectedIndex < 0 Then Exit Sub
        seconds = cboSec.Items(cboSec.SelectedIndex).ToString
        SetTimeOnLabel()
    End Sub

    Public Event EscapeTimePicker()
    Private Sub UCTimePicker_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            RaiseEvent EscapeTimePicker()
        End If
    End Sub

    ''' <summary>
    ''' Key presses go to the focused child list, so each list repeats the Escape check made for the
    ''' control itself.
    ''' </summary>
    Private Sub cboHour_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboHour.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            RaiseEvent EscapeTimePicker()
        End If
    End Sub

    Private Sub cboMin_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboMin.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            RaiseEvent EscapeTimePicker()
        End If
    End Sub

    Private Sub cboSec_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboSec.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            RaiseEvent EscapeTimePicker()
        End If
    End Sub
End Class
End Namespace
