' Shows the announcements held in Master.AnnounceList as a top-down stack of WPF announcement
' cards, each hosted in a WinForms ElementHost, inside a borderless form that can be dragged. Load
' subscribes to Master.SendAnnouncements and FormClosed unsubscribes, and IsClosed tracks that
' window, so DisplayAnnaouncements ignores pushes outside it. Each push is marshalled to the UI
' thread and then takes one of three paths: fill in missing cards, rebuild everything when
' removals are reported, or append newly reported IDs. The Announces table mirrors the cards on
' screen, so it is what prevents an ID from being shown twice.
Option Compare Text
Imports CYBENIX
Imports System.Windows.Forms.Integration
Imports System.Threading
Namespace CYBENIX
Public Class frmAnnouncements
    Public AutoCalled As Boolean = True
    ''' <summary>
    ''' Maps each announcement ID to the object currently shown for it. It must stay in step with
    ''' FlowLayoutPanel1's children, because the duplicate checks and the card numbering both read
    ''' it.
    ''' </summary>
    Public Announces As Hashtable = New Hashtable
    Public NewIDsList As New List(Of String)
    ''' <summary>
    ''' Starts True so pushes that arrive before Load finishes are dropped by the guard in
    ''' DisplayAnnaouncements.
    ''' </summary>
    Public IsClosed As Boolean = True
    Const WM_NCHITTEST As Integer = &H84S
    Const HTCLIENT As Integer = 1
    Const HTCAPTION As Integer = 2
    ''' <summary>
    ''' Named results of WM_NCHITTEST, used to read and rewrite what the base window procedure
    ''' reports.
    ''' </summary>
    Private Enum HitTest As Integer
        Caption = 2
        Transparent = -1
        Nowhere = 0
        Client = 1
        Left = 10
        Right = 11
        Top = 12
        TopLeft = 13
        TopRight = 14
        Bottom = 15
        BottomLeft = 16
        BottomRight = 17
        Border = 18
    End Enum
    Dim myElementHost2 As ElementHost
    ''' <summary>
    ''' Runs the default hit test first and then rewrites its answer, so resizing is limited to
    ''' height and any other point drags the window.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef message As Message)
        MyBase.WndProc(message)
        Select Case message.Msg
            Case WM_NCHITTEST
                Dim hitResult As Object = CType(message.Result.ToInt32, HitTest)

                ' Dragging a side edge moves the window instead of resizing its width.
                If hitResult = HitTest.Left OrElse hitResult = HitTest.Right Then
                    message.Result = New IntPtr(HTCAPTION)
                End If

                ' Top corners are turned into the plain top edge, so they resize height only.
                If hitResult = HitTest.TopLeft OrElse hitResult = HitTest.TopRight Then
                    message.Result = New IntPtr(HitTest.Top)
                End If

                If hitResult = HitTest.BottomLeft OrElse hitResult = HitTest.BottomRight Then
                    message.Result = New IntPtr(HitTest.Bottom)
                End If
        End Select

        ' Runs after the Select, so a plain client-area hit, which the mappings above leave alone,
        ' also becomes a caption hit and drags the window.
        If (message.Msg = WM_NCHITTEST AndAlso CInt(message.Result) = HTCLIENT) Then
            message.Result = CType(HTCAPTION, IntPtr)
        End If
    End Sub

    ''' <summary>
    ''' Unsubscribing here keeps the Master event from holding on to a closed form.
    ''' </summary>
    Private Sub frmAnnouncements_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        IsClosed = True
        RemoveHandler Master.SendAnnouncements, AddressOf DisplayAnnaouncements
    End Sub

    Private Sub frmAnnouncements_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IsClosed = False
        AddHandler Master.SendAnnouncements, AddressOf DisplayAnnaouncements

        Me.Height = 435
        Me.Width = 825

        FlowLayoutPanel1.FlowDirection = FlowDirection.TopDown

        Panel2.BackColor = Color.FromArgb(201, 39, 39)
        Panel1.BackColor = Color.FromArgb(201, 39, 39)
        ' Both branches make the same calls, but while an update is running the UI thread is
        ' blocked for one second first, so the list has time to fill.
        If Master.AnnounceUpdating Then
            System.Threading.Thread.Sleep(1000)
            If Master.AnnounceList.Count > 0 Then
                DisplayAnnaouncements(Master.AnnounceList, NewIDsList, Master.RemoveIDsList)
            Else
                MessageBox.Show("There are no Announcements at the current time.", "CybenixTrader", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            End If
        Else
            If Master.AnnounceList.Count > 0 Then
                DisplayAnnaouncements(Master.AnnounceList, NewIDsList, Master.RemoveIDsList)
            Else
                MessageBox.Show("There are no Announcements at the current time.", "CybenixTrader", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            End If
        End If
    End Sub
    Private Delegate Sub GeneDelegate(ByVal AnnounceList As Hashtable, ByVal NewIDsList As List(Of String), ByVal RemoveIDsListX As List(Of String))
    ''' <summary>
    ''' Can be called from any thread through Master.SendAnnouncements. Only one branch runs for
    ''' each call, chosen in this order: removals only if nothing is new, and the fill path only
    ''' when both ID lists are empty and the card count differs.
    ''' </summary>
    Public Sub DisplayAnnaouncements(ByVal AnnounceListX As Hashtable, ByVal NewIDsListX As List(Of String), ByVal RemoveIDsListX As List(Of String))
        Try
            If IsClosed Then Return
            ' Calls from other threads re-enter this method on the UI thread through BeginInvoke
            ' and return at once, without waiting for the work to finish.
            If Me.InvokeRequired Then
                Me.BeginInvoke(New GeneDelegate(AddressOf DisplayAnnaouncements), New Object() {AnnounceListX, NewIDsListX, RemoveIDsListX})
            Else
                ' An empty AnnounceListX with no IDs in either list and no cards on screen has
                ' equal counts of zero, so nothing happens.
                If AnnounceListX.Count <> FlowLayoutPanel1.Controls.Count And RemoveIDsListX.Count = 0 And NewIDsListX.Count = 0 Then
                    SyncLock FlowLayoutPanel1
                        StartUpdate()
                        ' Numbers new cards after the ones already shown. With 3 cards, the next
                        ' card is "04". The "0#" format pads to two digits, so 12 stays "12".
                        Dim countx As Integer = Announces.Count + 1
                        ' Hashtable keys come back in hash order, not insertion order, so the
                        ' numbering follows that order.
                        For Each id As String In AnnounceListX.Keys
                            If Not Announces.ContainsKey(id) Then
                                Announces.Add(id, AnnounceListX(id))
                                Dim d As Master.Annoumcement = CType(Announces(id), Master.Annoumcement)
                                myElementHost2 = New ElementHost()
                                myElementHost2.Width = 780
                                myElementHost2.Height = 220
                                Dim myAnnouncement As New AnnounceWPF
                                myAnnouncement.AnnNo.Text = Format(countx, "0#")
                                myAnnouncement.Text1.Text = d.Text & Environment.NewLine & Environment.NewLine
                                countx += 1
                                myElementHost2.Child = myAnnouncement
                                FlowLayoutPanel1.Controls.Add(myElementHost2)
                            End If
                        Next
                        EndUpdate()
                    End SyncLock
                ElseIf RemoveIDsListX.Count > 0 Then
                    SyncLock FlowLayoutPanel1
                        StartUpdate()
                        Announces.Clear()
                        ' Copies the children into an array before Clear so they can still be
                        ' disposed afterwards. Clear only detaches them and does not free their
                        ' hosted WPF content.
                        Dim oldHosts(FlowLayoutPanel1.Controls.Count - 1) As Control
                        FlowLayoutPanel1.Controls.CopyTo(oldHosts, 0)
                        FlowLayoutPanel1.Controls.Clear()
                        For Each oldHost As Control In oldHosts
                            oldHost.Dispose()
                        Next
                        Dim countx As Integer = 1
                        For Each id As String In AnnounceListX.Keys
                            If Not Announces.ContainsKey(id) Then
                                Announces.Add(id, AnnounceListX(id))

                                Dim d As Master.Annoumcement = CType(Announces(id), Master.Annoumcement)
                                myElementHost2 = New ElementHost()
                                myElementHost2.Width = 780
                                myElementHost2.Height = 220
                                Dim myAnnouncement As New AnnounceWPF
                                myAnnouncement.AnnNo.Text = Format(countx, "0#")
                                countx += 1
                                myAnnouncement.Text1.Text = d.Text & Environment.NewLine & Environment.NewLine
                                myElementHost2.Child = myAnnouncement
                                FlowLayoutPanel1.Controls.Add(myElementHost2)
                            End If
                        Next
                        EndUpdate()
                    End SyncLock
                ElseIf NewIDsListX.Count > 0 Then
                    SyncLock FlowLayoutPanel1
                        StartUpdate()
                        For Each id As String In NewIDsListX
                            If Not Announces.ContainsKey(id) Then
                                Announces.Add(id, AnnounceListX(id))
                                Dim d As Master.Annoumcement = CType(Announces(id), Master.Annoumcement)
                                myElementHost2 = New ElementHost()
                                myElementHost2.Width = 780
                                myElementHost2.Height = 220
                                Dim myAnnouncement As New AnnounceWPF
                                myAnnouncement.AnnNo.Text = Format(Announces.Count, "0#")
                                myAnnouncement.Text1.Text = d.Text & Environment.NewLine & Environment.NewLine
                                myElementHost2.Child = myAnnouncement
                                FlowLayoutPanel1.Controls.Add(myElementHost2)
                            End If
                        Next
                        EndUpdate()
                    End SyncLock
                End If
            End If
        Catch ex As Exception
            ' Resumes layout so a failure part-way through does not leave the panel with layout
            ' suspended. This is done only when running on the UI thread of an open form.
            If Not IsClosed AndAlso Not Me.InvokeRequired Then EndUpdate()
            Master.Logger("frmAnnouncements: DisplayAnnaouncements ", Now, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Must be paired with EndUpdate, so cards added in a batch are laid out once instead of after
    ''' each insert.
    ''' </summary>
    Public Sub StartUpdate()
        FlowLayoutPanel1.SuspendLayout()
    End Sub
    ''' <summary>
    ''' ResumeLayout, PerformLayout and Refresh together make the batch appear at once.
    ''' </summary>
    Public Sub EndUpdate()
        FlowLayoutPanel1.ResumeLayout()
        FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel1.Refresh()
    End Sub

    Private Sub frmAnnouncements_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        FlowLayoutPanel1.Refresh()
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        ' Minimizes from normal or maximized. A form that is already minimized is left as it is.
        If Me.WindowState = FormWindowState.Maximized Or Me.WindowState = FormWindowState.Normal Then Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub

    Private Sub PictureBox1_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox1.MouseEnter
        PictureBox1.BackColor = Color.LavenderBlush
    End Sub

    Private Sub PictureBox1_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox1.MouseLeave
        ' Restores the same red used for the title panels in Load.
        PictureBox1.BackColor = Color.FromArgb(201, 39, 39)
    End Sub

    Private Sub PictureBox2_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox2.MouseEnter
        PictureBox2.BackColor = Color.LavenderBlush
    End Sub

    Private Sub PictureBox2_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.BackColor = Color.FromArgb(201, 39, 39)
    End Sub
End Class
End Namespace
