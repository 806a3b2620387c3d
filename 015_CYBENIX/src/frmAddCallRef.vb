' Collects call references for one order as a vertical stack of UCCallRef rows and submits each
' filled row to a server API. Option Compare Text makes every string comparison in the file
' case-insensitive. Rows are added, removed and cleared inside StartUpdate/EndUpdate pairs. Each
' row raises RemoveAction with its id, and RemoveAction matches that id against the row's Tag.
' Submit validates the order number and the rows, asks for confirmation, sends one awaited request
' per row and ends with a single result message.
Option Compare Text
Namespace CYBENIX
Public Class frmAddCallRef
    Public SelectedOrderNo As String
    ''' <summary>
    ''' Each row created by Add or Clear takes the current value as its Tag, and the counter then
    ''' increases, so those rows get distinct ids such as 1000, 1001 and so on.
    ''' </summary>
    Private CID As Integer = 1000
    Private Sub frmAddCallRef_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            Dim lv As New UCCallRef
            FlowLayoutPanel1.FlowDirection = Windows.Forms.FlowDirection.TopDown
            FlowLayoutPanel1.AutoScroll = True
            ' Action index 0 on the initial row becomes mode=1 on submit. Rows added later with
            ' BtnAdd default to index 1 instead.
            lv.CBAction.SelectedIndex = 0
            FlowLayoutPanel1.Controls.Add(lv)
            txtOrderNo.Text = SelectedOrderNo
            lv.TxtTime.Text = Now.ToString("HH:mm:ss")
            ' Focus requested during Load is repeated in the Shown handler, once the form is
            ' visible.
            lv.txtCallRefNo.Focus()

            AddHandler lv.RemoveAction, AddressOf RemoveAction

        Catch ex As Exception

        End Try
    End Sub
    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        StartUpdate()
        Dim lv As New UCCallRef
        lv.Tag = CID
        CID += 1
        FlowLayoutPanel1.Controls.Add(lv)
        ' New rows default to the second action, which submits with mode=2.
        lv.CBAction.SelectedIndex = 1
        lv.TxtTime.Text = Now.ToString("HH:mm:ss")
        lv.txtCallRefNo.Focus()

        AddHandler lv.RemoveAction, AddressOf RemoveAction
        EndUpdate()
    End Sub
    ''' <summary>
    ''' SuspendLayout calls nest, so every StartUpdate needs a matching EndUpdate or the panel stays
    ''' suspended.
    ''' </summary>
    Public Sub StartUpdate()
        FlowLayoutPanel1.SuspendLayout()
    End Sub
    Public Sub EndUpdate()
        ' After layout resumes, PerformLayout and Refresh reflow the stacked rows and repaint them
        ' immediately.
        FlowLayoutPanel1.ResumeLayout()
        FlowLayoutPanel1.PerformLayout()
        FlowLayoutPanel1.Refresh()
    End Sub
    ''' <summary>
    ''' Finds the row whose Tag equals AID and removes it. Exit For stops the loop straight after
    ''' the removal, so enumeration never continues over the changed Controls collection.
    ''' </summary>
    Public Sub RemoveAction(AID As Integer)
        For Each ctrl As Control In FlowLayoutPanel1.Controls
            If TypeOf ctrl Is UCCallRef Then
                Dim lv As UCCallRef = ctrl
                If CInt(lv.Tag) = AID Then
                    StartUpdate()
                    FlowLayoutPanel1.Controls.Remove(ctrl)
                    EndUpdate()
                    Exit For
                End If
            End If
        Next
    End Sub
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    Private Sub ButClear_Click(sender As Object, e As EventArgs) Handles ButClear.Click
        Try
            StartUpdate()
            ' Rows are first copied into a separate list, so removing them does not alter the
            ' collection being enumerated.
            Dim CallRefList As New List(Of UCCallRef)
            For Each ctrl As Control In FlowLayoutPanel1.Controls
                If TypeOf ctrl Is UCCallRef Then
                    CallRefList.Add(ctrl)
                End If
            Next
            For Each item As Control In CallRefList
                FlowLayoutPanel1.Controls.Remove(item)
            Next
            ' After the clear, one fresh row is added with action index 0 and a new id, and the
            ' order number is blanked for the next entry.
            Dim lv As New UCCallRef
            lv.Tag = CID
            CID += 1
            FlowLayoutPanel1.Controls.Add(lv)
            lv.CBAction.SelectedIndex = 0
            lv.TxtTime.Text = Now.ToString("HH:mm:ss")
            AddHandler lv.RemoveAction, AddressOf RemoveAction
            EndUpdate()
            txtOrderNo.Text = ""
            txtOrderNo.Focus()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub frmAddCallRef_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Focus goes to each row's reference box in turn, so with several rows the last one ends
        ' up focused.
        For Each ctrl As Control In FlowLayoutPanel1.Controls
            If TypeOf ctrl Is UCCallRef Then
                Dim u As UCCallRef = ctrl
                u.txtCallRefNo.Focus()
            End If
        Next
    End Sub
    Private Async Sub BtnSubmit_Click(sender As Object, e As EventArgs) Handles BtnSubmit.Click
        Try
            Dim OrderNo As String = Me.txtOrderNo.Text.Trim
            If OrderNo = "" Then
                MessageBox.Show(Me, "Order # can not be empty!")
                Me.txtOrderNo.Focus()
                Exit Sub
            End If
            ' check becomes True if any row is complete, and check1 becomes False if any row is
            ' incomplete. For example, one full row and one row with no caller ID give check=True
            ' and check1=False, which shows the second message.
            Dim check = False
            Dim check1 = True
            For Each ctrl As Control In FlowLayoutPanel1.Controls
                If TypeOf ctrl Is UCCallRef Then
                    Dim ucCallRef As UCCallRef = ctrl
                    If ucCallRef.txtCallRefNo.Text <> "" And ucCallRef.txtCallerID.Text <> "" And ucCallRef.TxtTime.Text <> "" And ucCallRef.DateSelector.ToString <> "" Then
                        check = True
                    Else
                        check1 = False
                    End If

                End If
            Next
            If check = False Then
                MessageBox.Show(Me, "You must fill at least one call reference.")
                Exit Sub
            End If
            If check1 = False Then
                MessageBox.Show(Me, "One or more fields are not filled, please either fill all the fields or remove the unwanted action.")
                Exit Sub
            End If


            If MessageBox.Show(Me, "Are you sure you want to submit these call references for OrderID# " + OrderNo, "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Dim Msg = ""
            Dim OkMessage As Boolean = True
            For Each ctrl As Control In FlowLayoutPanel1.Controls
                If TypeOf ctrl Is UCCallRef Then
                    Dim ucCallRef As UCCallRef = ctrl
                    ' Validation compares untrimmed text, so a reference of only spaces passes
                    ' validation but the row is skipped here.
                    If ucCallRef.txtCallRefNo.Text.Trim = "" Then Continue For
                    ucCallRef.txtCallRefNo.BackColor = Drawing.Color.White
                    Dim DateStr As Date = ucCallRef.DateSelector.Value.ToString
                    ' Builds the date part as yyyy-MM-dd from the date picker, then adds a space
                    ' and the row's time text, which was filled as HH:mm:ss.
                    Dim CallDateTime As String = DateStr.ToString("yyyy-MM-dd") & " " & ucCallRef.TxtTime.Text
                    Dim callerId As String = ucCallRef.txtCallerID.Text

                    ' Action index 0 sends mode=1, index 1 sends mode=2 and index 2 sends mode=-1.
                    ' The three branches are otherwise identical.
                    Select Case ucCallRef.CBAction.SelectedIndex
                        Case 0 'add
                            Try
                                ' Each query value is escaped with Uri.EscapeDataString, so the
                                ' space inside CallDateTime and any & or = in user text cannot
                                ' break the query string.
                                Dim memberCode = Master.ServerPath & "/API/SetCallRecordingDetailAPI.php?orderId=" & Uri.EscapeDataString(OrderNo) & "&mode=1&recordingFile=" & Uri.EscapeDataString(ucCallRef.txtCallRefNo.Text.Trim) & "&DateTime=" & Uri.EscapeDataString(CallDateTime) & "&CallerID=" & Uri.EscapeDataString(callerId)
                                ' Each request is awaited before the loop moves on, so rows reach
                                ' the server one at a time in panel order.
                                Dim str As String = Await Master.GetSKPageAsync(memberCode, False, "", 0, "", "", "", 10000)
                                ' The reply is split on "|". A first field of "1" means success;
                                ' otherwise the second field is shown. A reply without "|" throws
                                ' on str1(1), and the Catch records that row as failed.
                                Dim str1() As String = str.Split("|")
                                If str1(0) <> "1" Then
                                    ' Msg holds the most recent failing row's text. OkMessage stays
                                    ' False once any row has failed.
                                    Msg = str1(1)
                                    OkMessage = False
                                ElseIf OkMessage Then
                                    Msg = "Successfully added call recording for order id #" & OrderNo
                                End If
                            Catch ex As Exception
                                Msg = ex.Message
                                OkMessage = False
                            End Try
                        Case 1 'confirm
                            Try
                                Dim memberCode = Master.ServerPath & "/API/SetCallRecordingDetailAPI.php?orderId=" & Uri.EscapeDataString(OrderNo) & "&mode=2&recordingFile=" & Uri.EscapeDataString(ucCallRef.txtCallRefNo.Text.Trim) & "&DateTime=" & Uri.EscapeDataString(CallDateTime) & "&CallerID=" & Uri.EscapeDataString(callerId)
                                Dim str As String = Await Master.GetSKPageAsync(memberCode, False, "", 0, "", "", "", 10000)
                                Dim str1() As String = str.Split("|")
                                ' Same reply handling as the add branch: "1" in the first field
                                ' means success, and otherwise the second field becomes Msg.
                                If str1(0) <> "1" Then
                                    Msg = str1(1)
                                    OkMessage = False
                                ElseIf OkMessage Then
                                    Msg = "Successfully added call recording for order id #" & OrderNo
                                End If
                            Catch ex As Exception
                                Msg = ex.Message
                                OkMessage = False
                            End Try
                        Case 2 'delete
                            Try
                                Dim memberCode = Master.ServerPath & "/API/SetCallRecordingDetailAPI.php?orderId=" & Uri.EscapeDataString(OrderNo) & "&mode=-1&recordingFile=" & Uri.EscapeDataString(ucCallRef.txtCallRefNo.Text.Trim) & "&DateTime=" & Uri.EscapeDataString(CallDateTime) & "&CallerID=" & Uri.EscapeDataString(callerId)
                                Dim str As String = Await Master.GetSKPageAsync(memberCode, False, "", 0, "", "", "", 10000)
                                Dim str1() As String = str.Split("|")
                                ' Same reply handling as the add branch: "1" in the first field
                                ' means success, and otherwise the second field becomes Msg.
                                If str1(0) <> "1" Then
                                    Msg = str1(1)
                                    OkMessage = False
                                ElseIf OkMessage Then
                                    Msg = "Successfully added call recording for order id #" & OrderNo
                                End If
                            Catch ex As Exception
                                Msg = ex.Message
                                OkMessage = False
                            End Try
                    End Select

                    ' This short sleep runs on the UI thread between rows and briefly blocks the
                    ' form.
                    Threading.Thread.Sleep(10)
                End If
            Next

            ' If no row produced a result, Msg is still empty and no result is shown.
            If Msg <> "" Then
                ' If any row failed, Msg holds the most recent failure. If every row succeeded, a
                ' fixed success text is shown whatever the mix of actions.
                If OkMessage = False Then
                    MessageBox.Show(Me, Msg, "Result", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show(Me, "Successfully added call recording for order id #" & OrderNo, "Result", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
