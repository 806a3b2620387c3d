' Fills the custodian drop-down for the market picked in the symbol selector, and fetches, parses
' and applies per-user balance and portfolio replies from the server. FillCustodian filters the
' shared custodian table to rows for the selected market and binds the result through
' FormatCustodian. It then restores or defaults the selection and hands off to
' CalledFromClosingPostionTab when the form was opened from a position. doCheckBalances fetches a
' user's balance reply and passes it to doBL as an "OL|userid|reply" line. doBL splits that line
' and has BulidBalance attach cached user and sub-user names before ApplyBalanceReply receives it.
' Text comparison mode makes plain string = and InStr case-insensitive in this file unless a call
' says otherwise.
Option Compare Text

Imports System.ServiceModel
Imports System.Xml
Imports System.Net.Mail
Imports System.Collections
Imports AxInterop.SHDocVw
Imports System.Collections.Generic
Imports System.Data.SqlClient

Imports System.Threading.Thread
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Shared
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win.UltraWinGrid.DocumentExport
Imports CYBENIX.ChartFX.WinForms
Imports CYBENIX.ChartFX.WinForms.Adornments
Imports CYBENIX.ChartFX.WinForms.Annotations
Imports CYBENIX.ChartFX.WinForms.Customization
Imports Infragistics
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinTabbedMdi.TabbedMdiManager

Namespace CYBENIX
Partial Public Class frmConsol5
    Inherits System.Windows.Forms.Form

#Region " Delegates "

#End Region


