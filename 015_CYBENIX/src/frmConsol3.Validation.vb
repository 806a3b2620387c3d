' Validates an order ticket's user, symbol, quantity and price before it is sent, and handles the
' ticket's edit events that keep value and commission in step with the price and value fields.
' Double-clicking a holding row fills the ticket with that position's symbol, quantity,
' sub-account and custodian. Cash, user-name and portfolio updates can arrive off the UI thread,
' so each of their entry points moves the work onto the thread of the grid or combo it feeds
' before touching controls. Most handlers return at once when isclosed is set. Under Option
' Compare Text, string comparisons such as user types and "Main" ignore case.
Option Compare Text

Imports System.Net.Sockets

Imports System.Windows.Forms
Imports System.ServiceModel


Imports log4net

Imports System.Collections.Generic
Imports System.Drawing

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Shared

Imports CookComputing.XmlRpc
Imports Infragistics.Win.Misc


Namespace CYBENIX
Partial Public Class frmConsol3
    Inherits System.Windows.Forms.Form




#Region " VALIDATE INPUT FIELD "

    ''' <summary>
    ''' Returns True only when every check passes. The symbol, quantity and price checks form one
    ''' ElseIf chain, so only the first failure shows a message and takes focus. The USD warning and
    ''' the watchlist check run only when all three pass.
    ''' </summary>
    Public Function ValidateInputs() As Boolean

        Dim IsError As Boolean
        ' The function starts out False, so the early exit for a closed form reports the order as
        ' invalid.
        ValidateInputs = False

        If isclosed = True Then
            Exit Function
        End If

        Master.BroadCastBackRequest()

        ' A blank or non-positive user id marks an error without a message. For a client, the box
        ' is reset to userid, but the call still returns False.
        If (Trim(txtUName.Text) = "" Or (Val(txtUName.Text) <= 0)) Then
            IsError = True
            If Master.UserType = "client" Then
                txtUName.Text = userid
            Else

            End If
        End If
        If (cbSymbols.UltraTextEditor1.Text = "") Then
            If Master.Lang = 0 Then
                MsgBox("Symbol field should not be empty", MsgBoxStyle.Exclamation, "Error")
            Else
                MsgBox("يجب تعبئة خانة الرمز", MsgBoxStyle.Exclamation, "خطأ")
            End If


            IsError = True
            cbSymbols.Focus()
        ElseIf (Val(txtqty.Text) <= 0) Then
            If Master.Lang = 0 Then
                MsgBox("Quantity should be greater than Zero", MsgBoxStyle.Exclamation, "Error")
            Else
                MsgBox("يجب أن يكون عدد الأسهم أكبر من صفر", MsgBoxStyle.Exclamation, "خطأ")
            End If


            IsError = True
            txtqty.Focus()
            txtqty.SelectAll()
        ElseIf (Val(txtPrice.Text.Replace(",", "")) <= 0) And chkMarketValue.Checked = False Then

            If Master.Lang = 0 Then
                MsgBox("Price should be greater than Zero", MsgBoxStyle.Exclamation, "Error")
            Else
                MsgBox("يجب أن يكون السعر أكبر من صفر", MsgBoxStyle.Exclamation, "خطأ")
            End If


            IsError = True
            txtPrice.Focus()
            txtPrice.SelectAll()
        Else
            If Master.UserType = "client" Then
                If Master.WarnOrderOverUSD > 0 Then
                    Dim flagfound As Boolean = False
                    Dim rateExchangeOn As Double = 0

                    ' Finds the market of the selected symbol. If several markets match, the loop
                    ' below keeps the rate of the last one.
                    Dim countryIDX = (From item In Master.MyMarkets
                                   Where (item.MarketSymbol = cbSymbols.Selected_Row.Cells("MarketSymbol").Value)
                                   Select (item))


                    For Each Item In countryIDX
                        flagfound = True
                        rateExchangeOn = Item.DollarExchangeRate

                    Next

                    If flagfound = True Then
                        ' Converts the order value to USD. For example, 37,500 at a rate of 3.75
                        ' gives 37500 / 3.7501, about 9,999.7. The added 0.0001 keeps the division
                        ' finite when the rate is 0.
                        Dim TotalValue As Double = CDbl(txtValue.Text.Replace(",", "")) / (0.0001 + rateExchangeOn)

                        If TotalValue > Master.WarnOrderOverUSD Then

                            Dim fm As New frmWarning

                            fm.Label1.Text = "Warning! You are attempting to place an order that is greater than or equal to USD " & Format(Master.WarnOrderOverUSD, "###,###,###.00") & ". Are you sure you wish to continue?"

                            Dim DR As DialogResult = fm.ShowDialog()

                            ' Only Cancel blocks the order. Any other dialog result lets
                            ' validation go on.
                            If DR = Windows.Forms.DialogResult.Cancel Then

                                IsError = True
                                txtPrice.Focus()
                                txtPrice.SelectAll()

                            End If

                        End If

                    End If


                End If

            End If

            ' A zero in column 16 of the first watchlist row fails validation even when every
            ' field check passed.
            If (Me.DsWatchlist.DtWatchlistDs.Rows(0)(16) = 0) Then
                IsError = True
                cbSymbols.Focus()
                cbSymbols.Select()

                Master.BroadCastFrontRequiest()
                Exit Function
            Else
                ValidateInputs = Not (IsError)
                Master.BroadCastFrontRequiest()
            End If

        End If

    End Function


#End Region
    Public Sub txtPrice_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrice.ValueChanged
        If isclosed = True Then
            Exit Sub
        End If

        ' Commission is recalculated before the order value on each price change.
        calcCom()

        CalculateValue()

    End Sub


    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setSellMode()
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If isclosed = True Then
            Exit Sub
        End If

        setBuyMode()

    End Sub

    ''' <summary>
    ''' Persists the grid layout after a column is moved, to a separate file when Lang is 1.
    ''' CType(-1, PropertyCategories) sets every flag, so all layout categories are saved. An empty
    ''' grid is not saved, and save errors are ignored.
    ''' </summary>
    Private Sub Holding_AfterColPosChanged(sender As Object, e As AfterColPosChangedEventArgs) Handles Holding.AfterColPosChanged
        Try
            If Holding.Rows.Count > 0 Then
                If Master.Lang <> 1 Then
                    Holding.DisplayLayout.Save(Master.MyDataPath & "cons5.xml", CType(-1, PropertyCategories))
                Else

                    Holding.DisplayLayout.Save(Master.MyDataPath & "consAR5.xml", CType(-1, PropertyCategories))
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Holding_AfterSortChange(sender As Object, e As BandEventArgs) Handles Holding.AfterSortChange
        If isclosed = True Then
            Exit Sub
        End If

        ' The first entry in SortedColumns is the primary sort column, and its index picks the
        ' header that gets the arrow.
        SortIndex = Holding.DisplayLayout.Bands(0).SortedColumns(0).Index

        ' Every header loses any earlier arrow before the new one is set.
        Holding.DisplayLayout.Bands(0).Columns(0).Header.Appearance.Reset()
        Holding.DisplayLayout.Bands(0).Columns(1).Header.Appearance.Reset()
        Holding.DisplayLayout.Bands(0).Columns(2).Header.Appearance.Reset()
        Holding.DisplayLayout.Bands(0).Columns(3).Header.Appearance.Reset()
        Holding.DisplayLayout.Bands(0).Columns(4).Header.Appearance.Reset()
        For Each col As UltraGridColumn In Holding.DisplayLayout.Bands(0).Columns
            col.Header.Appearance.Image = Nothing
        Next


        ' Ascending shows the up image and anything else shows the down image, both right-aligned
        ' in the header.
        If Holding.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator = SortIndicator.Ascending Then
            Holding.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.ImageHAlign = HAlign.Right
            Holding.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.Image = Definitions.ImageUp
        Else
            Holding.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.ImageHAlign = HAlign.Right
            Holding.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.Image = Definitions.ImageDown
        End If
    End Sub

    ''' <summary>
    ''' Loads the double-clicked holding into the ticket. Cell 4 is the position, cell 1 the symbol,
    ''' cell 2 the market, cell 10 the custodian and cell 11 the sub-account.
    ''' </summary>
    Private Sub Holding_DoubleClickRow(sender As Object, e As DoubleClickRowEventArgs) Handles Holding.DoubleClickRow


        If isclosed = True Then
            Exit Sub
        End If
        ErrorProvider2.Clear()
        Application.DoEvents()

        If Not isModifying Then

            ' A negative position opens a buy and any other position opens a sell. The side is
            ' left alone while an order is being modified.
            If e.Row.Cells(4).Value < 0 Then

                setBuyMode()
            Else

                setSellMode()

            End If
        End If

        Dim MarketSymbol As String = e.Row.Cells(2).Value

        ' While modifying, a row for a different symbol is ignored so the order's symbol cannot
        ' change.
        If e.Row.Cells(1).Value <> cbSymbols.UltraTextEditor1.Text And isModifying = True Then
            Exit Sub


        ElseIf e.Row.Cells(1).Value <> cbSymbols.UltraTextEditor1.Text Then
            ' Search is disabled while the text is set programmatically, then the list is filtered
            ' and the leave handler runs as if the user had typed the symbol.
            cbSymbols.disableSearch()

            cbSymbols.UltraTextEditor1.Text = e.Row.Cells(1).Value
            cbSymbols.DoFilter()

            cbSymbols.EnableSearch()
            cbSymbols_Leave(Nothing, Nothing)

            For Each r As Infragistics.Win.UltraWinGrid.UltraGridRow In cbSymbols.UltraGrid1.Rows

                ' Matches both market and symbol, because the same symbol can be listed on more
                ' than one market.
                If r.Cells("MarketSymbol").Value = MarketSymbol And r.Cells("Symbol").Value = cbSymbols.UltraTextEditor1.Text Then

                    cbSymbols.Selected_Row = r

                    Exit For

                End If

            Next

            Try
            Catch ex As Exception

            End Try

        End If


        ' The quantity is the absolute available amount, so a short position still fills a
        ' positive quantity.
        txtqty.Text = Math.Abs(CDec(e.Row.Cells("available").Value))
        ' FillCustodian runs first so that the custodian rows exist before the match below.
        FillCustodian()


        Try
            cbosub.Value = e.Row.Cells(11).Value

        Catch ex As Exception


        End Try


        Try
            If e.Row.Cells(10).Value <> "" Then
                If CboCustodian.Enabled = True Then

                    For i As Integer = 0 To CboCustodian.Rows.Count - 1
                        ' Column 1 of the custodian list is compared with the holding's custodian.
                        ' The first match is selected and custodianFilled records it.
                        If CboCustodian.Rows(i).Cells(1).Value = e.Row.Cells(10).Value Then
                            CboCustodian.SelectedRow = CboCustodian.Rows(i)
                            custodianFilled = True
                            Exit For
                        End If
                    Next
                End If
            End If

        Catch ex As Exception


        End Try


        txtPrice.Select()

    End Sub


