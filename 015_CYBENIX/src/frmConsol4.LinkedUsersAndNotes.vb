' Drives part of the trading console form: it styles the premium grid, runs a popup that lists
' users linked to the current user and picks one of them, and runs a popup that edits a free-text
' order note. It also re-arms a timer that keeps rechecking balances, and it builds the
' order-placement request. A click on the linked-users link fills LinkedUsersData1, binds the
' combo and shows the popup. The combo's ValueChanged stores SelectedLinkedUser, and the select
' button copies it into txtUName. The note is held in apiTextTag58 between popup sessions and goes
' out with every order request.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports ZalriVio
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinToolTip
Imports Infragistics.Win.UltraWinEditors
Imports System.Threading

Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects band 0 to have at least four columns, because columns 0 to 3 are indexed directly.
    ''' Columns 0 and 2 are left-aligned, columns 1 and 3 are centred, and all four are vertically
    ''' centred within rows of at least 28 pixels.
    ''' </summary>
    Private Sub iGPremium_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles iGPremium.InitializeLayout

        e.Layout.Override.ActiveRowAppearance.BackColor = Color.AliceBlue
        e.Layout.Override.ActiveRowAppearance.ForeColor = Color.Black
        e.Layout.Override.CellAppearance.FontData.Bold = DefaultableBoolean.True
        e.Layout.Override.CellAppearance.FontData.SizeInPoints = 9
        e.Layout.Override.CellAppearance.BackColor = Color.AliceBlue


        ' Clicking any cell selects the whole row instead of entering the cell.
        e.Layout.Override.CellClickAction = CellClickAction.RowSelect
        e.Layout.Override.MinRowHeight = 28
        e.Layout.Bands(0).Columns(0).CellAppearance.TextVAlign = VAlign.Middle
        e.Layout.Bands(0).Columns(1).CellAppearance.TextVAlign = VAlign.Middle
        e.Layout.Bands(0).Columns(2).CellAppearance.TextVAlign = VAlign.Middle
        e.Layout.Bands(0).Columns(3).CellAppearance.TextVAlign = VAlign.Middle


        e.Layout.Bands(0).Columns(0).CellAppearance.TextHAlign = HAlign.Left
        e.Layout.Bands(0).Columns(2).CellAppearance.TextHAlign = HAlign.Left
        e.Layout.Bands(0).Columns(1).CellAppearance.TextHAlign = HAlign.Center
        e.Layout.Bands(0).Columns(3).CellAppearance.TextHAlign = HAlign.Center

        ' Stretches all columns to fill the grid width, so no fixed widths are set here.
        e.Layout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
    End Sub

    Private Sub lnkUserID_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkUserID.LinkClicked
        Try
            ' Keeps a second click from rebuilding the bound table while the popup is already
            ' open.
            If UltraPopupControlContainer4.IsDisplayed Then Exit Sub
            FillLinkedUsersForTheLink()
            ShowLinkedUsers()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the list only when MyNins.DsGroups has rows and txtUName holds a user other than
    ''' empty or "0".
    ''' </summary>
    Private Sub FillLinkedUsersForTheLink()

        If MyNins.DsGroups.Rows.Count > 0 And (txtUName.Text <> "0" And txtUName.Text <> "") Then
            PrepareLinkedUsersDS()
        Else
            ' ShowLinkedUsers reports the empty list, so no rows from an earlier user remain.
            LinkedUsersData1.Rows.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Setting DataSource to Nothing first forces the combo to rebind, even though the same table
    ''' object is assigned again.
    ''' </summary>
    Private Sub ShowLinkedUsers()
        CboLinkedUsers.DataSource = Nothing
        CboLinkedUsers.DataSource = LinkedUsersData1

        CboLinkedUsers.ValueMember = "UserID"
        CboLinkedUsers.DisplayMember = "Name"
        If LinkedUsersData1.Rows.Count > 0 Then
            ' Treats the link's location as form client coordinates and converts them to screen
            ' coordinates. For example, link (200,40) on a form whose client origin is at screen
            ' (100,150), with a label 20 high, gives (300,190) and then Y = 190+20+10 = 220.
            Dim p As New Point(lnkUserID.Location)
            p = lblLinkedUsers.FindForm().PointToScreen(p)
            p.Y = p.Y + lblLinkedUsers.Height + 10
            UltraPopupControlContainer4.Show(Me, p)
            ' Preselects the first row so that a linked user is already the current choice.
            Me.CboLinkedUsers.SelectedItem = Me.CboLinkedUsers.Items(0)
            CboLinkedUsers.Refresh()
        Else
            MessageBox.Show("No User Selected or No Linked Users defined for this user.")
        End If
    End Sub

    ''' <summary>
    ''' Adds the Name and UserID columns on the first call only, in the same order Rows.Add fills
    ''' them. When myLinkedUser is Nothing, the table is left as it was.
    ''' </summary>
    Private Sub PrepareLinkedUsersDS()
        Dim mlist As List(Of String)
        Dim str As String
        Try
            If myLinkedUser IsNot Nothing Then
                mlist = myLinkedUser.GetList
                If Not LinkedUsersData1.Columns.Contains("Name") Then
                    LinkedUsersData1.Columns.Add("Name")
                End If
                If Not LinkedUsersData1.Columns.Contains("UserID") Then
                    LinkedUsersData1.Columns.Add("UserID")
                End If
                LinkedUsersData1.Rows.Clear()

                ' Each ID becomes a row whose Name reads "(ID) name". With "1042" mapped to "Main
                ' Account" the row is "(1042) Main Account", and an unmapped "77" gives "(77) 77".
                For i As Integer = 0 To mlist.Count - 1
                    str = mlist.Item(i)

                    If UserIDName.ContainsKey(mlist.Item(i)) Then
                        str = UserIDName(mlist.Item(i))
                    End If
                    LinkedUsersData1.Rows.Add("(" & mlist.Item(i) & ") " & str, mlist.Item(i))
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CboLinkedUsers_ValueChanged(sender As Object, e As EventArgs) Handles CboLinkedUsers.ValueChanged
        ' DataValue comes from the UserID column, because ShowLinkedUsers sets ValueMember to
        ' "UserID".
        SelectedLinkedUser = CboLinkedUsers.SelectedItem.DataValue
    End Sub

    Private Sub BtnSelectLinked_Click(sender As Object, e As EventArgs) Handles BtnSelectLinked.Click
        txtUName.Text = SelectedLinkedUser
        UltraPopupControlContainer4.Close()
        ' Calls the Leave handler directly so the new user gets the same handling as leaving the
        ' box by hand. Both arguments are Nothing, so that handler cannot rely on sender or e.
        txtUName_Leave(Nothing, Nothing)
    End Sub

    Private Sub BtnLinkedCancel_Click(sender As Object, e As EventArgs) Handles BtnLinkedCancel.Click
        ' Cancel leaves txtUName unchanged and only returns focus to it.
        UltraPopupControlContainer4.Close()
        txtUName.Focus()
    End Sub

    Private Sub UltraPopupControlContainer4_Closed(sender As Object, e As EventArgs) Handles UltraPopupControlContainer4.Closed
        Try
            ' Unbinds on close so that the next ShowLinkedUsers starts from an empty binding.
            CboLinkedUsers.DataSource = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkAddNotes_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkAddNotes.LinkClicked
        If UltraPopupControlContainer5.IsDisplayed Then Exit Sub
        ' Seeds the editor with the saved note, so edits start from the text that will currently
        ' be sent.
        txtNotesToSend.Text = apiTextTag58
        Dim p As New Point(LinkAddNotes.Location)
        p = lblTime.FindForm().PointToScreen(p)
        ' Places the popup under lblTime, offset by the label height plus 5 pixels.
        p.Y = p.Y + lblTime.Height + 5
        UltraPopupControlContainer5.Show(Me, p)
        txtNotesToSend.Focus()
    End Sub

    Private Sub BtnSaveNotesToSend_Click(sender As Object, e As EventArgs) Handles BtnSaveNotesToSend.Click
        ' Only this button writes the edited text back. Cancel or any other close discards the
        ' edits.
        apiTextTag58 = txtNotesToSend.Text
        UltraPopupControlContainer5.Close()
    End Sub

    Private Sub BtnCancelSaveNotes_Click(sender As Object, e As EventArgs) Handles BtnCancelSaveNotes.Click
        UltraPopupControlContainer5.Close()
    End Sub

    Private Sub BtnClearNotes_Click(sender As Object, e As EventArgs) Handles BtnClearNotes.Click
        ' Empties only the editor. The saved note stays until Save is pressed.
        txtNotesToSend.Text = ""
    End Sub

    Private Sub UltraPopupControlContainer5_Closed(sender As Object, e As EventArgs) Handles UltraPopupControlContainer5.Closed
        ' An ellipsis on the link shows that a non-empty note will be sent. apiTextTag58 must not
        ' be Nothing here, since Length is read directly.
        If apiTextTag58.Length > 0 Then
            LinkAddNotes.Text = "Add Notes ..."
        Else
            LinkAddNotes.Text = "Add Notes"
        End If
        LinkAddNotes.Refresh()
    End Sub

    Private Sub PicRefreshUser_Click(sender As Object, e As EventArgs) Handles PicRefreshUser.Click
        ForceRefreshCustomerOrders()
    End Sub

    ''' <summary>
    ''' Runs as a System.Threading timer callback, so it runs on a pool thread rather than the UI
    ''' thread.
    ''' </summary>
    Private Sub DoItEveryX_Tick(ByVal state As Object)
        If Me.IsDisposed Then Exit Sub
        If IsClosed Then Exit Sub
        Try
            ' When not authorised, Change(-1, -1) stops the timer and the balance check is
            ' skipped. If the timer is Nothing, execution falls through and balances are still
            ' checked.
            If Not IsAuthorized Then
                If Not IsNothing(DoItEveryXTimer) And Not IsClosed Then
                    DoItEveryXTimer.Change(-1, -1)
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try
        doCheckBalances(Trim(selectedUser), False)
        Try
            If DoItEveryXTimer IsNot Nothing Then
                If Not IsClosed Then
                    ' Re-arms as a one-shot with a 20*60 = 1200 ms due time and no period. The
                    ' next tick therefore comes 1.2 seconds after the check finishes, and ticks
                    ' cannot overlap.
                    DoItEveryXTimer.Change(20 * 60, -1)
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Function FindListTicker(ByVal r As ZalriVio.Tickers) As Boolean
        ' Match predicate for ticker lists. CInt throws when SelectedTID is not numeric.
        Return r.TickerID = CInt(SelectedTID)
    End Function

    ''' <summary>
    ''' Percent-encodes values so that characters such as &amp;, = or spaces cannot split the query
    ''' string. For example, "a&amp;b" becomes "a%26b", and Nothing becomes an empty value.
    ''' </summary>
    Private Shared Function QueryValue(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return System.Uri.EscapeDataString(value)
    End Function

    ''' <summary>
    ''' Sends one GET request to PlaceOrderAPI.php and stores the reply in Response. chkMarketValue
    ''' and the odd-lot choice select one of four URL forms, which differ only in the price and
    ''' odd-lot parameters.
    ''' </summary>
    Private Sub ConfirmPlaceOrder()

        Dim TPSLString As String = ""
        Dim SLLimitString As String = ""
        Dim SLLimit As String = ""
        Dim TPLimit As String = ""
        Dim ConsoleType As String = ""

        Try
            ' Take-profit and stop-loss prices are sent only when both the checkbox and IsTPSLSet
            ' are set. Val on "1,234.5" with commas removed yields 1234.5, written as "1234.5"
            ' with the invariant culture. An empty box yields 0.
            If chkTPSL.Checked And IsTPSLSet = True Then
                Dim TPValue As String
                Dim SLValue As String
                TPValue = Val(txtTPValue.Text.ToString.Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture)
                SLValue = Val(txtSLValue.Text.ToString.Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture)
                TPSLString = "&apiTriggerStopLossPx=" & SLValue & "&apiTriggerTakeProfitPx=" & TPValue
                ' A limit is filled in only when its market box is unchecked. Otherwise
                ' apiSLLimit= or apiTPLimit= is still sent, with an empty value.
                If ChkSLMKT.Checked = False Then
                    SLLimit = txtSLLimit.Text.Replace(",", "")
                End If
                If ChkTPMKT.Checked = False Then
                    TPLimit = txtTPLimit.Text.Replace(",", "")
                End If
                SLLimitString = SLLimitString & "&apiSLLimit=" & QueryValue(SLLimit)
                SLLimitString = SLLimitString & "&apiTPLimit=" & QueryValue(TPLimit)

            End If
            ' Because ConsoleType is built inside the Try, it is left out if an earlier step in
            ' the block throws.
            ConsoleType = "&ConsoleType=Advanced&DesktopVersion=" & Application.ProductVersion.ToString

        Catch ex As Exception
            TPSLString = ""
        End Try

        Dim apiMiscString As String = ""
        ' The note parameter is always appended, even when the note is empty.
        apiMiscString = apiMiscString & "&apiTextTag58=" & QueryValue(apiTextTag58)

        If Not chkMarketValue.Checked Then
            ' Under Option Compare Text this comparison ignores case. Odd-lot handling applies
            ' only while the combo is visible.
            If Trim(cboOddlots.Text) = "Odd Lot" And cboOddlots.Visible = True Then
                ' Limit odd-lot order: the price goes as apilimitamount together with
                ' apiodd_lot=1. The stop price is included only while txtStopPrice is visible.
                Response = Master.GetSKPage(Master.ServerPath.ToString & "/API/PlaceOrderAPI.php?apiOrderType=" & BuySell & "&apiUserId=" & CustomerNumber & "&apiTickerId=" & TickerId & "" & "&apiExpiryDays=" & ExpireDay & "&apiQuantity=" & QueryValue(txtqty.Text) & "&apiExpiryId=" & Expiry & "" & "&apiInstructionId=" & Instruction & "&apiMinQuantity=" & QueryValue(txtmin.Text) & "&apiMaxFloor=" & QueryValue(txtmax.Text) & "" & "&apiOrderSource=" & OrderSource & "&apilimitamount=" & QueryValue(txtPrice.Text.Replace(",", "")) & "" & "&apiodd_lot=1" & subUserAccout & newMargin & "&apiCustodianId=" & custodian & IIf(txtStopPrice.Visible, "&apiStopPx=" & QueryValue(txtStopPrice.Text.Replace(",", "")), "") & "&token=" & token & BasketOrder & "&apiBasketRelease=" & MyBasketOption & "&apiExpiryTime=" & ExpTime & TPSLString & SLLimitString & ConsoleType & apiMiscString, False, "", 0, "", "", "", 10000, False, False)

            Else
                ' Regular limit order: the price goes as apiPrice and no odd-lot flag is sent.
                Response = Master.GetSKPage(Master.ServerPath.ToString & "/API/PlaceOrderAPI.php?apiOrderType=" & BuySell & "&apiUserId=" & CustomerNumber & "&apiTickerId=" & TickerId & "" & "&apiExpiryDays=" & ExpireDay & "&apiQuantity=" & QueryValue(txtqty.Text) & "&apiExpiryId=" & Expiry & "" & "&apiInstructionId=" & Instruction & "&apiMinQuantity=" & QueryValue(txtmin.Text) & "&apiMaxFloor=" & QueryValue(txtmax.Text) & "" & "&apiOrderSource=" & OrderSource & "&apiPrice=" & QueryValue(txtPrice.Text.Replace(",", "")) & subUserAccout & newMargin & "&apiCustodianId=" & custodian & IIf(txtStopPrice.Visible, "&apiStopPx=" & QueryValue(txtStopPrice.Text.Replace(",", "")), "") & "&token=" & token & BasketOrder & "&apiBasketRelease=" & MyBasketOption & "&apiExpiryTime=" & ExpTime & TPSLString & SLLimitString & ConsoleType & apiMiscString, False, "", 0, "", "", "", 10000, False, False)
            End If
        Else

            If Trim(cboOddlots.Text) = "Odd Lot" And cboOddlots.Visible = True Then
                ' Market odd-lot order: no price parameter, only apiodd_lot=1.
                Response = Master.GetSKPage(Master.ServerPath & "/API/PlaceOrderAPI.php?apiOrderType=" & BuySell & "&apiUserId=" & CustomerNumber & "&apiTickerId=" & TickerId & "" & "&apiExpiryDays=" & ExpireDay & "&apiQuantity=" & QueryValue(txtqty.Text) & "&apiExpiryId=" & Expiry & "" & "&apiInstructionId=" & Instruction & "&apiMinQuantity=" & QueryValue(txtmin.Text) & "&apiMaxFloor=" & QueryValue(txtmax.Text) & "" & "&apiOrderSource=" & OrderSource & "&apiodd_lot=1" & subUserAccout & newMargin & "&apiCustodianId=" & custodian & IIf(txtStopPrice.Visible, "&apiStopPx=" & QueryValue(txtStopPrice.Text.Replace(",", "")), "") & "&token=" & token & BasketOrder & "&apiBasketRelease=" & MyBasketOption & "&apiExpiryTime=" & ExpTime & TPSLString & SLLimitString & ConsoleType & apiMiscString, False, "", 0, "", "", "", 10000, False, False)
            Else
                ' Market regular order: neither a price nor the odd-lot flag is sent.
                Response = Master.GetSKPage(Master.ServerPath & "/API/PlaceOrderAPI.php?apiOrderType=" & BuySell & "&apiUserId=" & CustomerNumber & "&apiTickerId=" & TickerId & "" & "&apiExpiryDays=" & ExpireDay & "&apiQuantity=" & QueryValue(txtqty.Text) & "&apiExpiryId=" & Expiry & "" & "&apiInstructionId=" & Instruction & "&apiMinQuantity=" & QueryValue(txtmin.Text) & "&apiMaxFloor=" & QueryValue(txtmax.Text) & "" & "&apiOrderSource=" & OrderSource & subUserAccout & newMargin & "&apiCustodianId=" & custodian & IIf(txtStopPrice.Visible, "&apiStopPx=" & QueryValue(txtStopPrice.Text.Replace(",", "")), "") & "&token=" & token & BasketOrder & "&apiBasketRelease=" & MyBasketOption & "&apiExpiryTime=" & ExpTime & TPSLString & SLLimitString & ConsoleType & apiMiscString, False, "", 0, "", "", "", 10000, False, False)
            End If
        End If

    End Sub
End Class
End Namespace
