Imports System.Data.SqlClient
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinGrid
Imports System.Diagnostics
Imports System.Threading
Imports Infragistics.Win
Imports WIE2

Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmConsol3
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Events
    Public Event nameReady As nameReadyEventHandler
    ''' <summary>
    ''' RaiseEvent does nothing when no handler is attached, so raising these events needs no null
    ''' check.
    ''' </summary>
    Public Event DsReady As DsReadyEventHandler
    Public Event dsReady2 As dsReady2EventHandler
    Public Event CSubUser As CSubUserEventHandler

    'Variables
    Private CashDT As DsObjects.DtAvailableForTradeDataTable
    Dim WinsockMessageQ1 As String
    Dim WinsockMessageQ As String
    Dim LangID As String

    ''' <summary>
    ''' This is separate from the designer field DsWatchlist. The two refer to the same dataset only
    ''' if one is assigned from the other.
    ''' </summary>
    Dim Ds As DsWatchlist

    Private PortfolioDT As DsObjects.DtPortfolioDataTable
    Public TickerId As String
    Public lastselected As String
    Dim dssell As DsObjects

    Dim NumberOfAvailForTrade As Integer 'keep count of sellable rows ( > 0)
    Dim NumberOfStocksInPortfolio As Integer 'keep count of portfolio rows (doesn't have to be > 0)
    Dim BuySell As String 'stores if called object was from a buying or selling record.

    Public LookupTickerID As String 'receiver from other forms
    ' Set once a symbol row has been picked; a later pick also moves SelectedTID.
    Dim FromWatchLst As Boolean = False
    Public lastUser As String 'used when remember last user is called
    Dim GbDs As DataTable

    Public CalledSymid As String 'from company profile , symbol search
    Public CalledSymbol As String 'symbol String from other forms

    Public CalledFromPos As Boolean  'calledFromposition
    Public ordID As String 'used for modifying order
    Public isModifying As Boolean
    Private isclosed As Boolean  ' used when closing form called from closing sending Q
    Public FirstRun As Boolean  'if watchlist hasn't been filled yet, prevents double run.
    ''' <summary>
    ''' Indexing a Hashtable with a missing key returns Nothing instead of throwing, so a lookup has
    ''' to handle Nothing. Keys are Object, so the Integer 5 and the String "5" are two different
    ''' keys.
    ''' </summary>
    Public SubUserIDvsName As Hashtable  'list containing all ID vs SubID
    Public search As Boolean
    Dim OrderSettings() As String

    ''' <summary>
    ''' Until assigned, this holds Date.MinValue, not the current date.
    ''' </summary>
    Public myorderDate As Date
    Dim marketid As String
    Dim alreadyFoc As Boolean
    Dim selectedUser As String
    Dim Res As String
    Public CalledFromChartToModify As Boolean
    Public RepliedFailModifyToChart As Boolean

    Public OrderIDx As String
    Public PriceX As String
    Public Qtyx As String
    Public TradeTypex As String

    Dim symb As String
    Public calledForSpicialTID As Boolean
    Dim test As Boolean
    Dim NeedsConfirmation As Boolean

    ''' <summary>
    ''' KeyValuePair is a structure. Until it is assigned, Key and Value are both Nothing and the
    ''' field itself is never Nothing.
    ''' </summary>
    Dim ConfirmationText As KeyValuePair(Of String, String)
    Public CalledCust As String
    Public CustSelectedFirstTime As Boolean
    Public qtyFromPos As String
    Public CustFromPos As String

    Dim userchangedForCustodians As Boolean

    Dim IsCalledFromClosed As Boolean

    Dim maxprice As String
    Dim minprice As String


    Dim gf As Boolean
    ''' <summary>
    ''' There is no As clause, so this field is Object. Every use of it is late bound, and a wrong
    ''' member name fails only at run time.
    ''' </summary>
    Dim InetUpdateData2

    Public SelectedTID As String
    Public Runungmakt As String
    Dim priceDecimal As Integer
    ''' <summary>
    ''' Held as a Double, so a step such as 0.1 is not exact. Ten additions of 0.1 give
    ''' 0.9999999999999999, not 1.
    ''' </summary>
    Dim IncDec As Double

    Public oldsymbol As String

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
    ''' <summary>
    ''' This is one field shared by every member of the form. A loop in one method that uses it
    ''' changes the value any other method sees.
    ''' </summary>
    Private i As Integer
    Private pr As String

    Public ExpTime As String
    Private subUserAccout As String

    Private newMargin As String


    Dim frmpop As frmManagePOPUP
    Private popupopen As Boolean
    Dim token As String
    Dim allDone As Boolean
    Dim custodianFilled As Boolean

    Dim uchanged As Boolean
    Dim QtyDecimal As Integer
    Dim QtyDecimalsFormatString As String
    Public DoingComme As Boolean
    Public isshiftas As Boolean
    ''' <summary>
    ''' As a Long, this counter overflows only after 9,223,372,036,854,775,807 increments.
    ''' </summary>
    Dim CountCommCalled As Long
    Dim OldCountCommCalled As Long
    Dim OrderCostForBond As String

    Dim dontAllowrun As Boolean
    Public myselectedS As String
    Dim KeyColumn As String
    Dim isLoading As Boolean
    Public isMKTOrder As Boolean

    ''' <summary>
    ''' The pair supplies a concurrent and an exclusive scheduler. Tasks on the exclusive one run
    ''' one at a time and never alongside tasks on the concurrent one, so work queued there cannot
    ''' overlap.
    ''' </summary>
    Dim pairForCalling As Threading.Tasks.ConcurrentExclusiveSchedulerPair
    ''' <summary>
    ''' Nothing until assigned. Starting a task through it before then raises
    ''' NullReferenceException.
    ''' </summary>
    Dim TokenTasksForCalling As System.Threading.Tasks.TaskFactory

    Dim SortIndex As Integer

    Public fromTab As Boolean
    Public lastSymbolSelectedForCus As String
    Dim pattern As String

    Public isme As Boolean
    Dim MyBasketOption As String

    Private Firstactivate As Boolean
    ''' <summary>
    ''' Nothing until a list is created, so adding to it first requires New.
    ''' </summary>
    Public SubUsersDS As List(Of SubUsersData)

    Dim apiTextTag58 As String

End Class
End Namespace
