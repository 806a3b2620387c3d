' Loads one user's profile from the server into this console form and reacts when the operator
' changes the user ID. getUserName2 is the main loader: it requests the user XML, reads it into a
' DataSet, and refills the name and sub-user caches, the phone, group, NIN, C-number and custodian
' tables, and their combo boxes. getUserName delegates to it, and ReadSubUser supplies the
' sub-user list it caches. txtUName_Leave clears the account views, replays position and cash data
' held from the launch, starts userchanged on a background task and arms a one-shot balance-check
' timer. FormClosing sets isclosed first, so every handler that checks it returns early from then
' on. Option Compare Text makes the =, <> and InStr comparisons in this file case-insensitive.
Option Compare Text

Imports CYBENIX.ModulesConst

Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Threading

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Imports HMap.Popup

Namespace CYBENIX
Partial Public Class frmConsol5
    Public Function getUserName2(ByVal id As String) As String
        Try
            Dim respond As String
            ' The full request URL doubles as the key in callingHSH, which is how a repeated
            ' request for the same user is recognised.
            Dim objSRequestV As String = Master.ServerPath.ToString & "/API/UserNameAPI2.php?userId=" & id & "&outputType=xml"
            ' While a request for this URL is already pending, a second call returns the marker
            ' "DUP" and sends nothing to the server.
            If callingHSH.ContainsKey(objSRequestV) Then
                Return "DUP"
            End If
            callingHSH.Add(objSRequestV, 1)
            'User
            respond = GetSKPage(objSRequestV, False, "", 0, "", "", "", 10000, False, False)
            ' Clear empties the whole table, not just this key. If GetSKPage throws, the outer
            ' Catch runs before this line, so the key stays and later calls for the same id keep
            ' returning "DUP".
            callingHSH.Clear()
            ' Exit Try jumps to the Exit Function after the outer End Try, so a Nothing response
            ' makes the function return Nothing.
            If respond Is Nothing Then Exit Try
            ' The server's refusal text is shown to the operator as it is. The function then
            ' returns Nothing and leaves every table untouched.
            If respond.Contains("You are not authorized to transact on behalf of account") Then
                MessageBox.Show(Me, respond, "Not authorized", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                Exit Try
            End If
            Dim SR As New StringReader(respond)
            Dim DS As New DataSet
            Console.Write(SR.ToString)
            ' ReadXml builds one table per repeated element. The code below expects a "user" table
            ' and optionally "groupMember", "userMarketDataItem" and "custodian" tables.
            DS.ReadXml(SR)
            Dim userFullName As String
            ' Lang 0 always takes column 0. Any other language takes column 1 only when it is
            ' longer than two characters, so a local name of "Al" falls back to column 0.
            If Lang = 0 Then
                userFullName = DS.Tables.Item("user").Rows(0).Item(0).ToString
            Else
                If Len(DS.Tables.Item("user").Rows(0).Item(1)) > 2 Then
                    userFullName = DS.Tables.Item("user").Rows(0).Item(1).ToString 'name in local language
                Else
                    userFullName = DS.Tables.Item("user").Rows(0).Item(0).ToString
                End If
            End If
            Try
                ' Keeps a single cached name per id, overwriting any earlier value. A failure here
                ' is swallowed and does not stop the load.
                If MyUserIdVsUserName.ContainsKey(id) Then
                    MyUserIdVsUserName.Item(id) = userFullName
                Else
                    MyUserIdVsUserName.Add(id, userFullName)
                End If
            Catch ex As Exception
            End Try

            'sub user
            Dim CurUserData As Master.userData
            Try
                CurUserData.UserId = id
                CurUserData.Portfoilio = ""
                CurUserData.Balnce = ""
                CurUserData.Username = userFullName

                ' Sub-user text is fetched once per id. The first call runs ReadSubUser, which
                ' also adds rows to MyObjSubUsers. Later calls reuse the cached string and add no
                ' rows.
                If MyUserIdVsUserSubNames.ContainsKey(id) Then
                    CurUserData.subUsers = MyUserIdVsUserSubNames.Item(id).ToString
                Else
                    Dim A = ReadSubUser(id)
                    MyUserIdVsUserSubNames.Add(id, A)
                    CurUserData.subUsers = A
                End If
                'handle sub users
            Catch ex As Exception
            End Try

            cboCnum.SuspendLayout()
            cboCnum.SuspendLayout()
            cboNIN.SuspendLayout()
            ' Row synchronisation stays suspended while the bound tables are cleared and refilled,
            ' and resumes only after the market-data loop below.
            cboNIN.SuspendRowSynchronization()

            ' Both identifier tables are emptied here, before the market-data rows are read, so a
            ' user with no such rows ends up with empty lists.
            MyNins._DsNins.Clear()
            MyNins.DsCnumber.Clear()

            Try
                cboPhone.SuspendLayout()
                cboPhone.SuspendRowSynchronization()
                MyNins.DsPhone.Clear()
                ' If either column is missing, the exception lands in the Catch at the end of this
                ' block, so the phone list stays cleared.
                Dim mobile As String = DS.Tables.Item("user").Rows(0).Item("mobile").ToString
                Dim phone As String = DS.Tables.Item("user").Rows(0).Item("phoneNumber").ToString
                If phone <> "" Then
                    Dim phones As String()
                    ' phoneNumber may hold several comma-separated numbers. For "111,,222", rows
                    ' are added for 111 and 222, and the empty piece is skipped.
                    phones = phone.Split(",")
                    Try
                        For Each sonph In phones
                            If (sonph <> "") Then
                                ' Phone rows are keyed by mappedUserId rather than the id passed
                                ' in.
                                MyNins.DsPhone.AddDsPhoneRow(mappedUserId, sonph, "Phone Number")
                            End If
                        Next
                    Catch ex As Exception
                    End Try
                End If
                If mobile <> "" Then
                    ' The mobile number is added after all phone numbers, so it is always the last
                    ' row in the list.
                    MyNins.DsPhone.AddDsPhoneRow(mappedUserId, mobile, "Mobile Number")
                End If
                cboPhone.ResumeLayout()
                cboPhone.ResumeRowSynchronization()
                Try
                    SetCboPhone()
                Catch ex As Exception
                End Try
            Catch ex As Exception
            End Try

            Try
                cboGroupG.SuspendLayout()
                cboGroupG.SuspendRowSynchronization()
                MyNins.DsGroups.Clear()

                ' Each groupMember element adds one DsGroups row built from the same five named
                ' fields. Without that table the group list stays empty.
                If DS.Tables.Contains("groupMember") Then
                    For i = 0 To DS.Tables("groupMember").Rows.Count - 1
                        With DS.Tables("groupMember")
                            'DsGroup
                            MyNins.DsGroups.AddDsGroupsRow(
                        .Rows(i).Item("groupUserID").ToString,
                        .Rows(i).Item("groupUserFullName").ToString,
                        .Rows(i).Item("nameSuffix").ToString,
                        .Rows(i).Item("duplicateOfUserId").ToString,
                        .Rows(i).Item("allowMargin").ToString
                        )
                        End With
                    Next i
                End If

                cboGroupG.ResumeLayout()
                cboGroupG.ResumeRowSynchronization()

            Catch ex As Exception
            End Try
            If DS.Tables.Contains("userMarketDataItem") Then
                For i = 0 To DS.Tables("userMarketDataItem").Rows.Count - 1
                    With DS.Tables("userMarketDataItem")
                        Dim fieldValue = .Rows(i).Item("fieldValue").ToString
                        ' Entries with an empty fieldValue are dropped.
                        If fieldValue <> "" Then
                            ' String.Contains is ordinal and case-sensitive, unlike the file's =
                            ' comparisons. A description containing "Investor" goes to the NIN
                            ' table, and any other description goes to the C-number table.
                            If .Rows(i).Item("fieldDesc").ToString.Contains("Investor") Then
                                MyNins._DsNins.AddDsNinsRow(mappedUserId, .Rows(i).Item("fieldValue").ToString, .Rows(i).Item("fieldDesc").ToString, .Rows(i).Item("marketId").ToString)
                            Else
                                MyNins.DsCnumber.AddDsCnumberRow(mappedUserId, .Rows(i).Item("fieldValue").ToString, .Rows(i).Item("fieldDesc").ToString, .Rows(i).Item("marketId").ToString)
                            End If
                        End If
                    End With
                Next i
            End If

            cboCnum.ResumeLayout()
            cboCnum.ResumeRowSynchronization()
            cboNIN.ResumeLayout()
            cboNIN.ResumeRowSynchronization()

            ' The combos are set only after synchronisation has resumed, so they see the completed
            ' tables.
            Try
                SetCboCnum()
                SetCboNin()
                SetCboGroup()
            Catch ex As Exception
            End Try
            ' The lock only excludes other code that locks the same table, so that code never sees
            ' it half rebuilt.
            SyncLock MyobjDtCustodian
                Try
                    MyobjDtCustodian.Clear()
                    If DS.Tables.Contains("custodian") Then
                        Dim i As Integer
                        For i = 0 To DS.Tables("custodian").Rows.Count - 1
                            With DS.Tables("custodian")
                                ' Source columns 0, 2, 3, 4 and 5 are copied, column 1 is skipped,
                                ' and the requested id is appended to every row.
                                MyobjDtCustodian.AddDtCustodianRow(.Rows(i).Item(0), .Rows(i).Item(2), .Rows(i).Item(3), .Rows(i).Item(4), .Rows(i).Item(5), id)
                            End With
                        Next
                        ' Columns 3 and 4 are both captioned "Name". Lang 0 hides column 4 and any
                        ' other language hides column 3, so only one Name column shows.
                        MyobjDtCustodian.Columns.Item(1).Caption = "ID"
                        MyobjDtCustodian.Columns.Item(4).Caption = "Name"
                        MyobjDtCustodian.Columns.Item(3).Caption = "Name"
                        MyobjDtCustodian.Columns.Item(0).ColumnMapping = System.Data.MappingType.Hidden
                        MyobjDtCustodian.Columns.Item(2).ColumnMapping = System.Data.MappingType.Hidden
                        MyobjDtCustodian.Columns.Item(5).ColumnMapping = System.Data.MappingType.Hidden
                        If Lang = 0 Then
                            MyobjDtCustodian.Columns.Item(4).ColumnMapping = System.Data.MappingType.Hidden
                        Else
                            MyobjDtCustodian.Columns.Item(3).ColumnMapping = System.Data.MappingType.Hidden
                        End If
                    End If
                Catch ex As Exception
                End Try
            End SyncLock
            ' catchname receives the record assembled above. If that block failed early, the
            ' record may be only partly filled.
            catchname(CurUserData)
            ' DoEvents lets queued UI messages run before returning, and these may call back into
            ' this form.
            Application.DoEvents()
            Return userFullName
        Catch ex As Exception
            ' Any unhandled failure triggers BroadCastBackRequest, and the function then returns
            ' Nothing.
            BroadCastBackRequest()
            Exit Try
        End Try
        Exit Function
    End Function
    Public Function getUserName(ByVal id As String) As String
        Return getUserName2(id)
    End Function
    Public Function ReadSubUser(ByVal id As String) As String
        Try
            Dim U As String = ""
            ' The id is trimmed for the URL but stored untrimmed in the rows below.
            U = GetSKPage(Master.ServerPath.ToString & "/api/SubUsersAPI.php?userId=" & Trim(id), False, "", 0, "", "", "", 10000, False, False)
            ' A Nothing response becomes "". That splits into one empty line with no comma, so no
            ' rows are added and "" is returned.
            If IsNothing(U) Then U = ""
            ' Each CRLF line with at least three comma fields adds a row from the first three.
            ' "7,Main,x" gives (id, "7", "Main", "x"), while "7,Main" is ignored.
            Dim Lines As String() = U.Split(New String() {vbCrLf}, StringSplitOptions.None)
            If Lines.Length > 0 Then
                For i As Integer = 0 To Lines.Length - 1
                    Try
                        If InStr(Lines(i), ",") > 0 Then
                            Dim Items As String() = Lines(i).Split(",")
                            If Items.Length > 2 Then
                                MyObjSubUsers.DtSubUser.AddDtSubUserRow(id, Items(0), Items(1), Items(2))
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                Next
            End If
            ' The raw response text is returned, and getUserName2 caches that text per id.
            Return U
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Sub get_User_Name()

        If isclosed Then Exit Sub

        Try

            ' Calls from other threads re-enter this method on the UI thread through Invoke, so
            ' the controls are only touched there.
            If Me.lblname1.InvokeRequired Then
                Me.Invoke(New Definitions.GeneralDelegate(AddressOf get_User_Name))
            Else
                'sub user
                cbosub.Text = ""

                Dim userUrl As String = ServerPath & "/ebrokerage_lib/api/api_user_name.php?user_id=" & txtUName.Text

                Dim respond As String
                Dim arrUserName As String()

                Try
                    lblname1.Text = ""
                    respond = GetHTMLPage(userUrl, False, "", 0, "", "", "")
                    ' The first comma-separated field is the display name. A Nothing response
                    ' throws here, which is logged and leaves the label empty.
                    arrUserName = respond.Split(",")
                    lblname1.Text = arrUserName(0)

                Catch ex As Exception
                    Logger("TradeStation: Get User Name ", Now, ex.ToString)
                End Try

                cbosub.Items.Clear()
                ' "Main" is always the first entry, ahead of any sub-users from the server.
                cbosub.Items.Add("Main")
                Dim subUrl As String = ServerPath & "/ebrokerage_lib/api/api_user_subusers_list.php?user_id=" & txtUName.Text
                Dim respond2 As String = GetHTMLPage(subUrl, False, "", 0, "", "", "")
                Application.DoEvents()
                If respond2 <> "" Then
                    Application.DoEvents()

                    Dim arrItems As String() = respond2.Split(vbCrLf)


                    Dim cnt2 As Integer

                    For cnt2 = 0 To arrItems.Length - 1

                        ' The loop stops at the first empty line, so nothing after a blank line is
                        ' read.
                        If arrItems(cnt2) = "" Then Exit For
                        Try
                            Application.DoEvents()
                            Dim arrNows As String() = Split(arrItems(cnt2), ",")


                            ' The second field is the sub-user shown. A line without a comma
                            ' throws here and is skipped by the inner Catch.
                            cbosub.Items.Add(arrNows(1))
                            Application.DoEvents()
                        Catch ex As Exception

                        End Try
                    Next
                    ' Selects "Main" again after the list is rebuilt.
                    cbosub.SelectedIndex = 0
                End If

            End If

        Catch ex As Exception
            Logger("TradeStation: Get User Name  Function   ", Now(), ex.ToString)

        End Try
    End Sub

    Public Sub txtUName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUName.Leave
        If isclosed Then Exit Sub
        Dim userId = txtUName.Text
        Console.WriteLine("In User Leave")

        ' Leaving the box with an unchanged ID does nothing. Under Option Compare Text, "12m" and
        ' "12M" count as the same user.
        If (userId = selectedUser) Then Exit Sub
        selectedUser = userId

        UczPositions1.ClearAcc()
        UczCashCntrl1.ClearAcc()
        CleanMe(selectedUser, Me.Handle)
        IgroupConsole5.DoFiltier(selectedUser)

        lblAvialableShares.Text = ""
        ' Empty typed tables are bound so the available-shares and holdings grids go blank at
        ' once, before the new user's data arrives.
        Dim MyDTtable As New DsObjects.DtAvailableForTradeDataTable
        Dim MyDTHoldingtable As New DsObjects.DtNewPortfDataTable

        SyncLock UltraGrid2
            UltraGrid2.DataSource = MyDTtable
            UltraGrid2.DataBind()
        End SyncLock

        SyncLock Holding
            Holding.DataSource = MyDTHoldingtable
            Holding.DataBind()
        End SyncLock
        ' The flag is reset before the replay, so the held position and cash data are applied only
        ' on the first user change after launch.
        If CalledWithUserID Then
            CalledWithUserID = False
            If Not IsNothing(TempDTPort) Then
                UczPositions1.GetPositions(userId, TempDTPort)

                Try
                    portHandler(userId, TempDTPort)
                Catch ex As Exception
                End Try
            End If
            If Not IsNothing(TempCashData) Then

                Try
                    cashIscoming(TempCashData.id, TempCashData.name, TempCashData.ds)

                Catch ex As Exception

                End Try

            End If
        End If
        ' userchanged runs on a background task, so this handler returns without waiting for it.
        Task.Factory.StartNew(Sub()
                                  userchanged(userId, True)
                                  Me.AcceptButton = cmdSubmit
                              End Sub)
        ' A period of -1 makes this a one-shot timer that fires DoEveryBalanceCheck after
        ' StartingAt milliseconds. StartingAt is then zeroed, so later user changes check the
        ' balance at once.
        DoItEveryXTimer = New System.Threading.Timer(AddressOf DoEveryBalanceCheck, Nothing, StartingAt, -1)
        StartingAt = 0
        ' Forms tagged "Called" keep their custodian combo as it is.
        If Me.Tag.ToString = "Called" Then Exit Sub

        ' The combo is unbound, emptied and disabled before FillCustodian runs.
        SyncLock CboCustodian
            CboCustodian.DataSource = Nothing
            CboCustodian.Text = ""
            CboCustodian.Enabled = False
            FillCustodian()
        End SyncLock
    End Sub

    Private Sub txtUName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtUName.MouseDown
        If isclosed Then Exit Sub
        txtUName.SelectAll()
    End Sub

    Private Sub txtUName_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtUName.MouseUp
        If isclosed Then Exit Sub
        ' Together with MouseDown, a click selects the whole ID unless the user dragged to make a
        ' selection.
        If alreadyFoc And txtUName.SelectionLength = 0 Then txtUName.SelectAll()
    End Sub

    Private Sub txtUName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtUName.Validating
        If isclosed Then Exit Sub
        ' An empty box always passes validation.
        If (txtUName.Text = "") Then Exit Sub
        Dim m As Match = regex.Match(txtUName.Text)

        If m.Success Then
            ErrorProvider1.SetError(Me.txtUName, Nothing)
        Else
            ErrorProvider1.SetError(Me.txtUName, "User ID must start with number and may ends with m or M")
            ' Cancelling keeps focus in the box until the ID matches the pattern.
            e.Cancel = True
        End If

    End Sub
    Private Sub Add_Update_PortfolioData(ByVal Symbol As Object, ByVal CusID As Object, ByVal SubUserID As Object, ByVal Qty As Object, ByVal AvgCost As Object, ByVal MktValue As Object, ByVal Gain As Object, ByVal GainPer As Object, ByVal tid As Object)
        If isclosed Then Exit Sub
        ' Column 4 of a portfolio row holds the row's own index, set from Rows.Count when it was
        ' added (the third row added stores 2), and that index is used to address the row for the
        ' update.
        Dim Drs() As DataRow = PortfolioDT.Select("Symbol = '" & Symbol & "'")
        If Drs.Length > 0 Then
            With PortfolioDT
                .Rows(Drs(0)(4)).Item(0) = tid
                .Rows(Drs(0)(4)).Item(1) = txtUName.Text
                .Rows(Drs(0)(4)).Item(2) = Symbol
                .Rows(Drs(0)(4)).Item(3) = Qty
            End With
        Else
            With PortfolioDT
                .AddDtPortfolioRow(tid, txtUName.Text, Symbol, Qty, PortfolioDT.Rows.Count)
            End With
        End If
    End Sub
    Private Function GetLastPrice(ByVal TID As String) As String
        If isclosed Then Exit Function
        Try
            Dim Drs() As DataRow = ObjDsAll.DtWatchlistDs.Select("Ticker_ID = '" & TID & "'")
            If Drs.Length > 0 Then
                ' Column 10 of the first matching watchlist row is returned. With no match, the
                ' function returns Nothing.
                Return Drs(0)(10)
            End If
        Catch ex As Exception
            Logger("TradeStation: Last Price Function    ", Now(), ex.ToString)
        End Try
    End Function
    Private Function GetSymbol(ByVal TID As String) As String
        If isclosed Then Exit Function
        Try
            Dim Drs() As DataRow = ObjDsAll.DtWatchlistDs.Select("Ticker_ID ='" & TID & "'")
            If Drs.Length > 0 Then
                ' Column 1 of the first matching watchlist row is returned, or Nothing when no row
                ' matches.
                Return Drs(0)(1)
            End If
        Catch ex As Exception
            Logger("TradeStation: Symbol function   ", Now(), ex.ToString)
        End Try
    End Function
    Private Function GetCurrency(ByVal C As String, ByVal LanID As Integer) As String
        If isclosed Then Exit Function
        Try
            For i As Integer = 0 To ObjDsAll.dtCurnC.Rows.Count - 1
                ' Codes are compared numerically, so "002" matches 2. LanID 1 reads column 1, any
                ' other value reads column 2, and no match returns Nothing.
                If Val(C) = Val(ObjDsAll.dtCurnC.Rows(i)(0)) Then
                    If LanID = 1 Then
                        Return ObjDsAll.dtCurnC.Rows(i)(1).ToString
                    Else
                        Return ObjDsAll.dtCurnC.Rows(i)(2).ToString
                    End If
                End If
            Next
        Catch ex As Exception
            Logger("TradeStation: Get Curncies  Function   ", Now(), ex.ToString)
        End Try
    End Function
    Private Sub Add_Update_CashData(ByVal Cur As Object, ByVal Bal As Object, ByVal AFT As Object, ByVal AFW As Object, ByVal RES As Object)
        If isclosed Then Exit Sub
    End Sub
    Private Sub SellToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SellToolStripMenuItem.Click
        If isclosed Then Exit Sub
        setSellMode()
    End Sub
    Private Sub BuyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuyToolStripMenuItem.Click
        If isclosed Then Exit Sub
        setBuyMode()
    End Sub
    Private Sub PreTradesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreTradesToolStripMenuItem.Click
        If isclosed Then
            Exit Sub
        End If
        Try
        Catch ex As Exception
            Logger("TradeStation: Open PreTrades  Function   ", Now(), ex.ToString)
        End Try
    End Sub
    Private Sub MarketDepthToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarketDepthToolStripMenuItem.Click
        If isclosed Then Exit Sub
        Try
            ' The depth window starts on this form's current symbol text and ticker.
            Dim frmFullQutes As New frmFullQutes(CYBENIX.frmFullQutes.WindowMode.Depth)
            frmFullQutes.cbSymbols.Text = Me.cbSymbols.UltraTextEditor1.Text
            frmFullQutes.SelectedTicker = TickerId
            frmFullQutes.Show()
        Catch ex As Exception
            Logger("TradeStation: Open MarketDepth  Function   ", Now(), ex.ToString)
        End Try
    End Sub
    Private Sub frmConsol_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If isclosed Then Exit Sub
        Dim A = Trim(txtUName.Text)
        Try
            DoItEveryXTimer.Dispose()
            MyBase.Dispose()
            GC.Collect()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub frmConsol_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The flag is set first, so every handler that checks it returns early during and after
        ' shutdown.
        isclosed = True
        SuperMDP1.Closeme()
        Mdp1.Closeme()
        ' Detaching these handlers stops the connection manager and Master from calling back into
        ' the closed form.
        RemoveHandler objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
        RemoveHandler Master.GoBack, AddressOf SetBack
        RemoveHandler Master.GoFront, AddressOf SetFront
        LineWatchlist2.CloseWatchlistFrom()
        Try
            UczPositions1.SaveLayOutForConsole()

        Catch ex As Exception
        End Try
        Try
            UczCashCntrl1.SaveLayOutForConsole()

        Catch ex As Exception
        End Try

        Try
            ' Change(-1, -1) stops the balance timer from firing again. Each cleanup step has its
            ' own Try, so one failure does not skip the steps after it.
            DoItEveryXTimer.Change(-1, -1)
        Catch ex As Exception
        End Try
        Try
            If CalledFromChartToModify = True Then
                ' The shadow order is removed from the chart only when no modify failure has
                ' already been reported back to it.
                If RepliedFailModifyToChart Then
                Else
                    RemoveShadowOrderFromChart(SelectedTID, OrderIDx, PriceX, Qtyx, TradeTypex, selectedUser, 3)
                End If
            End If
        Catch ex As Exception
            Logger("TradeStation : FormClosing () ", Now(), ex.Message & " | " & ex.StackTrace)
        End Try
        Try
            ' The holdings layout is saved only when the grid has rows. Lang 1 writes
            ' "consAR.xml", and every other language writes "cons.xml".
            If Holding.Rows.Count > 0 Then
                If Not Master.Lang = 1 Then
                    Holding.DisplayLayout.Save(Master.MyDataPath & "cons" & ".xml", PropertyCategories.All)
                Else
                    Holding.DisplayLayout.Save(Master.MyDataPath & "consA" & ("R") & ".xml", PropertyCategories.All)
                End If
            End If
        Catch ex As Exception
        End Try

        Try
            If popupopen And Not IsNothing(frmpop) Then

                frmpop.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmConsol_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub
End Class
End Namespace
