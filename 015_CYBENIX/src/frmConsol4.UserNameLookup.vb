' Looks up a client by user ID or by national ID through an HTTP API that returns XML, and loads
' the reply into this form. getUserName reads the XML into a DataSet, then fills the name caches,
' the comments tooltip, sub-users, expired documents, contact and market-data rows, group members,
' linked accounts and custodians. At the end it starts FillLinkedUsers on a background task. Calls
' share state through MyCachedIDs, which records which form handle owns each ID, through the
' callingHSH in-flight guard, and through oldUserId. Option Compare Text makes every = and <>
' string test here case-insensitive, but String.Contains stays case-sensitive.
Option Compare Text

Imports System.Threading
Imports System.IO
Imports System.Xml
Imports ZalriVio
Imports System.ServiceModel
Imports System.Globalization
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinToolTip
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Shared

Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form

    Public Function getUserName(id As String) As String
        Try
            Dim xx, HTtpurl As String
            Dim IsUuser As Boolean = True
            ' A blank txtUName means id is taken as a national ID (nin query); otherwise it is a
            ' user ID. The nested check below sits in the non-blank branch.
            If String.IsNullOrWhiteSpace(txtUName.Text) Then
                IsUuser = False
            Else
                If String.IsNullOrWhiteSpace(txtUName.Text) And String.IsNullOrWhiteSpace(txtNINID.Text) Then 'if both userid and ninid  are empty
                    MyConsoleInfoTag.CurrentUser = ""
                    Return "DUP"
                Else
                    IsUuser = True
                End If
            End If
            ''Calling the webmethod to get the User Name         
            If isopened = False And IsUuser = True Then

                ' When the form moves to a different user, it gives up its claim on the previous
                ' ID, but only if this form's handle is the one that claimed it. Another form's
                ' claim is left in place.
                If oldUserId <> id Then
                    If Not String.IsNullOrWhiteSpace(oldUserId) Then
                        If (MyCachedIDs.ContainsKey(oldUserId)) AndAlso MyCachedIDs(oldUserId) = Me.Handle Then
                            MyCachedIDs.Remove(oldUserId)
                        End If

                    End If
                End If
                ' The first form to look up an ID claims it and fetches fresh data (usecache
                ' False). Any other form asking for an ID already claimed elsewhere reads from the
                ' cache instead. A repeat lookup by the owning form also fetches fresh.
                If (MyCachedIDs.ContainsKey(id)) Then
                    If (MyCachedIDs(id) = Me.Handle) Then
                        usecache = False
                    Else
                        usecache = True
                    End If

                Else
                    MyCachedIDs.Add(id, Me.Handle)
                    usecache = False
                End If

            Else
                ' When isopened is set, or the lookup is by national ID, the cache is used and
                ' isopened is consumed for this one call.
                isopened = False
                usecache = True
            End If
            UserNotFounD = False

            ' For national-ID lookups, oldUserId is set later, once the reply reveals the real
            ' user ID.
            If IsUuser = True Then oldUserId = id
            If (IsUuser = True) Then
                HTtpurl = ServerPath.ToString + "/API/UserNameAPI2.php?userId=" + id + "&outputType=xml"
            Else
                HTtpurl = ServerPath.ToString + "/API/UserNameAPI2.php?nin=" + id + "&outputType=xml"
            End If


            ' Re-entrancy guard: if the same URL is already being fetched, the call returns "DUP"
            ' without requesting again.
            If callingHSH.ContainsKey(HTtpurl) Then
                Return "DUP"
            Else
                callingHSH.Add(HTtpurl, 1)
                xx = GetSKPage(HTtpurl, False, "", 0, "", "", "", 10000, usecache, usecache)
                ' Clear empties the whole table rather than removing just this URL, so the table
                ' holds at most the single in-flight request.
                callingHSH.Clear()
            End If
            ' Possible results: "" when there is no reply or an error occurs; the raw message text
            ' when access is refused; "BAD" for an unknown ID; "DUP" for a duplicate in-flight
            ' request; otherwise the display name.
            If xx Is Nothing Then
                Return ""
            End If
            If xx.Contains("You are not authorized to transact on behalf of account") Then
                ' On refusal, listeners are told, the ID box is cleared, and the periodic timer is
                ' stopped. Change(-1, -1) means Timeout.Infinite for both due time and period.
                RaiseEvent IsAuthorizedAccess(False)
                MessageBox.Show(Me, xx, "Not authorized", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)

                txtUName.Text = ""
                txtUName.Focus()
                Try
                    If Me.IsDisposed = True Or IsClosed = True Then Exit Function
                    If Not IsNothing(DoItEveryXTimer) Then
                        If IsClosed = False Then
                            DoItEveryXTimer.Change(-1, -1)

                        End If

                    End If
                Catch ex As Exception
                End Try
                MyConsoleInfoTag.CurrentUser = ""
                Return xx
            End If
            ' Because of Option Compare Text, this matches the reply regardless of letter case.
            If xx = "Invalid User ID" Then
                MyConsoleInfoTag.CurrentUser = ""
                Return "BAD"
            End If


            Dim sw As New StringReader(xx)
            Dim ds1 = New DataSet
            ' ReadXml builds tables from the XML element names, so optional sections such as
            ' Comment, subuser, document or custodian exist only when the reply contains them.
            ' That is why later blocks test Tables.Contains.
            ds1.ReadXml(sw)
            If IsUuser = False Then
                ' A national-ID reply carries the real user ID. It becomes the current ID, and the
                ' reply is stored under the user-ID form of the URL, so a later user-ID lookup can
                ' be answered from the global cache.
                id = ds1.Tables("user").Rows(0).Item("userId").ToString
                txtUName.Text = id
                oldUserId = id
                selectedUser = id
                Try
                    Dim HtUrl = ServerPath.ToString + "/API/UserNameAPI2.php?userId=" + id + "&outputType=xml"
                    CachingObjects.GlobalCachingProvider.Instance.AddUItem(HtUrl, xx)
                Catch ex As Exception

                End Try
            End If
            Dim ArbNme As String = ""
            Dim UserName As String
            If Lang = 0 Then
                UserName = ds1.Tables("user").Rows(0).Item("englishName").ToString
            Else
                ' Column 1 is tested by position, not by name. A value of length 3 or more selects
                ' arabicName; anything shorter falls back to englishName.
                If Len(ds1.Tables("user").Rows(0).Item(1)) > 2 Then
                    UserName = ds1.Tables("user").Rows(0).Item("arabicName").ToString
                Else
                    UserName = ds1.Tables("user").Rows(0).Item("englishName").ToString
                End If

            End If

            '' User Comments 
            ArbNme = ds1.Tables("user").Rows(0).Item("arabicName").ToString
            ' Upserts keyed on the trimmed ID, so " 123" and "123" share one entry.
            If MyUserIdVsInvestorName.ContainsKey(Trim(id)) Then
                MyUserIdVsInvestorName.Item(Trim(id)) = UserName
            Else
                MyUserIdVsInvestorName.Add(Trim(id), UserName)
            End If
            ' The user counts as not found only when both the Arabic and the English-or-chosen
            ' name are empty.
            If ArbNme = "" And UserName = "" Then
                UserNotFounD = True
            End If
            Dim user1 As userData
            Try
                '''Fill User Data Class
                user1.UserId = id
                user1.Portfoilio = ""
                user1.Balnce = ""
                user1.Username = UserName
                MySelectedUserID = id
                MyConsoleInfoTag.CurrentUser = id
            Catch ex As Exception

            End Try
            Try
                ' Only the first Comment row's notes are used; comments are reset first so a
                ' previous user's text never carries over.
                Me.UserComments = ""
                If ds1.Tables.Contains("Comment") Then
                    If ds1.Tables("Comment").Rows.Count > 0 Then
                        Me.UserComments = ds1.Tables("Comment").Rows(0).Item("notes").ToString()
                    End If

                End If

            Catch ex As Exception

            End Try

            Dim ExpiredDocStr = AlertOfExpiredDocs()
            ' Expired-document alerts and the comment icon are shown only for brokers. For other
            ' user types the icon is hidden even if comments exist.
            If ExpiredDocStr <> "" And UserType = "broker" Then
                Me.UserComments = Me.UserComments & " " & vbCrLf & vbCrLf & ExpiredDocStr
            End If
            If Me.UserComments <> "" And UserType = "broker" Then
                SetUpUserCommentsToolTip(Me.UserComments)
                PicUserComments.Visible = True
            Else
                PicUserComments.Visible = False

            End If

            Try
                Me.MyObjSubUsers.DtSubUser.Clear()
                ' The main account is always row 0, with sub-account key "0". Setting
                ' SelectedIndex to 0 afterwards therefore selects "Main". Sub-user keys come from
                ' column 0 by position.
                Me.MyObjSubUsers.DtSubUser.AddDtSubUserRow(id, "0", "Main", "Main")
                If (ds1.Tables.Contains("subuser")) Then
                    For i = 0 To ds1.Tables("subuser").Rows.Count - 1
                        With ds1.Tables("subuser")
                            Me.MyObjSubUsers.DtSubUser.AddDtSubUserRow(id, .Rows(i).Item(0).ToString, .Rows(i).Item("nameEn").ToString, .Rows(i).Item("nameAr").ToString)
                        End With
                    Next

                End If
                Me.cbosub.SelectedIndex = 0

            Catch ex As Exception

            End Try
            Try
                With ds1.Tables("document")
                    If ds1.Tables.Contains("document") Then
                        ' Documents are recorded only the first time an ID is seen; later lookups
                        ' keep the first list. Quotes are stripped and dates must be yyyy-MM-dd. A
                        ' date that fails to parse throws, so no list is stored for that ID.
                        If Not ExpiredDocs.ContainsKey(id) Then
                            Dim lst As New List(Of ExpiredDoc)
                            For i = 0 To ds1.Tables("document").Rows.Count - 1
                                Dim n As New ExpiredDoc
                                n.UserID = id
                                n.Title = .Rows(i).Item("name").ToString
                                n.ExpireDate = DateTime.ParseExact(.Rows(i).Item("ExpiryDate").ToString.Replace("'", ""), "yyyy-MM-dd", CultureInfo.InvariantCulture)
                                lst.Add(n)
                            Next

                            ExpiredDocs.Add(id, lst)

                        End If


                    End If

                End With


            Catch ex As Exception

            End Try
            Try

                ' Rows are keyed by Master.mappedUserId rather than id. phoneNumber may hold
                ' several comma-separated numbers: "111,,222" adds two rows, because empty parts
                ' are skipped. The mobile number is added after the phone numbers.
                Me.MyNins._DsNins.Clear()
                Me.MyNins.DsCnumber.Clear()
                Me.MyNins.DsPhone.Clear()
                Dim Mob As String = ds1.Tables("user").Rows(0).Item("mobile").ToString
                Dim Phone As String = ds1.Tables("user").Rows(0).Item("phoneNumber").ToString
                If Phone <> "" Then
                    Dim n As String() = Phone.Split(","c)
                    Try
                        For Each s In n
                            If s <> "" Then
                                MyNins.DsPhone.AddDsPhoneRow(Master.mappedUserId, s, "Phone Number")
                                MyNins._DsNins.AddDsNinsRow(Master.mappedUserId, s, "Phone Number", "")

                            End If

                        Next
                    Catch ex As Exception

                    End Try

                End If
                If Mob <> "" Then
                    MyNins.DsPhone.AddDsPhoneRow(Master.mappedUserId, Mob, "Mobile Number")
                    MyNins._DsNins.AddDsNinsRow(Master.mappedUserId, Mob, "Mobile Number", "")
                End If


            Catch ex As Exception

            End Try


            Try

                Me.MyNins.DsGroups.Clear()
                With ds1.Tables("groupMember")
                    If ds1.Tables.Contains("groupMember") Then
                        For i = 0 To ds1.Tables("groupMember").Rows.Count - 1
                            ' Each group row records the member, its full name, suffix, the ID it
                            ' duplicates and its margin flag. FillLinkedUsers_old reads these
                            ' rows.
                            Dim duplicateOfUserId = .Rows(i).Item("duplicateOfUserId").ToString
                            Me.MyNins.DsGroups.AddDsGroupsRow(.Rows(i).Item("groupUserID").ToString, .Rows(i).Item("groupUserFullName").ToString, .Rows(i).Item("nameSuffix").ToString, duplicateOfUserId, .Rows(i).Item("allowMargin").ToString)
                        Next

                    End If

                End With


            Catch ex As Exception

            End Try
            Try


                With ds1.Tables("userMarketDataItem")
                    If ds1.Tables.Contains("userMarketDataItem") Then

                        ' The client's Arabic name is added first, and only when a
                        ' userMarketDataItem section exists.
                        If ArbNme <> "" Then
                            MyNins._DsNins.AddDsNinsRow(Master.mappedUserId, ArbNme, "Client Name", "")
                        End If

                        For i = 0 To ds1.Tables("userMarketDataItem").Rows.Count - 1
                            Dim fieldDesc As String = .Rows(i).Item("fieldDesc").ToString
                            Dim fieldValue As String = .Rows(i).Item("fieldValue").ToString
                            Dim marketId As String = .Rows(i).Item("marketId").ToString
                            ' Any field whose description contains "Margin" is relabelled "Has
                            ' Margin User" and skipped when its value is "0". The equality test
                            ' also catches case variants of "MappedMarginUserID" that the
                            ' case-sensitive Contains misses. Other fields are skipped when empty.
                            If fieldDesc = "MappedMarginUserID" Or fieldDesc.Contains("Margin") Then
                                If fieldValue <> "0" Then
                                    MyNins._DsNins.AddDsNinsRow(Master.mappedUserId, fieldValue, "Has Margin User", marketId)
                                End If
                            Else
                                If fieldValue <> "" Then
                                    MyNins._DsNins.AddDsNinsRow(Master.mappedUserId, fieldValue, fieldDesc, marketId)
                                End If
                            End If

                        Next
                    End If
                End With

            Catch ex As Exception

            End Try


            Try
                UltraNins.DataSource = Me.MyNins._DsNins
            Catch ex As Exception

            End Try

            If UserType = "broker" Then
                Try
                    UserIDName.Clear()
                    ' Only brokers get linked accounts. When an ID repeats, its full name is
                    ' replaced by the last row's value.
                    If ds1.Tables.Contains("accounts") Then
                        For i = 0 To ds1.Tables("accounts").Rows.Count - 1
                            With ds1.Tables("accounts")
                                If Not UserIDName.ContainsKey(.Rows(i).Item("userId").ToString) Then
                                    UserIDName.Add(.Rows(i).Item("userId").ToString, .Rows(i).Item("fullName").ToString)
                                Else
                                    UserIDName(.Rows(i).Item("userId").ToString) = .Rows(i).Item("fullName").ToString
                                End If
                            End With
                        Next

                    End If
                Catch ex As Exception

                End Try
                ' A link replaces the plain label whenever at least one linked account exists.
                If UserIDName.Count = 0 Then
                    lblUserID.Visible = True
                    lnkUserID.Visible = False
                Else
                    lblUserID.Visible = False
                    lnkUserID.Visible = True
                End If

            Else
                UserIDName.Clear()
                lblUserID.Visible = True
                lnkUserID.Visible = False
            End If

            '''Custodian
            SyncLock MyobjDtCustodian
                ' The table is cleared and refilled while locked on itself. Columns follow the
                ' AddDtCustodianRow argument order: 0 default, 1 custodianId, 2 marketId, 3
                ' englishName, 4 arabicName, 5 user ID. Default, market and user ID are hidden,
                ' and so is the name column for the language not in use.
                Try
                    Me.MyobjDtCustodian.Clear()
                    If ds1.Tables.Contains("custodian") Then
                        For i = 0 To ds1.Tables("custodian").Rows.Count - 1
                            With ds1.Tables("custodian")
                                Me.MyobjDtCustodian.AddDtCustodianRow(.Rows(i).Item("default"), .Rows(i).Item("custodianId"), .Rows(i).Item("marketId"), .Rows(i).Item("englishName"), .Rows(i).Item("arabicName"), id)
                            End With
                        Next
                        Me.MyobjDtCustodian.Columns(1).Caption = "ID"
                        Me.MyobjDtCustodian.Columns(4).Caption = "Name"
                        Me.MyobjDtCustodian.Columns(3).Caption = "Name"

                        Me.MyobjDtCustodian.Columns(0).ColumnMapping = MappingType.Hidden
                        Me.MyobjDtCustodian.Columns(2).ColumnMapping = MappingType.Hidden
                        Me.MyobjDtCustodian.Columns(5).ColumnMapping = MappingType.Hidden
                        If Lang = 0 Then
                            Me.MyobjDtCustodian.Columns(4).ColumnMapping = MappingType.Hidden
                        Else
                            Me.MyobjDtCustodian.Columns(3).ColumnMapping = MappingType.Hidden
                        End If
                    End If
                Catch ex As Exception
                End Try
            End SyncLock
            Try
                If UserType = "broker" Then
                    UltraTabControl1.SelectedTab = UltraTabControl1.Tabs("user")
                End If
            Catch ex As Exception

            End Try
            catchname(user1)
            If isModifying = False Then
                ' The keys are copied into a new list before Task.Run, so the background work does
                ' not enumerate UserIDName while later calls clear or refill it.
                Dim linkedIds As New List(Of String)(UserIDName.Keys)
                Task.Run(Sub() FillLinkedUsers(linkedIds))

            Else
                UserIDName.Clear()
                lblUserID.Visible = True
                lnkUserID.Visible = False
            End If
            Return UserName
        Catch ex As Exception
            ' Any unexpected failure triggers BroadCastBackRequest and yields "".
            BroadCastBackRequest()
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Runs on a thread-pool thread. It replaces myLinkedUser with a fresh object and adds each
    ''' linked ID to it; failures are swallowed.
    ''' </summary>
    Private Sub FillLinkedUsers(ids As List(Of String))
        Try
            myLinkedUser = New LinkedUser
            For Each s In ids
                myLinkedUser.AddNew(s)
            Next
        Catch ex As Exception

        End Try

    End Sub

    Private Sub FillLinkedUsers_old2()
        Try
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Builds a two-way adjacency map from DsGroups. For a row with DuplicateOfUserId "100" and
    ''' groupUserID "200", the map gets 100→[200] and 200→[100]. The forward link is added only when
    ''' Val(k1) &gt; 0, but the reverse link is always added, so k1 "" gives 200→[""].
    ''' </summary>
    Private Sub FillLinkedUsers_old()
        Try

            If MyNins.DsGroups.Rows.Count > 0 Then
                ListOfLinkedUsers.Clear()
                Dim j As Integer = 0
                For i = 0 To MyNins.DsGroups.Rows.Count - 1
                    Dim k1 As String = MyNins.DsGroups.Rows(i).Item("DuplicateOfUserId").ToString
                    Dim k2 As String = MyNins.DsGroups.Rows(i).Item("groupUserID").ToString
                    If Not ListOfLinkedUsers.ContainsKey(k1) And Val(k1) > 0 Then
                        Dim newLst As New List(Of String)
                        newLst.Add(k2)
                        ListOfLinkedUsers.Add(k1, newLst)

                    ElseIf Val(k1) > 0 Then ' update KY linked with New user id
                        Dim lst = ListOfLinkedUsers(k1)
                        If lst IsNot Nothing And Not lst.Contains(k2) Then
                            lst.Add(k2)
                        End If
                    End If

                    'if not contain (2008-23)
                    If Not ListOfLinkedUsers.ContainsKey(k2) Then
                        Dim newLst As New List(Of String)
                        newLst.Add(k1)
                        ListOfLinkedUsers.Add(k2, newLst)
                    Else 'if contain (2035-0)
                        Dim lst = ListOfLinkedUsers(k2)
                        If lst IsNot Nothing And Not lst.Contains(k1) Then
                            lst.Add(k1)
                        End If
                    End If

                    ' Fills in a member's full name only when it is not already known; existing
                    ' entries are left unchanged.
                    If Not UserIDName.ContainsKey(k2) Then
                        UserIDName.Add(k2, MyNins.DsGroups.Rows(i).Item("groupUserFullName").ToString)
                    End If

                Next

            Else
                ' No group rows at all means nothing is linked; the user is told and the map is
                ' left as it was.
                MessageBox.Show("No User Selected or No Linked Users defined for this user.")
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Attaches the comments tooltip to PicUserComments, replacing any tooltip set earlier; errors
    ''' are swallowed.
    ''' </summary>
    Private Sub SetUpUserCommentsToolTip(ByVal userComments As String)
        Try


            Dim info As New UltraToolTipInfo("", ToolTipImage.Info, userComments, DefaultableBoolean.True)
            ' Overrides the Info image passed to the constructor.
            info.ToolTipImage = ToolTipImage.Exclamation
            info.Appearance.BackColor = Color.LightSeaGreen
            info.Appearance.BackColor2 = Color.Navy
            info.Appearance.BackGradientStyle = GradientStyle.ForwardDiagonal
            info.Appearance.ForeColor = Color.White
            info.Tag = "UserComment"
            UltraToolTipManager1.SetUltraToolTip(Me.PicUserComments, info)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns "" whatever the input, so callers always receive an empty string.
    ''' </summary>
    Public Function ReadSubUser(ByVal id As String) As String
        Try
            Return ""


        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class


End Namespace
