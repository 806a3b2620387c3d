' Keeps the trading client's application-wide state as public fields of one module, so forms and
' classes anywhere in the namespace read and change it directly instead of passing objects around.
' The fields fall into groups: feature and test switches, options and permissions read from server
' settings, lookup tables keyed by ticker ID, symbol, market or currency, order and multi-order
' bookkeeping, watchlist, chart and template state, and layout file names. Field initializers run
' in declaration order the first time any Master member is touched, and that first touch also
' constructs every object created with New here, including the browser, the chart form and the
' order manager. CallNewConsoleOpened lets code outside the module raise the module's
' NewConsoleOpened event.
Imports System.Reflection, System.IO
Imports Microsoft.VisualBasic.Devices
Imports Microsoft.Win32
Imports System.Xml
Imports System.ComponentModel

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTabbedMdi
Imports SuperSocket.SocketBase
Imports System.Text
Imports System.Threading
Imports Infragistics.Win.UltraWinToolbars
Imports System.Text.RegularExpressions
Imports Telerik.WinControls.Enumerations
Imports System.Drawing.Printing
Imports System.ServiceModel.Description
Imports System.Net.Sockets
Imports Infragistics.Excel
Imports Infragistics.Shared
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Imports System.Windows.Forms.VisualStyles
Imports ZallaRex
Imports Excel = Microsoft.Office.Interop.Excel
Imports HMap
Imports CookComputing.XmlRpc

Imports System.Xml.Serialization
Imports System.Collections.Concurrent

Imports Newtonsoft.Json
Imports Newtonsoft.Json.JsonConvert
Imports System.Runtime.ExceptionServices
Imports System.Security

Namespace CYBENIX
Partial Module Master


    ''' <summary>
    ''' Declared WithEvents, so methods of this module can bind to the form's events with Handles
    ''' clauses, and assigning a new instance moves those bindings to it; it is Nothing until some
    ''' code assigns it.
    ''' </summary>
    Public WithEvents frmclient As RemotingEvents.Client.Form1
    ''' <summary>
    ''' RaiseEvent can only be used inside the type that declares the event, so other classes call
    ''' this wrapper to fire NewConsoleOpened. The three arguments pass through unchanged, handlers
    ''' run one after another on the caller's thread, and when no handler is attached the call does
    ''' nothing.
    ''' </summary>
    Public Sub CallNewConsoleOpened(ByVal ConsoleType As Integer, userID As String, Symbol As String)
        RaiseEvent NewConsoleOpened(ConsoleType, userID, Symbol)
    End Sub


    Public UserType As String = "client"
    Public IsValviRia As Boolean = False ' for broker name
    Public WhiteCompanyName As String = "ValviRia"
    Public IsTesting As Boolean = False
    Public TestTracingSoundAndManualFill As Boolean = False
    Public Testing_New_Grouped_Orders As Boolean = False
    Public Testing_New_Grouped_Orders_2 As Boolean = False
    Public RunTradeConsoleWithCommandConsole As Boolean = False
    Public TestMassNumberofOrders As Boolean = False
    Public CLEAR_DATA_SET_FOR_TESTING As Boolean = False
    Public IsTestingMultiOrder As Boolean = False

    Public GetSpecificOrdersResponse As Boolean = True
    Public OrdersFilePath As String = "C:\MKH\Orders01.txt"

    Public DotNetVersion As String = ""

    Public LayoutIgroupedFileName As String = "GMOLOEX.22.norvarel"
    Public LayoutIgrouoed_Def_FileName As String = "GMOLEX-Def.22.norvarel"
    Public LayoutMainManageOrdersFileName As String = "GMOLO.22.norvarel"
    Public LayoutManageOrders_Def_FileName As String = "GMOLO-Def.22.norvarel"
    ''' <summary>
    ''' The same ".22." text sits inside each of the four layout file names above, so a change to
    ''' that segment means editing all five strings together to keep them consistent.
    ''' </summary>
    Public LayoutIgroupedFileCount As String = ".22."
    Public ShowOnlyMyOrdersAndCustomers As Boolean = True
    Public FroceShowOnlyMyOrdersAndCustomers_FromServer As Boolean = False
    ''' <summary>
    ''' No As clause is given, so the field is typed Object and holds a boxed True rather than a
    ''' Boolean.
    ''' </summary>
    Public OptionGetMultiClientsOnSelectRow = True
    Public ShowOnlyMyOrdersAndCustomersListsCleared As Boolean = False
    Public TEST_STREAMINGMSGS As Boolean = False
    Public UseExternalBrowser As Boolean = False
    Public UseLegacyBrowser As Boolean = False
    Public TryExternalBrowser As Boolean = False
    Public ForceEndSession As Integer = 0
    Public Const APP_VERSION_FILE_NAME As String = "AppModuleVersions_v2.txt"
    Public ServerIsSatShortly As Boolean
    Public ServerIsSatShortlyDone As Boolean
    ''' <summary>
    ''' These Date fields have no initializer and start at the default Date value until some code
    ''' assigns them.
    ''' </summary>
    Public ServerIsSettingShortlyTime As Date
    Public ServerIsSettingShortlyPeriod As Integer
    Public ServerRestoredShortlySystemDate As Date
    ''' <summary>
    ''' Strings without an initializer start as Nothing, not an empty string; VB's = treats Nothing
    ''' as equal to "", but calling a String method on it before assignment throws
    ''' NullReferenceException.
    ''' </summary>
    Public ServerDwahRateInfo As String
    Public login_log As String
    Public isbrokerTelingOPenConsol As Boolean
    Public ServerTimeSeriesEnabled As Boolean
    Public Const chkIsZeroOCT20COnfirmation = True '（ISIT=0 THEN）CORRECT ORDER WAS Pending InStReet durin 2 secs

