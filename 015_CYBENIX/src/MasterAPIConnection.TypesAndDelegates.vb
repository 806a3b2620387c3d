' Declares the data shapes and delegate signatures used by MasterAPIConnection, along with two
' routines. The first polls the server's system-alerts endpoint and reconciles Master's
' announcement list with the reply. It parses pipe-delimited lines into a keyed table and diffs
' that table against Master.AnnounceList to fill NewIDsList and RemoveIDsList. It then passes all
' three to Master.SendTheAnnouncements while Master.AnnounceUpdating is held True. The second
' routes an incoming message by checking for the "BL|", "OL|" and "Start" markers in that order.
Imports Newtonsoft.Json
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinDataSource
Imports System.Threading
Imports System.Runtime.Serialization.Formatters.Binary
Imports CYBENIX.Core.Data
Imports ZalriVio
Imports CYBENIX.Core.Data.STPManageOrderDataSet
Imports log4net
Imports CookComputing.XmlRpc
Imports Microsoft.VisualBasic.Devices
Imports System.Xml.Serialization
Imports System.Web
Imports System.IO.IsolatedStorage
Imports CYBENIX.Core.Data.DsObjects

Namespace CYBENIX
Partial Public Class MasterAPIConnection
    Implements IDisposable


    'UserInfo Structure
    Public Structure userData
        ''' <summary>
        ''' All five fields, balance and portfolio included, are kept as strings, so any numeric use
        ''' needs a conversion by the reader.
        ''' </summary>
        Public UserId As String
        Public Username As String
        Public Balnce As String
        Public Portfoilio As String
        Public subUsers As String
    End Structure

    ''' <summary>
    ''' One order's columns, with only InvNo, OrderId, OrderExt and TickerID typed as Integer and
    ''' the Chk flag as Boolean; every other value is kept as text.
    ''' </summary>
    Private Structure OneOrderRow
        Friend Chk As Boolean
        Friend [Date] As String
        Friend InvNo As Integer
        Friend OrderId As Integer
        Friend OrderExt As Integer
        Friend Symbol As String
        Friend MKT As String
        Friend MktOrdID As String
        Friend MktTicket As String
        Friend TickerID As Integer
        Friend BuySell As String
        Friend InvFullName As String
        Friend SubUserID As String
        Friend CustodianID As String
        Friend Price As String
        Friend FullQty As String
        Friend SymbolDesc As String
        Friend ISIN As String
        Friend BloomBerg As String
        Friend IsClose As String
        Friend StopPrice As String
        Friend IsBasket As String
        Friend IsModified As String
        Friend MktTraderNum As String
        Friend IDMA As String
        Friend SubmitDate As String
        Friend BasketName As String
        Friend BrokerUserName As String
        Friend BrokerFullName As String
        Friend Cancellable As String
        Friend Resumittable As String
        Friend EditHistory As String
        Friend Rejected As String
        Friend Expired As String
        Friend Cancelled As String
        Friend AutoManual As String
        Friend Quantity As String
        Friend Completed As String
        Friend Suspended As String
        Friend ExpiryID As String
        Friend InstructionID As String
        Friend ExpiryDays As String
        Friend MaxFloor As String
        Friend MinQty As String
        Friend ContractSize As String
        Friend MarketFeedPrecision As String
        Friend RelatedOrderID As String
        Friend HasFutures As String
        Friend IDMAClOrdID As String
        Friend CurrencySymbol As String
        Friend SettleDate As String
        Friend SecurityTypeID As String
        Friend InitialMargin As String
        Friend CreationDate As String
        Friend CustodianCode As String
        Friend SymbolAlias As String
        Friend FeedSource As String
        Friend RALMETECMarketSymbol As String
        Friend RALMETECSymbol As String
        Friend SymbolDescAR As String
    End Structure


    ''' <summary>
    ''' Handler signatures, with payloads ranging from nothing to a grid data source, typed
    ''' DsObjects tables or order identifiers passed as strings.
    ''' </summary>
    Public Delegate Sub NewOrdersEventHandler(ByVal obj As UltraDataSource)
    Public Delegate Sub NewOrderRowAddedEventHandler(i As String)
    Public Delegate Sub CheckDingsEventHandler()
    Public Delegate Sub RefreshFiltersOnManageOrderGridsEventHandler()
    Public Delegate Sub SortManegOrderEventHandler()
    Public Delegate Sub setROwNoEventHandler(no As Integer)
    Public Delegate Sub ApplyManageOrderHandlerEventHandler()
    Public Delegate Sub MsgUpdateEventHandler(no As Integer)
    Public Delegate Sub CashreadyEventHandler(UserId As String, username As String, Dt As DsObjects.DtCashNewDataTable)
    Public Delegate Sub ForceOUTofSessionEventHandler()
    Public Delegate Sub PortfolioReadyEventHandler(userid As String, dt As DsObjects.DtNewPortfDataTable)
    Public Delegate Sub SubUserReadyEventHandler(SubUsers As String)
    Public Delegate Sub NameReadyEventHandler(ByVal username As userData)
    Public Delegate Sub MustScrollGridUpEventHandler()
    Public Delegate Sub UpdateFillednReminingEventHandler(OrderID As String, Filled As String, Remaining As String)
    Public Delegate Sub OrderqtyisChangedEventHandler(ByVal orderId As String, ByVal newQty As String)
    Public Delegate Sub NewPortFoilioDataEventHandler(TickerID As Integer, Shares As Integer, AvgCost As Double)
    Public Delegate Sub OrderDataEventHandler(data As Object, sort As Boolean, currentTimeStamp As String)
    Public Delegate Sub OrderRowEventEventHandler(Owners As clsOwners, FillRow As ExtentionValues, ParentRow As UltraDataRow)
    ''' <summary>
    ''' Unlike the Sub delegates above, these two return a value to the caller that invokes them.
    ''' </summary>
    Public Delegate Function AutoOrderDeleg() As String
    Public Delegate Function AutoWrkDeleg(id As String) As userData


    ''' <summary>
    ''' Pairs a delegate with an AutoResetEvent, so a thread waiting on ARE is released once per Set
    ''' call.
    ''' </summary>
    Public Structure AsyncCbk

        Public Deleg As [Delegate]
        Public How As String
        Public Many As Integer

        Public ARE As AutoResetEvent

    End Structure


    ''' <summary>
    ''' Being an Async Sub, callers cannot await its completion, and the outer Catch swallows every
    ''' exception.
    ''' </summary>
    Private Async Sub GetAnnouncements()
        Dim Links As New Hashtable
        Dim urlAnnounce As String = ""
        Dim RETURNS As String = ""
        Try
            urlAnnounce = Master.ServerPath & "/api/SystemAlertsAPI.php?"
            RETURNS = Await Master.GetSKPageAsync(urlAnnounce)
            ' Every reply is parsed: an empty one (no announcements left) withdraws every listed
            ' announcement.
            If Not IsNothing(RETURNS) Then
                ' The flag is raised before the shared ID lists are cleared, and the Finally block
                ' lowers it again on success, on failure and on a Nothing reply.
                Master.AnnounceUpdating = True
                Links.Clear()
                Master.NewIDsList.Clear()
                Master.RemoveIDsList.Clear()

                ' StringSplitOptions.None keeps empty entries, so a trailing newline yields a
                ' blank last line, which the length check below then skips.
                Dim Lines() As String = RETURNS.Split({Environment.NewLine}, StringSplitOptions.None)
                For i = 0 To Lines.Count - 1 Step 1
                    Dim Announce As New Master.Annoumcement
                    Dim parts() = Lines(i).Split("|")
                    Dim linewhole = Lines(i)
                    ' At least four pipe fields are needed: field 0 is the text, field 1 the ID
                    ' and field 2 a space-separated date-time, while any later fields are ignored.
                    ' For example, "Restart|42|D T|x" gives ID "42" and the text "T", a CRLF, then
                    ' "Restart".
                    If parts.Length > 3 Then
                        Announce.ID = parts(1)
                        Announce.Text = parts(0)
                        Dim datePart = parts(2)
                        Dim dateParts() = datePart.Split(" ")
                        Try
                            ' If the date field has no space, dateParts(1) is out of range, and
                            ' the empty Catch leaves the text without the prefix.
                            Announce.Text = dateParts(1) + vbCrLf + Announce.Text
                        Catch ex As Exception

                        End Try

                        ' Hashtable.Add throws on a key already present, so an ID repeated in one
                        ' reply jumps to the outer Catch, and nothing is sent for that poll.
                        Links.Add(Announce.ID, Announce)

                    End If

                Next


                Dim Add As New List(Of Master.Annoumcement)
                Dim removeThem As New List(Of Master.Annoumcement)

                ' IDs only in the reply are collected for adding. An ID already listed keeps its
                ' stored entry even if its text has changed.
                For Each link As String In Links.Keys
                    If Not Master.AnnounceList.ContainsKey(link) Then
                        Add.Add(CType(Links(link), Master.Annoumcement))

                    End If
                Next

                For Each link As String In Master.AnnounceList.Keys
                    If Not Links.ContainsKey(link) Then
                        removeThem.Add(CType(Master.AnnounceList(link), Master.Annoumcement))

                    End If
                Next
                ' Removals and additions were gathered into separate lists, so AnnounceList is not
                ' modified while its Keys are being enumerated.
                For Each removeMe In removeThem
                    Master.AnnounceList.Remove(removeMe.ID)
                    Master.RemoveIDsList.Add(removeMe.ID)
                Next
                For Each addMe In Add
                    Master.AnnounceList.Add(addMe.ID, addMe)
                    Master.NewIDsList.Add(addMe.ID)
                Next

            End If

            ' This also runs on a Nothing reply. In that case the lists were not cleared, so they
            ' still hold what the previous poll left in them.
            Master.SendTheAnnouncements(Master.AnnounceList, Master.NewIDsList, Master.RemoveIDsList)

        Catch ex As Exception

        Finally
            Master.AnnounceUpdating = False
        End Try
    End Sub


    Public Async Function process(ByVal strin As String) As Task

        Try
            ' InStr returns 0 when the marker is absent. Because the checks run in order, a
            ' message containing both "BL|" and "OL|" goes only to doBL.
            If InStr(strin, "BL|") > 0 Then

                doBL(strin, True)

            ElseIf InStr(strin, "OL|") > 0 Then


                DoOL(strin)


            ElseIf InStr(strin, "Start") > 0 Then
                ' Awaiting the reload means the returned Task completes only after it finishes.
                Await Master.frm.ReloadAll

            End If

        Catch ex As Exception
            ' Errors are shown in a message box rather than rethrown, so the Task that process
            ' returns completes normally.
            MsgBox("MasterAPI process() " & ex.ToString)

        End Try
    End Function

End Class

End Namespace
