' Shows a live log of requests answered from the cache or fetched from the web, fed by the
' FromCache and FromWeb events on Master. The handlers are attached when the form loads and
' removed when it closes. The events can arrive on other threads, so each UI update checks
' InvokeRequired and calls itself again through Invoke on the UI thread. A web result also adds
' its response text as a row in UltraDataSource1, while a cache hit only adds a list line.
Namespace CYBENIX
Public Class CacheTracker
    Private Sub CacheTracker_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Without this, Master would keep references to this form's handlers and would call into
        ' its disposed controls on the next event.
        RemoveHandler Master.FromCache, AddressOf FromCacheHandler       ' RemoveHandler
        RemoveHandler Master.FromWeb, AddressOf FromWebHandler       ' RemoveHandler

    End Sub

    Private Sub CacheTracker_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

    End Sub
    Private Sub ClearList()
        If Me.ListBox1.InvokeRequired Then
            ' Runs ClearList again on the UI thread, and Invoke blocks the calling thread until
            ' that call finishes.
            Me.ListBox1.Invoke(New Action(AddressOf ClearList))
        Else
            Me.ListBox1.Items.Clear()
        End If
    End Sub
    Private Sub CacheTracker_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddHandler Master.FromCache, AddressOf FromCacheHandler
        AddHandler Master.FromWeb, AddressOf FromWebHandler
    End Sub

    Private Sub FromCacheHandler(URL As String, Tstamp As String, response As String)
        If Me.ListBox1.InvokeRequired Then
            ' Passes the same three arguments on to the UI thread. The response is not shown, and
            ' the line reads "Cache| <Tstamp>|...<URL>".
            Me.ListBox1.Invoke(New Action(Of String, String, String)(AddressOf FromCacheHandler), New Object() {URL, Tstamp, response})
        Else
            Me.ListBox1.Items.Add("Cache| " & Tstamp & "|..." & URL)
        End If
    End Sub
    Private Sub FromWebHandler(URL As String, Tstamp As String, response As String)
        ' The list line and the grid row are marshalled in two separate Invoke calls, so another
        ' event can add its line between them.
        UpdateList(URL, Tstamp)
        UpdateResponse(response)
    End Sub
    Private Sub UpdateList(ByVal URL As String, Tstamp As String)
        If Me.ListBox1.InvokeRequired Then
            Me.ListBox1.Invoke(New Action(Of String, String)(AddressOf UpdateList), New Object() {URL, Tstamp})
        Else
            Me.ListBox1.Items.Add("Web..| " & Tstamp & "|..." & URL)
        End If
    End Sub

    Private Sub UpdateResponse(ByVal response As String)

        If Me.UltraGrid1.InvokeRequired Then
            Me.UltraGrid1.Invoke(New Action(Of String)(AddressOf UpdateResponse), New Object() {response})
        Else
            Me.UltraDataSource1.Rows.Add(New Object() {response})
        End If
    End Sub

    Private Sub ListBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles ListBox1.KeyDown
        If e.KeyCode = Keys.C Then
            ClearList()
        ElseIf e.KeyCode = Keys.E Then
            ' E selects the newest entry. On an empty list this sets SelectedIndex to -1, which
            ' means no selection.
            Me.ListBox1.SelectedIndex = Me.ListBox1.Items.Count - 1
        End If

    End Sub
End Class
End Namespace
