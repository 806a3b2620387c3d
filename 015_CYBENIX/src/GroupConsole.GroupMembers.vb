' Loads the members of the group picked in cboUsers and each member's holding of the selected
' ticker from two server API endpoints that reply with XML. It fills the GroupMembers and
' GTickerHoldings lists and rebinds the grids that show them. Both loaders move themselves onto
' the UI thread, fetch on a background task, then lock the list and then its grid while they
' clear, refill and rebind. A reply that is not XML, or any exception, leaves the grid empty. The
' key handlers keep the stop-loss and take-profit boxes to digits and one decimal point, and the
' market checkboxes switch each box between market and limit entry. FormClosing sets MeIsClosed so
' late loads skip the grids, then detaches events and disposes the two child controls.
Option Compare Text

Imports System.Runtime.InteropServices
Imports System.Threading.Tasks
Imports ZalriVio
Imports System.Data.SqlClient
Imports System.IO
Imports System.Threading
Imports MeldeTo

Namespace CYBENIX
Partial Public Class GroupConsole
    Inherits System.Windows.Forms.Form
#Region " Variables"
#Region " Data Connections"

    ''' <summary>
    ''' Refreshes the member grid for the current group. Calls from another thread are passed to the
    ''' grid's thread with Invoke and run this method again there, so the fetch and every grid
    ''' change happen on the UI thread.
    ''' </summary>
    Private Async Sub getGroupMembers()

        If MeIsClosed Then Exit Sub
        If Me.IsDisposed Then Exit Sub

        If Me.GMembersGrid.InvokeRequired Then
            Me.GMembersGrid.Invoke(New Action(AddressOf getGroupMembers))
            Exit Sub
        End If

        If MeIsClosed Then Exit Sub
        If Me.IsDisposed Then Exit Sub

        ' Only one load runs at a time. The flag is set before the Try, and the Finally block
        ' clears it on every exit from the Try.
        If isGettingGroupMembers Then Exit Sub
        isGettingGroupMembers = True
        Try


            ' The group is found by the combo's SelectedIndex in Master.AllGroups. If that lookup
            ' throws, the Catch below empties the grid.
            Dim options = Master.AllGroups(cboUsers.SelectedIndex)
            If options IsNot Nothing Then

                Dim sMembers As String
                Dim MembersUri As String
                MembersUri = Master.ServerPath.ToString + "/api/GroupMembersApi.php?groupId=" + options.Id
                sMembers = ""
                ' The page is fetched on a pool task so the UI thread stays free. The lambda
                ' writes the result into sMembers, and it is read only after the Await, which
                ' resumes on the form's synchronization context.
                Dim GetPicDel = Task.Factory.StartNew(Sub() sMembers = Master.GetSKPage(MembersUri, False, "", 0, "", "", "", 10000, False, False))
                Await GetPicDel

                ' Only a reply starting with "<" is parsed. An empty reply or any other text takes
                ' the Else branch, which clears the list and rebinds so the grid never keeps the
                ' previous group's members.
                If sMembers.StartsWith("<") Then


                    ' The list is always locked before the grid, here and in every other block of
                    ' this file, so the nested locks are always taken in the same order.
                    SyncLock GroupMembers
                        SyncLock Me.GMembersGrid


                            Me.GMembersGrid.SuspendLayout()
                            Me.GMembersGrid.BeginUpdate()
                            Try

                            ' The list is cleared before parsing, so if ReadXml throws, the grid
                            ' ends up empty rather than half filled.
                            GroupMembers.Clear()


                            Dim stringReader As New System.IO.StringReader(sMembers)
                            Dim ds As New DataSet
                            ds.ReadXml(stringReader)
                            Dim myGroupMember As GroupMember
                            ' ReadXml infers tables from element names, and only rows of a table
                            ' named "Member" are read. A row without a UserId, GroupID, FullName
                            ' or CashHolding column makes Item throw, which goes to the Catch.
                            If ds.Tables.Contains("Member") Then

                                Dim i As Integer
                                For i = 0 To ds.Tables("Member").Rows.Count - 1
                                    myGroupMember = New GroupMember
                                    myGroupMember.UserID = ds.Tables("Member").Rows(i).Item("UserId").ToString
                                    myGroupMember.GroupID = ds.Tables("Member").Rows(i).Item("GroupID").ToString
                                    myGroupMember.FullName = ds.Tables("Member").Rows(i).Item("FullName").ToString
                                    myGroupMember.CashHolding = ds.Tables("Member").Rows(i).Item("CashHolding").ToString

                                    GroupMembers.Add(myGroupMember)
                                Next
                                Me.GMembersGrid.DataBind()
                            End If
                            Finally
                            ' Runs even when parsing throws, so the grid is never left with layout
                            ' and updates suspended.
                            Me.GMembersGrid.ResumeLayout()
                            Me.GMembersGrid.EndUpdate()
                            End Try
                        End SyncLock
                    End SyncLock
                Else
                    SyncLock GroupMembers
                        SyncLock Me.GMembersGrid
                            GroupMembers.Clear()
                            Me.GMembersGrid.DataBind()
                        End SyncLock
                    End SyncLock
                End If
            End If
        Catch ex As Exception
            ' After the form starts closing, the grid and list are left as they are instead of
            ' being rebound.
            If Not MeIsClosed AndAlso Not Me.IsDisposed Then
                SyncLock GroupMembers
                    SyncLock Me.GMembersGrid
                        GroupMembers.Clear()
                        Me.GMembersGrid.DataBind()
                    End SyncLock
                End SyncLock
            End If
        Finally
            ' Cleared on every exit, including the early exit when the selected group is Nothing,
            ' so the next call can load again.
            isGettingGroupMembers = False
        End Try

    End Sub

    ''' <summary>
    ''' Accepts backspace, the digits and one decimal point. For example, typing "." into "1.5" is
    ''' dropped because InStr finds the existing point.
    ''' </summary>
    Private Sub txtTPLimit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTPLimit.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii = 8 Then
            'Exit if backspace key is pressed
            Exit Sub
        ElseIf Chr(KeyAscii) <> "." And _
            (UCase(Chr(KeyAscii)) > "9" Or UCase(Chr(KeyAscii)) < "0") Then
            'Don't allow keys greater than 9 and less than 0
            e.Handled = True
        End If

        If InStr(1, txtTPLimit.Text, ".") > 0 And Chr(KeyAscii) = "." Then
            e.Handled = True 'Ignore the keypress if it's a dec point
        End If
    End Sub

    ''' <summary>
    ''' Clicking a box that holds text selects all of it, so the next keystroke replaces the whole
    ''' value.
    ''' </summary>
    Private Sub txtSLLimit_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSLLimit.MouseDown
        If txtSLLimit.TextLength > 0 Then
            txtSLLimit.SelectAll()
        End If
    End Sub

    Private Sub txtTPLimit_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtTPLimit.MouseDown
        If txtTPLimit.TextLength > 0 Then
            txtTPLimit.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Checking market empties and disables the limit box. Unchecking enables it and gives it
    ''' focus, and the empty Catch ignores any focus error.
    ''' </summary>
    Private Sub ChkSLMKT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSLMKT.CheckedChanged
        If ChkSLMKT.Checked Then
            txtSLLimit.Enabled = False
            txtSLLimit.Text = ""
        Else
            Try
                txtSLLimit.Enabled = True
                txtSLLimit.Focus()
                txtSLLimit.SelectAll()
            Catch ex As Exception

            End Try

        End If

    End Sub

    Private Sub ChkTPMKT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkTPMKT.CheckedChanged
        If ChkTPMKT.Checked Then
            txtTPLimit.Enabled = False
            txtTPLimit.Text = ""
        Else
            Try
                txtTPLimit.Enabled = True
                txtTPLimit.Focus()
                txtTPLimit.SelectAll()
            Catch ex As Exception
            End Try

        End If

    End Sub

    ''' <summary>
    ''' With focus on the checkbox, S or s toggles it, and unchecking moves focus to the limit box.
    ''' The key is then also marked handled because it is not a digit or a point.
    ''' </summary>
    Private Sub ChkSLMKT_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ChkSLMKT.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii = 8 Then
            'Exit if backspace key is pressed
            Exit Sub
        End If
        If KeyAscii = 83 Or KeyAscii = 115 Then

            If ChkSLMKT.Checked Then
                ChkSLMKT.Checked = False
                txtSLLimit.Focus()
            Else
                ChkSLMKT.Checked = True
            End If
        End If
        ' Option Compare Text makes these character comparisons text comparisons, so a letter such
        ' as "S" still compares greater than "9" and is blocked.
        If Chr(KeyAscii) <> "." And (UCase(Chr(KeyAscii)) > "9" Or UCase(Chr(KeyAscii)) < "0") Then
            'Don't allow keys greater than 9 and less than 0
            e.Handled = True
        End If

        ' A point typed here edits txtSLLimit. If the box already holds a point and its value is
        ' zero, for example ".", Val gives 0 and the box is rewritten to "0." with the cursor at
        ' the end. A box holding "2." keeps its text and only drops the key.
        If InStr(1, txtSLLimit.Text, ".") > 0 And Chr(KeyAscii) = "." Then
            If Val(txtSLLimit.Text) <> 0 Then
                e.Handled = True 'Ignore the keypress if it's a dec point
            Else
                e.Handled = True 'Ignore the keypress if it's a dec point
                txtSLLimit.Text = "0."
                txtSLLimit.Select(txtSLLimit.Text.Length, 0)
            End If

        End If
    End Sub

    Private Sub ChkTPMKT_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ChkTPMKT.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii = 8 Then
            'Exit if backspace key is pressed
            Exit Sub
        End If
        ' Same as the stop-loss checkbox, but T or t toggles the take-profit market option and the
        ' edits go to txtTPLimit.
        If KeyAscii = 116 Or KeyAscii = 84 Then

            If ChkTPMKT.Checked Then
                ChkTPMKT.Checked = False
                txtTPLimit.Focus()
            Else
                ChkTPMKT.Checked = True
            End If

        End If

        If Chr(KeyAscii) <> "." And (UCase(Chr(KeyAscii)) > "9" Or UCase(Chr(KeyAscii)) < "0") Then
            'Don't allow keys greater than 9 and less than 0
            e.Handled = True
        End If

        If InStr(1, txtTPLimit.Text, ".") > 0 And Chr(KeyAscii) = "." Then
            If Val(txtTPLimit.Text) <> 0 Then
                e.Handled = True 'Ignore the keypress if it's a dec point
            Else
                e.Handled = True 'Ignore the keypress if it's a dec point
                txtTPLimit.Text = "0."
                txtTPLimit.Select(txtTPLimit.Text.Length, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' MeIsClosed is set first so that loads still running see the form as closed before any
    ''' handler is detached.
    ''' </summary>
    Private Sub GroupConsole_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        MeIsClosed = True

        RemoveHandler Master.objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
        RemoveHandler SuperMDP1.Escaping, AddressOf Escaping
        RemoveHandler Mdp1.Escaping, AddressOf Escaping
        RemoveHandler Master.GoBack, AddressOf SetBack
        RemoveHandler Master.GoFront, AddressOf SetFront
        ' Each Dispose has its own empty Catch, so if the first throws, the second control is
        ' still disposed.
        SuperMDP1.Closeme()
        Mdp1.Closeme()
        Try
            SuperMDP1.Dispose()
        Catch ex As Exception

        End Try
        Try
            Mdp1.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the per-member holdings grid for the selected ticker in the same way as
    ''' getGroupMembers. Here isGettingGroupTickerHoldingsMembers is set during a load and cleared
    ''' in Finally, but it is not checked before starting.
    ''' </summary>
    Private Async Sub GetTickerHoldings()

        If Me.GTickersHoldingsGrid.InvokeRequired Then
            Me.GTickersHoldingsGrid.Invoke(New Action(AddressOf GetTickerHoldings))
            Exit Sub
        End If

        Try

            ' A symbol box that is blank or only spaces clears the grid and exits. Exit Sub inside
            ' the Try still runs Finally.
            If cbSymbols.UltraTextEditor1.Text.Replace(" ", "") = "" Then
                SyncLock GTickerHoldings
                    SyncLock Me.GTickersHoldingsGrid
                        GTickerHoldings.Clear()
                        Me.GTickersHoldingsGrid.DataBind()
                    End SyncLock
                End SyncLock
                Exit Sub
            End If

            isGettingGroupTickerHoldingsMembers = True
            Dim options = Master.AllGroups(cboUsers.SelectedIndex)
            Dim tickerQty As Integer = 0
            Dim tickerFormat As String = "#,#"
            If options IsNot Nothing Then

                Dim sMembers As String
                Dim MembersUri As String

                ' With no ticker chosen ("0" or blank), the method exits before fetching and
                ' leaves the grid unchanged.
                If MySelectedTID = "0" Or MySelectedTID.Replace(" ", "") = "" Then Exit Sub

                ' The quantity format comes from the ticker's decimal setting. If either call
                ' throws, the defaults of 0 and "#,#" are kept.
                Try
                    tickerQty = Master.GetQtyDecimal(CInt(MySelectedTID))
                    tickerFormat = Master.FormatSmartly(tickerQty)
                Catch ex As Exception

                End Try


                MembersUri = Master.ServerPath.ToString + "/api/GroupMembersTickerHoldingsApi.php?groupId=" + options.Id + "&tickerId=" + Me.MySelectedTID
                sMembers = ""
                Dim GetPicDel = Task.Factory.StartNew(Sub() sMembers = Master.GetSKPage(MembersUri, False, "", 0, "", "", "", 10000, False, False))

                Await GetPicDel

                If sMembers.StartsWith("<") Then


                    SyncLock GTickerHoldings
                        SyncLock Me.GTickersHoldingsGrid
                            Me.GTickersHoldingsGrid.SuspendLayout()
                            Me.GTickersHoldingsGrid.BeginUpdate()
                            Try
                            GTickerHoldings.Clear()


                            Dim stringReader As New System.IO.StringReader(sMembers)
                            Dim ds As New DataSet
                            ds.ReadXml(stringReader)
                            Dim myTickerHolding As GroupTickerHolding
                            If ds.Tables.Contains("Member") Then

                                Dim i As Integer
                                For i = 0 To ds.Tables("Member").Rows.Count - 1
                                    myTickerHolding = New GroupTickerHolding
                                    myTickerHolding.UserID = ds.Tables("Member").Rows(i).Item("UserId").ToString
                                    myTickerHolding.GroupID = ds.Tables("Member").Rows(i).Item("GroupID").ToString
                                    myTickerHolding.FullName = ds.Tables("Member").Rows(i).Item("FullName").ToString
                                    ' Commas are removed before CDec, then the value is formatted
                                    ' with the ticker's format. For example, "1,234" becomes 1234
                                    ' and, with "#,#", displays as "1,234".
                                    myTickerHolding.Quantity = Format(CDec(ds.Tables("Member").Rows(i).Item("Quantity").ToString.Replace(",", "")), tickerFormat)

                                    GTickerHoldings.Add(myTickerHolding)
                                Next
                                Me.GTickersHoldingsGrid.DataBind()
                            End If
                            Finally
                            Me.GTickersHoldingsGrid.ResumeLayout()
                            Me.GTickersHoldingsGrid.EndUpdate()
                            End Try
                        End SyncLock
                    End SyncLock
                Else
                    SyncLock GTickerHoldings
                        SyncLock Me.GTickersHoldingsGrid
                            GTickerHoldings.Clear()
                            Me.GTickersHoldingsGrid.DataBind()
                        End SyncLock
                    End SyncLock
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' As in getGroupMembers, a failure empties the holdings grid only while the form is
            ' still open.
            If Not MeIsClosed AndAlso Not Me.IsDisposed Then
                SyncLock GTickerHoldings
                    SyncLock Me.GTickersHoldingsGrid
                        GTickerHoldings.Clear()
                        Me.GTickersHoldingsGrid.DataBind()
                    End SyncLock
                End SyncLock
            End If
        Finally

            isGettingGroupTickerHoldingsMembers = False
        End Try
    End Sub

#End Region
#End Region

    ''' <summary>
    ''' Delegate signatures that each take one Object argument.
    ''' </summary>
    Public Delegate Sub ChangeAcceptButtonEventHandler(obj As Object)
    Public Delegate Sub ChangeCancelButtonEventHandler(obj As Object)
    Public Delegate Sub LoadDelegate(dd As Object)

End Class
End Namespace
