Namespace CYBENIX
''' <summary>
''' The expiry-time picker that the consoles show in a popup: hour and minute, and OK raises
''' TimeReady with the time as "HH:mm" (24-hour) and its AM/PM mark.
''' </summary>
Public Class timeControl
    Inherits System.Windows.Forms.UserControl

    Public Event TimeReady(ByVal str As String, ByVal ext As String)

    Friend WithEvents numHour As New NumericUpDown
    Friend WithEvents numMinute As New NumericUpDown
    Friend WithEvents lblColon As New Label
    Friend WithEvents cmdOK As New Button

    Public Sub New()
        Size = New Size(170, 34)
        numHour.Minimum = 0
        numHour.Maximum = 23
        numHour.SetBounds(4, 6, 44, 20)
        lblColon.Text = ":"
        lblColon.SetBounds(50, 8, 8, 20)
        numMinute.Minimum = 0
        numMinute.Maximum = 59
        numMinute.SetBounds(60, 6, 44, 20)
        cmdOK.Text = "OK"
        cmdOK.SetBounds(112, 4, 52, 24)
        Controls.AddRange(New Control() {numHour, lblColon, numMinute, cmdOK})
    End Sub

    Private Sub timeControl_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Visible Then
            ' Starts from the current server time, as the consoles' default expiry does.
            Dim t As Date = Now.AddMinutes(Master.DiffTime)
            numHour.Value = t.Hour
            numMinute.Value = t.Minute
        End If
    End Sub

    ''' <summary>"HH:mm" and "AM" or "PM" for the given hour and minute.</summary>
    Public Shared Function FormatTime(ByVal hour As Integer, ByVal minute As Integer, ByRef ext As String) As String
        ext = If(hour < 12, "AM", "PM")
        Return hour.ToString("00") & ":" & minute.ToString("00")
    End Function

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Dim ext As String = ""
        Dim str As String = FormatTime(CInt(numHour.Value), CInt(numMinute.Value), ext)
        RaiseEvent TimeReady(str, ext)
    End Sub
End Class
End Namespace