#Region "Global settings for auto blink setting and add volume spiked notification"

    Public ShowVolumeSpikeNotification As Boolean

    'added for volume spike
    Public AutoBlink As Boolean
#End Region


    'this is for check the header and must be true = 'static' or false 'stackpanel'
    Public GriedHeaderSetting As Boolean
    ''' <summary>
    ''' In a module field initializer the current method is the module's shared constructor, so
    ''' DeclaringType is the Master module itself and the logger is named after its full type name.
    ''' </summary>
    Public log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
    ''' <summary>
    ''' A Hashtable stores keys and values as Object, so reads need a cast, and reading a missing
    ''' key returns Nothing instead of throwing.
    ''' </summary>
    Public hsCache As Hashtable = New Hashtable()
    Public portHash As New Dictionary(Of Integer, Integer)
    ''' <summary>
    ''' tblCache and ds are declared without New and stay Nothing until assigned, so code must check
    ''' them or assign them first.
    ''' </summary>
    Public tblCache As DataTable
    Public ds As DataSet
    ''' <summary>
    ''' The hex constant equals 393,216 in decimal, and being Const it is fixed at compile time.
    ''' </summary>
    Public Const gMaxBlock As Integer = &H60000

    Public SetClass As New WLSET
    Public SetClassMkt As New WLSETMKT
    ''' <summary>
    ''' The socket field is never created here and stays Nothing until the connection code assigns
    ''' it.
    ''' </summary>
    Public mycn2zerver As SocketTCP
    'Buy Sell Option
    'Manual/basket
    Public BasketOption As String = "MANUAL"
    'Gloabal Web Version Accroding To Release Date
    Public WebVersion As String = "3.07"


    'New Master Order Manager
    Public MasterOrderManager As MyOrders = New MyOrders()

    Public tblCacheForUserDate As New Dictionary(Of String, Object)


    Public StopALL As Boolean = True

    Public MyCachedIDs As New Dictionary(Of String, IntPtr)


    Public ShowNININconsole As Boolean = False




    ''' <summary>
    ''' Private, so only code inside Master can reach this browser. Because it uses New with
    ''' WithEvents, the browser is created during module initialization and Handles clauses in the
    ''' module are bound to it from the start.
    ''' </summary>
    Private WithEvents web As New exBrowser()
    Public visted As Boolean = False
    Public SKServer As String = "http://www.zagtrader.com"

#Region "Server Based Setting"
    Public loadingSettingDone As Boolean = False

