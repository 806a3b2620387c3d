' Keeps this form's account header and holdings grid in step with pushed data. catchname refreshes
' the name label and the sub-account combo from user details. portHandler turns a raw portfolio
' table into display strings and rebinds the Holding grid, then calls FixColumnsInHolding to tidy
' the bound rows. Both return at once when the form is flagged closed, move their work onto the UI
' thread first, and act only when the incoming user id matches txtUName. The text comparison
' option makes every string equality here case-insensitive, including that id match and the "Main"
' check.
Option Compare Text

Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports ZalriVio.Data
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.Windows


Namespace CYBENIX
    Partial Public Class frmConsol
        Inherits System.Windows.Forms.Form

#Region "Grid Events"

#End Region


#Region "User Purchunging Power Change"
        Public Sub catchname(ByVal username As MasterAPIConnection.userData)
            If isclosed Then
                Exit Sub
            End If
            Try
                ' Re-enters this same method on the combo's UI thread and returns, so everything
                ' below runs on that thread only.
                If cbosub.InvokeRequired Then cbosub.Invoke(New GeneralDelegate3(AddressOf catchname), username) : Exit Sub
                Try
                    Dim user As MasterAPIConnection.userData
                    user = username
                    If isModifying = False Then
                        If user.UserId = txtUName.Text Then

                            ' Captured before the label is overwritten, so the code below can tell
                            ' whether the displayed account actually changed.
                            Dim curname As String = lblname1.Text
                            If Master.UserType = "broker" Then
                                lblname1.Visible = True
                                If Master.Lang <> 0 Then
                                    lblname1.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
                                End If

                            End If
                            lblname1.Text = UserIdVsUserName(Trim(user.UserId))

                            ' The sub-user text is read as lines separated by carriage returns,
                            ' each holding an id and a name separated by a comma.
                            user.subUsers = UserIdVsUserSubNames(Trim(user.UserId))


                            If user.subUsers Is Nothing Then
                                lblSub.Visible = False
                                cbosub.Visible = False
                                Exit Sub
                            End If
                            If (user.subUsers.Length > 0) Then
                                Dim parts As String()
                                Try
                                    parts = user.subUsers.Split(vbCr)
                                Catch ex As Exception
                                End Try
                                Dim ind As Integer
                                ' The previous sub-account choice is kept only when the name is
                                ' unchanged and the combo showed something other than Main or
                                ' blank; any change of account resets the choice to 0.
                                If (curname = lblname1.Text) Then
                                    If cbosub.Text = "Main" Or cbosub.Text = "" Then
                                        ind = 0
                                    Else
                                        ind = cbosub.SelectedIndex
                                    End If

                                Else
                                    ind = 0
                                End If
                                cbosub.Items.Clear()
                                SubUserIDvsName.Clear()

                                ' A single line counts as no sub-accounts, so the selector is
                                ' hidden. With two or more lines, a "Main" entry keyed "0" goes
                                ' first, so real sub-accounts start at index 1.
                                If parts.Length > 1 Then

                                    cbosub.Items.Add("0", "Main")
                                    SubUserIDvsName.Add("0", "Main")

                                    For i As Integer = 0 To parts.Length - 1
                                        ' Lines with an empty first field or without a comma are
                                        ' skipped. For example, "12, Savings" gives key "12" and
                                        ' display text "Savings" after trimming.
                                        Dim ar As String() = parts(i).Split(",")
                                        If ar(0) <> "" Then
                                            If (ar.Length) > 1 Then
                                                ' The adds sit in their own Try, so one failing line
                                                ' does not end the loop; the combo and its label
                                                ' become visible only after a successful add.
                                                Try
                                                    cbosub.Items.Add(ar(0).ToString.Trim, ar(1).ToString.Trim)
                                                    SubUserIDvsName.Add(ar(0).ToString.Trim, ar(1).ToString.Trim)
                                                    cbosub.Visible = True
                                                    lblSub.Visible = True

                                                Catch ex As Exception

                                                End Try
                                            End If


                                        End If

                                    Next
                                    ' Index 0 is Main, so any saved index above it is re-selected
                                    ' by position; otherwise Main is chosen by its text.
                                    If ind > 0 Then
                                        cbosub.SelectedIndex = ind
                                    Else
                                        cbosub.Text = "Main"
                                    End If

                                Else
                                    lblSub.Visible = False
                                    cbosub.Visible = False
                                End If
                            Else
                                lblSub.Visible = False
                                cbosub.Visible = False
                            End If
                        End If
                    Else
                        ' While isModifying is set, the combo is left alone. Only a broker's name
                        ' label is refreshed, and the user id is not checked against txtUName.
                        If Master.UserType = "broker" Then
                            lblname1.Text = UserIdVsUserName(Trim(user.UserId))
                        End If
                    End If

                Catch ex As Exception
                    Master.Logger("Consol: Name Income  Function   ", Now, ex.ToString)
                End Try
            Catch ex As Exception
                Master.Logger("Consol: Name Income 2  Function   ", Now, ex.ToString)
            End Try

        End Sub

