' Shows the announcements from Master.AnnounceList as a vertical stack of WPF cards, each inside
' its own ElementHost in FlowLayoutPanel1. Load subscribes DisplayAnnaouncements to
' Master.SendAnnouncements and draws the current list, or tells the user there are none and closes
' the form. FormClosed unsubscribes and sets IsClosed, so later events are ignored.
' DisplayAnnaouncements moves to the UI thread and then takes one of three paths: add cards for
' keys not yet shown, rebuild every card when the remove list has entries, or add only the listed
' new IDs. Announces records which IDs have a card, and each path wraps its changes in StartUpdate
' and EndUpdate.
Imports System.Windows.Forms.Integration
Imports CYBENIX.Master

Namespace CYBENIX
Public Class frmNewAnnouncements

    Public AutoCalled As Boolean = True
    ''' <summary>
    ''' Maps announcement ID to announcement object for every card on the panel, so duplicates are
    ''' skipped and new cards can be numbered.
    ''' </summary>
    Public Announces As New System.Collections.Hashtable
    ''' <summary>
    ''' Passed as the new-ID list on load; while it and Master.RemoveIDsList are empty, the first
    ''' display adds every key of AnnounceList.
    ''' </summary>
    Public NewIDsList As New List(Of String)
    ''' <summary>
    ''' Starts True, so events that arrive before Load runs are dropped.
    ''' </summary>
    Public IsClosed As Boolean = True
    ''' <summary>
    ''' Holds only the host created most recently; every card gets a new one.
    ''' </summary>
    Private myElementHost2 As ElementHost

    Private Sub frmNewAnnouncements_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        'The form has been closed or is not shown to the user, so do not call DisplayAnnaouncements from the other thread.
        IsClosed = True
        ' Without this, Master's event would keep a reference to the closed form and keep calling
        ' it.
        RemoveHandler Master.SendAnnouncements, AddressOf DisplayAnnaouncements
    End Sub

    Private Sub frmNewAnnouncements_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'it is possible for this handler to be called, before the form is completely loaded.
        IsClosed = False
        AddHandler Master.SendAnnouncements, AddressOf DisplayAnnaouncements
        Me.Height = 435
        Me.Width = 825

        ' TopDown stacks the cards in one column.
        Me.FlowLayoutPanel1.FlowDirection = FlowDirection.TopDown

        ' While Master is still updating, the UI thread blocks for one second and then shows
        ' whatever the list holds; apart from that wait, both branches are the same.
        If Master.AnnounceUpdating Then
            'wait here a while
            Threading.Thread.Sleep(1000)

            If Master.AnnounceList.Count > 0 Then
                DisplayAnnaouncements(Master.AnnounceList, NewIDsList, Master.RemoveIDsList)

            Else
                MessageBox.Show("There are no Announcements at the current time.", "CybenixTrader", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The form closes during Load, so FormClosed runs and removes the handler again.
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

    ''' <summary>
    ''' Its signature matches DisplayAnnaouncements, so BeginInvoke can call the method again with
    ''' the same three arguments.
    ''' </summary>
    Private Delegate Sub GeneDelegate(ByVal AnnounceList As System.Collections.Hashtable, ByVal NewIDsList As List(Of String), ByVal RemoveIDsListX As List(Of String))
    ''' <summary>
    ''' May be raised off the UI thread; it then re-queues itself with BeginInvoke and returns
    ''' without waiting. An exception is logged, and the panel's layout resumed.
    ''' </summary>
    Public Sub DisplayAnnaouncements(ByVal AnnounceListX As System.Collections.Hashtable, ByVal NewIDsListX As List(Of String), ByVal RemoveIDsListX As List(Of String))

        Try
            ' Drops calls made before Load or after the form has closed.
            If IsClosed Then Exit Sub
            If Me.InvokeRequired Then
                Dim uA As New GeneDelegate(AddressOf DisplayAnnaouncements)
                Me.BeginInvoke(uA, New Object() {AnnounceListX, NewIDsListX, RemoveIDsListX})

            Else
                ' Example: 5 entries and 3 cards with both ID lists empty adds the 2 missing
                ' cards. Equal counts with both lists empty do nothing.
                If Not (AnnounceListX.Count = Me.FlowLayoutPanel1.Controls.Count) And RemoveIDsListX.Count = 0 And NewIDsListX.Count = 0 Then
                    'check if updated or new
                    SyncLock Me.FlowLayoutPanel1
                        StartUpdate()
                        ' An follows the cards already shown, so with 3 cards present two added
                        ' ones are numbered 04 and 05.
                        Dim An As Integer = Announces.Count + 1
                        For Each ID As String In AnnounceListX.Keys
                            ' Only keys missing from Announces get a card; cards already shown are
                            ' not refreshed on this path.
                            If Not Announces.ContainsKey(ID) Then
                                Announces.Add(ID, AnnounceListX.Item(ID))
                                Dim NewAnnouncement As Annoumcement = DirectCast(Announces.Item(ID), Annoumcement)
                                myElementHost2 = New ElementHost

                                ' Cards on this path are 200 high; the other paths use 100.
                                myElementHost2.Width = 780
                                myElementHost2.Height = 200

                                Dim AProfile As New Cybenix.AnnounceWPF

                                ' "0#" pads to two digits, so 4 becomes "04" and 12 stays "12".
                                AProfile.AnnNo.Text = Format(An, "0#")
                                AProfile.Text1.Text = NewAnnouncement.Text
                                An += 1

                                myElementHost2.Child = AProfile
                                Me.FlowLayoutPanel1.Controls.Add(myElementHost2)

                            End If
                        Next
                        EndUpdate()
                    End SyncLock
                Else
                    'if removed then just reload them all
                    If RemoveIDsListX.Count > 0 Then
                        SyncLock Me.FlowLayoutPanel1
                            StartUpdate()
                            Me.Announces.Clear()
                            ' The hosts are copied out before Clear because Clear removes controls
                            ' without disposing them. With an empty panel the array has zero
                            ' length.
                            Dim oldHosts(Me.FlowLayoutPanel1.Controls.Count - 1) As Control
                            Me.FlowLayoutPanel1.Controls.CopyTo(oldHosts, 0)
                            Me.FlowLayoutPanel1.Controls.Clear()
                            For Each oldHost As Control In oldHosts
                                oldHost.Dispose()
                            Next
                            ' Numbering restarts at 1 because every card is rebuilt, in the
                            ' Hashtable's key order, which is not sorted.
                            Dim An As Integer = 1
                            For Each ID As String In AnnounceListX.Keys
                                If Not Announces.ContainsKey(ID) Then
                                    Announces.Add(ID, AnnounceListX.Item(ID))
                                    Dim NewAnnouncement As Annoumcement = DirectCast(Announces.Item(ID), Annoumcement)
                                    myElementHost2 = New ElementHost

                                    myElementHost2.Width = 780
                                    myElementHost2.Height = 100

                                    Dim AProfile As New Cybenix.AnnounceWPF
                                    AProfile.AnnNo.Text = Format(An, "0#")
                                    An += 1

                                    AProfile.Text1.Text = NewAnnouncement.Text
                                    myElementHost2.Child = AProfile
                                    Me.FlowLayoutPanel1.Controls.Add(myElementHost2)

                                End If
                            Next
                            EndUpdate()
                        End SyncLock
                    Else
                        If NewIDsListX.Count > 0 Then
                            SyncLock Me.FlowLayoutPanel1
                                StartUpdate()
                                For Each ID As String In NewIDsListX

                                    If Not Announces.ContainsKey(ID) Then
                                        ' An ID missing from AnnounceListX gives Nothing here, so
                                        ' reading .Text below throws and the catch logs it.
                                        Announces.Add(ID, AnnounceListX.Item(ID))

                                        Dim NewAnnouncement As Annoumcement = DirectCast(Announces.Item(ID), Annoumcement)

                                        myElementHost2 = New ElementHost
                                        myElementHost2.Width = 780
                                        myElementHost2.Height = 100

                                        Dim AProfile As New Cybenix.AnnounceWPF
                                        ' The number is read after the Add, so with 3 cards shown
                                        ' the next card is numbered 04.
                                        AProfile.AnnNo.Text = Format(Announces.Count, "0#")
                                        AProfile.Text1.Text = NewAnnouncement.Text
                                        myElementHost2.Child = AProfile
                                        Me.FlowLayoutPanel1.Controls.Add(myElementHost2)

                                    End If
                                Next
                                EndUpdate()
                            End SyncLock
                        End If
                    End If
                End If
            End If
        Catch EX As Exception
            ' Resumes layout that was suspended before the failure, but only on the UI thread and
            ' only while the form is open.
            If Not IsClosed AndAlso Not Me.InvokeRequired Then EndUpdate()
            Master.Logger("frmNewAnnouncements: DisplayAnnaouncements ", Now, EX.ToString)
        End Try

    End Sub

    Public Sub StartUpdate()
        Me.FlowLayoutPanel1.SuspendLayout()
    End Sub

    Public Sub EndUpdate()
        ' PerformLayout forces the panel to place the cards again after layout resumes, and
        ' Refresh repaints them.
        Me.FlowLayoutPanel1.ResumeLayout()
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel1.Refresh()
    End Sub

    Private Sub frmNewAnnouncements_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Repaints the hosted WPF cards after the size changes.
        Me.FlowLayoutPanel1.Refresh()
    End Sub
End Class
End Namespace