#End Region

    Public TimerLength As Integer = 5 '1;//This is overwrite the timer 5 second to every 1 second or overwrite it From 1 to anyother value ^_^ 
    Public OrderPlaced As Boolean = False
    Public OrdersSendingFailed As Boolean = False
    ''' <summary>
    ''' These generic dictionaries use case-sensitive string keys by default; Add with an existing
    ''' key throws ArgumentException and the indexer throws KeyNotFoundException for a missing key,
    ''' so lookups should go through TryGetValue or ContainsKey.
    ''' </summary>
    Public hshTickers As New Dictionary(Of Integer, Integer)

    Public HshSearched As New Dictionary(Of String, Integer)
    Public SymbolAliasAtMarketVsTickerID As New Dictionary(Of String, Integer)


    Public SymbolAtMarketVsTickerID As New Dictionary(Of String, Integer)

    Public CybenixBeenMinimized As Boolean = False

#Region "Order Sorting"
    Public usingOrders As Boolean = False
#End Region
#Region "SortOrders"
    Public SortOrders As Boolean = False
#End Region
#Region "Blinking Red Green"

    Public IsSwitchBlinkingModeON As Boolean = False
#End Region

    Public MarketIDsCalledForTickers As New System.Collections.Generic.Dictionary(Of Integer, Integer)
    Public appinclose As Boolean = False
    Public CurrentSelectedSymbol As String = ""
    Public LightWL As Boolean = True


    Public MyCuWL As New Dictionary(Of String, Integer)
    Public TidVsDesc As New Dictionary(Of Integer, String)
    Public BrokerNameVsID As New Dictionary(Of String, Integer)


    Public TickerIDvsContractSize As New Dictionary(Of Integer, Double)

    Public isNotModifyEnabled As Boolean = False


    Public showorderinchart As Boolean = True
    Public objDtCustodian As New DsCustodian.DtCustodianDataTable
    Public IndciesTableReady As Boolean = False
    Public OrderTimeLive As Integer = 5000
    Public MarketVsDataSource As New Dictionary(Of String, String)

    Public MyMarkets As New List(Of ZalriVio.Markets)
    Public MyMarketsForManageOrder As New List(Of ZalriVio.Markets)
    ''' <summary>
    ''' A BindingList raises ListChanged on each add, remove or reset, so grids bound to it update,
    ''' and those events fire on whatever thread makes the change.
    ''' </summary>
    Public MyTickers As New BindingList(Of ZalriVio.Tickers)
    Public MyCustodianslst As New BindingList(Of ZalriVio.Custodians)

    ''' <summary>
    ''' Every ParentOrder added here raises a ListChanged notification to any bound grid, so bulk
    ''' loads trigger one notification per item unless RaiseListChangedEvents is switched off first.
    ''' </summary>
    Public AllOrders As New BindingList(Of ParentOrder)
    Public htOrginalQty As New Dictionary(Of String, String)
    Public hsActive As New Dictionary(Of String, Integer)
    Public htSendedOrders As New Hashtable()
    Public IdVsDate As New Dictionary(Of Integer, String)
    Public isClosed As Boolean = False


    Public AlreadyFilesShipped As Boolean = False
    Public indices As New Dictionary(Of Integer, String)

    Public SystemSettings As New Dictionary(Of String, String)
    Public BrokerOfficesList As New Dictionary(Of String, BrokerOfficesDS)

    Public ResubmittedOrders As New Dictionary(Of String, String)

    Public MultiOrdersListDS As BindingList(Of MultiOrders) = New BindingList(Of MultiOrders)
    Public CustomWLs As New Dictionary(Of String, String)
    Public isMasterLeaving As Boolean = False
    ''' <summary>
    ''' The BindingSource starts with no DataSource, so anything bound to it shows nothing until a
    ''' source is set.
    ''' </summary>
    Public objConsole As New BindingSource()
    ''' <summary>
    ''' The table starts with no columns, so columns must be defined before rows are added.
    ''' </summary>
    Public DtSymbols As New DataTable()
    Public TotalsAndEquity As New PositionTotals
    Public UseDefaultAvgPrecision As Boolean = True
    Public AvgPrecision As Integer = 1
    Public IsUsingClassicChart As Boolean = True
    Public StyleIsSet As Boolean = False
    Public UseDoubleBuffering As Boolean = False
    Public LoadHugeNumberOFRowsInManageOrders As Boolean = False
    Public NumberOfDaysToLoadHugeData As Integer = 1
    Public callingForMOTab As Boolean = False
    ''' <summary>
    ''' The WPF chart form is constructed while the module initializes, on whichever thread first
    ''' reads a Master member.
    ''' </summary>
    Public frmx2 As New Charting.frmMainChartWpf
    Public ralmetecReadingFromChart As Boolean = False
    Public GenralDs As DataSet = New DataSet()
    Public Pined As Boolean = True
    Public ServerPath = IIf(IsValviRia, "ValviRia.com", "www.zagtrader.com")
    Public AllowManualFillInManageOrders As Boolean = False
    Public ShowManualFillOptions As Boolean = False
    Public UsersFilled As Boolean = False
    Public IsStreamEdtion As Boolean = False
    Public isNewVersion As Boolean = False
    Public isLogedToCybenix As Boolean = False
    Public AllowCnbc As Boolean = False
    ''' <summary>
    ''' This matches text that begins with a digit and continues with digits or m/M only, e.g. "15",
    ''' "3m" or "1M". Empty text and "m5" do not match. The consoles match the client box with it.
    ''' </summary>
    Public regex As New System.Text.RegularExpressions.Regex("^\d[0-9mM]*$")
    Public Ticker_Bar As Boolean = True
    Public mappedsubId As String = "0"
    Public WarnOrderOverUSD As Double = 0
    Public SelectLastCustomerinConsole As Boolean = False
    Public popUpManageorderinConsole As Boolean = False
    Public ViewConsole As Boolean = True
    Public ViewManageOrders As Boolean = True
    Public AllowOrderResubmit As Boolean = True
    Public AllowCancel As Boolean = True
    Public AllowOrderModify As Boolean = True
    Public PlaceTriggers As Boolean = True
    Public ManageTriggers As Boolean = True
    Public ObjDsAll As New DsObjects
    Public dsconsol As New DsObjects
    Public Lang As Integer = 1
    Public order_command As String = "deal"
    Public langchange As Boolean = True
    Public authinticatioOverFx As Boolean = False
    ''' <summary>
    ''' HashTickerSymb is a generic dictionary while HashSymbTicker below is a Hashtable, so reading
    ''' a missing key throws in the first and yields Nothing in the second.
    ''' </summary>
    Public HashTickerSymb As New Dictionary(Of Integer, String)
    Public HashSymbTicker As New Hashtable
    Public newServer As Boolean = True

    Public AlertWhenPlacingOrderLowerHeigherThanBidOffer As Boolean = False
    Public ShowDevToolsOnWebContentPage As Boolean = False
    Public NumberOfTrialsToCancelAllOrders As Integer = 0
    Public NumberOfTrialsToCancelAllConditionalOrders As Integer = 0

    Public MyWebSymbolsHash As New Dictionary(Of String, Integer)
    Public objAllTicker As DsNorvaRel = New DsNorvaRel()
    Public hsh As Dictionary(Of String, String) = New Dictionary(Of String, String)()

    ''' <summary>
    ''' These precision tables map a symbol, ticker ID, currency or URL to an Integer and share the
    ''' dictionary rules above: duplicate Add calls and missing-key reads throw.
    ''' </summary>
    Public SymbolVsPersicesion As New Dictionary(Of String, Integer)
    Public TickerIdVsPrecision As New Dictionary(Of Integer, Integer)()
    Public OrdersURLHash As New Dictionary(Of String, Integer)
    Public CurrencyVSDecimals As New Dictionary(Of String, Integer)
    Public PricesURLhash As New Dictionary(Of String, Integer)()
    Public PricesURLhash2 As New Dictionary(Of String, Integer)()
    Public BalanceCheckIsExecuting As Boolean = False
    Public OrdrListSettings As DSOrdersSettings = New DSOrdersSettings
    Public loadedFirstTime As Boolean = True
    Public loadedFromupdate As Boolean = False
    Public disconnect_time As Integer = 1
    Public SymbolsVsMarket As New Dictionary(Of String, String)()
    Public TidVsMKT As New Dictionary(Of Integer, String)

    Public LastCalledTickerRow As New TickerRowtems
    Public TickNameVsTickId As New Dictionary(Of String, Integer)()
    Public TIDVSSymbol As New Dictionary(Of Integer, String)()
    Public MktEnabeled As New Dictionary(Of String, String)()
    Public MKTVsPersc As New Dictionary(Of String, Integer)
    Public AliasVsIndex As New Dictionary(Of String, Integer)()
    Public MktsVsMKTFullName As New Dictionary(Of String, String)()
    Public MKtsVsMKTFullArName As New Dictionary(Of String, String)
    Public MKTLastWorkingDay As New Dictionary(Of String, String)
    Public IndicesSymbols As New Dictionary(Of Integer, String)
    Public MKTvsAllowManualFill As New Dictionary(Of String, String)
    Public MKTvsEnableOrderSuspension As New Dictionary(Of String, String)
    Public MKTvsRegion As New Dictionary(Of String, String)
    Public MKTvsImagePath As New Dictionary(Of String, String)
    Public IsRealTimeWatchlist As Boolean = True
    Public watchlistPeriod As Integer = 1000
    ''' <summary>
    ''' ArrayList is untyped and allows duplicates, so the same item can be recorded twice in these
    ''' added and removed lists unless callers check Contains first.
    ''' </summary>
    Public DockedWatchlistAddedItems As New ArrayList
    Public BigWatchlistAddeedItems As New ArrayList
    Public DockedWatchlistRemovedItems As New ArrayList
    Public BigWatchlistARemovedItems As New ArrayList

    Public objWlSnap As New DataSet

    Public UserActive As New Hashtable()

    Public IsChartActive As Boolean = False
    ''' <summary>
    ''' These Hashtables return Nothing for a missing ticker key, so a price or last-trade read
    ''' needs a Nothing check before it is converted.
    ''' </summary>
    Public TiqVsLastTrade As New Hashtable
    Public TiqVsPrice As New Hashtable
    Public TiQVsSymbol As New Hashtable()
    Public DefulateThame As String = "White"
    Public CuIDVsCuName As New Hashtable() '8/7/2015
    Public CuNameVsCuID As New Hashtable() ' 8/7/2015
    Public CuIDVsPers As New Hashtable() '8/7/2015
    Public AppName As String = "CybenixTrader"


