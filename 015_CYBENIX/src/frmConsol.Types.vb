' Defines the delegate signatures, data-carrying structures and one asynchronous submit wrapper
' used by frmConsol. RowData holds every quote field as text, and portdata and mystruct each pair
' an id with a typed DsObjects table. DoRestinThread checks isclosed, clears allDone and calls
' ok_Click; if that throws, it logs the error and resets the order entry controls.
Imports System.Data.SqlClient
Namespace CYBENIX
Partial Public Class frmConsol
    Inherits System.Windows.Forms.Form

    Public Delegate Sub CSubUserEventHandler(ByVal Dv As DataView)
    Public Delegate Sub DsReadyEventHandler(ByVal Dv As DataTable)
    Public Delegate Sub nameReadyEventHandler(ByVal strName As String)
    Public Delegate Sub LoadDelegate(ByVal dd As Object)
    Public Delegate Sub dsReady2EventHandler(ByVal dv As DataTable)
    ''' <summary>
    ''' Every field is a String, so prices, volumes and percentages must be parsed before any
    ''' arithmetic or comparison.
    ''' </summary>
    Public Structure RowData
        Public symbol As String
        Public SymbolAlias As String
        Public desc As String
        Public pClose As String
        Public High As String
        Public Low As String
        Public Bid As String
        Public BidVol As String
        Public Offer As String
        Public OfferVol As String
        Public cPrice As String
        Public Trades As String
        Public Percent As String
        Public mVolume As String
        Public mValue As String
        Public vChange As String
        Public TickerId As String
        Public AvgPrice As String
        Public Shares As String
        Public avgCost As String
        Public l52 As String
        Public h52 As String
        Public open As String
        Public limitup As String
        Public limitdown As String

    End Structure
    Public Delegate Sub runtxt(txt As Infragistics.Win.UltraWinEditors.UltraTextEditor)
    Public Structure portdata
        Public id As String
        Public name As String
        Public ds As DsObjects.DtCashNewDataTable
    End Structure
    Public Structure mystruct
        Public id As String
        Public dt As DsObjects.DtNewPortfDataTable
    End Structure

    ''' <summary>
    ''' Contains no Await, so the whole body runs synchronously on the caller's thread before the
    ''' returned Task completes.
    ''' </summary>
    Public Async Function DoRestinThread() As Task


        ' A closed form skips the submit and leaves allDone unchanged.
        If isclosed Then Return
        allDone = False
        Try
            ' ok_Click runs on the form's thread: it sends the order off that thread and schedules its
            ' handling of the reply on the form's synchronization context, which a task has none of.
            ok_Click()

        Catch ex As Exception
            ' Only failures raised before ok_Click hands the request off reach this handler.
            Master.Logger("Consol: cmd Sumbit  Function   ", Now, ex.ToString)

            ' The reset clears quantity, price, limits and commission, and unticks the market
            ' value box, so the next order starts from defaults.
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
            ' On this failure path, allDone returns to True only after the controls are
            ' re-enabled.
            allDone = True
        End Try
    End Function


End Class
End Namespace
