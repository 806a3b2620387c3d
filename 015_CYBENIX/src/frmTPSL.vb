' Collects a quantity and condition price for a take-profit or stop-loss trigger, checks the price
' against the current last price for the position's direction, deletes any triggers queued in
' ToDeleteList, then submits the new trigger as a query-string request to the server API. The
' caller fills the public fields (ids, trigger settings, CurrentLastPrice, IsQtyPositive,
' IsTakeProfiT) before showing the form. Text-box and combo handlers keep quantity, opamount and
' expire current, and those three are read again when the URL is built. After a submission
' attempt, a background thread refreshes the trigger list through
' objMasterAPIConnection.GetTriggers.
Option Compare Text
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports System.Threading
Imports System.Net.Sockets

Namespace CYBENIX
Public Class frmTPSL
    ''' <summary>
    ''' Serials of existing triggers that are deleted just before the new trigger is inserted. The
    ''' list is cleared after the attempt whether or not every deletion succeeded.
    ''' </summary>
    Public ToDeleteList As New List(Of String)

    Private TriggerUrl As String = String.Empty
    Public userId As String
    Public triggerType As String
    Public outputType As String
    Public Op As String
    Public condition As String
    Public tradeMode As String
    Public quantity As String
    Public limitAmount As String
    Public expiration As String
    ''' <summary>
    ''' Condition price with commas stripped. It is sent as the opamount parameter.
    ''' </summary>
    Public opamount As String
    Public custodianId As String
    Public triggerAction As String
    ''' <summary>
    ''' Whole days until the chosen expiration, stored as text, for example "7" for one week.
    ''' </summary>
    Public expire As String
    Public UserEmail As String
    Public tickerId As String
    Public Symbol As String
    Public Mkt As String
    Public IsModifying As Boolean = False
    Public Serial As String
    ''' <summary>
    ''' IsQtyPositive and IsTakeProfiT together decide which side of CurrentLastPrice a valid
    ''' condition price must be on. IsStopLoass is not read here.
    ''' </summary>
    Public IsQtyPositive As Boolean = True
    Public IsStopLoass As Boolean = False
    Public IsTakeProfiT As Boolean = False
    ''' <summary>
    ''' May contain thousands separators; commas are stripped before it is compared.
    ''' </summary>
    Public CurrentLastPrice As String

    ''' <summary>
    ''' Decimal places applied by FormatNumber when the price and quantity boxes lose focus. Load
    ''' replaces both defaults for the current ticker.
    ''' </summary>
    Private PriceDecimal As Integer = 5
    Private QtyDecimal As Integer = 0


    Private Sub frmTLSP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' When this changes the index, SelectedIndexChanged runs and sets expire to one year
        ' before the user picks anything.
        CBOTriggExp.SelectedIndex = 5

        ' Under Option Compare Text this comparison ignores case, so "mkt" is also sent as
        ' custodian "0".
        If custodianId = "" Or custodianId = "MKT" Then
            custodianId = "0"
        End If
        PriceDecimal = TickerIdVsPrecision(tickerId)

        QtyDecimal = GetQtyDecimal(tickerId)
    End Sub


    Private Sub btnSubmit_Click(sender As Object, e As EventArgs) Handles btnSubmit.Click
        Try
            ' Disabled to block double submission. Every early return re-enables it, and on
            ' success the form closes instead.
            btnSubmit.Enabled = False
            Dim ErrorMsg As String = "The Following needs your attention: " & vbCrLf & vbCrLf
            Dim Ok1 As Boolean = False
            Dim Ok2 As Boolean = False
            ' Val reads only the leading number, so a formatted "1,000" yields 1. That still
            ' passes the greater-than-zero check.
            If Val(txtQty.Text) <= 0 Then
                ErrorMsg = ErrorMsg & vbCrLf & "The Value of quantity must be greater then 0."
            Else
                Ok1 = True
            End If
            If Val(txtConditionPrice.Text) <= 0 Then
                ErrorMsg = ErrorMsg & vbCrLf & "You must set a valid price for the condition."
            Else
                Ok2 = True
            End If

            ' Both problems are listed in one message, but focus goes to the quantity box first
            ' when both fail.
            If (Not Ok2 Or Not Ok1) Then
                MessageBox.Show(ErrorMsg, "Attention!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                If Ok1 = False Then
                    txtQty.Focus()
                    txtQty.SelectAll()
                    btnSubmit.Enabled = True
                    Return

                ElseIf Ok2 = False Then
                    txtConditionPrice.Focus()
                    txtConditionPrice.SelectAll()
                    btnSubmit.Enabled = True
                    Return
                End If
            End If
            Dim ErrorMSG2 As String = ""
            Dim ProcessOK As Boolean = True

            ' Long position (positive quantity): take-profit must be above the last price and
            ' stop-loss below it; a short position reverses this. Example: last 1.2000, long
            ' take-profit at 1.1900 is rejected. A price equal to the last price always fails
            ' because every comparison is strict.
            If IsQtyPositive Then
                If IsTakeProfiT Then
                    If Not (Val(StripCommas(txtConditionPrice.Text)) > Val(StripCommas(CurrentLastPrice))) Then
                        ProcessOK = False
                        ErrorMSG2 = "The Price Must Be Greater Than Current Last Price."
                    End If
                Else
                    If Not (Val(StripCommas(txtConditionPrice.Text)) < Val(StripCommas(CurrentLastPrice))) Then
                        ProcessOK = False
                        ErrorMSG2 = "The Price Must Be Less Than Current Last Price."
                    End If
                End If
            Else
                If IsTakeProfiT Then
                    If Not (Val(StripCommas(txtConditionPrice.Text)) < Val(StripCommas(CurrentLastPrice))) Then
                        ProcessOK = False
                        ErrorMSG2 = "The Price Must Be Less Than Current Last Price."
                    End If
                Else
                    If Not (Val(StripCommas(txtConditionPrice.Text)) > Val(StripCommas(CurrentLastPrice))) Then
                        ProcessOK = False
                        ErrorMSG2 = "The Price Must Be Greater Than Current Last Price."
                    End If
                End If
            End If
            If Not ProcessOK Then
                MessageBox.Show(ErrorMSG2, "Wrong Value", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtConditionPrice.Focus()
                txtConditionPrice.SelectAll()
                btnSubmit.Enabled = True
                Return
            End If


            ' Deletions run only after validation passes. A failed deletion does not stop the
            ' insert; failed serials are joined with commas, e.g. "{ 12,15 }".
            Dim DeletingOK As Boolean = True
            Dim FailedToDelete As String = ""
            Dim Sep As String = ""
            If Not ToDeleteList Is Nothing Then
                If ToDeleteList.Count > 0 Then
                    For Each delSerial As String In ToDeleteList
                        If Not DeleteTriggerOrder(delSerial) Then
                            FailedToDelete = FailedToDelete & Sep & delSerial
                            Sep = ","
                            DeletingOK = False
                        End If

                    Next
                End If

                If Not DeletingOK Then
                    MessageBox.Show("The Following Triggers failed to be deleted. You must delete them manually." & vbCrLf & "{ " & FailedToDelete & " }")
                End If
                ' Cleared even after failures, so pressing Submit again will not retry those
                ' deletions.
                ToDeleteList.Clear()
            End If


            ' Values are appended as they stand, except the email, which is URL-escaped and sent
            ' empty when Nothing.
            TriggerUrl = ServerPath.ToString() & "/api/triggeractionapi.php?userId=" & userId & "&triggerType=" & triggerType & "&tickerId=" & tickerId & "&operator=" & Op & "&condition=" & condition & "&tradeMode=" & tradeMode & "&quantity=" & quantity & "&limitAmount=" & limitAmount & "&expiration=" & expiration & "&opamount=" & opamount & "&custodianId=" & custodianId & "&triggerAction=" & triggerAction & "&email=" & Uri.EscapeDataString(If(UserEmail, "")) & "&expire=" & expire & "&outputType=" & outputType

            Dim Result As String = GetSKPage(TriggerUrl, False, "", 0, "", "", "", 10000, False, False)
            ' Success means the word "successfully" appears anywhere in the response, matched
            ' without regard to case.
            Dim InsertStatus As Integer = InStr(1, Result, "successfully", CompareMethod.Text)
            If InsertStatus > 0 Then
                MessageBox.Show("New Trigger Inserted Successfully", "Success", MessageBoxButtons.OK)
                Close()
            Else
                MessageBox.Show("Process Failed, Please try again .", "Failed", MessageBoxButtons.OK)
                btnSubmit.Enabled = True
            End If

            ' The refresh starts after both success and failure. Errors starting the thread are
            ' ignored.
            Try
                Dim ReceiverThread_Triggers As New Thread(AddressOf objMasterAPIConnection.GetTriggers)
                ReceiverThread_Triggers.Start()
            Catch ex As Exception

            End Try
        Catch ex As Exception
            ' Any exception during submission only re-enables the button; no message is shown.
            btnSubmit.Enabled = True

        End Try
    End Sub

    ''' <summary>
    ''' Sends mappedUserId rather than the form's userId field. Returns True when the response
    ''' contains "success" in any case. On an exception the Catch falls through and the function
    ''' returns the default False.
    ''' </summary>
    Private Function DeleteTriggerOrder(Serial As String) As Boolean
        Try
            Dim requesrURL As String = ServerPath & "/api/DeleteTriggerAPI.php?serial=" & Serial & "&userid=" & mappedUserId
            Dim aResponse As String = GetSKPage(requesrURL, False, "", 0, "", "", "", 10000, False, False)

            Dim IsInsertedInDb As Integer = InStr(1, aResponse, "success", CompareMethod.Text)
            If IsInsertedInDb > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
        End Try
    End Function


    ''' <summary>
    ''' Lets through backspace, digits and "."; every other key is swallowed. A second "." is also
    ''' swallowed, and if the existing text evaluates to zero (e.g. "." or "0.0") the text is reset
    ''' to "0." with the caret at the end.
    ''' </summary>
    Private Sub txtConditionPrice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtConditionPrice.KeyPress
        If isClosed Then Exit Sub
        Dim keyCode As Integer = Asc(e.KeyChar)

        ' Backspace (code 8) returns before the filter so deleting always works.
        If keyCode = 8 Then Exit Sub
        If Chr(keyCode) <> "." And (UCase(Chr(keyCode)) > "9" Or UCase(Chr(keyCode)) < "0") Then
            e.Handled = True
        End If
        If InStr(1, txtConditionPrice.Text, ".") > 0 And Chr(keyCode) = "." Then
            If Val(txtConditionPrice.Text) <> 0 Then
                e.Handled = True
            Else
                e.Handled = True
                txtConditionPrice.Text = "0."
                txtConditionPrice.Select(txtConditionPrice.Text.Length, 0)
            End If

        End If

    End Sub

    Private Sub txtQty_KeyDown(sender As Object, e As KeyEventArgs) Handles txtQty.KeyDown
    End Sub

    ''' <summary>
    ''' Uses the same filter as the price box, so quantities can hold decimals. On Error Resume Next
    ''' ignores runtime errors inside this handler.
    ''' </summary>
    Private Sub txtQty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtQty.KeyPress
        If isClosed Then Exit Sub

        On Error Resume Next
        Dim keyCode As Integer = Asc(e.KeyChar)

        If keyCode = 8 Then Exit Sub

        If Chr(keyCode) <> "." And (UCase(Chr(keyCode)) > "9" Or UCase(Chr(keyCode)) < "0") Then
            e.Handled = True
        End If
        If InStr(1, txtQty.Text, ".") > 0 And Chr(keyCode) = "." Then
            If Val(txtQty.Text) <> 0 Then
                e.Handled = True
            Else
                e.Handled = True
                txtQty.Text = "0."
                txtQty.Select(txtQty.Text.Length, 0)
            End If

        End If
    End Sub

    Private Sub txtQty_Enter(sender As Object, e As EventArgs) Handles txtQty.Enter
        ' Strips separators so the user edits the raw number. Leave reformats it.
        Me.txtQty.Text = StripCommas(Me.txtQty.Text)
        txtQty.SelectAll()
    End Sub

    Private Sub txtQty_Leave(sender As Object, e As EventArgs) Handles txtQty.Leave
        ' Setting Text on the next line raises TextChanged, which overwrites quantity with the
        ' formatted value. Example: typing 1234.56 with QtyDecimal 0 shows "1,235" and leaves
        ' quantity as "1235".
        quantity = StripCommas(Me.txtQty.Text)
        ' Arguments: show a leading zero, no parentheses for negatives, group digits.
        txtQty.Text = FormatNumber(Val(StripCommas(txtQty.Text)), QtyDecimal, TriState.True, TriState.False, TriState.True)
    End Sub

    ''' <summary>
    ''' Maps the combo index to an expiration offset. Index 0 uses 25 hours so the day difference
    ''' comes out as 1; an unknown index falls back to one year.
    ''' </summary>
    Private Sub CBOTriggExp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBOTriggExp.SelectedIndexChanged
        Dim expDay As Date
        Select Case CBOTriggExp.SelectedIndex
            Case 5
                expDay = Now.AddYears(1)
            Case 4
                expDay = Now.AddMonths(6)
            Case 3
                expDay = Now.AddMonths(3)
            Case 2
                expDay = Now.AddMonths(1)
            Case 1
                expDay = Now.AddDays(7)
            Case 0
                expDay = Now.AddHours(25)
            Case Else
                expDay = Now.AddYears(1)
        End Select

        ' DateDiff by day truncates to whole days: 7 days gives 7, and one year gives 365 or 366.
        expire = DateDiff(DateInterval.Day, Now, expDay)
    End Sub

    Private Sub txtConditionPrice_Enter(sender As Object, e As EventArgs) Handles txtConditionPrice.Enter
        Me.txtConditionPrice.Text = StripCommas(Me.txtConditionPrice.Text)
        txtConditionPrice.SelectAll()
    End Sub

    Private Sub txtConditionPrice_Leave(sender As Object, e As EventArgs) Handles txtConditionPrice.Leave
        ' Same flow as the quantity box: TextChanged reruns after formatting, so opamount ends up
        ' holding the rounded price.
        opamount = StripCommas(Me.txtConditionPrice.Text)
        txtConditionPrice.Text = FormatNumber(Val(StripCommas(txtConditionPrice.Text)), PriceDecimal, TriState.True, TriState.False, TriState.True)
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only changes the panel colour and label; no order field such as tradeMode is set here.
    ''' </summary>
    Public Sub SetBuyMode()
        Panel2.BackColor = Color.FromArgb(194, 217, 247)
        lblBuySell.Text = "Buy"
        lblBuySell.ForeColor = Color.Green
    End Sub

    Public Sub SetSellMode()
        Panel2.BackColor = Color.FromArgb(255, 192, 192)
        lblBuySell.Text = "Sell"
        lblBuySell.ForeColor = Color.Red
    End Sub

    Private Sub txtConditionPrice_TextChanged(sender As Object, e As EventArgs) Handles txtConditionPrice.TextChanged
        ' Keeps opamount current on every edit, so it does not depend on Leave having run.
        opamount = StripCommas(Me.txtConditionPrice.Text)
    End Sub

    Private Sub txtQty_TextChanged(sender As Object, e As EventArgs) Handles txtQty.TextChanged
        ' Keeps quantity current on every edit, including the reformatting done in Leave.
        quantity = StripCommas(Me.txtQty.Text)
    End Sub

    Private Sub txtConditionPrice_MouseDown(sender As Object, e As MouseEventArgs) Handles txtConditionPrice.MouseDown
        ' Selects the whole price on click so typing replaces it.
        txtConditionPrice.SelectAll()
    End Sub

    Private Sub txtQty_MouseDown(sender As Object, e As MouseEventArgs) Handles txtQty.MouseDown
        txtQty.SelectAll()
    End Sub
End Class
End Namespace
