' ReloadAll empties the cached market, ticker, symbol, watchlist and user tables, then refills
' them through reading methods on the open login form. It then rebuilds custom watchlists from the
' all.WL file, refreshes console symbols, queues a menu rebuild on the UI thread, reloads open
' watchlist windows and calls SendReloadAll last. The later stages each sit in their own empty
' handler, so a failure there does not stop the stages after it. A failure while reading tables
' goes to the outer handler, after the tables were already cleared.
Option Compare Text

Imports Telerik.WinControls
Imports Newtonsoft.Json
Imports WIE2
Imports ZalriVio
Imports System.IO
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports System.Threading
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinToolbars
Imports TheArabicWindowsKeyboard
Imports Infragistics.Win.UltraWinStatusBar
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Microsoft.VisualBasic.EventStatics
Imports System.Runtime.InteropServices
Imports System.Threading.Tasks

Namespace CYBENIX
Partial Public Class frmNewMaster3
    Inherits System.Windows.Forms.Form

    Public Async Function ReloadAll() As Task
        ' Cleared outside the Try, so hsh is emptied even if the rest fails.
        hsh.Clear()
        Try
            Dim objfrm As frmLognew
            ' If the login form is not open, Item returns Nothing and the first call on objfrm
            ' throws into the outer handler, leaving the cleared tables empty.
            objfrm = My.Application.OpenForms.Item(frmLognew.Name)
            ObjDsAll.DtMarkets.Clear()
            ObjDsAllDR.DtMarkets.Clear()
            objAllTicker.DtMKT.Clear()
            objAllTicker.DtTickers.Clear()
            objAllTickerDR.DtTickers.Clear()
            ObjDsAll.DtSymbols.Clear()
            ObjDsAll.DsSymbolsX.Clear()
            ObjDsAll.DtWatchlistDs.Clear()
            objfrm.ReadDATAFromNORVAREL()
            objfrm.GetFeedOptions()
            objfrm.ReadingMktValidities()
            objfrm.ReadMktInsructions()
            objfrm.ReadSecurityTypes()
            objfrm.ReadMktCustodian()
            objfrm.ReadMktOrderSource()
            ' Option Compare Text makes this test case-insensitive, so "Broker" also takes this
            ' branch.
            If UserType = "broker" Then
                objfrm.ReadBrokerUsers()
            Else
                objAllTicker.DtUsers.Clear()
                ObjDsAll.DtUserGroup.Clear()
                objSubUsers.DtUsers.Clear()
                UserIdVsUserName.Clear()
                objfrm.ReadUserGroupList()
            End If
            Try
                MyCuWL.Clear()
                ' Creating the folder does not create all.WL. If the file is missing, ReadAllText
                ' throws and the empty handler leaves MyCuWL empty.
                If Directory.Exists(SetFolder & "WLCustome") = False Then
                    Directory.CreateDirectory(SetFolder & "WLCustome")
                End If
                Dim wlcustomelist As String = File.ReadAllText(SetFolder & "WLCustome\all.WL")
                ' Each piece loses any leftover line feed and is upper-cased, so a file holding
                ' "us" and "gcc" on two lines adds US and GCC.
                Dim wllist() As String = wlcustomelist.Split(vbCrLf)
                For i As Integer = 0 To wllist.Length - 1
                    Dim wl As String = wllist(i)
                    wl = wl.Replace(vbLf, "")
                    wl = wl.ToUpper
                    ' Blank lines and the empty piece after a trailing newline are skipped.
                    If Len(wl) > 0 Then
                        ' Any exception in this loop, for example from an Add, jumps to the empty
                        ' handler, and the remaining entries are skipped without notice.
                        MyCuWL.Add(wl, 1)
                        WatchList1.CboWl.BeginUpdate()
                        WatchList1.AddMarketToMenu(wl, wl)
                        ' A custom watchlist has no separate full name, so its name is stored as
                        ' both key and value in each map.
                        MktsVsMKTFullName.Add(wl, wl)
                        MKtsVsMKTFullArName.Add(wl, wl)
                        WatchList1.CboWl.EndUpdate()
                    End If
                Next
            Catch ex As Exception
            End Try
            Try
                FillConsoleSymbols()
            Catch ex As Exception

            End Try
            updateWLv = True
            ' UpdateMenu is queued on the UI thread, so Updating is set to False before the menu
            ' is rebuilt.
            Me.BeginInvoke(New System.Action(Sub()
                                                 Call UpdateMenu()
                                             End Sub))

            Updating = False
            Try
                ' Only client users refresh their user info here, and any failure is ignored.
                If UserType = "client" Then
                    objMasterAPIConnection.GetUserInfo(tmpUserID, False)
                End If
            Catch ex As Exception
            End Try

            Try
                For Each form In Me.MdiChildren
                    ' The Tag test is also case-insensitive; matching children are treated as
                    ' FrmNewWatchlist.
                    If form.Tag = "WL" Then
                        Dim frm As FrmNewWatchlist = form
                        frm.WatchList1.NewLoading()
                    End If
                Next
            Catch ex As Exception
            End Try
            ' Connected parts are notified only after the open watchlists have started reloading.
            Call SendReloadAll()
        Catch ex As Exception
            ' Shows the full exception text, including the stack trace.
            MsgBox(ex.ToString)
        End Try

    End Function

End Class

End Namespace