#Region "DS Objects"
    Public ObjDsAllDR As New DsObjects
    Public objAllTickerDR As New DsNorvaRel()
#End Region
    Public IndGrid As New Hashtable
    Public objSubUsers As New DsUsersSub()

    Public HtPlayingSymbol As New Hashtable
    Public ConnectedMkts As New Hashtable
    Public ConnectedSym As New Hashtable
    Public CurrentPostions As New BindingList(Of ZalriVio.Positions)
    Public CurrentCustodians As New BindingList(Of String)

    Public MYPortfolioData As New Dictionary(Of String, String)

    Public LoadingSetting As Boolean = True
    Public ALLservers As Boolean = False
    Public CheckForExtraSetting As Boolean = True
    Public IsExtraSettingsEnabled As Boolean = False  ' This Value I have read from webserivce system settinng to know if enableded or not
    Public IsTradingDisabled As Boolean = False ' This I am reading from the Server setting to desbale or enable the Trading By Web service
    Public IsWebDisabled As Boolean = False ' This I am reading from the Server setting to desbale or enable the watchlist Web dataBy Web service
    Public IsUpgradeDisabled As Boolean = False
    ' This i am reading forn the server setting
    Public IsloginAuto As Boolean = False ' The ability to login automatic when shutting down the s program
    ' by reading it from the local machine by you vb2012 or you Data dir
    Public IsUserSwitchingEnabled As Boolean = False
    ' this i am reading for the server setting
    Public IsChartDisabled As Boolean = False
    ' This i am reading forn the server setting

    Public SubScribedMarkets As New Hashtable()

    Public MarketTradingStatus As New Hashtable


    Public ShowTradingSetting As Boolean = True

    Public OpenSearchWhenUserIDWrong As Boolean = True

    Public OpenWebPageInTopMostState As Boolean = True

    Public DontAutoFillSymbolInConsole As Boolean = False

    Public DefaultSearchType As String = "1"  ' bloobmerg
    Public AskBeforeCancel As Boolean = True
    Public ConnectSelectedUserWithManageOrders As Boolean = False
    Public ShowZeroBalanceInConsole As Boolean = False

    Public HideManageOrdersTab As Boolean = False
    Public CloseModifyConsoleOnSubmit As Boolean = False
    Public UseF1F2WithGroupConsole As Boolean = False
    Public Always_Use_Limit_Up_Down_With_MKT As Boolean = False
    ''' <summary>
    ''' Starts as Nothing; comparing it with "" using VB's = gives True, but string methods called
    ''' on it throw until a value is set.
    ''' </summary>
    Public MTatBuySell As String   ' or "IOC

    Public HideISINFromSymbolSerach As Boolean = False
    Public HideBloombergFromSymbolSerach As Boolean = False
    Public AskForCredentialsToCancelAllOrders As Boolean = False
    Public DontLaunchBuyConsoleAfterHittingEnterOnWatchList As Boolean = False
    Public AutoSortMyOrdersTab As Boolean = False
    Public ResetConsoleCashLayoutOnce As Boolean = True
    Public ShowConsoleHistoricalOrdersTab As Boolean = False
    Public HideCashPieChart As Boolean = False
    Public ShowForceCancel As Boolean = False

    Public ShowSystemAdminMessages As Boolean = False

    Public AllowBypassPriceDecimalsCheck As Boolean = True
    Public ShowGetAllRejectedOrders As Boolean = False

    ''' <summary>
    ''' Of these three display options only ShowDailyAndTotal starts True.
    ''' </summary>
    Public HideDailyShowTotal As Boolean = False
    Public HideTotalShowDaily As Boolean = False
    Public ShowDailyAndTotal As Boolean = True

    Public NotifyMeWhenPlacingAnOrderOnTheOppositeDirection As Boolean = False


    Public AllowMultipleInstancesOfMarketWatchlist As Boolean = False

    Public SecondsToCheckForApporveOrdersAlert As Integer = 60000 ' one minute

    Public Sectors As New Dictionary(Of Integer, String)

    ''' <summary>
    ''' Both dates are set once, during module initialization, to the local time shifted by DiffTime
    ''' minutes; a positive DiffTime moves them forward and a negative one moves them back, and they
    ''' start equal.
    ''' </summary>
    Public FirstDate As Date = Now.AddMinutes(DiffTime)
    Public EndDate As Date = Now.AddMinutes(DiffTime)
    Public TimeStamp As String = "0"
    ''' <summary>
    ''' The integer 0 is converted implicitly to the string "0", so OldTimeStamp starts equal to
    ''' TimeStamp.
    ''' </summary>
    Public OldTimeStamp As String = 0
    Public timesArray As ArrayList = New ArrayList


    Public MOrderID As String = ""
    Public NeedSpInv As Boolean = False
    Public NeedSpGroup As Boolean = False
    Public MGroupId As String = ""
    Public NeedSpSymbol As Boolean = False
    Public NeedSPMkt As Boolean = False
    Public MMkt As String = ""
    Public NeedPlacBy As Boolean = False

    ''' <summary>
    ''' Each of these eight filter flags starts True, so status and side filters begin with
    ''' everything included.
    ''' </summary>
    Public MRejected As Boolean = True
    Public MCancelled As Boolean = True
    Public MCompleted As Boolean = True
    Public MPending As Boolean = True
    Public MExpired As Boolean = True
    Public MSuspended As Boolean = True
    Public MBuy As Boolean = True
    Public MSell As Boolean = True
    Public GeneralIndexTable As New Dictionary(Of Integer, String)

    ''' <summary>
    ''' Both paths start identical; SpecialFolder.ProgramFiles resolves to the 32-bit Program Files
    ''' folder when the process runs as 32-bit on 64-bit Windows.
    ''' </summary>
    Public myfolder As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) + "\EvsaTra\"
    Public myDataserver As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) + "\EvsaTra\"

