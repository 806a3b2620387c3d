Imports ZalriVio.DSOrders
Imports NAudio.Wave
Imports CYBENIX.ZAGDS
Imports System.Data
Imports CYBENIX.ZAGDSTableAdapters
Imports System.Data.SqlClient
Imports CYBENIX.clsOrdersNew
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports Infragistics.Win.UltraWinToolbars
Imports RegistryUtils
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors


Namespace CYBENIX
Partial Public Class frmConsol5
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The returned task completes once the order work has been started, not when the REST call
    ''' finishes. Completion is reported through allDone and OnOrderSubmitted.
    ''' </summary>
    Async Function DoRestinThread() As Task
        ' A closed form returns here without touching allDone or any control.
        If Me.isclosed = True Then
            Exit Function
        End If

        ' allDone stays False while a submission is in flight. Only the catch below sets it back
        ' to True.
        allDone = False
        Try
            Dim t As Task = New Task(AddressOf doExecuteorderREST)
            ' The continuation is attached before Start, so OnOrderSubmitted runs after
            ' doExecuteorderREST ends, whether it completes or faults.
            Dim t1 As Task = t.ContinueWith(AddressOf OnOrderSubmitted, TaskScheduler.FromCurrentSynchronizationContext())
            Dim taskcheck As TaskScheduler = TaskScheduler.FromCurrentSynchronizationContext()

            t.Start()
        Catch ex As Exception
            ' This catch sees only failures in creating or starting the task. Errors inside
            ' doExecuteorderREST stay on the task.
            Logger("TradeStation: cmd Sumbit  Function   ", Now, ex.ToString)
            txtqty.Text = ""
            txtPrice.Text = "0.00"
            txtValue.Text = 0
            lblmsg.Text = ""
            lblCom.Text = "0.00"
            chkMarketValue.Checked = False
            txtmax.Text = ""
            txtmin.Text = ""
            cbSymbols.Enabled = True
            txtqty.Focus()
            txtqty.SelectAll()
            cmdSubmit.Enabled = True
            allDone = True
        End Try

    End Function

    Public Delegate Sub CSubUserEventHandler(ByVal Dv As DataView)

    Public Delegate Sub LoadDelegate(ByVal dd As Object)
    Public Delegate Sub DsReadyEventHandler(ByVal Dv As DataTable)
    Public Delegate Sub dsReady2EventHandler(ByVal dv As DataTable)
    Public Delegate Sub runtxt(ByVal txt As Infragistics.Win.UltraWinEditors.UltraTextEditor)
    Public Delegate Sub nameReadyEventHandler(ByVal strName As String)

    Public Structure portdata

        Dim id As String
        Dim name As String
        Dim ds As DsObjects.DtCashNewDataTable
    End Structure
    Public Structure mystruct
        Dim id As String
        Dim dt As DsObjects.DtNewPortfDataTable

    End Structure




    ''' <summary>
    ''' Sends the order that cmdSubmit_Click prepared to PlaceOrderAPI.php and keeps the reply in Response
    ''' for OnOrderSubmitted. A limit odd lot sends apilimitamount, a limit round lot apiPrice, a
    ''' market order no price.
    ''' </summary>
    Private Sub doExecuteorderREST()
        Dim price As String = ""
        Dim oddLot As String = ""
        If Trim(cboOddlots.Text) = "Odd Lot" And cboOddlots.Visible = True Then oddLot = "&apiodd_lot=1"
        If Not chkMarketValue.Checked Then
            If oddLot <> "" Then
                price = "&apilimitamount=" & txtPrice.Text.Replace(",", "")
            Else
                price = "&apiPrice=" & txtPrice.Text.Replace(",", "")
            End If
        End If
        Response = Master.GetSKPage(Master.ServerPath & "/API/PlaceOrderAPI.php?apiOrderType=" & BuySell & "&apiUserId=" & CustomerNumber & "&apiTickerId=" & TickerId & "&apiExpiryDays=" & ExpireDay & "&apiQuantity=" & txtqty.Text & "&apiExpiryId=" & Expiry & "&apiInstructionId=" & Instruction & "&apiMinQuantity=" & txtmin.Text & "&apiMaxFloor=" & txtmax.Text & "&apiOrderSource=" & OrderSource & price & oddLot & subUserAccout & newMargin & "&apiCustodianId=" & custodian & IIf(txtStopPrice.Visible, "&apiStopPx=" & txtStopPrice.Text.Replace(",", ""), "") & "&token=" & token & BasketOrder & "&apiBasketRelease=" & MyBasketOption & "&apiExpiryTime=" & ExpTime, False, "", 0, "", "", "", 10000, False, False)
    End Sub

    ' The account's balances are checked once StartingAt has passed, then every 1200 ms until the form closes.
    Private Sub DoEveryBalanceCheck(ByVal state As Object)
        If IsDisposed Then Return
        If isclosed Then Return
        doCheckBalances(Trim(selectedUser), False)
        If isclosed = False Then DoItEveryXTimer.Change(1200, -1)
    End Sub


    ''' <summary>Reloads the quotes of a ticker list (",1234") through the connection manager off the UI thread.</summary>
    Private Class TickersThreads
        Public objfrmConnectionManager As FrmConnectionManager
        Public Sub ReloadthTickers(ByVal tickers As Object)
            objfrmConnectionManager.GetTickerWatchlist(CStr(tickers))
        End Sub
    End Class

End Class
End Namespace
