' Shows raw strings that Master forwards from a socket through its ForwardDataFromSocket event,
' and can save them to a text file. The subscription follows the form's lifetime: loading adds it
' and closing removes it. Each list change is marshalled to the UI thread. On the list, C clears
' it, P writes it to disk and E jumps to the newest line.
Imports System.IO

Namespace CYBENIX
Public Class SocketTracker
    Private Sub CacheTracker_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        RemoveHandler Master.ForwardDataFromSocket, AddressOf FromCacheHandler       ' RemoveHandler

    End Sub

    Private Sub CacheTracker_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

    End Sub
    Private Sub ClearList()
        If Me.ListBox1.InvokeRequired Then
            Me.ListBox1.Invoke(New Action(AddressOf ClearList))
        Else
            Me.ListBox1.Items.Clear()
        End If
    End Sub
    Private Sub CacheTracker_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddHandler Master.ForwardDataFromSocket, AddressOf FromCacheHandler

    End Sub

    Private Sub FromCacheHandler(Data As String)
        If Me.ListBox1.InvokeRequired Then
            Me.ListBox1.Invoke(New Action(Of String)(AddressOf FromCacheHandler), New Object() {Data})
        Else
            ' Each event adds one item, stored exactly as received.
            Me.ListBox1.Items.Add(Data)
        End If
    End Sub

    Private Sub ListBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles ListBox1.KeyDown
        If e.KeyCode = Keys.C Then
            ClearList()
        ElseIf e.KeyCode = Keys.P Then
            PrintList()   'takes long time
        ElseIf e.KeyCode = Keys.E Then
            Me.ListBox1.SelectedIndex = Me.ListBox1.Items.Count - 1
        End If

    End Sub
    Private Sub PrintList()
        If Me.ListBox1.InvokeRequired Then
            Me.ListBox1.Invoke(New Action(AddressOf PrintList))
        Else
            Try
                ' The loop runs from the last index down to 0, so the file is written newest
                ' first. For items A, B, C the file reads C, B, A. On an empty list TheLastLine is
                ' -1, the loop never runs and the file is left empty.
                Dim TheLastLine As Integer = Me.ListBox1.Items.Count - 1

                ' With only a path, StreamWriter overwrites any existing file. Using closes the
                ' file even when a write throws.
                Using outFile = New StreamWriter("C:\MKH\_SocketData.txt")
                    For i As Integer = TheLastLine To 0 Step -1
                        outFile.WriteLine(Me.ListBox1.Items(i))
                    Next
                End Using

            Catch ex As Exception
                ' Any failure, such as a missing folder, is shown in a message box with the full
                ' exception text and is not passed on to the caller.
                MsgBox(ex.ToString)
            End Try

        End If
    End Sub
End Class
End Namespace
