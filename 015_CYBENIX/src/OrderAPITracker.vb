' Logs each order call that Master reports through OrderCallE, showing the event's Date value,
' timestamp string and URL. The handler is attached on load and removed on close. List updates are
' marshalled to the UI thread through Invoke.
Namespace CYBENIX
Public Class OrderAPITracker
    Private Sub OrderAPITracker_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        RemoveHandler Master.OrderCallE, AddressOf FromCacheHandler       ' RemoveHandler

    End Sub

    Private Sub OrderAPITracker_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Any key handled by the form selects the newest line. An empty list gives -1, which
        ' clears the selection.
        Me.ListBox1.SelectedIndex = Me.ListBox1.Items.Count - 1
    End Sub
    Private Sub ClearList()
        If Me.ListBox1.InvokeRequired Then
            Me.ListBox1.Invoke(New Action(AddressOf ClearList))
        Else
            Me.ListBox1.Items.Clear()
        End If
    End Sub
    Private Sub OrderAPITracker_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddHandler Master.OrderCallE, AddressOf FromCacheHandler

    End Sub

    Private Sub FromCacheHandler(Tstamp As String, URL As String, TimeNow As Date)
        If Me.ListBox1.InvokeRequired Then
            ' Invoke needs the arguments packed as an object array in the same order as the
            ' parameters (Tstamp, URL, TimeNow).
            Me.ListBox1.Invoke(New Action(Of String, String, Date)(AddressOf FromCacheHandler), New Object() {Tstamp, URL, TimeNow})
        Else
            ' TimeNow.ToString uses the current culture's date format, so the text of this line
            ' depends on machine settings.
            Me.ListBox1.Items.Add("Call| TimeNow: " & TimeNow.ToString & "|.." & Tstamp & "|..." & URL)
        End If
    End Sub

    Private Sub ListBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles ListBox1.KeyDown
        If e.KeyCode = Keys.C Then ClearList()
    End Sub
End Class
End Namespace
