' Holds program-wide watchlist state in one module: delegate types for sending updates to the UI
' thread, status flags, shared bitmaps, sort settings, data tables and a queue of cell-change
' notices. A Module's members are shared, so every form and worker thread reads and writes the
' same fields, and the flags act as signals between them. AddToWatchlist is the one member here
' that contacts the server: it sends the ticker through GetHTMLPage and grows MyWebSymbols only
' when the reply is accepted. SetValue3 is the producer side of Q3.
Imports System.Threading
Imports Newtonsoft.Json

Namespace CYBENIX
Module Definitions
#Region "**ListView Stuff**"
    ''' <summary>
    ''' These delegate types are passed to Control.Invoke or BeginInvoke so that worker threads can
    ''' update controls on the UI thread.
    ''' </summary>
    Public Delegate Sub LangCboDelegate()
    Delegate Sub TickerDelegate(ByVal TickerSymbol As Object)
    Delegate Sub MaktDPthDelegate()
    Public Delegate Sub GeneralDelegate2(ByVal str As String)
    Public Delegate Sub GeneralDelegate()
    Public Delegate Sub GeneralDelegate1()
    Public Delegate Sub GeneralDelegate5(ByVal str As Color, ByVal str1 As String, ByVal id As Integer)
    Public Delegate Sub CrossThreadDel(ByVal Parm As Object)
    Public Delegate Sub GeneralDelegate3(ByVal str As Object)
    Public Delegate Sub GeneralDelegate4(ByVal str As String, ByVal str1 As String)
    Public Delegate Sub insertmsg(ByVal Tme As String, ByVal Category As String, ByVal MsgBody As String, ByVal Colr As String)
    ''' <summary>
    ''' Each of the 26 order fields is passed as a String, so numbers and flags must be formatted
    ''' before the call. Invoke binds an argument array by position, so that array must follow
    ''' exactly this parameter order.
    ''' </summary>
    Public Delegate Sub Updateorders(ByVal strDate As String, ByVal strCustomerID As String, ByVal strOrderID As String, ByVal strOrderExtension As String, ByVal strBuySell As String, ByVal strTickerID As String, ByVal strQty As String, ByVal strPrice As String, ByVal strMarketSymbol As String, ByVal strBrokerUser As String, ByVal strMarketOrderID As String, ByVal strMarketTicketID As String, ByVal strCompleted As String, ByVal strExpired As String, ByVal strRejected As String, ByVal strCancelled As String, ByVal strEditHistory As String, ByVal strCancellable As String, ByVal strResubmitable As String, ByVal strAutoManual As String, ByVal strFullName As String, ByVal subUserId As String, ByVal suspended As String, ByVal orginalQty As String, Custodian As String, currentTimeStamp As String)
    Delegate Sub Textbox1Delegate(ByVal Str As Object)
    Delegate Sub UpdateUIDelegate(ByVal Data As Object)
    Public Delegate Sub GeneralDelegate6(ByVal str As String, ByVal str1 As Boolean, ByVal str3 As String)
    Public Delegate Sub GeneralDelegateForusername(ByVal str As MasterAPIConnection.userData)
    Public Delegate Sub txtleave(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Public Delegate Sub updatelDelegate5(ByVal time As Date, ByVal price As Double)
    Public Delegate Sub FormatRow(ByVal CellIndex As Object, ByVal ColumnIndex As Object, ByVal OldValue As Object, ByVal NewValue As Object)
    Public Delegate Sub CustomizeColumns()
    Public Delegate Sub SortThreadDelegate()

    Public WLFRMDONE As Boolean = False
#End Region
    Public Customized As Boolean = False
    Public Changing As Boolean = True
    Public Header_Coloring As Boolean = True
    Public ClosingMainWl2 As Boolean = True
    ''' <summary>
    ''' This flag has no initializer, so it starts False, while ClosingMainWl2 starts True.
    ''' </summary>
    Public ClosingMainWL As Boolean
    Public WatchlistPopUped As Boolean = False
    Public EN As Boolean = False
    Public Sorting As Boolean = False
    Public GroupSecDone As Boolean = False
    Public GroupMktDone As Boolean = False

    Public ReadingSecTypes As Boolean = False
    Public WithEvents Sorting_Thread As Thread
    ''' <summary>
    ''' Handlers attach with AddHandler. Only code inside this module can raise the event with
    ''' RaiseEvent, so outside code cannot fire it directly.
    ''' </summary>
    Public Event Sorted()
    ''' <summary>
    ''' This starts True and is set to False only by LoadAllDataSets.
    ''' </summary>
    Public LoadingDS As Boolean = True
    ''' <summary>
    ''' This only clears LoadingDS and loads nothing itself.
    ''' </summary>
    Public Sub LoadAllDataSets()
        LoadingDS = False
    End Sub

    'WatchList Images
    Public ImageUp As New Bitmap(My.Resources.Up2)
    Public ImageDown As New Bitmap(My.Resources.Down2)
    Public ImageUpi As New Bitmap(My.Resources.ImageUpI)
    Public ImageDowni As New Bitmap(My.Resources.ImageDownI)
    Public ImageEqual As New Bitmap(My.Resources.Equal2)
    Public LoadingImage As New Bitmap(My.Resources.wait)
    Public LangImage As New Bitmap(My.Resources.Arabiccopy)

    Public Sub AddToWatchlist(ByVal strTickerID As String, ByVal symb As String)
        ' Errors reach the caller. The symbol is appended only after the server accepts the
        ' request.
        Dim strResponse As String
        ' The ticker id is joined into the query string as given, so it must already be valid in a
        ' URL.
        strResponse = GetHTMLPage(ServerPath & "/ebrokerage_lib/api/api_watchlist_action.php?mode=1&showstatus=2&ticker_id=" & strTickerID, False, "", 0, "", "", "")
        ' InStr returns the 1-based position of "1", or 0 when it is absent. VB treats any nonzero
        ' position as True, so a reply such as "ok:1" is accepted and a reply of "0" is not.
        If InStr(strResponse, "1", vbTextCompare) Then
            ' Each call adds a comma and then the symbol, so "AAA" becomes "AAA,BBB" after adding
            ' "BBB".
            MyWebSymbols = MyWebSymbols & "," & symb
        Else
            Throw New InvalidOperationException("The watchlist request was not accepted.")
        End If
    End Sub
    Public Rows_Created As Boolean = False
    Public RowThread As Thread
    Public FirstTime As Boolean = True
    Public Sub SetValue(ByVal r_id As Integer, ByVal c_id As Integer)
        On Error Resume Next

    End Sub
    Public Sub SetValue3(ByVal r_id As Integer, ByVal c_id As Integer)
        ' Any runtime error while building or queuing the entry is ignored, so a failure drops
        ' that notice without reaching the caller.
        On Error Resume Next
        ' Each entry is "seconds since midnight,row,column", for example Timer 3600.5 with row 4
        ' and column 2 gives "3600.5,4,2".
        Q3.Enqueue(Format(DateAndTime.Timer, "") & "," & Format(r_id, "") & "," & Format(c_id, ""))
    End Sub

    Public err_out As Integer
    Public Err_Cast As Integer

    Public CellCtr As Integer = 0
    ''' <summary>
    ''' VB array bounds are inclusive, so each of these arrays holds 20 slots, indexes 0 to 19.
    ''' </summary>
    Public WidthArr(19) As String
    Public ItemsArr(19) As String
    Public ItemsCtr As Integer
    Public Allign_Thread As Thread

    Public Sort_Index2 As Integer
    Public SortingColumn As String
    ''' <summary>
    ''' Until it is assigned, this holds the enum's zero value, SortOrder.None.
    ''' </summary>
    Public ST As SortOrder
    Public Sort_Index As Integer
    Public SortingObj As New SortObj
    Public RegSet As New REGCLASS
    ''' <summary>
    ''' Both tables are Nothing until some code assigns them, so callers must check them before use.
    ''' </summary>
    Public Sec_DT As DataTable
    Public Mkt_DT As DataTable

    Public DepthMessage As String
    Public SymbolForMkt As String
    Public LangIsSet As Boolean = False

    Public WatchlistRowThread As Thread
    Public WithEvents SA As String
    Public Tabdone As Boolean
    Public TabEvtCtr As Integer
    Public SecTypReq As Boolean
    Public SelectedMkt As String

    ''' <summary>
    ''' The dataset starts with no tables. Its name, SEC_ARRAY, becomes the root element when it is
    ''' written as XML.
    ''' </summary>
    Public SECDS As New DataSet("SEC_ARRAY")
    Public Market_Connected As Boolean
    ''' <summary>
    ''' Q3 keeps the cell notices from SetValue3 in arrival order, for Dequeue to read.
    ''' </summary>
    Public Q3 As New clsQueue
    Public Function FindTickerInGroupedTabs(ByVal TickerId As Integer) As Integer
        Dim Index As Integer
        Return Index
    End Function
    Public DynamicSorting As Boolean
End Module
End Namespace
