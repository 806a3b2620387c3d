Namespace CYBENIX
''' <summary>
''' Help > Developer Window: a running log of what the client reports to developers
''' (Master.LogToDeveloper) and of the page requests the connection manager traces
''' (Master.EventFromWebTracker), newest last.
''' </summary>
Public Class frmDeveloperWindow
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtLog As New TextBox
    Friend WithEvents cmdClear As New Button

    Public Sub New()
        Text = "Developer Window"
        ClientSize = New Size(760, 420)
        txtLog.Multiline = True
        txtLog.ReadOnly = True
        txtLog.ScrollBars = ScrollBars.Both
        txtLog.WordWrap = False
        txtLog.Dock = DockStyle.Fill
        cmdClear.Text = "Clear"
        cmdClear.Dock = DockStyle.Bottom
        Controls.Add(txtLog)
        Controls.Add(cmdClear)
    End Sub

    Private Sub frmDeveloperWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddHandler Master.LogToDeveloper, AddressOf LogToDeveloperHandler
        AddHandler Master.EventFromWebTracker, AddressOf FromWebTrackerHandler
    End Sub

    Private Sub frmDeveloperWindow_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        RemoveHandler Master.LogToDeveloper, AddressOf LogToDeveloperHandler
        RemoveHandler Master.EventFromWebTracker, AddressOf FromWebTrackerHandler
    End Sub

    Private Sub LogToDeveloperHandler(ByVal Sender As String, ByVal Msg As String)
        AddLine(Now.ToString("HH:mm:ss") & "  " & Sender & ": " & Msg)
    End Sub

    Private Sub FromWebTrackerHandler(ByVal StreamAvailable As String, ByVal url As String, ByVal TimeCalled As String, ByVal PHPSess As String, ByVal response As String)
        AddLine(TimeCalled & "  [" & StreamAvailable & "] " & url & " -> " & response)
    End Sub

    ''' <summary>The events come from worker threads, so the line is added on the form's thread.</summary>
    Private Sub AddLine(ByVal line As String)
        If IsDisposed Then Exit Sub
        If txtLog.InvokeRequired Then
            txtLog.BeginInvoke(New Action(Of String)(AddressOf AddLine), line)
            Exit Sub
        End If
        txtLog.AppendText(line & vbCrLf)
    End Sub

    Private Sub cmdClear_Click(sender As Object, e As EventArgs) Handles cmdClear.Click
        txtLog.Clear()
    End Sub
End Class
End Namespace
