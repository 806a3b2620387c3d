' Load reads the saved choice back, ticks the current custom lists it names and puts the interval
' on the slider. Save refuses an empty choice, writes the file through BuildConfig and sets
' DialogResult to OK.
Namespace CYBENIX
''' <summary>
''' Tools > Flipper Settings: picks the custom watchlists that the flipper (frmWLFlipRuner) shows in
''' turn and how many seconds each stays up. Saved to SetFolder\WLT.TIME as the flipper reads it:
''' the names joined by "|" on the first line, the seconds (20 to 60) on the second.
''' </summary>
Public Class frmFliper
    Inherits System.Windows.Forms.Form

    Public Const ConfigFileName As String = "WLT.TIME"

    Friend WithEvents lstWatchlists As New CheckedListBox
    Friend WithEvents lblSeconds As New Label
    Friend WithEvents TrackBar1 As New TrackBar
    Friend WithEvents cmdSave As New Button
    Friend WithEvents cmdCancel As New Button

    Public Sub New()
        Text = "Flipper Settings"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(300, 300)
        lstWatchlists.SetBounds(12, 12, 276, 180)
        lstWatchlists.CheckOnClick = True
        ' These slider bounds are the 20 to 60 second range that the saved interval is clamped to.
        TrackBar1.Minimum = 20
        TrackBar1.Maximum = 60
        TrackBar1.TickFrequency = 5
        TrackBar1.SetBounds(12, 200, 200, 45)
        lblSeconds.SetBounds(220, 205, 68, 20)
        cmdSave.Text = "Save"
        cmdSave.SetBounds(120, 256, 80, 28)
        cmdCancel.Text = "Cancel"
        cmdCancel.DialogResult = DialogResult.Cancel
        cmdCancel.SetBounds(208, 256, 80, 28)
        Controls.AddRange(New Control() {lstWatchlists, TrackBar1, lblSeconds, cmdSave, cmdCancel})
        CancelButton = cmdCancel
    End Sub

    Private Sub frmFliper_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim chosen As New List(Of String)
        ' Kept when the file is missing or unreadable, since the Catch ignores the error.
        Dim seconds As Integer = 30
        Try
            ' LF is removed and the text split on CR, so "A|B" & vbCrLf & "45" gives A and B
            ' chosen and 45 seconds.
            Dim lines() As String = IO.File.ReadAllText(Master.SetFolder & ConfigFileName).Replace(vbLf, "").Split(vbCr)
            chosen.AddRange(lines(0).Split("|"c))
            ' A non-numeric second line gives 0, which the clamp below raises to 20.
            If lines.Length > 1 Then seconds = CInt(Val(lines(1)))
        Catch ex As Exception
        End Try
        Dim lists As List(Of String) = Master.GetCustomWLs()
        If lists IsNot Nothing Then
            For Each wl As String In lists
                ' Saved names that are no longer custom lists are dropped; the match is
                ' case-sensitive.
                lstWatchlists.Items.Add(wl, chosen.Contains(wl))
            Next
        End If
        ' Setting a TrackBar value outside its range throws, so 90 becomes 60 and 0 becomes 20.
        TrackBar1.Value = Math.Max(TrackBar1.Minimum, Math.Min(TrackBar1.Maximum, seconds))
        ShowSeconds()
    End Sub

    Private Sub TrackBar1_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar1.ValueChanged
        ShowSeconds()
    End Sub

    Private Sub ShowSeconds()
        lblSeconds.Text = TrackBar1.Value & " sec"
    End Sub

    ''' <summary>The WLT.TIME text for the chosen lists and interval.</summary>
    Public Shared Function BuildConfig(ByVal names As IEnumerable(Of String), ByVal seconds As Integer) As String
        ' There is no trailing newline: A and B at 45 seconds give "A|B" & vbCrLf & "45".
        Return String.Join("|", names) & vbCrLf & seconds
    End Function

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        If lstWatchlists.CheckedItems.Count = 0 Then
            MessageBox.Show(If(Master.Lang = 0, "Choose at least one watchlist.", "اختر قائمة واحدة على الأقل."), Text)
            Exit Sub
        End If
        Dim names As New List(Of String)
        For Each wl As Object In lstWatchlists.CheckedItems
            names.Add(wl.ToString)
        Next
        IO.File.WriteAllText(Master.SetFolder & ConfigFileName, BuildConfig(names, TrackBar1.Value))
        ' Setting DialogResult closes the form when it is shown with ShowDialog.
        DialogResult = DialogResult.OK
    End Sub
End Class
End Namespace
