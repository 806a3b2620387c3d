' Loads an account's details from the server and spreads them over the form's data tables, and
' reacts when the user changes the account typed in the user box. getUserName2 fetches an XML
' profile for one id, resolves a display name by language, refills the phone, sub-user, group,
' market-id and custodian tables, and then hands the name to catchname. txtUName_Leave is the
' entry point when the typed account differs from selectedUser. It clears the old account views
' and asks the API connection for a fresh load of that customer. It also replays any portfolio and
' cash data passed to the constructor, then runs userchanged on a worker task and starts the
' one-shot timer. Option Compare Text makes the `=` and `<>` string tests here case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports System.Data.SqlClient
Imports ZalriVio
Imports System.Xml
Imports log4net
Imports System.Linq
Imports ZallaRex
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinTree
Imports System.ComponentModel
Imports System.Threading.Tasks
Imports Infragistics.Win.UltraWinGrid
Imports Newtonsoft
Imports System.Collections.Concurrent
Imports System.Collections.Generic
Imports RemotingEvents.Client
Imports CookComputing.XmlRpc
Imports System.Data.OleDb
Imports System.Security.AccessControl

Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form

#Region "User Name..."

    ''' <summary>
    ''' Returns the resolved name, the marker "DUP" when the same URL is already being fetched, or
    ''' Nothing when the page is empty, the account is not authorized or any step throws. The
    ''' in-flight key is removed only once GetSKPage returns.
    ''' </summary>
    Public Function getUserName2(id As String) As String
        Try
            Dim s As String
            Dim URL As String = ServerPath.ToString & "/API/UserNameAPI2.php" & "?userId=" & id & "&outputType=xml"
            ' The URL differs only by id, so this catches a second request for the same account
            ' while the first is still running.
            If callingHSH.ContainsKey(URL) Then
                Return "DUP"
            Else
                callingHSH.Add(URL, 1)
            End If

            s = GetSKPage(URL, False, "", 0, "", "", "", 10000, False, False)
            ' Clear empties the whole table, not just this URL.
            callingHSH.Clear()
            If s Is Nothing Then Exit Function
            ' On the refusal text the message is shown, the user box is emptied and refocused so
            ' another id can be typed, and the function returns Nothing.
            If s.Contains("You are not authorized to transact on behalf of account") Then
                MessageBox.Show(Me, s, "Not authorized", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                txtUName.Text = ""
                txtUName.Focus()
                Exit Function
            End If
            Dim sr As New StringReader(s)
            Dim UserDs As New DataSet

            Console.Write(sr.ToString)
            ' ReadXml makes one table per repeated element; only the first "user" row is read
            ' below.
            UserDs.ReadXml(sr)

            Dim RealID As String
            ' Lang 0 always takes column 0. Otherwise column 1 is used only when it is longer than
            ' two characters: a value of "" or "Al" falls back to column 0.
            If Lang = 0 Then
                RealID = UserDs.Tables("user").Rows(0).Item(0).ToString
            Else
                If Len(UserDs.Tables("user").Rows(0).Item(1)) > 2 Then
                    RealID = UserDs.Tables("user").Rows(0).Item(1).ToString
                Else
                    RealID = UserDs.Tables("user").Rows(0).Item(0).ToString
                End If
            End If

            Dim Userdetails As Master.userData
            Try
                ' Caches the resolved name per id, overwriting any earlier entry for the same id.
                If MyUserIdVsInvestorName.ContainsKey(id) Then
                    MyUserIdVsInvestorName(id) = RealID
                Else
                    MyUserIdVsInvestorName.Add(id, RealID)
                End If

            Catch ex As Exception

            End Try

            Try
                Userdetails.UserId = id
                Userdetails.Portfoilio = ""
                Userdetails.Balnce = ""
                Userdetails.Username = RealID
                MySelectedUserID = id
            Catch ex As Exception

            End Try
            ' Both tables are emptied before the refill below, so an account with no market items
            ' leaves them empty rather than showing the previous account's rows.
            MyNins._DsNins.Clear()
            MyNins.DsCnumber.Clear()
            Try

                MyNins.DsPhone.Clear()
                Dim Mobile As String
                Dim Phone As String
                ' Reading a missing "mobile" or "phoneNumber" column throws into the outer catch,
                ' which skips the phones, sub-users and mobile row together.
                Mobile = UserDs.Tables("user").Rows(0).Item("mobile").ToString
                Phone = UserDs.Tables("user").Rows(0).Item("phoneNumber").ToString
                If Phone <> "" Then
                    ' phoneNumber is comma-separated: "123,,456" gives two "Phone Number" rows,
                    ' keyed by mappedUserId rather than by id.
                    Dim ar() As String = Phone.Split(",")
                    Try
                        For Each item As String In ar
                            If item <> "" Then
                                MyNins.DsPhone.AddDsPhoneRow(mappedUserId, item, "Phone Number")

                            End If
                        Next
                    Catch ex As Exception

                    End Try
                End If


                Try
                    MyObjSubUsers.DtSubUser.Clear()
                    ' The sub-user table always starts with a "Main" row with sub-id "0", followed
                    ' by one row per SubUsers element.
                    MyObjSubUsers.DtSubUser.AddDtSubUserRow(id, "0", "Main", "Main")
                    If UserDs.Tables.Contains("SubUsers") Then
                        For f As Integer = 0 To UserDs.Tables("SubUsers").Rows.Count - 1
                            With UserDs.Tables("SubUsers")
                                MyObjSubUsers.DtSubUser.AddDtSubUserRow(id, .Rows(f).Item("id").ToString, .Rows(f).Item("nameEn").ToString, .Rows(f).Item("nameAr").ToString)
                            End With
                        Next
                    End If
                Catch ex As Exception
                End Try


                ' Added after the phone numbers, so the mobile row comes last in DsPhone.
                If Mobile <> "" Then
                    MyNins.DsPhone.AddDsPhoneRow(mappedUserId, Mobile, "Mobile Number")
                End If


            Catch ex As Exception
            End Try
            Try
                MyNins.DsGroups.Clear()
                ' One group row per groupMember element, copying its five named fields as strings.
                If UserDs.Tables.Contains("groupMember") Then
                    For iCtr As Integer = 0 To UserDs.Tables("groupMember").Rows.Count - 1

                        With UserDs.Tables("groupMember")
                            MyNins.DsGroups.AddDsGroupsRow(.Rows(iCtr).Item("groupUserID").ToString, .Rows(iCtr).Item("groupUserFullName").ToString, .Rows(iCtr).Item("nameSuffix").ToString, .Rows(iCtr).Item("duplicateOfUserId").ToString, .Rows(iCtr).Item("allowMargin").ToString)
                        End With
                    Next
                End If

            Catch ex As Exception

            End Try
            ' Unlike the neighbouring steps, this loop has no Try of its own. A failure here
            ' reaches the outer catch, which skips the custodian refill and catchname and returns
            ' Nothing.
            If UserDs.Tables.Contains("userMarketDataItem") Then
                For iCtr As Integer = 0 To UserDs.Tables("userMarketDataItem").Rows.Count - 1
                    With UserDs.Tables("userMarketDataItem")
                        If .Rows(iCtr).Item("fieldValue").ToString <> "" Then
                            MyNins._DsNins.AddDsNinsRow(mappedUserId, .Rows(iCtr).Item("fieldValue").ToString, .Rows(iCtr).Item("fieldDesc").ToString, .Rows(iCtr).Item("marketId").ToString)
                        End If
                    End With
                Next
            End If
            Try
            Catch ex As Exception
            End Try

            ' Locking the table object serialises this clear-and-refill with any other code that
            ' locks MyobjDtCustodian.
            SyncLock MyobjDtCustodian
                Try
                    MyobjDtCustodian.Clear()
                    ' With no custodian element, the table stays empty, and the captions and
                    ' hidden flags below are not touched.
                    If UserDs.Tables.Contains("custodian") = False Then Exit Try
                    For iCtr As Integer = 0 To UserDs.Tables("custodian").Rows.Count - 1
                        With UserDs.Tables("custodian")
                            ' Copies source columns 0, 2, 3, 4 and 5, skipping column 1, and
                            ' appends the requested id as the last field.
                            MyobjDtCustodian.AddDtCustodianRow(.Rows(iCtr).Item(0), .Rows(iCtr).Item(2), .Rows(iCtr).Item(3), .Rows(iCtr).Item(4), .Rows(iCtr).Item(5), id)

                        End With
                    Next

                    ' Only columns 1 and one of 3 or 4 remain visible. Both name columns get the
                    ' caption "Name" so whichever language column shows reads the same.
                    MyobjDtCustodian.Columns(1).Caption = "ID"
                    MyobjDtCustodian.Columns(4).Caption = "Name"
                    MyobjDtCustodian.Columns(3).Caption = "Name"

                    MyobjDtCustodian.Columns(0).ColumnMapping = MappingType.Hidden
                    MyobjDtCustodian.Columns(2).ColumnMapping = MappingType.Hidden
                    MyobjDtCustodian.Columns(5).ColumnMapping = MappingType.Hidden

                    ' Lang 0 hides column 4 and keeps 3; any other language hides 3 and keeps 4.
                    If Lang = 0 Then MyobjDtCustodian.Columns(4).ColumnMapping = MappingType.Hidden Else MyobjDtCustodian.Columns(3).ColumnMapping = MappingType.Hidden


                Catch ex As Exception
                End Try
            End SyncLock
            catchname(Userdetails)

            Application.DoEvents()
            Return RealID
        Catch ex As Exception
            ' Any unhandled failure ends here and the function returns Nothing.
            BroadCastBackRequest()
        End Try
    End Function

    ''' <summary>
    ''' Must run on the UI thread, so a call from another thread re-enters itself through Invoke.
    ''' The label gets the text before the first comma of the name page. The combo is refilled with
    ''' "Main" plus the second field of each sub-user line.
    ''' </summary>
    Public Sub get_User_Name()
        If IsClosed Then Exit Sub
        Try
            If lblname1.InvokeRequired Then
                Me.Invoke(New GeneralDelegate(AddressOf get_User_Name))
            Else
                cbosub.Text = ""
                Dim URL As String
                URL = ServerPath & "/ebrokerage_lib/api/api_user_name.php?user_id=" & txtUName.Text
                Dim user As String
                Try
                    lblname1.Text = ""
                    user = GetHTMLPage(URL, False, "", 0, "", "", "")
                    Dim I() As String
                    I = user.Split(",")
                    ' An empty reply still yields one element, so the label is cleared rather than
                    ' failing.
                    lblname1.Text = I(0)
                Catch ex As Exception
                    Logger("TradeStation: Get User Name  Function   ", Now, ex.ToString)
                End Try

                cbosub.Items.Clear()
                cbosub.Items.Add("Main")
                Dim subUserPage As String = GetHTMLPage(ServerPath & "/ebrokerage_lib/api/api_user_subusers_list.php?user_id=" & txtUName.Text, False, "", 0, "", "", "")

                Application.DoEvents()
                ' A Nothing or empty sub-user page leaves only "Main" in the list with no
                ' selection.
                If subUserPage <> "" Then
                    Application.DoEvents()
                    Dim row As Integer
                    Dim rows() As String = subUserPage.Split(vbCrLf)
                    For row = 0 To rows.Length - 1
                        ' Reading stops at the first empty line, ignoring anything after it.
                        If rows(row) = "" Then
                            Exit For
                        End If
                        Try
                            Application.DoEvents()
                            ' A line without a comma has no columns(1); the exception is swallowed
                            ' and the line skipped.
                            Dim columns() As String = Split(rows(row), ",", , CompareMethod.Text)
                            cbosub.Items.Add(columns(1))

                            Application.DoEvents()
                        Catch ex As Exception
                        End Try
                    Next
                    cbosub.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            Logger("TradeStation: Get User Name  Function   ", Now, ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Stores the portfolio and cash data plus the flag that makes the first account change replay
    ''' them, then runs SetUpConsole after the designer controls exist.
    ''' </summary>
    Sub New(ByVal _TempDTPort As DsObjects.DtNewPortfDataTable, ByVal _TempCashData As portdata, ByVal _CalledWithUserID As Boolean)
        InitializeComponent()

        Try
            TempDTPort = _TempDTPort
            TempCashData = _TempCashData
            CalledWithUserID = _CalledWithUserID
        Catch ex As Exception

        End Try
        SetUpConsole()
    End Sub


#End Region


    Public CashDT As New DsObjects.DtAvailableForTradeDataTable, Ds As New DsWatchlist, PortfolioDT As New DsObjects.DtPortfolioDataTable,
        dssell As New DsObjects, BuySell As String = "1", lastUser As String = "", TempDTPort As DsObjects.DtNewPortfDataTable, TempCashData As portdata,
        GbDs As DataTable = New DataTable
    Public CalledFromPos As Boolean = False, isModifying As Boolean = False, IsClosed As Boolean = False, FirstRun As Boolean = True

    Private SubUserIDvsName As New System.Collections.Hashtable

    Public WithEvents TheSortIndicatorRemover As New NoSortIndicatorsCreationFilter


    Public SymQtyDecimal As Decimal = 0
    Public QtyDecimalsFormatString As String = "#,#"

    Public CallerFormRef As IntPtr = IntPtr.Zero

    Private Property OrdersColumnsResized As Boolean = False

    Public MKTofModifiedOrder As String = ""
    Public MyUserName As String = ""
    Public MyUserID As String = ""
    ''' <summary>
    ''' Custodian rows for the selected account, rebuilt by getUserName2 under a lock on this table.
    ''' </summary>
    Public MyobjDtCustodian As New DsCustodian.DtCustodianDataTable


    Public Delegate Sub BtnsConsol4EventHandler(ByVal SymbolLimitOrDaysInForce As Boolean)

    Dim MyObjSubUsers As New DsUsersSub

    ''' <summary>
    ''' Maps an account id to the display name resolved by getUserName2.
    ''' </summary>
    Dim MyUserIdVsInvestorName As New Hashtable
    Dim MyUserIdVsUserSubNames As New System.Collections.Hashtable
    Dim MyBalancesURLHash As New Hashtable

    Public LastTriggersList As New List(Of Triggers)
    ''' <summary>
    ''' URLs of getUserName2 requests in progress, used to answer repeated calls with "DUP".
    ''' </summary>
    Dim callingHSH As New System.Collections.Hashtable, isopened As Boolean = True

    Public UserComments As String = "", UserNotFounD As Boolean = False
    Public UserIDName As New Dictionary(Of String, String)
    Public ListOfLinkedUsers As New Dictionary(Of String, List(Of String))


    ''' <summary>
    ''' MyNins holds the phone, group and market-id tables of the selected account. CalledWithUserID
    ''' is a one-shot flag set by the constructor.
    ''' </summary>
    Public MyNins As New DsNINs, MySelectedUserID As String = "", CalledWithUserID As Boolean = False
    Public IsAuthorized As Boolean = True, DataFilledAtLeastOnce As Boolean = False


#Region "Set execution Confirmation..."

    Public NeedsConfirmation As Boolean = False, ConfirmationText As New KeyValuePair(Of String, String)

#End Region


    Private Sub SetAuthorized(ByVal Authorized As Boolean)

        IsAuthorized = Authorized

    End Sub

#Region " Get user positions Call ... "

    ''' <summary>
    ''' Runs only when the typed text differs from selectedUser. Because of Option Compare Text,
    ''' changing "123M" to "123m" counts as no change and does nothing.
    ''' </summary>
    Public Sub txtUName_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtUName.Leave

        If IsClosed Then Exit Sub
        Dim UserTemp = txtUName.Text
        Console.WriteLine("In User Leave")
        If UserTemp <> selectedUser Then
            DataFilledAtLeastOnce = True
            selectedUser = UserTemp

            ' Old positions, cash and account state are cleared before anything for the new
            ' account is requested.
            Me.uczPositions1.ClearAcc()
            Me.uczCashCntrl1.ClearAcc()
            CleanMe(UserTemp, Me.Handle)
            If Not IsNothing(IgroupConsol2) Then

                IgroupConsol2.DoFiltier(selectedUser)

            End If
            Me.txtNotesToSend.Text = ""
            Me.apiTextTag58 = ""
            Try
                ' The customer is queued for a fresh load only when it is neither already filtered
                ' nor already pending. Queuing also forces a filter refresh and records the
                ' customer in the temporary list with the value 2.
                If objMasterAPIConnection IsNot Nothing Then
                    If Not objMasterAPIConnection.CurrentListOfCustomersToFilter.Contains(selectedUser) Then
                        If Not objMasterAPIConnection.NewCustomersToGetTstampZero.Contains(selectedUser) Then
                            objMasterAPIConnection.NewCustomersToGetTstampZero.Add(selectedUser)
                            objMasterAPIConnection.ForceRefreshToFilterOnCustomer = True
                            If Not objMasterAPIConnection.TempListOfCustomersToFilter.ContainsKey(selectedUser) Then objMasterAPIConnection.TempListOfCustomersToFilter.Add(selectedUser, 2)
                        End If
                    End If

                End If
            Catch ex As Exception

            End Try

            ' Binding an empty DsNINs clears the grid until the new account's data is bound.
            SyncLock UltraNins
                Dim du As New DsNINs
                Me.UltraNins.DataSource = du
                Me.UltraNins.DataBind()
            End SyncLock
            If CalledWithUserID Then

                ' The flag is reset before replaying, so later account changes never reuse the
                ' constructor's portfolio and cash data.
                CalledWithUserID = False
                If Not IsNothing(TempDTPort) Then
                    Try
                        portHandler(UserTemp, TempDTPort)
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
            ' userchanged runs off the UI thread, so AcceptButton is set through Invoke. IsClosed
            ' is rechecked first because the form may have closed meanwhile. The timer fires once
            ' after StartingAt milliseconds, and StartingAt is then set to 0 so later changes
            ' start it at once.
            Dim Act As Action = Sub()
                                    userchanged(UserTemp, True)
                                    If IsClosed Then Return
                                    Me.Invoke(New Action(Sub() Me.AcceptButton = cmdSubmit))
                                    DoItEveryXTimer = New System.Threading.Timer(AddressOf DoItEveryX_Tick, Nothing, StartingAt, Threading.Timeout.Infinite)
                                    StartingAt = 0

                                End Sub
            ' StartNew returns immediately, so the grid resize and custodian reset below can run
            ' before userchanged finishes.
            Task.Factory.StartNew(Act)

            If Not IsNothing(IgroupConsol2) Then
                IgroupConsol2.iGridgrouped.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
                IgroupConsol2.iGridgrouped.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows, True)

            End If
            ' The custodian combo is emptied and disabled before FillCustodian, and only for a
            ' tagged form whose MyConsoleInfoTag.IsCalled is False.
            If Tag IsNot Nothing Then
                If MyConsoleInfoTag.IsCalled = False Then
                    SyncLock CboCustodian
                        CboCustodian.DataSource = Nothing
                        CboCustodian.Text = ""
                        CboCustodian.Enabled = False
                        FillCustodian()
                    End SyncLock
                End If
            End If
        End If
    End Sub
    Private Sub txtUName_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtUName.MouseDown
        If IsClosed Then Exit Sub
        txtUName.SelectAll()
    End Sub

    ''' <summary>
    ''' Re-selects the text when the box already had focus and the mouse-up left no selection.
    ''' </summary>
    Private Sub txtUName_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtUName.MouseUp
        If IsClosed Then Exit Sub
        If alreadyFoc And txtUName.SelectionLength = 0 Then
            txtUName.SelectAll()
        End If
    End Sub


#End Region
    ''' <summary>
    ''' An empty box passes. A failed match sets the error text and cancels, which keeps focus in
    ''' the box.
    ''' </summary>
    Private Sub txtUName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtUName.Validating
        If IsClosed Then Exit Sub
        If txtUName.Text = "" Then Exit Sub
        Dim match As Text.RegularExpressions.Match = regex.Match(txtUName.Text)
        If match.Success Then
            ErrorProvider1.SetError(Me.txtUName, Nothing)
        Else
            ErrorProvider1.SetError(Me.txtUName, "User ID must start with number and may ends with m or M")
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Matches on Symbol with single quotes doubled for the Select filter. Column 4 of a row holds
    ''' the row index stored when it was added (Rows.Count at that moment): the first symbol gets 0,
    ''' the second 1. An update writes into Rows(that index).
    ''' </summary>
    Private Sub Add_Update_PortfolioData(ByVal Symbol, ByVal CusID, ByVal SubUserID, ByVal Qty, ByVal AvgCost, ByVal MktValue, ByVal Gain, ByVal GainPer, ByVal tid)

        If IsClosed Then Exit Sub

        Dim rw() As DataRow = PortfolioDT.Select("Symbol = '" & Replace(CStr(Symbol), "'", "''") & "'")
        If rw.Length > 0 Then

            With PortfolioDT
                .Rows(rw(0).Item(4))(0) = tid
                .Rows(rw(0).Item(4))(1) = txtUName.Text
                .Rows(rw(0).Item(4))(2) = Symbol
                .Rows(rw(0).Item(4))(3) = Qty
            End With

        Else

            With PortfolioDT
                .AddDtPortfolioRow(tid, txtUName.Text, Symbol, Qty, PortfolioDT.Rows.Count)
            End With

        End If

    End Sub

    ''' <summary>
    ''' Returns column 10 of the first watchlist row with this Ticker_ID, or Nothing when no row
    ''' matches, the lookup throws or the form is closed.
    ''' </summary>
    Private Function GetLastPrice(ByVal TID As String) As String
        If IsClosed Then Exit Function
        Try
            Dim drw() As DataRow = ObjDsAll.DtWatchlistDs.Select("Ticker_ID = '" & Replace(TID, "'", "''") & "'")
            If drw.Length > 0 Then
                Return drw(0).Item(10)
            End If
        Catch ex As Exception
            Logger("TradeStation: Last Price Function    ", Now, ex.ToString)
        End Try

    End Function

    ''' <summary>
    ''' Same lookup as GetLastPrice but returns column 1; gives Nothing on no match, an error or a
    ''' closed form.
    ''' </summary>
    Private Function GetSymbol(ByVal TID As String) As String
        If IsClosed Then Exit Function

        Try
            Dim drw() As DataRow = ObjDsAll.DtWatchlistDs.Select("Ticker_ID =" & "'" & Replace(TID, "'", "''") & "'")
            If drw.Length > 0 Then
                Return drw(0).Item(1)
            End If
        Catch ex As Exception
            Logger("TradeStation: Symbol function   ", Now, ex.ToString)
        End Try

    End Function


End Class
End Namespace
