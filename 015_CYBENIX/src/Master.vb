' Holds application-wide state for the program in one partial module, so every part of Module
' Master and any other code in the project can read and write the same values without passing them
' around. Most members are public fields that start at their type's default until some caller
' assigns them, and public events. Any code can attach a handler to an event, but only code inside
' Master can raise it. It also declares native entry points in user32, kernel32 and wininet for
' finding windows and processes, ending processes, posting messages, moving the cursor,
' re-parenting windows and checking the network connection.
Imports Infragistics
Imports CYBENIX.FullQService
Imports System.IO
Imports RegistryUtils
Imports System.ServiceModel
Imports System.Reflection
Imports ZalriVio.ChartInfo
Imports System.Threading
Imports System.Net
Imports CookComputing.XmlRpc
Imports System.IO.MemoryMappedFiles
Imports System.IO.Pipes
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.RegularExpressions
Imports ModulusFE.LineStudies

Namespace CYBENIX
Partial Module Master


    'New Window

    Public IsTabadulHub As Boolean
    Public startHTTP As Boolean
    ''' <summary>
    ''' Double fields start at 0, so a reader can't tell "never set" from an explicit zero.
    ''' </summary>
    Public ModReqQtyVal As Double
    Public ModReqPriceVal As Double

    ''' <summary>
    ''' String fields start as Nothing, not an empty string, so string calls on them before
    ''' assignment throw.
    ''' </summary>
    Public DataPath As String
    'Tack - GetPriceForClient - Listen connections
    'New Window
    Public masterFolder As String
    Public WatchlistType As Integer

    'New window
    Public MasterSubUser As String
    ''' <summary>
    ''' The counter starts at 0, and nothing in this module keeps it in step with any list.
    ''' </summary>
    Public Active_Pending_count As Integer
    Public AllMktDataStr As String
    Public AllMktExpiriesStr As String
    Public AllOrderInstructionsStr As String
    Public AllSecurityTypesStr As String
    Public AllOrderSourcesStr As String
    Public AllAuthorizedGroupMembersStr As String
    ''' <summary>
    ''' The four byte arrays are Nothing until assigned, so reading Length or indexing them first
    ''' throws NullReferenceException.
    ''' </summary>
    Public TickersArray() As Byte
    Public CurrenciesArray() As Byte
    Public SymbolsArr() As Byte
    Public MarketsArr() As Byte
    ''' <summary>
    ''' The list is Nothing until a New List is assigned, so calling Add on it before then throws.
    ''' </summary>
    Public myorder As List(Of ZalriVio.Orders)
    Public SelectedSymbol As String
    Public SelectedTickerId As String
    Public SelectedMarket As String
    'Used To Detect If User Is Using The Order Window Or Not

    Public WebPassExpired As FrmOutofMDI
    Public DiffTime As Integer
    Public SetFolder As String
    ''' <summary>
    ''' Module events are Shared; RaiseEvent with no attached handler does nothing, so raising one
    ''' early is harmless but its notification is lost.
    ''' </summary>
    Public Event SOLVOVIAError As SOLVOVIAErrorEventHandler
    Public Event CopHS As CopHSEventHandler
    Public Event CopyOrdersHT As CopyOrdersHTEventHandler 'For HashTbale Retuned Data
    Public CUWLName As String 'Custom User Watch List Name
    Public lastselectedUserID As String
    ''' <summary>
    ''' Both names in this declaration are typed String by the single As clause.
    ''' </summary>
    Public chrSymbol, chrTid As String

    'To Indicate That Watchlist Syncing
    Public DoingDynamicWatchlist As Boolean

    Public Event CleanConsol As CleanConsolEventHandler
    'open forms event
    Public Event SaveOpenForms As SaveOpenFormsEventHandler

    Public MappedEmail As String
    'End of New Window workspce
    Public ExeService As FullQService.OrdersService2Client

    Public Event NewConsoleOpened As NewConsoleOpenedEventHandler



    Public StreamServerAndPort As String

    'this Hash Table Used To Save All Custom Watch Lists
    Public NewOrderSound As String
    Public CompletedOrderSound As String
    Public CanceledOrderSound As String
    '''''''Sound Handling''''''''''''''''''''''''''''''''''''''''''''''''
    Public RejectedOrderSound As String
    Public ActivatedOrderSound As String
    ''' <summary>
    ''' DateTime fields start at DateTime.MinValue, so Now minus an unset value spans every day
    ''' since year 1 and passes any elapsed-time threshold.
    ''' </summary>
    Public EndPlayTime As DateTime
    Public WantToPlayTime As DateTime
    Public SoundIsPlaying As Boolean
    ''' <summary>
    ''' The byte array is Nothing until loaded, so a playback call must check for Nothing before
    ''' using it.
    ''' </summary>
    Public WavAlert As Byte()

    Public Event StartUpdateManageOrder As StartUpdateManageOrderEventHandler
    Public Event StopUpdateManageOrder As StopUpdateManageOrderEventHandler
    Public Event BroadCastMsg As BroadCastMsgEventHandler

    Public isme As Boolean


    Public Event SendLocalScreens As SendLocalScreensEventHandler
    'Added by solvovia agent
    Public oldStreamPort As String

    Public Event UpdateBidAskDT As UpdateBidAskDTEventHandler

    Public Event OrderCallE As OrderCallEEventHandler
    Public Event UpdateTickerSuspenedStatus As UpdateTickerSuspenedStatusEventHandler

    Public Event RefreshMyOrdersTabEV As RefreshMyOrdersTabEVEventHandler
    Public Event ShowOrdersToggel As ShowOrdersToggelEventHandler


    ''' <summary>
    ''' This field is Private, so only code inside Module Master can reach it.
    ''' </summary>
    Private m_styleLibraryWatcher As StyleLibraryWatcher
    ''' <summary>
    ''' The runtime object is built when the module's fields first initialize; WithEvents lets
    ''' Master methods handle its events with Handles clauses.
    ''' </summary>
    Friend WithEvents AppStylistRuntime1 As New Infragistics.Win.AppStyling.Runtime.AppStylistRuntime()

    Public PWidth As Integer

    Public MyDataPath As String
    Public MyOldDataPath As String

    ''' <summary>
    ''' Declare without Auto or Alias binds these exports by name; a window DC obtained with
    ''' GetWindowDC must be given back through ReleaseDC with the same hwnd.
    ''' </summary>
    Public Declare Function ReleaseDC Lib "user32" (ByVal hwnd As Integer, ByVal hdc As Integer) As Integer
    Public Declare Function GetWindowDC Lib "user32" (ByVal hwnd As Integer) As Integer

    ''' <summary>
    ''' The ANSI FindWindowA variant is bound, so strings are marshalled as ANSI; Nothing for either
    ''' argument passes null, which matches any class or title.
    ''' </summary>
    Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer

    ''' <summary>
    ''' The return value is the thread id of the window's creator, and the ByRef argument receives
    ''' its process id.
    ''' </summary>
    Declare Function GetWindowThreadProcessId Lib "user32" (ByVal hwnd As Integer, ByRef lpdwProcessId As Integer) As Integer

    ''' <summary>
    ''' A zero result means the process couldn't be opened; a nonzero handle must later be passed to
    ''' CloseHandle.
    ''' </summary>
    Declare Function OpenProcess Lib "kernel32" (ByVal dwDesiredAccess As Integer, ByVal bInheritHandle As Integer, ByVal dwProcessId As Integer) As Integer

    Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer

    ''' <summary>
    ''' These are the Win32 access-right values, combined with Or into dwDesiredAccess for
    ''' OpenProcess; the untyped Const takes Integer from its literal.
    ''' </summary>
    Public Const SYNCHRONIZE = &H100000

    Public Const PROCESS_TERMINATE = &H1

    ''' <summary>
    ''' TerminateProcess only succeeds on a handle opened with PROCESS_TERMINATE; uExitCode becomes
    ''' the ended process's exit code.
    ''' </summary>
    Public Declare Function TerminateProcess Lib "kernel32" (ByVal hProcess As Integer, ByVal uExitCode As Integer) As Integer


    ''' <summary>
    ''' PostMessage queues the message and returns without waiting for it to be handled; zero means
    ''' the post failed.
    ''' </summary>
    Public Declare Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' Coordinates are screen pixels, not relative to any form; Auto picks the character set, which
    ''' doesn't matter here because no strings are passed.
    ''' </summary>
    Public Declare Auto Function SetCursorPos Lib "User32.dll" (ByVal X As Integer, ByVal Y As Integer) As Long

    ''' <summary>
    ''' The ByRef Point is filled with the cursor's current screen position.
    ''' </summary>
    Public Declare Auto Function GetCursorPos Lib "User32.dll" (ByRef lpPoint As Point) As Long

    ''' <summary>
    ''' SetParent returns the previous parent handle, which the caller needs if the window is to be
    ''' put back later.
    ''' </summary>
    Public Declare Function SetParent Lib "user32" (ByVal hWndChild As IntPtr, ByVal hWndNewParent As IntPtr) As IntPtr
    Public PHP As String
    Public msg As String
    ''' <summary>
    ''' Declared without As, so these are Object and take whatever is assigned, string or number,
    ''' with conversion deferred to use.
    ''' </summary>
    Public ServerIP
    Public ServerPort
    Public StreamPort As Integer
    ''' <summary>
    ''' One statement declares two fields of different types: the server is Object and the port is
    ''' Integer.
    ''' </summary>
    Public StreamOrderServer As Object, StreamOrderPort As Integer
    Public StreamRefreshRate As Integer
    Public UserName As String

    Public TokenHash As String

    'Option New Algo....
    Public Triggers_Allowed As Boolean

    Public qUid As String
    ''' <summary>
    ''' Long is 64-bit, wider than the Integer-typed ids elsewhere in this module.
    ''' </summary>
    Public tmpUserID As Long
    'cnbc 


    Public AuditTrialDisplay As Boolean

    Public SearchedName As String
    ' Alerts 9-2012
    Public GetPath As String
    Public mappedUserId As String
    Public mappedOrignalId As String
    Public SelectedUIDForWebMngOrder As String

    Public RejecttionReason As String

    Public ViewWatchlist As Boolean
    Public ViewOrderQ As Boolean
    Public ViewHistory As Boolean
    Public ViewAllOrders As Boolean
    'for authority

    'Option Triggers

    Public LoginSucceeded As Boolean    'flag for ending application
    Public WlLanguage As String
    Public stoped As Boolean
    Public doneall1 As Boolean
    Public Lasttick As Integer
    Public Lastsymb As String            'last searched ticker for full, so watchlist can suggest
    Public IsTradeEventOpened As Boolean

    Public Event GoBack As GoBackEventHandler
    Public Event GoFront As GoFrontEventHandler
    Public stillAdding As Boolean

    Public MyWebSymbols As String
    Public MyWebSymbolsIDs As String
    Public IsOCLVersion As Boolean

    ''' <summary>
    ''' All three check timestamps start at DateTime.MinValue, so a first interval comparison
    ''' against Now is always exceeded.
    ''' </summary>
    Public objMasterAPIConnection As MasterAPIConnection
    Public LastBalanceCheckTime As DateTime
    Public LastusernameCheckTime As DateTime
    Public LastSubCheckTime As DateTime

    Public Event NotifiyMasterUseridCHanged As NotifiyMasterUseridCHangedEventHandler


    Public Event CloseAppFromSecurityForm As CloseAppFromSecurityFormEventHandler

    Public Myportfolio As String


    Public wathlistLoginig As Boolean


    ''' <summary>
    ''' Both arrays are Nothing until assigned or ReDim'd, so UBound or For Each on them fails
    ''' before that.
    ''' </summary>
    Public arrSymbols() As clsSymbols

    Public arrMarkets() As clsMarkets

    Public objfrmConnectionManager As FrmConnectionManager



    Public LD As Boolean
    Public connected_To_Solvovia As Boolean


    Public EditingWL As Boolean


    Public IndicesAtMkt As String


    'NEW SVR
    Public MACDindicator1 As ModulusFE.StockChartX_IndicatorsParameters.IndicatorParameters
    Public MACDindicator2 As ModulusFE.StockChartX_IndicatorsParameters.IndicatorParameters
    Public Hline As ModulusFE.LineStudies.LineStudy
    Public MACDSeriesName As String
    Public Event RefrshTemplates As RefrshTemplatesEventHandler
    Public Event AddNewCuWL As AddNewCuWLEventHandler
    Public Event RemoveCuWl As RemoveCuWlEventHandler
    Public Event UpdatCueWL As UpdatCueWLEventHandler
    Public lastSelectedUser As String

    Public Event ShowEditWatchlist As ShowEditWatchlistEventHandler

    Public MasterServerName As String

    'Settings coming from server (FMDF) applied in visible watchlist

    'Pricing: Get updates from service into a collection and map this collection to UI utility for UI update. 

    'End New Window

    'Custom WatchList

    Public Event ShowHideGetAllRejectedEV As ShowHideGetAllRejectedEVEventHandler


    ' and the last order for this symbol is buy 

    '4.5.00:4490

    Public Event SendWLDragedItem As SendWLDragedItemEventHandler

    Public refreshed As Boolean
    Public MInvId As String
    Public MSymbol As String
    Public MPlaceBy As String

    Public Event MsgDeclare As MsgDeclareEventHandler ''''for color message

    ''' <summary>
    ''' The Color field starts as Color.Empty until assigned.
    ''' </summary>
    Public tmpFColor As System.Drawing.Color
    Public WhiteChartColor As CustomeChartThame
    Public BlackChartColor As CustomeChartThame
    Public CustomChartColor As CustomeChartThame
    Public DefulteChartColor As CustomeChartThame


    Public allLoginData As String
    Public Event ForwardDataFromSocket As ForwardDataFromSocketEventHandler

    'Managing Orders

    Public IsChromeInstalled As Boolean 'If chrome installled then it true
    Public IsEdgeInstalled As Boolean 'If Microsoft Edge Chromium  installled then it true
    Public IsFireFoxInstalled As Boolean 'If Microsoft installled then it's true
    Public Token As String 'Save token value

    ''' <summary>
    ''' Private to Module Master; it returns True when a connection is reported, fills lpdwFlags
    ''' with the connection kind and expects 0 for dwReserved.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("wininet.dll", CharSet:=System.Runtime.InteropServices.CharSet.Auto)>
    Private Function InternetGetConnectedState(ByRef lpdwFlags As InternetConnectionState_e, ByVal dwReserved As Int32) As Boolean
    End Function


    Public Alert1AutoClose As Boolean      'boolean used to control disappearing of first alert (true, if alert disaapear after 30 sec
    Public Alert2AutoClose As Boolean     'boolean used to control disappearing of second alert (true, if alert disaapear after 30 sec
    Public Alert1AutoClose4Completed As Boolean
    ''' <summary>
    ''' The delay fields are plain Integers starting at 0, so a consumer that reads them unset gets
    ''' no delay.
    ''' </summary>
    Public Alert1ClosingDely As Integer  'dely time of the first alert before it disappear (30 sec)
    Public Alert2ClosingDely As Integer  'dely time of the second alert before it disappear (30 sec)
    Public Alert1ClosingDely4Completed As Integer  'dely time of the first alert for Complete orders before it disappear (60 sec)
    Public Event DesktopAlert As DesktopAlertEventHandler
    Public Event ConsoleColumnWidth As ConsoleColumnWidthEventHandler

    Public Event TriggersOrdrsData As TriggersOrdrsDataEventHandler
    Public Event TriggersAlrtsData As TriggersAlrtsDataEventHandler

    'chat
    Dim objChat As frmchat

    Public OrderFilling As Boolean 'Used To Know Wether CybeNix Is Sending Orders To Solvovia Or Not
    Public Inttribt As Boolean
    Public isView As Boolean
    Public isOk As Boolean

    Public FeedAddress As String
    Public FeedName As String
    ''' <summary>
    ''' Private, so other code can't set this flag directly.
    ''' </summary>
    Private Quitting As Boolean

    ' -- Orders Report Filter Define --
    Public txtOrderID As String
    ''' <summary>
    ''' The report filter pairs Boolean flags (Combo1, cboGroupID) with matching text fields, so a
    ''' consumer reads the flag before its text.
    ''' </summary>
    Public combOrderBy As String
    Public Combo1 As Boolean
    Public Combo1Text As String
    Public txtInvestorNumber As String
    Public cboGroupID As Boolean
    Public cboGroupIDText As String
    Public combSymbol As String
    Public combMarket As String
    Public combPlacedBy As String

    Public frm As frmNewMaster3
    Public LoadingInst As Boolean
    Public Event FilterToClear As FilterToClearEventHandler
    ''' <summary>
    ''' IntPtr matches the handle type SetParent takes and returns, so a previous parent can be kept
    ''' here.
    ''' </summary>
    Public hOldParent As IntPtr
    Public Event ReflictTemplateToMO As ReflictTemplateToMOEventHandler


    Public encodingUTF As Boolean
    ''' <summary>
    ''' The Encoding reference is Nothing until set, separately from the encodingUTF flag, so the
    ''' two can disagree.
    ''' </summary>
    Public myencod As System.Text.Encoding

    ''' <summary>
    ''' Private; a WebRequest handles one request, so each new call needs a new instance.
    ''' </summary>
    Private objBLRequest As System.Net.WebRequest

    Public Event FromCache As FromCacheEventHandler
    Public Event FromWeb As FromWebEventHandler
    ''' <summary>
    ''' Typed Object, so members are resolved late at run time and misspelled members fail only when
    ''' reached.
    ''' </summary>
    Public clientsharp As Object
    Public Event EventFromWebTracker As EventFromWebTrackerEventHandler
    Public encpass As String
    Public Event LogToDeveloper As LogToDeveloperEventHandler

    ''' <summary>
    ''' Both strings are Private to Master; WebViewRuntimeLocation stays Nothing when no runtime
    ''' location has been stored.
    ''' </summary>
    Private ExternalBrowserToken As String
    Private WebViewRuntimeLocation As String 'Will hold the location of the webview runtime or be nothing if it is not installed
    Public Event DoFilterAfterRefresh As DoFilterAfterRefreshEventHandler
    Public Event HideManageOrdersWaitting As HideManageOrdersWaittingEventHandler
    Public Event ActiveUserChanged As ActiveUserChangedEventHandler
    Public Event ManageOrderUserChanged As ManageOrderUserChangedEventHandler
    Public Event RemoveShadowLine As RemoveShadowLineEventHandler
    Public Event FireOrderToChart As FireOrderToChartEventHandler

    Public IsSendingOrders As Boolean

    ''' <summary>
    ''' Whether this starts as Nothing or as a default value depends on whether DragItems is a class
    ''' or a structure.
    ''' </summary>
    Public DrgItm As DragItems
    'Version 4 WL Style Selection/////////////////////////

    Public WLUserTemplate As String

    Public UserStyle As String


    Public TempPickerColor As System.Drawing.Color

    Public Event RefilctTemplateToAllWL As RefilctTemplateToAllWLEventHandler
    Public Event ChangeTemplateName As ChangeTemplateNameEventHandler

    Public Event GetNewSavedTemplates As GetNewSavedTemplatesEventHandler

    Public Event ReflictTemplateToTabs As ReflictTemplateToTabsEventHandler

    Public Event TryPickedColor As TryPickedColorEventHandler

    Public Event ReflictTheWindoStyle As ReflictTheWindoStyleEventHandler

    '////////////////////////////////////////////////////

    Public myid As Integer


    'MultiOrders
    Public Event MultiOrdersUpdateAppearence As MultiOrdersUpdateAppearenceEventHandler

    Public Event StopWaitingIndicatorForMultiOrders As StopWaitingIndicatorForMultiOrdersEventHandler
    Public Event DoFilterMultiOrderChilds As DoFilterMultiOrderChildsEventHandler
    ''' <summary>
    ''' Start and end notifications are separate events, so a handler attached to only one sees half
    ''' of each update.
    ''' </summary>
    Public Event StartMultiOrderGridUpdate As StartMultiOrderGridUpdateEventHandler
    Public Event EndMultiOrderGridUpdate As EndMultiOrderGridUpdateEventHandler
    Public Event CheckForMultiOrdersDings As CheckForMultiOrdersDingsEventHandler

    'Regions
    Public ListOfCustomWLs As List(Of String)
    Public Event ClearAccTellTriggers As ClearAccTellTriggersEventHandler
    Public Event PassPositions As PassPositionsEventHandler
    Public Event ClearAccTellPositions As ClearAccTellPositionsEventHandler
    Public Event IsPortfolioCalled As IsPortfolioCalledEventHandler
    Public Event DoStopLoss4Positions As DoStopLoss4PositionsEventHandler
    Public Event DoTakeProfit4Positions As DoTakeProfit4PositionsEventHandler

    ''' <summary>
    ''' Declared apart from the other ClearAccTell events, so each clear notification needs its own
    ''' handler.
    ''' </summary>
    Public Event ClearAccTellCash As ClearAccTellCashEventHandler

    Public Event SendAnnouncements As SendAnnouncementsEventHandler

    'Dont show filter btn and tool and error msg 

End Module
End Namespace
