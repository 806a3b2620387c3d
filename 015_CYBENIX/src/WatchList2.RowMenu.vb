' Handles the watchlist grid's row context menu, switching between watchlists, resource-based
' localization and the timed reset of highlighted grid cells. Menu clicks read the ticker in
' Cticker and raise an event with its alias and ID; the depth and previous-trades items first copy
' its quote fields into LastCalledTickerRow. Choosing another list in the combo unhooks the data
' handlers, unsubscribes the current market, clears the symbol tables, reloads through LoadWL and
' hooks the handlers back. Highlighted cells wait in Q2 with a timestamp until RestByClass
' restores their look. Option Compare Text makes every string comparison and Select Case on
' strings in this file ignore case.
Option Compare Text

Imports System.Threading
Imports System.Data.Common
Imports log4net
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports System.ComponentModel
Imports System.Timers
Imports System.Collections.Concurrent
Imports System.Threading.Tasks
Imports Infragistics.Win
Imports System.Web
Imports CYBENIX.USER
Imports Newtonsoft.Json
Imports System.Linq

Namespace CYBENIX
Partial Public Class WatchList2
    Inherits System.Windows.Forms.UserControl

    Public ImageUp As New Bitmap(My.Resources.Up2)
    Public ImageDown As New Bitmap(My.Resources.Down2)
    Public ImageUpi As New Bitmap(My.Resources.ImageUpI)
    Public ImageDowni As New Bitmap(My.Resources.ImageDownI)
    Public ImageEqual As New Bitmap(My.Resources.Equal2)
    Public LoadingImage As New Bitmap(My.Resources.wait)
    Public LangImage As New Bitmap(My.Resources.Arabiccopy)
    Public WLHash As New System.Collections.Generic.Dictionary(Of String, String)
    ''' <summary>
    ''' Set from the Visual Basic Timer property, which counts seconds since midnight as a Double.
    ''' </summary>
    Private lastactivity As Double = Microsoft.VisualBasic.Timer


#Region " Variables"
    ''' <summary>
    ''' Built once per instance, so ActionProcessRow can be passed as an Action(Of RowData) without
    ''' creating a new delegate each time.
    ''' </summary>
    Private ActRow As Action(Of RowData) = New Action(Of RowData)(AddressOf ActionProcessRow)
    ''' <summary>
    ''' Interval is 3 * 60 * 1000 = 180000 ms, so the timer fires every three minutes once started.
    ''' </summary>
    Public WithEvents MostActiveTickers As New Timers.Timer(3 * 60 * 1000)
    Public DockedWatchlistLoadedLoaded As Boolean = False
    Dim ColOrderTable As DataTable = New DataTable("ColOrder")
    Public WatchlistDocked As Boolean = True
    Public IsMarket As Boolean = False
    Public isWebWatchlist As Boolean = False
    Public isCustomeWatchlist As Boolean = False

    Public MarketName As String = ""
    Dim RefreshRequest As Boolean = False
    ''' <summary>
    ''' Bounds 0 To 19 give twenty slots, in step with ItemsArr below.
    ''' </summary>
    Public WidthArr(0 To 19) As String
    Public ItemsArr(0 To 19) As String
    Public XX As Boolean = True
    Private SI As Boolean = True
    Public WlLang As Integer = 0
    Public Q As New Queue
    ''' <summary>
    ''' Each NewQ pairs a highlighted grid cell with the time it was queued. RestByClass reads
    ''' entries oldest first and removes only those that are due.
    ''' </summary>
    Private Q2 As New Queue(Of NewQ)
    Public Q1 As New clsQueue
    Private Customized As Boolean = False
    ' The column settings that startAll reads from SysSet.xml and SysSetMkt.xml, shared by every list.
    Public SetClass As WLSET = Master.SetClass

    'declare bool variable LightWL

    Public LightWL As Boolean = True

    Public HeadersDone As Boolean = False
    Public SetClassMkt As WLSETMKT = Master.SetClassMkt
    Private WLTickers As New System.Collections.Generic.Dictionary(Of Integer, Integer)
    Private WLSymbolAtMkt As New System.Collections.Generic.List(Of String)
    Public WLDT2 As New BindingList(Of ZalriVio.Watchlist)
    Public isRALMETEC As Boolean = False
    Public mycolorName As String = "Watchlist Broadcast Color (None)"
    Public mycolorindex As Integer = 0
    Public myhash As New Hashtable
    Public MKTName As String = ""
#End Region

    Public IsIndicesWL As Boolean = False
    Public isLoadingFromFiles As Boolean = False
    Private MyWLTickers As New List(Of String)
    Dim StartAfter As Integer = 2000
    Private isListFilled As Boolean = False
    Public AppliedTemplate As String = "0"
    Dim changedfromme  As Boolean = False
    Public FullyLoaded As Boolean = False
    Dim lastTime As DateTime = Now
    Dim checktime As DateTime = Now
    ''' <summary>
    ''' The exclusive scheduler never runs two tasks from MKTasks at the same time.
    ''' </summary>
    Private pair As New ConcurrentExclusiveSchedulerPair
    Private MKTasks As New TaskFactory(pair.ExclusiveScheduler())
    Private IsGroup As Boolean = False
    Private HiddenArr As New ArrayList
    Private objTbl As New DsNorvaRel.DtTickersDataTable
    Public MyWatchlist As BindingList(Of ZalriVio.Watchlist) = New BindingList(Of ZalriVio.Watchlist)
    Public Insymbols As New Hashtable
    Public TidVsSymbol1 As New Hashtable
    ''' <summary>
    ''' A separate pair keeps WLTasks work from waiting behind MKTasks work.
    ''' </summary>
    Private pairWL As New ConcurrentExclusiveSchedulerPair
    Private WLTasks As New TaskFactory(pairWL.ExclusiveScheduler())
    Private FinishedReceivingWatchlistsymbols As Boolean = False
    Public IsDockedMarketTradesOpen As Boolean = False
    ''' <summary>
    ''' Restores the normal look of highlighted cells whose highlight is at least one second old. It
    ''' reads the head with Peek and dequeues only when the entry is due, so entries that are not
    ''' yet due stay queued for a later call.
    ''' </summary>
    Private Sub RestByClass()
        Try
            If Q2.count = 0 Then Exit Sub
            Recheck_Ctr += 1
            ' The count is taken once, so entries queued while this pass runs wait for the next
            ' call.
            Dim qc = Q2.Count
            For iX = 1 To qc
                Dim cell1 As NewQ = Q2.Peek
                If IsNothing(cell1) Then Continue For
                Dim columnCH As String = cell1.Cell.column.Key
                Dim cell As Infragistics.Win.UltraWinGrid.UltraGridCell = cell1.Cell

                ' An entry is due once its age reaches one second. The first entry
                ' that is not yet due ends the pass, because entries are queued in time order and
                ' all later ones are newer.
                If (Now - cell1.Time).TotalSeconds >= 1 Then

                    Q2.dequeue()
                    ' The key is lowercased before matching. "last" goes back to default and bold.
                    ' "percent" and "change" are colored by the sign of their value, and every
                    ' other column is simply reset.
                    Select Case cell.Column.Key.ToLower
                        Case "last"
                            cell.Appearance.Reset()
                            cell.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                        Case "percent", "change"
                            ' Commas are stripped before Val, so "-1,250.5" becomes "-1250.5" and
                            ' gives -1250.5, which is below zero and turns red. Val stops at the
                            ' first non-numeric character, so "2.5%" reads as 2.5.
                            If Val(cell.Value.ToString.Replace(",", "")) > 0 Then
                                cell.Appearance.ForeColor = Drawing.Color.Green
                                cell.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                            ElseIf Val(cell.Value.ToString.Replace(",", "")) < 0 Then
                                cell.Appearance.ForeColor = Drawing.Color.Red
                                cell.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                            Else
                                cell.Appearance.ForeColor = Drawing.Color.Blue
                                cell.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                            End If
                        Case Else
                            cell.Appearance.Reset()
                    End Select
                    ' Background comes last. Bid and ask columns use the template colors when the
                    ' template gives them their own colors. Every other column copies the Symbol
                    ' cell's background, so the cell matches its row.
                    Try
                        If (columnCH = "Bid" Or columnCH = "Ask" Or columnCH = "BidVolume" Or columnCH = "AskVolume") Then
                            If Master.WLtemplateDefault.IsBidAskHaveDiffrentColor Then
                                Select Case columnCH
                                    Case "Bid"
                                        cell.Appearance.BackColor = Master.WLtemplateDefault.PBidBackColor
                                    Case "BidVolume"
                                        cell.Appearance.BackColor = Master.WLtemplateDefault.PBidVolBackColor
                                    Case "Ask"
                                        cell.Appearance.BackColor = Master.WLtemplateDefault.PAskBackColor
                                    Case "AskVolume"
                                        cell.Appearance.BackColor = Master.WLtemplateDefault.PAskVolBackColor
                                End Select
                            Else
                                cell.Appearance.BackColor = cell.Row.Cells("Symbol").Appearance.BackColor
                            End If
                        Else
                            cell.Appearance.BackColor = cell.Row.Cells("Symbol").Appearance.BackColor
                        End If
                    Catch ex As Exception
                    End Try
                Else
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MenStrp_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MenStrp.Opening

    End Sub

    ''' <summary>
    ''' Raises BuyEvent with the ticker the menu was opened on, read from Cticker; listeners handle
    ''' the order.
    ''' </summary>
    Private Sub BuyOpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuyOpt.Click
        With Me.Cticker
            RaiseEvent BuyEvent(.SymbolAlias, .TickerID)
        End With
    End Sub

    Private Sub SellOpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SellOpt.Click
        With Me.Cticker
            RaiseEvent SellEvent(.SymbolAlias, .TickerID)
        End With
    End Sub

    Private Sub MktOpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MktOpt.Click
        ' The depth and CybenixQ modes are saved before the event, so the opened view reads mode
        ' 2.
        SaveSetting("CybenixTrader", "Depth", "State", "2")
        SaveSetting("CybenixTrader", "CybenixQ", "Mode", "2")
        ' Pending window messages are handled before the snapshot is taken and the event is
        ' raised.
        Application.DoEvents()
        With Me.Cticker
            ' The quote fields go into the shared LastCalledTickerRow before the event is raised,
            ' so they are already in place when its handlers run.
            LastCalledTickerRow.Tid = .TickerID
            LastCalledTickerRow.Last = .last
            LastCalledTickerRow.ask = .ask
            LastCalledTickerRow.bid = .bid
            LastCalledTickerRow.ch = .ch
            LastCalledTickerRow.per = .per
            LastCalledTickerRow.vol = .vol
            LastCalledTickerRow.Trades = .trades
            RaiseEvent MarketDepthEvent(.SymbolAlias, .TickerID)
        End With
    End Sub

    Private Sub ChartOpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChartOpt.Click
        With Me.Cticker
            RaiseEvent ChartEvent(.SymbolAlias, .TickerID)
        End With
    End Sub

    ''' <summary>
    ''' Copies the same snapshot as the market depth item, so previous-trades handlers see the row's
    ''' current values.
    ''' </summary>
    Private Sub PreviousTradesOpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousTradesOpt.Click
        With Me.Cticker
            LastCalledTickerRow.Tid = .TickerID
            LastCalledTickerRow.Last = .last
            LastCalledTickerRow.ask = .ask
            LastCalledTickerRow.bid = .bid
            LastCalledTickerRow.ch = .ch
            LastCalledTickerRow.per = .per
            LastCalledTickerRow.vol = .vol
            LastCalledTickerRow.Trades = .trades

            RaiseEvent PreTradesEvent(.SymbolAlias, .TickerID)
        End With
    End Sub

    ''' <summary>
    ''' Ordinary lists remove the symbol by name in three places: this list, the docked "My Web
    ''' Watchlist" children or the main form's WatchList1, and the web copy through removeFromWeb.
    ''' Custom lists remove the ticker by ID from the list saved under MarketName.
    ''' </summary>
    Private Sub RemoveOpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveOpt.Click
        If isCustomeWatchlist = False Then
            Dim rsvw As New ArrayList
            rsvw.Add(Cticker.SymbolName)
            RemoveSymbolFromWatchlist(rsvw)
            Dim _f As frmNewMaster3 = My.Application.OpenForms(frmNewMaster3.Name)

            If WatchlistDocked Then
                For Each WLChild As Form In _f.MdiChildren
                    ' Matched by window text, which ignores case here.
                    If WLChild.Text = "My Web Watchlist" Then
                        Dim frm As FrmNewWatchlist = WLChild
                        frm.WatchList1.RemoveSymbolFromWatchlist(rsvw)
                    End If
                Next
            Else
                _f.WatchList1.RemoveSymbolFromWatchlist(rsvw)
            End If

            _f.removeFromWeb(rsvw)
        Else
            Dim item As String = Cticker.TickerID
            ' This form is created only to load, edit and save the custom list named MarketName.
            ' It is not shown.
            Dim _fnwls As New frmCustomeWatchlist
            _fnwls.loadfrmText(MarketName)
            _fnwls.removeTid(item)
            _fnwls.savwWL(MarketName)
        End If
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub
    ''' <summary>
    ''' LangID 0 selects English; any other value selects Arabic. Only the English branch clears
    ''' both combos before filling them. Afterwards, each combo that has items shows its first item.
    ''' </summary>
    Public Sub ChanLang(ByVal LangID As Integer)

        Try
            If LangID = 0 Then
                CboShow.Items.Clear()
                CboHide.Items.Clear()
                WlLang = 0
                RenameEngColumns()
                FillHide_Show()
            Else
                WlLang = 1
                RenameColumns()
                Fill_arabic_Hide()
                Fill_Arabic_Show()
            End If
            If CboHide.Items.Count <> 0 Then
                CboHide.Text = CboHide.Items(0)
            End If
            If CboShow.Items.Count <> 0 Then
                CboShow.Text = CboShow.Items(0)
            End If

        Catch ex As Exception
        End Try
        ' Runs after the Try block, so fixed headers are turned off even when renaming or filling
        ' the combos fails.
        WlGrid.DisplayLayout.UseFixedHeaders = False
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ChanLang(0)
    End Sub
    ''' <summary>
    ''' When Lang is 1, ApplyLocale("ar-JO") runs after InitializeComponent, because it applies
    ''' resources to controls that must already exist.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        If Lang = 1 Then
            InitializeComponent()
            ApplyLocale("ar-JO")
        Else
            InitializeComponent()
        End If
        Try
            ' Brokers, and users not logged in to Cybenix, never see the credit risk, business
            ' risk and Shariaa rating items.
            If UserType = "broker" Then
                Me.CreditRiskToolStripMenuItem.Visible = False
                Me.BusinessRiskToolStripMenuItem.Visible = False
                Me.ShariaaRatingToolStripMenuItem.Visible = False
            End If
            If Not isLogedToCybenix Then
                Me.CreditRiskToolStripMenuItem.Visible = False
                Me.BusinessRiskToolStripMenuItem.Visible = False
                Me.ShariaaRatingToolStripMenuItem.Visible = False
            End If
        Catch ex As Exception

        End Try


        ' Add any initialization after the InitializeComponent() call.
        Try
        Catch ex As Exception

        End Try
    End Sub

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Applies the culture's resources to the control, keyed by its name, then descends into a
    ''' MenuStrip's items or into the child controls. The context menu MenStrp is localized again on
    ''' every recursive call, so a control with two children localizes it three times.
    ''' </summary>
    Private Sub ApplyLocaleToControl(ByVal ctl As Control, ByVal component_resource_manager As System.ComponentModel.ComponentResourceManager, ByVal culture_info As System.Globalization.CultureInfo)

        component_resource_manager.ApplyResources(ctl, ctl.Name, culture_info)

        ' See if it has children.
        If TypeOf ctl Is MenuStrip Then
            Dim menuStrip As MenuStrip = ctl
            For Each item As ToolStripMenuItem In menuStrip.Items
                ApplyLocaleToToolStripItem(item, component_resource_manager, culture_info)
            Next
        Else
            For Each child_ctl As Control In ctl.Controls
                ApplyLocaleToControl(child_ctl, component_resource_manager, culture_info)
            Next child_ctl
        End If

        For Each item As Object In MenStrp.Items
            If Not TypeOf item Is ToolStripSeparator Then
                ApplyLocaleToContextToolStripItem(item, component_resource_manager, culture_info)
            End If
        Next item

    End Sub

    ''' <summary>
    ''' Walks the drop-down items depth first, applying resources to each item by name. Separators
    ''' are not skipped here.
    ''' </summary>
    Private Sub ApplyLocaleToToolStripItem(ByVal item As ToolStripItem, ByVal component_resource_manager As System.ComponentModel.ComponentResourceManager, ByVal culture_info As System.Globalization.CultureInfo)
        component_resource_manager.ApplyResources(item, item.Name, culture_info)
        If TypeOf (item) Is ToolStripMenuItem Then
            Dim subMenu As ToolStripMenuItem = CType(item, ToolStripMenuItem)
            For Each child_item As ToolStripItem In subMenu.DropDownItems
                ApplyLocaleToToolStripItem(child_item, component_resource_manager, culture_info)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Takes Object and reads item.Name late-bound. Callers leave out separators. A failure shows
    ''' its message in a box and stops only this item and its children.
    ''' </summary>
    Private Sub ApplyLocaleToContextToolStripItem(ByVal item As Object, ByVal component_resource_manager As System.ComponentModel.ComponentResourceManager, ByVal culture_info As System.Globalization.CultureInfo)
        Try
            component_resource_manager.ApplyResources(item, item.Name, culture_info)
            If TypeOf (item) Is ToolStripMenuItem Then
                Dim subMenu As ToolStripMenuItem = CType(item, ToolStripMenuItem)
                For Each child_item As Object In subMenu.DropDownItems
                    If Not TypeOf child_item Is ToolStripSeparator Then
                        ApplyLocaleToContextToolStripItem(child_item, component_resource_manager, culture_info)
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region
    Public Sub RmvSelectedHandler()

    End Sub
    Public Sub AddSelectedHandler()

    End Sub
    ''' <summary>
    ''' Bound to DropDownClosed, so it runs each time the list closes, even when the same entry is
    ''' picked again. Nothing happens until HeadersDone is set.
    ''' </summary>
    Private Sub CboWl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboWl.DropDownClosed

        Try
            If HeadersDone Then

                ' The feed handlers are removed before the old market is unsubscribed, so no late
                ' update reaches the list while it is rebuilt. addHandlers hooks them back after
                ' LoadWL.
                RemoveHandler objfrmConnectionManager.WatchlistData, AddressOf ExtraWL
                RemoveHandler objfrmConnectionManager.watchlistMsg, AddressOf WatchlistMsgHnadler

                'Unsubscribe market.
                Try
                    If Not isCustomeWatchlist Then

                        objfrmConnectionManager.RemoveMkt(MarketName, False)
                    Else


                        objfrmConnectionManager.RemoveMkt(MarketName, False)
                    End If
                    ' All three list-type flags are cleared here, so the branch below sets exactly
                    ' one of them for the new list.
                    isWebWatchlist = False
                    IsMarket = False
                    isCustomeWatchlist = False
                Catch ex As Exception

                End Try

                ' The symbol and ticker-ID tables are emptied so the new load does not mix with
                ' the previous list's symbols.
                Insymbols.Clear()
                TidVsSymbol1.Clear()
                Me.ShowHighLowToolStripMenuItem.Checked = False
                changedfromme = True
                ' The web watchlist is matched by its display text, ignoring case, and uses that
                ' text as its MarketName.
                If CboWl.Text = "My Web Watchlist" Then
                    IsMarket = False
                    isWebWatchlist = True
                    WatchlistDocked = True
                    MarketName = "My Web Watchlist"
                    WlLang = 0
                    ' FullyLoaded stays False only while LoadWL and addHandlers run, so other code
                    ' can tell that a load is in progress.
                    FullyLoaded = False
                    LoadWL(True)
                    addHandlers()
                    FullyLoaded = True
                Else
                    ' Names found in MyCuWL are custom lists; any other entry is treated as a
                    ' market.
                    If MyCuWL.ContainsKey(CboWl.Text) Then
                        isCustomeWatchlist = True
                    Else
                        IsMarket = True
                    End If
                    ' myhash maps the combo text to the market name. A text missing from the
                    ' Hashtable gives Nothing.
                    MarketName = myhash.Item(CboWl.Text)

                    WlLang = 0
                    WatchlistDocked = True
                    FullyLoaded = False
                    LoadWL(True)
                    addHandlers()
                    FullyLoaded = True
                End If
                ' The template marker is reset to "0" before the user's template is applied again
                ' to every list.
                AppliedTemplate = "0"
                CallRefilctTemplateToAllWL(WLUserTemplate)
            End If
        Catch ex As Exception
            log.Error("Issue in Mini Watchlist :" + ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the market data for the current MarketName first, then formats the watchlist, which
    ''' relies on that data being present.
    ''' </summary>
    Private Sub PopulateWatchlistDataSet()

        PopulateMarketDataSet3(MarketName)

        FormatMyWatchlist()
    End Sub
End Class
End Namespace
