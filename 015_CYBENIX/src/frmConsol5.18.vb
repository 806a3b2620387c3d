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
    ''' finishes. Completion is reported through allDone and doExecuteorderRESTDone.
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
            ' The continuation is attached before Start, so doExecuteorderRESTDone runs after
            ' doExecuteorderREST ends, whether it completes or faults.
            Dim t1 As Task = t.ContinueWith(AddressOf doExecuteorderRESTDone)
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




End Class
End Namespace
