''' <summary>
''' Shows the indicator names on one chart as a checklist and lets the user remove the checked,
''' unchecked or all of them, or clear the checks. The names come from the keys of Inds, which must
''' be filled before the form is first shown, because Load adds them only then. Each removal takes
''' the items out of the list and passes their names, with the parent chart handle, to
''' RemoveTheIndicators, which raises RemoveTheseIndicators. Closing only hides the form, so the
''' same instance and its list stay alive for reuse.
''' </summary>
Public Class frmObjectsOnChart
    Private MyParent As IntPtr
    Private MySymbol As String
    Public Inds As New Hashtable
    Private Sub frmObjectsOnChart_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub frmObjectsOnChart_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            For Each i In Inds.Keys
                Me.CheckedListBox1.Items.Add(i)
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CheckedListBox1_MouseCaptureChanged(sender As Object, e As EventArgs) Handles CheckedListBox1.MouseCaptureChanged
        Dim s As Integer
        s = Me.CheckedListBox1.SelectedIndex

        ' SelectedIndex is -1 when nothing is selected, which SetSelected would reject.
        If s >= 0 Then
            Me.CheckedListBox1.SetSelected(s, True)
        End If

    End Sub

    Private Sub CheckedListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CheckedListBox1.SelectedIndexChanged

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' This local list hides the Inds field, and names are added to it in reverse list order.
        Dim Inds As New List(Of String)

        ' Walking from the last index down keeps RemoveAt from shifting items not yet visited;
        ' e.g. with 3 items, removing index 2 leaves indices 0 and 1 in place.
        For i As Integer = Me.CheckedListBox1.Items.Count - 1 To 0 Step -1
            If Me.CheckedListBox1.GetItemChecked(i) Then
                Inds.Add(Me.CheckedListBox1.Items(i))
                Me.CheckedListBox1.Items.RemoveAt(i)
            End If
        Next
        ' The event is raised even when nothing was checked, with an empty list.
        RemoveTheIndicators(Inds, MyParent)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim Inds As New List(Of String)

        For i As Integer = Me.CheckedListBox1.Items.Count - 1 To 0 Step -1
            If Me.CheckedListBox1.GetItemChecked(i) = False Then
                Inds.Add(Me.CheckedListBox1.Items(i))
                Me.CheckedListBox1.Items.RemoveAt(i)
            End If
        Next
        RemoveTheIndicators(Inds, MyParent)

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim Inds As New List(Of String)

        For i As Integer = Me.CheckedListBox1.Items.Count - 1 To 0 Step -1
            Inds.Add(Me.CheckedListBox1.Items(i))
            Me.CheckedListBox1.Items.RemoveAt(i)
        Next
        Try
            ' Only this button swallows exceptions thrown by the event handlers.
            RemoveTheIndicators(Inds, MyParent)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Unchecks and deselects every checked item; nothing is removed and no event is raised.
        For i As Integer = Me.CheckedListBox1.Items.Count - 1 To 0 Step -1
            If Me.CheckedListBox1.GetItemChecked(i) Then
                Me.CheckedListBox1.SetSelected(i, False)
                Me.CheckedListBox1.SetItemChecked(i, False)
            End If

        Next
    End Sub

    Public Sub New(ByVal ParentHandle As IntPtr, ByVal Symbol As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MyParent = ParentHandle
        MySymbol = Symbol
        ' The symbol becomes the window title.
        Me.Text = MySymbol
    End Sub
End Class
