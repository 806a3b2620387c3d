' Prepares the trading console form and can jump to its orders tab to edit one order. SetUpConsole
' attaches or detaches a Windows console and passes the same connection and user settings to the
' two market-data components, one after the other, on background threads. It then closes the form
' when trading is disabled, or sets up grids, event handlers and user-selection controls according
' to the user type. GoToOrdersTab_ModifyMode waits for the grouped grid to show rows before it
' selects the Orders tab and filters to one order. Option Compare Text makes the string =
' comparisons here case-insensitive, so "Broker" matches "broker".
Option Compare Text

Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.IO.Ports
Imports System.Math
Imports System.Threading
Imports System.Data.SqlClient
Imports System.DirectoryServices
Imports Infragistics.Win.UltraWinChart
Imports Infragistics.Win.UltraWinChart.ChartInteraction
Imports Infragistics.UltraChart
Imports Infragistics.UltraChart.Data
Imports Infragistics.UltraChart.Core
Imports Infragistics.UltraChart.Shared
Imports Infragistics.UltraChart.Core.Layers
Imports Infragistics.UltraChart.Core.Primitives
Imports Infragistics.UltraChart.Resources
Imports Infragistics.UltraChart.Resources.Appearance
Imports Infragistics.UltraChart.Data.JSON
Imports Infragistics.Win.UltraMessageBox
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win.UltraWinGrid
Imports Excel = Microsoft.Office.Interop.Excel
Imports TallelioUtils
Imports TheTrader
Imports QuoteConnection
Imports Infragistics.Win.Misc
Imports System.Windows.Threading
Imports System.Threading.Tasks
Imports System.Windows.Forms
Imports log4net
Imports winHorzantalTogle.UserControl1
Imports ZalriVio.MyEnums
Imports Newtonsoft.Json
Imports System.Security.Cryptography
Imports System.Data.DataTableExtensions

Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form

    Public Async Sub GoToOrdersTab_ModifyMode(orderId As String)
        Try
            ' Nothing happens unless the form is in modify mode and both the grouped grid and the
            ' order id exist. Any exception during the wait, the tab switch or the filter silently
            ' ends the call.
            If isModifying AndAlso Me.IgroupConsol2 IsNot Nothing AndAlso orderId IsNot Nothing Then

                'wait until the grid has rows
                Do While Me.IgroupConsol2.iGridgrouped.Rows.FilteredInNonGroupByRowCount = 0
                    ' The wait runs on the thread pool, so the UI stays responsive while this
                    ' polls every 555 ms until rows are shown.
                    Dim emptySub As New Action(Sub() System.Threading.Thread.Sleep(555))
                    Await Task.Run(emptySub)
                Loop

                ' The tab is selected only after rows are visible, so DoFilterForModify runs
                ' against a populated grid.
                Me.UltraTabControl2.Tabs("Orders").Selected = True

                Me.DoFilterForModify(orderId)
            End If
        Catch ex1 As Exception

        End Try
    End Sub

    Private Async Sub SetUpConsole()
        Try
            If RunTradeConsoleWithCommandConsole Then
                ' Create a new console (Windows Standard)
                AllocConsole()
            Else
                ' hide console if any
                FreeConsole()
            End If
        Catch ex As Exception ' kernel32 is Windows only
        End Try

        Try
            ' Each SetData is awaited before the next one starts, so Mdp1 is set up only after
            ' SuperMDP1 finishes or fails. A failure is logged and does not stop the rest of the
            ' setup.
            Await Task.Run(Sub()
                               SuperMDP1.SetData(StreamServer, StreamPort, Master.ServerPath, NORVARELExtream.PHPSK, Master.UserName, PublicDiff.pass, Master.UserType, MyTickers.ToList, Master.MyMarkets)
                           End Sub)
        Catch ex As Exception
            Logger("Consol: SuperMDP1 SetData   ", Now, ex.Message)
        End Try

        Try
            Await Task.Run(Sub()
                               Mdp1.SetData(StreamServer, StreamPort, Master.ServerPath, NORVARELExtream.PHPSK, Master.UserName, PublicDiff.pass, Master.UserType, MyTickers.ToList, Master.MyMarkets)
                           End Sub)
        Catch ex As Exception
            Logger("Consol: Mdp1 SetData   ", Now, ex.Message)
        End Try

        ' This check comes after both feeds are set up, so a disabled session still runs the feed
        ' setup before the form closes.
        If IsTradingDisabled Then
            Me.Close()
            Return
        End If


        Me.UltraGrid2.CreationFilter = TheSortIndicatorRemover
        Me.Holding.CreationFilter = TheSortIndicatorRemover


        sock.MKT = "Chart"
        sock.IsRealTimeWatchlist = True

        Try

            AddHandler Master.GoBack, AddressOf SetBack
            AddHandler Master.GoFront, AddressOf SetFront

            PictureBox1.Cursor = Cursors.Hand


            txtqty.Tag = "1"

            If Master.UserType = "broker" Then

                PictureBox1.Visible = True
                lblname1.Visible = True

                Try
                    Dim lastSelectedClient As String = lastSelectedUser
                Catch ex As Exception

                End Try

            Else

                cboOrders.Visible = False
                lblSource.Visible = False

            End If

            If Master.UserType = "client" Then

                cboUsers.Visible = True
                txtUName.Visible = False

                lblname1.Visible = False
                If Not Me.isModifying Then
                    If ObjDsAll.DtUserGroup.Rows.Count > 0 Then
                        For i = 0 To ObjDsAll.DtUserGroup.Rows.Count - 1 'for each row

                            ' Column 0 becomes the item's value and column 1 its display text.
                            cboUsers.Items.Add(ObjDsAll.DtUserGroup.Rows(i)(0), ObjDsAll.DtUserGroup.Rows(i)(1))

                        Next

                        For i = 0 To ObjDsAll.DtUserGroup.Rows.Count - 1 'for each row


                            Dim txt As String = ObjDsAll.DtUserGroup.Rows(i)(0).ToString

                            ' The first character is dropped when Val reads it as 0, so "0457"
                            ' becomes "457". A non-digit first character also gives 0, so "A457"
                            ' becomes "457" as well.
                            If Val(Mid(txt, 1, 1)) = 0 Then
                                txt = Strings.Right(txt, Len(txt) - 1)
                            End If


                            ' On a match, the combo shows that row's display name and
                            ' txtUName_Leave is called directly with Nothing arguments, running
                            ' its logic for the mapped user without a real focus change.
                            If Master.mappedUserId = txt Then
                                cboUsers.Text = ObjDsAll.DtUserGroup.Rows(i)(1)
                                txtUName.Text = Master.mappedUserId
                                txtUName_Leave(Nothing, Nothing)
                            End If

                        Next
                    End If

                End If

            Else
                cboUsers.Visible = False
                txtUName.Visible = True
                Application.DoEvents()

            End If

        Catch ex As Exception
            Logger("Consol: Loading Function   ", Now, ex.Message)
        End Try
        Try

            ' Removing the handler before adding it keeps only one subscription if this setup runs
            ' more than once.
            RemoveHandler Master.ReflictTemplateToTabs, AddressOf UczPositions1.ReflictTemplateView
            AddHandler Master.ReflictTemplateToTabs, AddressOf UczPositions1.ReflictTemplateView

        Catch ex As Exception

        End Try

    End Sub

End Class
End Namespace
