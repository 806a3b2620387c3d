' Module-wide shared state for the CYBENIX namespace: counters, lookup arrays, the current symbol
' and ticker selection, integration settings, window-placement flags and Win32 window-query
' declarations. Other modules read and write these fields directly, so every value persists for
' the whole session and carries no synchronization.
Namespace CYBENIX
Module PublicDiff

    Public pass As String

    'Window Message Constants
    Public Const SWP_NOMOVE As Integer = 2
    Public Const SWP_NOSIZE As Integer = 1
    Public Const HWND_TOPMOST As Integer = -1
    Public Const HWND_NOTOPMOST As Integer = -2
    ''' <summary>
    ''' Evaluates to 3. When passed to SetWindowPos, it makes the call ignore the position and size
    ''' arguments and change only the z-order.
    ''' </summary>
    Public Const FLAGS As Integer = SWP_NOMOVE Or SWP_NOSIZE

    ''' <summary>
    ''' Highest index in use in Master.arrMarkets. AddMarket scans indices 1 through this count, so
    ''' slot 0 is never read.
    ''' </summary>
    Public NumOfMarkets As Integer
    ''' <summary>
    ''' Highest index in use in Master.arrSymbols, maintained by AddSymbol in the same 1-based way.
    ''' </summary>
    Public NumOfSymbols As Integer
    Public NumofSec As Integer
    ''' <summary>
    ''' Declared without a type, so it is an Object.
    ''' </summary>
    Public NumOfOptions
    Public tickchart As String
    Public chartname As String
    Public NumOfBrokerUsers As Integer
    Public ExpiryTypes() As Integer
    Public ExpiryDesc() As String
    Public NumofExpiry As Integer
    Public InstructionTypes() As Integer
    Public InstructionDesc() As String
    Public Const DebugMode As Boolean = False
    Public LoginOnly As Boolean
    Public LastSelectedSymbolDepth As String
    Public LastSelectedTicker As String = ""
    Public LastSelectedSymbol As String
    Public isFOREX_INTEGRATED As Boolean
    Public FOREX_INTEGRATED As String
    Public SOAP_URL As String
    Public FX_Home As String
    Public ConsolOpened1 As Boolean

    Public ManageOrdersRefreshRate As Integer = 2000
    ''' <summary>
    ''' Read once when the module is initialized.
    ''' </summary>
    Public AppVersion = Application.ProductVersion
    Public ControlsCount As Integer
    Public objConnection
    Public Thr As Threading.Thread

    Public Declare Function GetActiveWindow Lib "user32" () As Integer
    ''' <summary>
    ''' The ANSI variant writes into lpString, so callers pass a preallocated string of at least cch
    ''' characters.
    ''' </summary>
    Public Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hwnd As Integer, ByVal lpString As String, ByVal cch As Integer) As Integer
    Public Declare Function GetForegroundWindow Lib "user32" () As Integer

End Module
End Namespace