#Region "Custodian"

    Public Sub FillCustodian()
        If isclosed Then
            Exit Sub
        End If

        Try

            ' Without typed symbol text or a selected row there is nothing to filter, and the
            ' custodian combo is left as it was.
            If (cbSymbols.UltraTextEditor1.Text = "") Then Exit Sub
            If cbSymbols.Selected_Row Is Nothing Then Exit Sub
            ' A negative index means no real data row is picked, so the combo is disabled but its
            ' text is kept.
            If cbSymbols.Selected_Row.Index < 0 Then
                CboCustodian.Enabled = False
                Exit Sub

            End If


            Dim have_cust As Boolean
            Dim symbol As String

            Dim No_Cust As Boolean = True
            Dim MyAllowedSymbols As New Generic.List(Of String)

            Dim tmpDtcus As New DsCustodian.DtCustodianDataTable
            ' The MarketID cell is the value matched against the third column (index 2) of each
            ' custodian row.
            symbol = cbSymbols.Selected_Row.Cells("MarketID").Value
            Dim ExchangeIdvalue = cbSymbols.UltraTextEditor1.Text.Trim
            Dim sectype As String

            sectype = cbSymbols.Selected_Row.Cells("TickerID").Value
            have_cust = False

            ' With no custodian data loaded at all, the combo is cleared and disabled before any
            ' locking or binding.
            If (MyobjDtCustodian.Rows.Count = 0) Then
                CboCustodian.Text = ""
                CboCustodian.Enabled = False
                Exit Sub
            End If
            ' BeginUpdate is paired with EndUpdate on both the copy-error exit and the normal
            ' path, so painting resumes before the lock is left.
            SyncLock CboCustodian
                CboCustodian.BeginUpdate()
                Try
                    ' ImportRow copies matching rows into a separate table, so binding and row
                    ' removal below work on copies, not on MyobjDtCustodian.
                    For Each rw As DataRow In MyobjDtCustodian.Rows
                        If rw.Item(2) = symbol Then
                            tmpDtcus.ImportRow(rw)
                        End If
                    Next

                Catch ex As Exception
                    Master.Logger("TradeStation", Now, " Error in FillCustodian in Console :: " & ex.ToString)
                    CboCustodian.EndUpdate()
                    Exit Sub
                End Try

                If (tmpDtcus.Rows.Count = 0) Then
                    CboCustodian.Text = ""
                    No_Cust = True

                End If

                Try
                    ' have_cust becomes True when at least one copied row matches the symbol;
                    ' No_Cust is derived from it below.
                    For Each rw As DataRow In tmpDtcus.Rows
                        If rw.Item(2) = symbol Then
                            have_cust = True
                        Else

                            tmpDtcus.Rows.Remove(rw)

                        End If


                    Next


                    If have_cust Then
                        No_Cust = False
                    Else
                        No_Cust = True
                    End If


                    If No_Cust Then
                        CboCustodian.Text = ""
                        CboCustodian.Enabled = False

                    Else
                        ' When the refresh was not caused by a user change, the current text is
                        ' saved so the else branch below can put it back after rebinding.
                        If userchangedForCustodians = False Then
                            Try
                                lastSymbolSelectedForCus = CboCustodian.Text
                            Catch ex As Exception

                            End Try
                        End If
                        CboCustodian.Enabled = True
                        ' Binding replaces the combo's rows; the display member follows
                        ' Master.Lang, where "0" gives English names and any other value gives
                        ' Arabic.
                        CboCustodian.DataSource = FormatCustodian(tmpDtcus)

                        If Master.Lang = "0" Then
                            CboCustodian.DisplayMember = "englishName"
                        Else

                            CboCustodian.DisplayMember = "arabicName"

                        End If
                        CboCustodian.ValueMember = "id"
                        ' Columns 0, 2 and 5 are hidden and column 1 is shown as ID; of columns 3
                        ' and 4, only the one for the current language stays visible.
                        CboCustodian.DisplayLayout.Bands(0).Columns(0).Hidden = True
                        CboCustodian.DisplayLayout.Bands(0).Columns(2).Hidden = True
                        CboCustodian.DisplayLayout.Bands(0).Columns(5).Hidden = True

                        CboCustodian.DisplayLayout.Bands(0).Columns(1).Header.Caption = "ID"
                        CboCustodian.DisplayLayout.Bands(0).Columns(4).Header.Caption = "الإسم"
                        CboCustodian.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Name"

                        If Master.Lang = 0 Then
                            CboCustodian.DisplayLayout.Bands(0).Columns(4).Hidden = True
                        Else
                            CboCustodian.DisplayLayout.Bands(0).Columns(3).Hidden = True
                        End If

                        ' After a user change, the default is the first row whose first cell
                        ' equals "1", or row 0 when none does; rows with first cells 0, 0, 1 pick
                        ' index 2.
                        If userchangedForCustodians = True Then
                            Dim custindex = 0

                            For i = 0 To CboCustodian.Rows.Count - 1

                                If CboCustodian.Rows(i).Cells(0).Value = "1" Then

                                    custindex = i
                                    Exit For
                                End If

                            Next
                            If CustSelectedFirstTime = False Then

                                ' When opened from a position with a custodian name supplied, that
                                ' name is set as text instead of selecting the default row.
                                If CalledFromPos And CalledCust.Length > 0 Then

                                    CboCustodian.Text = CalledCust
                                Else
                                    CboCustodian.SelectedRow = CboCustodian.Rows(custindex)

                                End If
                            Else

                            End If

                            ' Resetting the flag makes the next refresh restore the remembered
                            ' text instead of picking the default again.
                            userchangedForCustodians = False

                        Else
                            CboCustodian.Text = lastSymbolSelectedForCus
                        End If

                    End If

                Catch ex As Exception
                    Master.Logger("TradeStation", Now, " Error in FillCustodian in Console :: " & ex.ToString)
                End Try
                CboCustodian.EndUpdate()
            End SyncLock

            Try
                ' This runs after the lock is released, so the closing-position handler sees the
                ' rebound combo; its errors are swallowed.
                If CalledFromPos = True Then

                    CalledFromClosingPostionTab(qtyFromPos, CustFromPos)

                End If
            Catch ex As Exception

            End Try
        Catch ex As Exception
            Master.Logger("TradeStation , FillCustodian ", Now, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Sets captions and hides columns through ColumnMapping on the given table and returns that
    ''' same table object; while the form is closed it returns Nothing.
    ''' </summary>
    Function FormatCustodian(ByVal DtCust As DsCustodian.DtCustodianDataTable) As DsCustodian.DtCustodianDataTable
        If isclosed Then
            Exit Function
        End If

        ' Columns 3 and 4 both get the caption Name; the language check below hides whichever one
        ' is not for the current language.
        DtCust.Columns(1).Caption = "ID"
        DtCust.Columns(4).Caption = "Name"
        DtCust.Columns(3).Caption = "Name"

        DtCust.Columns(0).ColumnMapping = Data.MappingType.Hidden
        DtCust.Columns(2).ColumnMapping = Data.MappingType.Hidden
        DtCust.Columns(5).ColumnMapping = Data.MappingType.Hidden

        If Master.Lang = 0 Then
            DtCust.Columns(4).ColumnMapping = Data.MappingType.Hidden
        Else
            DtCust.Columns(3).ColumnMapping = Data.MappingType.Hidden
        End If
        FormatCustodian = DtCust

    End Function

#End Region

#Region "210311"

    Public Sub doCheckBalances(ByVal userid As String, Optional ByVal force As Boolean = False)


        If Master.LoadingSetting Then Exit Sub

        ' An empty id and a single space are rejected; longer whitespace ids pass and are trimmed
        ' only for lookups.
        If userid = "" Or userid = " " Then Exit Sub

        excutingBalancecs = True
        Dim data As New CYBENIX.Master.userData
        Try

            Master.BalanceCheckIsExecuting = True

            data.UserId = userid
            data.Username = UserIdVsUserName(Trim(userid))
            data.subUsers = UserIdVsUserSubNames(Trim(userid))

            ' The untrimmed user id goes into the query string, and the whole URL is the key of
            ' the in-flight guard below.
            Dim SndBalanceCheckURL As String = Master.ServerPath & "/api/UserBalancesPortfolioAPI3.php?outputType=xml&userId=" & userid
            GetTriggers()

            ' MyBalancesURLHash holds URLs whose request is pending, so a second call for the same
            ' user returns at once.
            If (MyBalancesURLHash.ContainsKey(SndBalanceCheckURL)) Then
                Exit Sub
            Else
                MyBalancesURLHash.Add(SndBalanceCheckURL, 1)
            End If
            Dim balanceStr As String = Master.GetSKPage(SndBalanceCheckURL, False, "", 0, "", "", "", 5000, False, False)


            ' A numeric reply or one under 10 characters counts as no data: the guard entry is
            ' removed and Exit Try skips applying and caching.
            If IsNumeric(balanceStr) Then
                MyBalancesURLHash.Remove(SndBalanceCheckURL)
                Exit Try
            ElseIf balanceStr.Length < 10 Then
                MyBalancesURLHash.Remove(SndBalanceCheckURL)
                Exit Try
            Else
                ' The wrapper puts the user id in field 1 and the reply in field 2 for doBL.
                doBL("OL|" & userid & "|" & balanceStr)
            End If
            If Master.hsCache.ContainsKey(Trim(userid)) Then
                Master.hsCache(Trim(userid)) = balanceStr
            Else
                Master.hsCache.Add(Trim(userid), balanceStr)
            End If
            ' Removing the entry lets the next check for this user go ahead.
            MyBalancesURLHash.Remove(SndBalanceCheckURL)
        Catch ex As Exception

            ' Any failure, including one rethrown by doBL, empties the whole guard and releases
            ' the pending entries of every user.
            MyBalancesURLHash.Clear()
        End Try

        ' Success, the no-data exits and the catch all reach here, so the busy flags and
        ' last-check time are updated in each of those cases.
        excutingBalancecs = False
        Master.BalanceCheckIsExecuting = False
        Master.LastBalanceCheckTime = Now
    End Sub
    Public Sub doBL(ByVal strin As String, Optional ByVal forec As Boolean = True)

        Try
            Dim tmparr As String() = strin.Split("|")
            ' Binary compare makes this LOGOUT test case-sensitive, unlike the file's default;
            ' after logout the reply is still applied.
            If InStr(strin, "LOGOUT", CompareMethod.Binary) > 0 Then
                Master.objMasterAPIConnection.logout()
            End If
            ' A fixed notice fragment that the server may prepend is stripped before splitting
            ' again, so it cannot shift the fields.
            strin = strin.Replace("<br />" & vbLf & "<b>Notice</b>:  Undefined variable: userId in <b>C:\inetpub\brokerage_app\wwwroot\API\UserBalancesPortfolioAPI3.php</b> on line <b>88</b><br />", "")
            tmparr = strin.Split("|")


            ' For "OL|42|<xml>", field 1 "42" is the user id and field 2 "<xml>" the portfolio;
            ' text after a further pipe in the reply is dropped.
            ApplyBalanceReply(BulidBalance(tmparr(2), tmparr(1)), forec)

        Catch ex As Exception
            Master.Logger("TradeStation", Now, " Error in doBL in Console :: " & ex.ToString)
            ' Rethrown after logging so the caller's catch clears its request guard.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Builds a userData from cached user and sub-user names, loading them through getUserName or
    ''' ReadSubUser when the trimmed id is not cached; any exception returns Nothing.
    ''' </summary>
    Private Function BulidBalance(ByVal tmpstr As String, ByVal userid As String) As CYBENIX.Master.userData

        Dim data2 As New CYBENIX.Master.userData
        Try

            data2.UserId = userid
            If MyUserIdVsUserName.ContainsKey(Trim(userid)) Then
                data2.Username = MyUserIdVsUserName(Trim(userid)).ToString
            Else

                Dim usernaem As String = getUserName(userid)
                data2.Username = MyUserIdVsUserName(Trim(userid)).ToString


            End If

            If MyUserIdVsUserSubNames.ContainsKey(Trim(userid)) Then
                data2.subUsers = MyUserIdVsUserSubNames(Trim(userid)).ToString
            Else
                ReadSubUser(userid)
                data2.subUsers = MyUserIdVsUserSubNames(Trim(userid)).ToString
            End If

            data2.subUsers = MyUserIdVsUserSubNames(Trim(userid)).ToString
            ' The reply text is stored unparsed as the portfolio.
            data2.Portfoilio = tmpstr

            Return data2


        Catch ex As Exception

            Exit Function

        End Try

    End Function

#End Region

End Class
End Namespace