#Region "Handle SOLVOVIA Server Data connection"

    Public MydataServerPort As Integer = 15000
    Public IsZalriVioServerAliveOn As Boolean = False

    Public MasterServer As New SolvoviaServerMasterCOnnection


    Public ChromePath As String = ""
    Public EdgePath As String = ""
    Public FireFoxPath As String = ""

    Public RedirectUrlIsMissing As Boolean = False
    Public ExternalBrowserPath As String = ""

    ''' <summary>
    ''' Removing a Process from this list neither disposes it nor ends the process, so its handle
    ''' stays open until Dispose is called.
    ''' </summary>
    Public allOpenedProcess As New List(Of Process)
    Public incrementpath As Integer = 0
#End Region
#Region "Handle Broker Alerts"
    Public StopShowingCompletedAlerts As Boolean = False
    Public LatestAppVersionLink As String = ""

    Public RejectionAlerts As New Hashtable
    Public InfoAlerts As New Hashtable
    Public ViolationAlerts As New Hashtable

    ''' <summary>
    ''' Each key maps to a list, so a lookup must also check that the list exists before appending.
    ''' </summary>
    Public ExpiredDocs As New Dictionary(Of String, List(Of ExpiredDoc))

#End Region
    Public Form1Loaded As Boolean = False
    Public FeedChange As Integer = 0


#Region "Manage Orders Calender"
    ''' <summary>
    ''' Format with "dd-MM-yyyy" gives two-digit day, two-digit month and four-digit year separated
    ''' by hyphens, fixed at initialization, so both labels start on the day the module is first
    ''' used.
    ''' </summary>
    Public lblStartDate As String = Format(Now, "dd-MM-yyyy")
    Public lblEndDate As String = Format(Now, "dd-MM-yyyy")
