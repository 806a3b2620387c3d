' Declares the state side of a Windows Forms window: the designer-created controls, the public
' events other code can subscribe to, the fields the class's methods share across calls, and two
' Win32 console imports. Controls sit in WithEvents fields so handlers elsewhere in the class can
' bind to them with Handles clauses. Fields without an initializer start at their defaults until a
' method assigns them: strings and objects are Nothing, Booleans are False, numbers are zero. The
' few lists, dictionaries and task helpers declared with New exist from construction onward.
Imports ZalriVio

Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents fields are reachable across the assembly. Assigning a different instance
    ''' to one of them moves every Handles-bound handler from the old object to the new one, so a
    ''' control replaced at run time keeps its handlers.
    ''' </summary>
    Friend WithEvents SuperMDP2 As MeldeTo.SuperMDP
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents UltraDataSourcePremuim As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents iGPremium As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents lnkUserID As System.Windows.Forms.LinkLabel
    Friend WithEvents UltraTabPageControl13 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents LinkedUsersList As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents lblLinkedUsers As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents CboLinkedUsers As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents BtnLinkedCancel As System.Windows.Forms.Button
    Friend WithEvents BtnSelectLinked As System.Windows.Forms.Button
    Friend WithEvents UltraPopupControlContainer4 As Infragistics.Win.Misc.UltraPopupControlContainer
    Friend WithEvents lblUserID As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents pnlAddNotes As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents LinkAddNotes As System.Windows.Forms.LinkLabel
    Friend WithEvents txtNotesToSend As System.Windows.Forms.TextBox
    Friend WithEvents BtnSaveNotesToSend As System.Windows.Forms.Button
    Friend WithEvents UltraPopupControlContainer5 As Infragistics.Win.Misc.UltraPopupControlContainer
    Friend WithEvents BtnCancelSaveNotes As System.Windows.Forms.Button
    Friend WithEvents BtnClearNotes As System.Windows.Forms.Button
    Friend WithEvents MnuForceRefreshCustomerOrders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PicRefreshUser As System.Windows.Forms.PictureBox


#Region "Fields"

    ''' <summary>
    ''' an event to raise when name ready
    ''' </summary>
    ''' <remarks></remarks>
    Public Event nameReady As nameReadyEventHandler


    ''' <summary>
    ''' An event does nothing until something subscribes to it. RaiseEvent on an event with no
    ''' handlers is a no-op, so code raising these events must not depend on a listener being
    ''' present.
    ''' </summary>
    Public Event DsReady As DsReadyEventHandler


    Public Event dsReady2 As dsReady2EventHandler

    Public Event CSubUser As CSubUserEventHandler


    ''' <summary>
    ''' WHAT IS SENT BY SOCKET
    ''' </summary>
    ''' <remarks></remarks>
    Private WinsockMessageQ1 As String
    ''' <summary>
    ''' what the client side sent
    ''' </summary>
    ''' <remarks></remarks>
    Private WinsockMessageQ As String


    ''' <summary>
    ''' LANG ID
    ''' </summary>
    ''' <remarks></remarks>
    Private LangID As String



    Public TickerId As String
    Public lastselected As String


    ''' <summary>
    ''' a variable to hold the number of available for trades
    ''' </summary>
    ''' <remarks></remarks>
    Dim NumberOfAvailForTrade As Integer

    ''' <summary>
    ''' the number of stocks in a portfolio
    ''' </summary>
    ''' <remarks></remarks>
    Dim NumberOfStocksInPortfolio As Integer


    ''' <summary>
    ''' the tickerID that was used to show in the form content
    ''' </summary>
    ''' <remarks></remarks>
    Public LookupTickerID As String




    ''' <summary>
    ''' workaround
    ''' </summary>
    ''' <remarks></remarks>
    Public CalledSymid As String


    ''' <summary>
    ''' Workaround for blanking if we find set ... different from previous
    ''' </summary>
    ''' <remarks></remarks>
    Public CalledSymbol As String

    ''' <summary>
    ''' the Main Order ID
    ''' </summary>
    ''' <remarks></remarks>
    Public ordID As String





    ''' <summary>
    ''' Nothing until a method assigns an array, so indexing it earlier throws.
    ''' </summary>
    Private OrderSettings As String()
    ''' <summary>
    ''' A Date field defaults to Date.MinValue, so comparing with Date.MinValue tells whether
    ''' myorderDate was ever set.
    ''' </summary>
    Public myorderDate As Date
    Private marketid As String

    ''' <summary>
    ''' Each of these events has its own delegate type. RaiseEvent calls the subscribed handlers
    ''' synchronously on the raising thread, in the order they subscribed.
    ''' </summary>
    Public Event SetTriggersChkTPMKT As SetTriggersChkTPMKTEventHandler
    Public Event SetTriggerstxtTPLimit As SetTriggerstxtTPLimitEventHandler
    Public Event SetTriggertxtTPValue As SetTriggertxtTPValueEventHandler
    Public Event SetTriggersChkSLMKT As SetTriggersChkSLMKTEventHandler
    Public Event SetTriggerstxtSLLimit As SetTriggerstxtSLLimitEventHandler
    Public Event SetTriggerstxtSLValue As SetTriggerstxtSLValueEventHandler
    Public Event SetTriggerschkTPSL As SetTriggerschkTPSLEventHandler
    Public Event FillTriggersData As FillTriggersDataEventHandler

    Public SelectedParentRow_FOR_MODIFICATION As Infragistics.Win.UltraWinGrid.UltraGridRow
    Private alreadyFoc As Boolean
    Public selectedUser As String
    Private MyMappedUserId As String
    Private FullUserInfo As Master.userData
    ''' <summary>
    ''' Neither binding list is created here, so both stay Nothing until assigned. Once a list
    ''' exists, each Add or Remove raises ListChanged, which controls bound to the list use to
    ''' refresh.
    ''' </summary>
    Public TriggersOfOrdrsList As System.ComponentModel.BindingList(Of ZalriVio.Triggers)
    Public TriggersOfAlertsList As System.ComponentModel.BindingList(Of ZalriVio.Triggers)
    Private oldUserId As String
    Private usecache As Boolean
    Private myLinkedUser As LinkedUser

    Public Event IsAuthorizedAccess As IsAuthorizedAccessEventHandler

    ''' <summary>
    ''' System.Threading.Timer callbacks run on thread-pool threads, not the UI thread, so any
    ''' control access they lead to must be marshalled back first, for example with Invoke. Holding
    ''' the timer in a field also keeps it from being garbage-collected while it should still fire.
    ''' </summary>
    Private DoItEveryXTimer As System.Threading.Timer
    Private StartingAt As Integer
    Private Res As String
    Public CalledFromChartToModify As Boolean
    Public RepliedFailModifyToChart As Boolean
    Public OrderIDx As String
    Public ModifiedOrderID As String
    Public PriceX As String
    Public Qtyx As String
    Public TradeTypex As String
    ''' <summary>
    ''' Created together with the form, so unlike most fields here it is never Nothing on first use.
    ''' </summary>
    Private MyConsoleInfoTag As New ConsoleInfoTag
    Private symb As String
    Public calledForSpicialTID As Boolean
    Private test As Boolean
    Private MySelectedMKT As String
    Private MySelectedCurrency As String

    Public Event FillAndConnectWL As FillAndConnectWLEventHandler

    Public CalledCust As String
    Public CustSelectedFirstTime As Boolean
    Public qtyFromPos As String
    Public CustFromPos As String
    Private userchangedForCustodians As Boolean
    Private maxprice As String
    Private minprice As String
    Private gf As Boolean
    Private excutingBalancecs As Boolean
    ''' <summary>
    ''' No Stopwatch is created here. A method must assign one before calling Start or reading
    ''' Elapsed, or a NullReferenceException follows.
    ''' </summary>
    Private sw As Stopwatch
    Public TotalsAndEquity_Console As PositionTotals
    ''' <summary>
    ''' Declared As Object, so any member access on it is late-bound and resolved only at run time.
    ''' </summary>
    Private InetUpdateData2 As Object
    Public SelectedTID As String
    Public Runungmakt As String
    ''' <summary>
    ''' These Double fields start at 0, so a value read before any assignment looks like a zero
    ''' price rather than a missing one.
    ''' </summary>
    Private IncDec As Double
    Public oldsymbol As String
    Private SelectedBid As Double
    Private SelectedAsk As Double
    Private UnderlyingBid As Double
    Private UnderlyingAsk As Double

    Public Event UpdateHoldingGridCellValue As UpdateHoldingGridCellValueEventHandler

    Public Submitting As Boolean
    Private Expiry As String
    Private Instruction As String
    Private Response As String
    Private OrderSource As String
    Private ExpireDay As String
    Private CustomerNumber As String
    Private ok As Boolean
    Private custodian As String
    Private BasketOrder As String
    Private i As Integer
    Private pr As String
    Public ExpTime As String
    Private HasErr As Boolean
    ''' <summary>
    ''' As Object like InetUpdateData2, so comparisons and member calls on userid are resolved at
    ''' run time against whatever value it holds.
    ''' </summary>
    Public userid As Object
    Private subUserAccout As String
    Private newMargin As String
    Private frmpop As frmManagePOPUP
    Private popupopen As Boolean
    Private token As String
    Private allDone As Boolean
    Private custodianFilled As Boolean
    ''' <summary>
    ''' These collections live as long as the form does. The dictionaries use the default string
    ''' comparer, so keys are case-sensitive. Dictionary.Add with a key already present throws,
    ''' while assigning through the indexer overwrites the existing entry.
    ''' </summary>
    Private CashDataList As New List(Of ConsoleCashData)
    Private FirstTimeCashUpdate As Boolean
    Private ExistingCurrencies As New Dictionary(Of String, Integer)
    Private BalanceForModify As New Dictionary(Of String, Decimal)
    Private uchanged As Boolean
    Private ConsolePositionsList As New List(Of ConsolePositionsData)
    Private FirstTimePositionsUpdate As Boolean
    Private ExistingPositions As New Dictionary(Of String, Integer)
    Public DoingComme As Boolean
    Public isshiftas As Boolean
    Private CountCommCalled As Long
    Private OldCountCommCalled As Long
    Private OrderCostForBond As String
    Private dontAllowrun As Boolean
    Public myselectedS As String
    Private KeyColumn As String
    Private isLoading As Boolean
    Public isMKTOrder As Boolean
    ''' <summary>
    ''' Tasks started through TokenTasksForCalling go to this pair's exclusive scheduler, which runs
    ''' at most one of them at a time, so work queued this way never overlaps even when queued from
    ''' several threads.
    ''' </summary>
    Private pairForCalling As New System.Threading.Tasks.ConcurrentExclusiveSchedulerPair
    Private TokenTasksForCalling As New System.Threading.Tasks.TaskFactory(pairForCalling.ExclusiveScheduler)
    Friend WithEvents IgroupConsol2 As Igroup
    Private SortIndex As Integer
    Public fromTab As Boolean
    Public lastSymbolSelectedForCus As String
    Public lastTickerIDSelectedForCus As String
    Public OriginalOrderQty As String
    Public OriginalOrderPrice As String
    Public OrigonalRemaining As String
    Public TotalFilledValue As Decimal
    Private pattern As String
    Private UnderlyingPriceFormat As String
    Public isme As Boolean
    Private MyBasketOption As String
    Private selectedPrice As String
    Private OrderNumToPrint As String
    Private IsTPSLSet As Boolean
    Private calledFromNIN As Boolean
    Private TapKeyPressedInTxtNIN As Boolean
    Private NinGrid_Selected_Row As Infragistics.Win.UltraWinGrid.UltraGridRow
    Private DTBalanceForModifyOrder As DataTable
    Private RemoveTriggers As Boolean
    Private IsAllBalanceClicked As Boolean
    Private ChkLblSymbolFilter_OldState As Boolean
    Private IsUpdatingHistoricalOrders As Boolean
    Private LinkedUsersData1 As DataTable
    Private SelectedLinkedUser As String
    Private apiTextTag58 As String


#End Region

    ''' <summary>
    ''' Declare without a charset uses Ansi marshalling. AllocConsole gives the process a new
    ''' console and returns nonzero on success, or zero on failure, for example when the process
    ''' already has a console.
    ''' </summary>
    Public Declare Function AllocConsole Lib "kernel32" () As Integer

    ''' <summary>
    ''' FreeConsole detaches the process from its current console and returns nonzero on success.
    ''' After it succeeds, AllocConsole can attach a fresh console again.
    ''' </summary>
    Public Declare Function FreeConsole Lib "kernel32" () As Integer

End Class
End Namespace