#End Region


        ''' <summary>
        ''' Builds a fresh table of display strings from the incoming rows and binds it to Holding,
        ''' keeping the user's scroll position.
        ''' </summary>
        Public Sub portHandler(ByVal id As String, dt As DsObjects.DtNewPortfDataTable)
            If isclosed Then
                Exit Sub
            End If
            ' Off the UI thread, the id and table are packed into a mystruct and handed to
            ' ShowPortfolio on the grid's thread; this call then returns without touching the
            ' grid.
            If Holding.InvokeRequired Then
                Dim ms As New mystruct
                ms.id = id
                ms.dt = dt
                Holding.Invoke(New GeneralDelegate3(AddressOf ShowPortfolio), ms)
                Exit Sub
            End If

            SyncLock Holding

                ' Layout and row synchronization are suspended and the scroll position saved, so
                ' the rebind does not redraw per row or jump to the top. All three are restored
                ' after the Try, even when it fails.
                Holding.SuspendLayout()

                Holding.SuspendRowSynchronization()
                Dim position = Holding.ActiveRowScrollRegion.ScrollPosition
                Try
                    If id = txtUName.Text Then
                        Dim dtPort As New DsObjects.DtNewPortfDataTable

                        For i As Integer = 0 To dt.Rows.Count - 1
                            Dim lastprice As String
                            lastprice = dt.Rows(i)(10)
                            ' Only an exact "0" is blanked, so a zero last price shows as an empty
                            ' cell, while a value such as "0.00" stays.
                            If lastprice = "0" Then
                                lastprice = ""
                            End If

                            Dim LastBid As String
                            Dim LastAsk As String
                            Dim LastVolume As String
                            Dim MarginPaid As String

                            ' If one of these columns cannot be read, it and every later one in
                            ' this group stay Nothing and are passed on that way.
                            Try
                                LastBid = dt.Rows(i)("LastBid")
                                LastAsk = dt.Rows(i)("LastAsk")
                                LastVolume = dt.Rows(i)("LastVolume")
                                MarginPaid = dt.Rows(i)("MarginPaid")

                            Catch ex As Exception
                            End Try

                            Dim actualcost As String
                            actualcost = ""
                            Try
                                ' Commas are stripped before Val because Val stops at the first
                                ' character it cannot read. Val("1,250.7") gives 1, while "1250.7"
                                ' gives 1250.7, which is then shown with priceDecimal decimals and
                                ' digit grouping.
                                actualcost = FormatNumber(Val(dt.Rows(i)("actualCost").ToString.Replace(",", "")), priceDecimal, True, False, True)

                            Catch ex As Exception
                            End Try

                            Try
                                Dim price As Double
                                ' Column 4 is later formatted with the ticker's quantity format,
                                ' not a price format; for example, 1250.7 with the default "#,#0"
                                ' becomes "1,251".
                                price = Val(Val(dt(i)(4).ToString.Replace(",", "")))
                                Dim flag As String = "0"
                                If dt.Rows(i).ItemArray.Length > 10 Then
                                    flag = dt.Rows(i).Item(11)
                                End If


                                Dim quantity As String = ""
                                Dim pendingQtyFormat As String = "#,#0"

                                Try

                                    ' The quantity format depends on the ticker. If the lookup
                                    ' throws, the default "#,#0" (grouped, no decimals) is used.
                                    pendingQtyFormat = Master.GetQtyDecimalFormatString(dt.Rows(i).Item("tickerId"))
                                Catch ex As Exception
                                    pendingQtyFormat = "#,#0"
                                End Try


                                Try
                                    quantity = Format(Val(StripCommas(dt(i)("Orders").ToString)), pendingQtyFormat)

                                Catch ex As Exception
                                End Try

                                Dim PendingBuyQty As String = "0"
                                Dim PendingSellQty As String = "0"
                                Dim avgcostF As String = "0"


                                Try
                                    PendingBuyQty = Format(Val(dt.Rows(i).Item("PendingQuantityBuy").ToString.Replace(",", "")), pendingQtyFormat)
                                    PendingSellQty = Format(Val(dt.Rows(i).Item("PendingQuantitySell").ToString.Replace(",", "")), pendingQtyFormat)
                                Catch ex As Exception
                                End Try

                                Try
                                    avgcostF = FormatNumber(Val(dt.Rows(i).Item("AverageCostComm").ToString.Replace(",", "")), priceDecimal, TriState.False, TriState.False, TriState.True)

                                Catch ex As Exception
                                End Try

                                ' The argument order fixes the grid's column positions: index 4 is
                                ' the formatted column-4 value, 10 the blanked last price and 11
                                ' the source's column 11. The empty strings fill columns this
                                ' screen does not compute. A row that throws anywhere in this
                                ' block is logged and left out of the grid.
                                dtPort.AddDtNewPortfRow(dt.Rows(i).Item(0), dt.Rows(i).Item(1), dt.Rows(i).Item(2), dt.Rows(i).Item(3), Format(price, pendingQtyFormat), dt.Rows(i).Item(5), dt.Rows(i).Item(6), dt.Rows(i).Item(7), dt.Rows(i).Item(8), dt.Rows(i).Item(9), lastprice, dt.Rows(i).Item(11), dt.Rows(i).Item("contractSize"), dt.Rows(i).Item("reserved"), dt.Rows(i).Item("available"), dt.Rows(i).Item("custodianName"), dt.Rows(i).Item("tickerId"), "", "", "", "", dt.Rows(i).Item("BEP"), LastBid, LastAsk, LastVolume, MarginPaid, "", "", "", "", quantity, actualcost, PendingBuyQty, PendingSellQty, avgcostF)
                            Catch ex As Exception
                                Master.Logger("Consol: Protfolio Handler Row   Function   ", Now, ex.Message & " | " & ex.StackTrace)
                            End Try

                        Next

                        ' Locking Holding again on the same thread does not block, because this
                        ' thread already holds the outer lock.
                        SyncLock Holding
                            Holding.DataSource = dtPort
                            Holding.DataBind()
                            Holding.DisplayLayout.Bands(0).Columns(4).Format = "###,###"
                            Holding.DisplayLayout.Bands(0).Columns(4).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                            Holding.DisplayLayout.Bands(0).Columns(4).Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle

                            Holding.DisplayLayout.Bands(0).Columns(10).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                            Holding.DisplayLayout.Bands(0).Columns(10).Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle

                            Holding.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                            Holding.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle

                            Holding.DisplayLayout.Bands(0).Columns(11).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                            Holding.DisplayLayout.Bands(0).Columns(11).Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle


                            ' Must run after DataBind, since it works on the rows the bind
                            ' creates. Custodians are filled only when the form's Tag is "Called".
                            FixColumnsInHolding()
                            If Me.Tag = "Called" Then

                                FillCustodian()
                            End If

                        End SyncLock
                    End If


                Catch ex As Exception
                    Master.Logger("Consol: Protfolio Handler   Function   ", Now, ex.Message & " | " & ex.StackTrace)
                End Try
                Holding.ActiveRowScrollRegion.ScrollPosition = position

                Holding.ResumeLayout()

                Holding.ResumeRowSynchronization()
            End SyncLock
        End Sub
        ''' <summary>
        ''' Runs a pass over the bound rows. It rounds qty and available to whole numbers, centres
        ''' cells 4 and 10, and shows column 11 only when some row holds a value other than "0"
        ''' there, so an empty grid hides it. Any exception, including a missing column, is
        ''' swallowed and leaves the grid partly adjusted.
        ''' </summary>
        Public Sub FixColumnsInHolding()
            Try

                If isclosed Then
                    Exit Sub
                End If
                Dim i As Integer
                Dim cflag1 As Boolean = False
                Dim cflag2 As Boolean = False
                For i = 0 To Holding.Rows.Count - 1
                    If Holding.Rows(i).Cells("available").Value <> 0 Then
                    End If
                    ' FormatNumber with 0 decimals rounds and groups by regional settings; for
                    ' example, 1234.6 becomes "1,235" under a comma-grouping locale.
                    Holding.Rows(i).Cells("qty").Value = FormatNumber(Holding.Rows(i).Cells("qty").Value, 0)
                    Holding.Rows(i).Cells("available").Value = FormatNumber(Holding.Rows(i).Cells("available").Value, 0)

                    Holding.Rows(i).Cells(10).Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                    Holding.Rows(i).Cells(4).Appearance.TextHAlign = Infragistics.Win.HAlign.Center


                    If Holding.Rows(i).Cells(10).Value <> "" Then cflag1 = True
                    If Holding.Rows(i).Cells(11).Value.ToString <> "0" Then cflag2 = True

                Next

                If cflag1 = False Then
                Else
                End If

                ' cflag2 is true only if at least one row's column 11 was not "0", so column 11
                ' appears only when some holding carries that value.
                If cflag2 = False Then
                    Holding.DisplayLayout.Bands(0).Columns(11).Hidden = True
                Else
                    Holding.DisplayLayout.Bands(0).Columns(11).Hidden = False

                End If
            Catch ex As Exception

            End Try
        End Sub


    End Class

End Namespace