#End Region


#Region "Manage Orders Grid Visibility Columns"
    ''' <summary>
    ''' Each of these six grid flags starts True.
    ''' </summary>
    Public chkRejected As Boolean = True
    Public chkCancelled As Boolean = True
    Public chkExpired As Boolean = True
    Public chkCompleted As Boolean = True
    Public chkAllPending As Boolean = True
    Public chkPending As Boolean = True
#End Region

    Public OrderRefreshRate As Integer = 60 ' this one should be loaded from the server side XML file to fix the xml load    by the server 

    Public MarketStatusDs1 As DataSet = New DataSet()
    Public objTickerAllForManageOrder As DsTickerData = New DsTickerData() '13/12/2015
    Public myRequestState As RequestState = New RequestState()


    ''' <summary>
    ''' The event starts unsignaled, so WaitOne blocks until Set is called; being manual-reset, it
    ''' then releases every waiter and stays signaled until Reset.
    ''' </summary>
    Public allDone As ManualResetEvent = New ManualResetEvent(False)
    Public incall As New Hashtable()

    'here to check the version 
    Public Appver As String = ""
    ''' <summary>
    ''' The web application version this build pairs with. No file gives cWebAppVer a value and
    ''' nothing reads WebAppVer, so it stays empty.
    ''' </summary>
    Private Const cWebAppVer As String = ""
    Public Const WebAppVer As String = cWebAppVer
    ''' <summary>
    ''' The literal prefix and a pipe come before the product version read from the running
    ''' application at initialization.
    ''' </summary>
    Public appver2 As String = "Desktop|" & Application.ProductVersion
    Public MktIdVsMktSymbol As New Dictionary(Of Integer, String)

    '  Its so bad for the customer to wait untill till the more market + Sector + All dosn't  Finish the Xml =[]  / so the counter must be set to 0 in the First Bit to get the map away
    Public HttpTimeStamp As String = "0"
    Public HttpTimeStamp2 As String = "0"


#Region "Chart Desktop"

    ''' <summary>
    ''' All four WebView2 flags start False.
    ''' </summary>
    Public WebView2RuntimeCheckDone As Boolean = False
    Public WebView2RuntimeExists As Boolean = False
    Public WebView2CheckIsRunning As Boolean = False
    Public WebView2MsgShownOnce As Boolean = False

    Public IsAdministratorCancelToken As Boolean = False
    Public OrdersOnChart As New Hashtable
    Public OpenChartsForOrders As New Hashtable

