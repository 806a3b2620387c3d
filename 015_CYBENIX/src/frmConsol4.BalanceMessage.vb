' Handles a pipe-separated balance reply: it logs out through the master API connection when the
' reply contains LOGOUT, then builds a user data record from the second and third fields and
' passes it to ApplyBalanceReply. The display name comes from the MyUserIdVsInvestorName cache, or
' from getUserName otherwise.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinDock
Imports Infragistics.Win.UltraWinTabControl
Imports System.Data.SqlClient
Imports Commons
Imports Microsoft.Office
Imports ModMain
Imports System.Drawing.Color
Imports Microsoft.Office.Interop
Imports Infragistics.Win.UltraWinMaskedEdit
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Shared
Imports Infragistics.Win.Printing
Imports System.Windows
Imports System.Windows.Forms
Imports System.IO.Ports

Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form


    Public Sub doBL(ByVal strin As String, Optional ByVal forec As Boolean = True, Optional ByVal url As String = "")


        Try
            ' Strips a fixed PHP notice block before splitting, so its text cannot end up inside
            ' the pipe-separated fields.
            strin = strin.Replace("<br />" & vbLf & "<b>Notice</b>:  Undefined variable: userId in <b>C:\inetpub\brokerage_app\wwwroot\API\UserBalancesPortfolioAPI3.php</b> on line <b>88</b><br />", "")
            Dim myArr() As String = strin.Split("|"c)
            If InStr(strin, "LOGOUT") > 0 Then
                Master.objMasterAPIConnection.logout()
            End If

            ' Field 1 is the user id and field 2 the portfolio text; for example, "X|42|data"
            ' gives user 42. Any exception, including one from a reply with fewer than three
            ' fields, is swallowed after the logout check has already run.
            ApplyBalanceReply(BulidBalance(myArr(2), myArr(1)), forec, url)


        Catch ex As Exception

        End Try

    End Sub

    Private Function BulidBalance(ByVal tmpstr As String, ByVal userid As String) As Master.userData

        Dim objUserdata As Master.userData
        Dim fss As Master.userData

        Try
            fss.UserId = userid

            If MyUserIdVsInvestorName.ContainsKey(Trim(userid)) Then
                fss.Username = MyUserIdVsInvestorName(Trim(userid)).ToString
            Else

                Dim mynm As String = Me.getUserName(userid)
                ' On this reply, the record comes back with only UserId set.
                If mynm.Contains("You are not authorized to transact on behalf of account") Then
                    Return fss
                End If
                ' The cache is checked again here, and a cached name takes precedence over the
                ' name returned by getUserName.
                If MyUserIdVsInvestorName.ContainsKey(Trim(userid)) Then
                    fss.Username = MyUserIdVsInvestorName(Trim(userid)).ToString
                Else
                    fss.Username = mynm
                End If
            End If

            fss.Portfoilio = tmpstr

            objUserdata = fss
            Return objUserdata
        Catch ex As Exception
            Throw
        End Try

dontproceedfurther:
        Return objUserdata

    End Function

End Class
End Namespace