#Region "Layout Changes goes here"



    Private Sub RdQty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RdQty.GotFocus
        If isclosed = True Then
            Exit Sub
        End If

        ' Focus on the radio button is passed straight to the quantity box.
        txtqty.Focus()
    End Sub

#End Region



    Private Sub txtValue_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValue.Leave
        Try
            If isclosed = True Then
                Exit Sub
            End If

            ' Normalises the value to a whole number with separators: "12,345.67" becomes
            ' 12345.67, Fix truncates it to 12345, and it is shown as "12,345". Because the value
            ' is a Long, the "####" decimals never appear.
            txtValue.Text = Format(CLng(Fix(Val(StripCommas(txtValue.Text)))), "#,0.####")




            txtPrice.Focus()


            CalculateValue()
            ' DoingComme is cleared just before calcCom, so the commission is recalculated from
            ' the new value.
            DoingComme = False
            calcCom()

        Catch ex As Exception

        End Try

    End Sub
    Private Sub txtValue_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtValue.MouseDown
        If isclosed = True Then
            Exit Sub
        End If


        ' Clicking into a non-empty value selects it all for overtyping and refreshes the
        ' commission.
        If txtValue.Text.Length > 0 Then
            txtValue.SelectAll()
            calcCom()

        End If

    End Sub

    Private Sub txtValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValue.TextChanged
        If isclosed = True Then
            Exit Sub
        End If


        CalculateValue()
    End Sub


    Private Sub chkMarketValue_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMarketValue.GotFocus
        If isclosed = True Then
            Exit Sub
        End If

        ' Focus on the market-value check box is passed to the value box.
        txtValue.Focus()

    End Sub


    ''' <summary>
    ''' Entry point for cash updates that may come from a non-UI thread. The data is packed into a
    ''' portdata, and Invoke runs doPrort synchronously on the grid's thread.
    ''' </summary>
    Public Sub cashIscoming(ByVal id As String, ByVal name As String, ByVal dt As DsObjects.DtCashNewDataTable)
        If isclosed = True Then
            Exit Sub
        End If
        Try

            If isclosed = True Then
                Exit Sub
            End If

            If UltraGrid2.InvokeRequired Then

                Dim h As New portdata
                h.id = id
                h.name = name
                h.ds = dt

                ' A grid that is being disposed can no longer be invoked, so the update is
                ' dropped.
                If UltraGrid2.Disposing Then Exit Sub

                UltraGrid2.Invoke(New Definitions.GeneralDelegate3(AddressOf doPrort), h)

            Else

                If isclosed = True Then
                    Exit Sub
                End If
                Dim h As New portdata
                h.id = id
                h.name = name
                h.ds = dt

                doPrort(h)

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the cash grid for the user shown on the ticket. The lock serialises rebuilds, and
    ''' the saved scroll position is restored after the rebind.
    ''' </summary>
    Public Sub doPrort(ByVal obj As Object)
        If isclosed = True Then
            Exit Sub
        End If
        SyncLock UltraGrid2

            Dim DataReceived As portdata = obj
            Dim id As String = DataReceived.id
            Dim name As String = DataReceived.name

            Dim pos As Integer = UltraGrid2.ActiveRowScrollRegion.ScrollPosition

            UltraGrid2.SuspendLayout()
            UltraGrid2.SuspendRowSynchronization()


            ' Ids are compared with Val, so "0012" matches "12". Updates for other users only
            ' resume the grid's layout.
            If Val(id) = Val(txtUName.Text) Then
                txtUName.Enabled = Not isModifying

                If IsNothing(DataReceived.ds) = True Then
                    UltraGrid2.ResumeLayout()
                    UltraGrid2.ResumeRowSynchronization()
                    Exit Sub
                End If
                Try


                    Dim DsU As DsObjects.DtCashNewDataTable = DataReceived.ds
                    Dim DS As New DsObjects.DtAvailableForTradeDataTable


                    ' An empty cash table leaves the grid's current data in place.
                    If DsU.Rows.Count > 0 Then

                        For i As Integer = 0 To DsU.Rows.Count - 1
                            ' Each cash row yields two rows keyed by column 1: Balance from column
                            ' 2 and Trading from column 3. The format turns 1234.5 into "1,234.50"
                            ' and 0.125 into "0.125".
                            DS.AddDtAvailableForTradeRow(DsU.Rows(i)(1).ToString, id, "Balance", "0", Format(Val(DsU.Rows(i)(2).ToString.Replace(",", "")), "###,##0.00#"))
                            DS.AddDtAvailableForTradeRow(DsU.Rows(i)(1).ToString, id, "Trading", "0", Format(Val(DsU.Rows(i)(3).ToString.Replace(",", "")), "###,##0.00#"))
                        Next
                        Me.UltraGrid2.DataSource = DS
                        Me.UltraGrid2.DataBind()
                        Me.UltraGrid2.ActiveRowScrollRegion.ScrollPosition = pos

                    End If
                Catch ex As Exception
                    Master.Logger("Consol: Protfolio Income  Function   ", Now, ex.Message & " | " & ex.StackTrace)
                End Try
                ' Layout and row synchronisation are resumed on every path that suspended them.
                UltraGrid2.ResumeLayout()
                UltraGrid2.ResumeRowSynchronization()

            Else
                UltraGrid2.ResumeLayout()
                UltraGrid2.ResumeRowSynchronization()
            End If
        End SyncLock

    End Sub


    ''' <summary>
    ''' Applies user-name and sub-account data. It re-invokes itself on cbosub's thread when called
    ''' from another thread.
    ''' </summary>
    Public Sub catchname(ByVal username As MasterAPIConnection.userData)
        If isclosed = True Then
            Exit Sub
        End If

        Try


            If cbosub.InvokeRequired Then

                cbosub.Invoke(New Definitions.GeneralDelegate3(AddressOf catchname), username)
            Else
                Try
                    Dim ui As MasterAPIConnection.userData = username
                    Dim mylastindex As Integer

                    If Not isModifying Then


                        ' The mapped user id is recorded for any incoming user, even one that is
                        ' not on the ticket.
                        Master.mappedUserId = username.UserId
                        If ui.UserId = txtUName.Text Then
                            Dim previousText As String = lblname1.Text

                            If Master.UserType = "broker" Then
                                lblname1.Visible = True
                                If Master.Lang <> 0 Then

                                    lblname1.Appearance.TextHAlign = HAlign.Right

                                End If
                            End If
                            lblname1.Text = UserIdVsUserName(Trim(ui.UserId))
                            ' The sub-user text is split on carriage returns, and each line has
                            ' the form "id,name", for example "12,Savings".
                            ui.subUsers = UserIdVsUserSubNames(Trim(ui.UserId))
                            If ui.subUsers Is Nothing Then
                                Exit Sub
                            End If


                            If ui.subUsers.Length > 0 Then

                                Dim mys As String()
                                Try
                                    mys = ui.subUsers.Split(vbCr)
                                Catch ex As Exception

                                End Try


                                If cbosub.Items.Count > 0 Then
                                    ' The previous sub-account selection is kept only when the
                                    ' same user's name is still shown and the selection was
                                    ' neither "Main" nor blank. Otherwise the selection goes back
                                    ' to Main.
                                    If previousText = lblname1.Text Then


                                        If cbosub.Text = "Main" Or cbosub.Text = "" Then
                                            mylastindex = 0
                                        Else
                                            mylastindex = cbosub.SelectedIndex

                                        End If
                                    Else
                                        mylastindex = 0
                                    End If
                                Else
                                    mylastindex = 0

                                End If


                                cbosub.SuspendLayout()

                                SubUserIDvsName.Clear()
                                ' A single line is treated as having no sub-accounts, so the
                                ' selector is hidden.
                                If mys.Length > 1 Then

                                    Dim myobjs = SubUsersDS.Where(Function(r) r.ID = "0").FirstOrDefault
                                    If myobjs Is Nothing Then
                                        SubUsersDS.Add(New SubUsersData("0", "Main"))
                                    End If
                                    ' "Main" with id 0 is always the first choice in the list.
                                    SubUserIDvsName.Add("0", "Main")

                                    Dim mobo As String()
                                    For i As Integer = 0 To mys.Length - 1
                                        mobo = mys(i).Split(",")
                                        ' Lines with an empty id or no comma are skipped.
                                        If mobo(0) <> "" Then
                                            If mobo.Length > 1 Then
                                                Try
                                                    ' SubUsersDS gains an entry only for an id it does
                                                    ' not already hold. A duplicate id makes the
                                                    ' dictionary Add throw, and the per-entry Catch
                                                    ' skips that line.
                                                    Dim myobj = SubUsersDS.Where(Function(r) r.ID = CStr(mobo(0).ToString.Trim)).FirstOrDefault
                                                    If myobj Is Nothing Then
                                                        SubUsersDS.Add(New SubUsersData(mobo(0).ToString.Trim(), mobo(1).ToString.Trim()))

                                                    End If
                                                    SubUserIDvsName.Add(mobo(0).ToString.Trim(), mobo(1).ToString.Trim())
                                                    cbosub.Visible = True
                                                    lblSub.Visible = True
                                                Catch ex As Exception

                                                End Try
                                            End If
                                        End If
                                    Next
                                    Try


                                        If Not IsNothing(SubUsersDS) Then
                                            cbosub.DataBind()
                                        End If
                                    Catch ex As Exception

                                    End Try

                                    If mylastindex > 0 Then
                                        If cbosub.SelectedIndex <> mylastindex Then
                                            cbosub.SelectedIndex = mylastindex
                                        End If
                                    Else

                                        ' With no earlier selection to restore, the combo falls
                                        ' back to "Main".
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

                            cbosub.ResumeLayout()

                        End If
                    Else
                        ' While an order is being modified, a broker's name label is still
                        ' refreshed, but the sub-account list is left unchanged.
                        If Master.UserType = "broker" Then
                            lblname1.Text = UserIdVsUserName(Trim(ui.UserId))

                        End If
                    End If
                Catch ex As Exception
                    Master.Logger("Consol: Name Income  Function   ", Now, ex.ToString)
                End Try

            End If

        Catch ex As Exception
            Master.Logger("Consol3: Name Income 2  Function   ", Now, ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Portfolio updates are packed into a mystruct and shown through ShowPortfolio, marshalled
    ''' onto the holdings grid's thread when needed.
    ''' </summary>
    Public Sub portHandler(ByVal id As String, ByVal dt As DsObjects.DtNewPortfDataTable)
        If isclosed = True Then
            Exit Sub
        End If


        Dim mys As New mystruct
        mys.id = id
        mys.dt = dt
        If Holding.InvokeRequired Then

            Holding.Invoke(New Definitions.GeneralDelegate3(AddressOf ShowPortfolio), mys)
        Else

            ShowPortfolio(mys)
        End If
    End Sub

End Class
End Namespace