#End Region
#Region "Watchlist templates"
    Public WLUserTemplateFiles As New Hashtable
    Public WLFixedTemplateFiles As New Hashtable

    ''' <summary>
    ''' Six separate WLTemplates instances are created at initialization, one field per template.
    ''' </summary>
    Public WLClassicTemplate As New WLTemplates
    Public WLChalkTemplate As New WLTemplates
    Public WLTwiliteTemplate As New WLTemplates
    Public WLBlackTemplate As New WLTemplates
    Public WLFlightInSpaceTemplate As New WLTemplates
    Public WLtemplateDefault As New WLTemplates
    Public WLTemplateFonts As New Hashtable
    Public WLTemplatesStyles As New Hashtable
    Public WLImageNames As New Hashtable
    Public MenuRenders As New Hashtable

#End Region
    Public downloaddone As Boolean = False


    Public AllOrdersDataList As OrdersData = New OrdersData
    '*****************************************************************************
    ' the dcitionary to hold file red access do create WRITE CHANGE IN IT 
    'then read filehold the FILE AND KEEP ON READING WHEN SPECIFIC NUMBER OF THE CHUNKSriptionSlots.AFTER THAT MOVEON
    '*****************************************************************************
    Public FileOrders As New Dictionary(Of String, System.IO.MemoryMappedFiles.MemoryMappedFile)
    Public createInProgress As Boolean = False
    ''' <summary>
    ''' Captured once at initialization; it keeps that moment until code assigns it again.
    ''' </summary>
    Public ordertime As DateTime = Now()




    Public MultiOrdersIsUpdating As Boolean = False
    Public MultiOrdersHasNewOrders As Boolean = False
    Public MultiOrdersIDsNow As New Dictionary(Of String, String)
    ''' <summary>
    ''' A new System.Timers.Timer starts disabled with a 100 ms interval and AutoReset on; its
    ''' Elapsed handlers run on thread-pool threads unless SynchronizingObject is set, so they must
    ''' not touch controls directly.
    ''' </summary>
    Public MultiOrdersTimerGetData As New System.Timers.Timer
    Public MultiOrdersTimerTimerOn As Boolean = False
    Public callMultiIsWorking As Boolean = False

    ''' <summary>
    ''' Because these values are Const they can't change at run time; the compiler embeds them at
    ''' each use, so changing one needs a rebuild of every assembly that uses it.
    ''' </summary>
    Public Const SEND_MULTI_ORDERS_AS_NORMAL_ORDERS As Boolean = True
    Public MultiOrdersWithCXLReq As New List(Of String)
    Public OldMultiOrders As New List(Of String)
    Public Const FORCE_SEND_MULTI_ORDERS_LOGIN_ZERO As Boolean = True
    Public Const REMOVE_CANCELED_DONE As Boolean = True

    Public SoundHanderAdded As Boolean = False
    Public FirstRun As Boolean = True
    Public CountOfFailers As Integer = 0


    Public AllParentOrdersID As New Dictionary(Of String, String)
    Public BeforeInsertOrderID As String = ""
    Public AfterInsertOrderID As String = ""
    Public InsertedOrderIDs As New Dictionary(Of String, Integer)
    Public MultiOrdersTickIDvsSymbol As New Dictionary(Of Integer, String)
    Public MultiOrdersTickIDvsMarketSymbol As New Dictionary(Of Integer, String)
    Public MultiOrdersStatisticsHeaders As New List(Of String)
    Public MultiOrdersStatisticsValues As New List(Of String)
    Public MultiOrdersLockedBy As New List(Of String)
    Public MultiOrdersIDsOfCancelReq As New List(Of String)
    Public MultiOrdersIDsOfModifyReq As New Dictionary(Of String, String)
    Public MultiOrdersAllParentIDs As New List(Of String)
    Public MultiOrdersHasNewCancelRequest As Boolean = False
    Public MultiOrdersHasNewModifyRequest As Boolean = False
    Public NumberOfMissesInMultiOrdersCall As Integer = 0
    ''' <summary>
    ''' Key lookups here follow the same generic dictionary rules: a missing ID throws on read and a
    ''' repeated Add throws.
    ''' </summary>
    Public MultiOrdersIDsWithMultiCustomers As New Dictionary(Of String, Integer)
    Public TickerIDvsSecurityCode As New Dictionary(Of Integer, String)
    Public UpdateMultiOrderCustomerOrders As Boolean = False

    Public ListOfMultiOrdersCustomers As New List(Of String)
    Public SecurityTypeVSQtyFormtString As New Dictionary(Of String, String)
    Public AllGroups As New BindingList(Of UserGroups)
    Public AllCurrencies As New List(Of ZalriVio.Currency)
    Public Const isAvgPriceView As Boolean = True
    ''' <summary>
    ''' No As clause is given, so the field is typed Object. The format shows group separators and
    ''' between two and six decimals: 1234.5 formats as "1,234.50" and 0.1234567 as "0.123457", with
    ''' separators taken from the current culture.
    ''' </summary>
    Public MainBidAskFormatString = "#,##0.00####"
    Public CurrencyDecimals As New Dictionary(Of String, Integer)
    Public NumberOfRegions As New List(Of String)
#Region "Annonucemnt Updates"

    ''' <summary>
    ''' New and removed announcement IDs are kept in separate lists, so one ID can sit in both lists
    ''' at once unless callers clear one of them.
    ''' </summary>
    Public AnnounceList As New Hashtable
    Public AnnounceUpdating As Boolean = False
    Public NewIDsList As New List(Of String)
    Public RemoveIDsList As New List(Of String)
#End Region
End Module
End Namespace
