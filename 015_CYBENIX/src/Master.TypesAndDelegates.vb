' Gathers the shared type vocabulary of the Master module and its namespace: small value
' structures for cache entries, user rows, drag-and-drop items, ticker rows and chart colours,
' enums for window styles and connection flags, and delegate signatures that let forms raise and
' handle events with matching parameters. MultiOrdersOnTimedEvent is the only behaviour in the
' module part. It runs on timer ticks and hands multi-order refreshes to a background task, while
' the shared flag callMultiIsWorking keeps ticks from overlapping. Outside the module,
' PositionTotals holds account summary figures, MyRender paints menu items in two supplied
' colours, and RequestState pairs an HTTP request with its response.
Imports System.IO
Imports System.IO.Compression
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Security.Principal
Imports System.ServiceModel
Imports System.IO.File
Imports Microsoft.Win32
Imports ModulusFE.StockChartX
Imports System.Runtime.CompilerServices
Imports NAudio.Wave
Imports System.Data.SqlClient
Imports Newtonsoft
Imports ZalriVio

Namespace CYBENIX
Partial Friend Module Master

    ''' <summary>
    ''' Pairs a cached payload with a timestamp. As a structure it is copied on assignment, but Data
    ''' is an Object, so every copy still points to the same payload. An unset entry has CurrentDate
    ''' equal to Date.MinValue and Data equal to Nothing.
    ''' </summary>
    Public Structure DataForCache
        Public CurrentDate As Date
        Public Data As Object
    End Structure

    ''' <summary>
    ''' Members declared with Dim inside a Structure are Public, so callers can read all five
    ''' fields. Every value, the balance included, is held as text.
    ''' </summary>
    Public Structure userData

        Dim UserId As String
        Dim Username As String
        Dim Balnce As String
        Dim Portfoilio As String
        Dim subUsers As String
    End Structure

    ''' <summary>
    ''' Its four fields line up in order with the parameters of SendWLDragedItemEventHandler, so an
    ''' instance can be unpacked straight into that event.
    ''' </summary>
    Public Structure DragItems
        Dim itemType As Integer
        Dim ItemName As String
        Dim ItemId As String
        Dim ItemObj As Object
    End Structure

    Public Structure StringsFormats
        Dim BidAskFormat As String
        Dim SummaryFormatStringFormat As String

    End Structure

    ''' <summary>
    ''' Each ticker cell is kept as text rather than as a number, so sorting or arithmetic on these
    ''' fields needs parsing first.
    ''' </summary>
    Public Structure TickerRowtems
        Dim Tid As String


        Dim Last As String

        Dim per As String

        Dim ch As String

        Dim bid As String

        Dim ask As String

        Dim Trades As String

        Dim vol As String

        Dim open As String

    End Structure

    ''' <summary>
    ''' Holds brushes by reference only and has no Dispose, so whoever creates the SolidBrush
    ''' objects stays responsible for releasing them.
    ''' </summary>
    Public Structure CustomeChartThame

        Dim ChartBackGround As SolidBrush
        Dim ForBackGround As SolidBrush


        Dim GridColor As SolidBrush


        Dim LineColor As SolidBrush


        Dim VolumeColor As SolidBrush

    End Structure

    ''' <summary>
    ''' Numbering starts at 1, so the default value 0 of an unassigned CybenixStyles variable
    ''' matches no named style.
    ''' </summary>
    Public Enum CybenixStyles
        Black = 1
        Silver = 2
        Blue = 3
        Titan = 4
        Mac = 5
    End Enum

    ''' <summary>
    ''' Flags lets members combine with Or. For example, 66 is LAN (2) plus CONFIGURED (64), and a
    ''' test such as (state And 2) &lt;&gt; 0 checks one bit.
    ''' </summary>
    <Flags>
    Public Enum InternetConnectionState_e As Integer
        INTERNET_CONNECTION_MODEM = 1
        INTERNET_CONNECTION_LAN = 2
        INTERNET_CONNECTION_PROXY = 4
        INTERNET_RAS_INSTALLED = 16
        INTERNET_CONNECTION_OFFLINE = 32
        INTERNET_CONNECTION_CONFIGURED = 64
    End Enum

    ''' <summary>
    ''' Each delegate fixes the parameter list of one event so that raisers and handlers agree. Most
    ''' identifiers, ticker and order IDs among them, travel as strings.
    ''' </summary>
    Public Delegate Sub ActiveUserChangedEventHandler(ByVal NewUser As String)
    Public Delegate Sub AddNewCuWLEventHandler(ByVal name As String)
    Public Delegate Sub BroadCastMsgEventHandler(ByVal mycolor As System.Drawing.Color, ByVal symbol As String, ByVal tickerid As Integer)
    Public Delegate Sub ChangeTemplateNameEventHandler(ByVal TN As String)
    Public Delegate Sub CleanConsolEventHandler(ByVal id As String, ByVal myid As IntPtr)
    Public Delegate Sub ClearAccTellCashEventHandler()
    Public Delegate Sub ClearAccTellPositionsEventHandler()
    Public Delegate Sub ClearAccTellTriggersEventHandler()
    Public Delegate Sub CloseAppFromSecurityFormEventHandler()
    Public Delegate Sub ConsoleColumnWidthEventHandler(ByVal Width As String)
    Public Delegate Sub CopHSEventHandler(ByVal Hs As Dictionary(Of String, String))
    Public Delegate Sub CopyOrdersHTEventHandler(ByVal Orders As Hashtable)
    Public Delegate Sub DesktopAlertEventHandler(ByVal MsgCaption As String, ByVal Message As String, ByVal MsgCase As String)
    Public Delegate Sub DoFilterAfterRefreshEventHandler()
    Public Delegate Sub DoFilterMultiOrderChildsEventHandler(ByVal S As String)
    Public Delegate Sub DoStopLoss4PositionsEventHandler(ByVal Pos_Selected_Row As Infragistics.Win.UltraWinGrid.UltraGridRow)
    Public Delegate Sub DoTakeProfit4PositionsEventHandler(ByVal Pos_Selected_Row As Infragistics.Win.UltraWinGrid.UltraGridRow)
    Public Delegate Sub EndMultiOrderGridUpdateEventHandler()
    Public Delegate Sub EventFromWebTrackerEventHandler(ByVal StreamAvailable As String, ByVal url As String, ByVal TimeCalled As String, ByVal PHPSess As String, ByVal response As String)
    Public Delegate Sub FilterToClearEventHandler(ByVal mode As Integer)
    ''' <summary>
    ''' AddOrRemove is an Integer rather than a Boolean, so handlers must compare it against the
    ''' values the raiser uses. Price and quantity arrive as text.
    ''' </summary>
    Public Delegate Sub FireOrderToChartEventHandler(ByVal TickerID As String, ByVal OrderID As String, ByVal Price As String, ByVal qty As String, ByVal [type] As String, ByVal userID As String, ByVal AddOrRemove As Integer)
    Public Delegate Sub ForwardDataFromSocketEventHandler(ByVal RawData As String)
    Public Delegate Sub FromCacheEventHandler(ByVal Path As String, ByVal TStamp As String, ByVal response As String)
    Public Delegate Sub FromWebEventHandler(ByVal Path As String, ByVal TStamp As String, ByVal response As String)
    Public Delegate Sub GetNewSavedTemplatesEventHandler()
    Public Delegate Sub GoBackEventHandler()
    Public Delegate Sub GoFrontEventHandler()
    Public Delegate Sub HideManageOrdersWaittingEventHandler()
    Public Delegate Sub IsPortfolioCalledEventHandler(ByVal [bool] As Boolean)
    Public Delegate Sub LogToDeveloperEventHandler(ByVal Sender As String, ByVal Msg As String)
    Public Delegate Sub SOLVOVIAErrorEventHandler()
    Public Delegate Sub ManageOrderUserChangedEventHandler(ByVal NewUser As String)
    Public Delegate Sub MsgDeclareEventHandler(ByVal Tme As String, ByVal Cat As String, ByVal Body As String, ByVal Colr As String)
    Public Delegate Sub MultiOrdersUpdateAppearenceEventHandler()
    Public Delegate Sub NewConsoleOpenedEventHandler(ByVal ConsoleType As Integer, ByVal userID As String, ByVal Symbol As String)
    Public Delegate Sub NotifiyMasterUseridCHangedEventHandler(ByVal userid As String)
    Public Delegate Sub OrderCallEEventHandler(ByVal TimeStamp As String, ByVal Url As String, ByVal TimeNow As Date)
    Public Delegate Sub PassPositionsEventHandler(ByVal obj As Object)
    Public Delegate Sub RefilctTemplateToAllWLEventHandler(ByVal TemplateName As String)
    Public Delegate Sub ReflictTemplateToMOEventHandler()
    Public Delegate Sub ReflictTemplateToTabsEventHandler()
    Public Delegate Sub ReflictTheWindoStyleEventHandler(ByVal Style As String)
    Public Delegate Sub RefreshMyOrdersTabEVEventHandler()
    Public Delegate Sub RefrshTemplatesEventHandler()
    Public Delegate Sub RemoveCuWlEventHandler(ByVal name As String)
    Public Delegate Sub RemoveShadowLineEventHandler(ByVal OrderIDx As String, ByVal TickerIdx As String)
    Public Delegate Sub SaveOpenFormsEventHandler()
    Public Delegate Sub SendAnnouncementsEventHandler(ByVal AnnounceList As Hashtable, ByVal NewIDsList As List(Of String), ByVal RemoveIDsList As List(Of String))
    Public Delegate Sub SendLocalScreensEventHandler(ByVal str As String)
    Public Delegate Sub SendWLDragedItemEventHandler(ByVal ItemTypex As Integer, ByVal ItemNamex As String, ByVal ItemIdx As String, ByVal ItemObjx As Object)
    Public Delegate Sub ShowEditWatchlistEventHandler()
    Public Delegate Sub ShowHideGetAllRejectedEVEventHandler(ByVal isvisible As Boolean)
    Public Delegate Sub ShowOrdersToggelEventHandler(ByVal tag As Boolean, ByVal gu As IntPtr)
    Public Delegate Sub StartMultiOrderGridUpdateEventHandler()
    Public Delegate Sub StartUpdateManageOrderEventHandler()
    Public Delegate Sub StopUpdateManageOrderEventHandler()
    Public Delegate Sub StopWaitingIndicatorForMultiOrdersEventHandler()
    Public Delegate Sub TriggersAlrtsDataEventHandler(ByVal TList As System.ComponentModel.BindingList(Of Triggers))
    Public Delegate Sub TriggersOrdrsDataEventHandler(ByVal TList As System.ComponentModel.BindingList(Of Triggers))
    ''' <summary>
    ''' Because sender is ByRef, a handler may replace the caller's reference itself, not only
    ''' change the object it points to.
    ''' </summary>
    Public Delegate Sub TryPickedColorEventHandler(ByRef sender As Object)
    Public Delegate Sub UpdatCueWLEventHandler(ByVal name As String)
    Public Delegate Sub UpdateBidAskDTEventHandler(ByVal BidDtx As System.ComponentModel.BindingList(Of MD), ByVal AskDtx As System.ComponentModel.BindingList(Of MO))
    Public Delegate Sub UpdateTickerSuspenedStatusEventHandler(ByVal TickerID As String, ByVal Status As String)

    ''' <summary>
    ''' Call Back Function to handle the multi orders update on the client
    ''' </summary>
    Public Async Sub MultiOrdersOnTimedEvent(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)
        ' Skips this tick while an earlier run is still in progress, so slow updates do not pile
        ' up across timer intervals.
        If callMultiIsWorking Then
            Exit Sub
        End If
        ' Set before awaiting, so any tick that arrives during the background work sees the flag
        ' and returns.
        callMultiIsWorking = True
        Try
            ' Runs UpdateMultiOrders on a thread-pool task. The timer does not wait for an Async
            ' Sub, but the Await means the lines below run only after the work ends.
            Await Task.Factory.StartNew(Sub() UpdateMultiOrders())
        Catch ex As Exception
            ' Exceptions from the task surface here through Await and are logged, rather than
            ' escaping an Async Sub where no caller could observe them.
            Logger("Master.MultiOrdersOnTimedEvent()", Now, ex.ToString)
        End Try
        ' Reached after both success and a logged failure, so the next tick can start a new
        ' update.
        callMultiIsWorking = False
    End Sub

    ''' <summary>
    ''' The three flags are independent, so a handler may receive any combination, including all
    ''' False.
    ''' </summary>
    Public Delegate Sub CheckForMultiOrdersDingsEventHandler(ByVal HasNewCancelRequest As Boolean, ByVal HasNewParentOrder As Boolean, ByVal HasNewModifyRequest As Boolean)

    Public Structure WebBrowsersPaths
    Public Edge As String

    Public Chrome As String
    Public FireFox As String
End Structure

End Module

    ''' <summary>
    ''' Plain container for account summary figures. Numeric totals default to 0, while MarginRatio,
    ''' CurrencySymbol and UserID default to Nothing.
    ''' </summary>
    Public Class PositionTotals
        Public Property TotalCost() As Double
            Get
                Return _TotalCost
            End Get
            Set(ByVal value As Double)
                _TotalCost = value
            End Set
        End Property
        Private _TotalCost As Double

        Public Property TotalMarketValue() As Double
            Get
                Return _TotalMarketValue
            End Get
            Set(ByVal value As Double)
                _TotalMarketValue = value
            End Set
        End Property
        Private _TotalMarketValue As Double

        Public Property TotalGainLoss() As Double
            Get
                Return _TotalGainLoss
            End Get
            Set(ByVal value As Double)
                _TotalGainLoss = value
            End Set
        End Property
        Private _TotalGainLoss As Double
        Public Property EquityValue() As Double
            Get
                Return _EquityValue
            End Get
            Set(ByVal value As Double)
                _EquityValue = value
            End Set
        End Property
        Private _EquityValue As Double
        ''' <summary>
        ''' Kept as a String, unlike the Double totals, so it holds whatever text the setter
        ''' receives and is not computed from them.
        ''' </summary>
        Public Property MarginRatio() As String
            Get
                Return _MarginRatio
            End Get
            Set(ByVal value As String)
                _MarginRatio = value
            End Set
        End Property
        Private _MarginRatio As String

        Public Property CurrencySymbol() As String
            Get
                Return _CurrencySymbol
            End Get
            Set(ByVal value As String)
                _CurrencySymbol = value
            End Set
        End Property
        Private _CurrencySymbol As String
        Public Property UserID() As String
            Get
                Return _UserID
            End Get
            Set(ByVal value As String)
                _UserID = value
            End Set
        End Property
        Private _UserID As String


    End Class

    ''' <summary>
    ''' Paints menu items with background colour bc and border colour fc. The empty
    ''' OnRenderToolStripBorder override draws nothing, so the tool strip shows no outer border.
    ''' </summary>
    Public Class MyRender
        Inherits ToolStripProfessionalRenderer

        ''' <summary>
        ''' These are public fields, so changing them after construction affects the next repaint
        ''' without creating a new renderer.
        ''' </summary>
        Public bc As System.Drawing.Color
        Public fc As System.Drawing.Color
        Public Sub New(ByVal bc1 As System.Drawing.Color, ByVal fc1 As System.Drawing.Color)
            bc = bc1
            fc = fc1
        End Sub
        'Item fill color
        Protected Overrides Sub OnRenderMenuItemBackground(e As ToolStripItemRenderEventArgs)

            ' The rectangle starts at the item's own origin because the item graphics are
            ' item-relative. The base method is never called, so this fill always replaces the
            ' usual hover or selection highlight.
            Dim r As New Rectangle(Point.Empty, e.Item.Size)
            Using fillBrush As New SolidBrush(bc)
                e.Graphics.FillRectangle(fillBrush, r)
            End Using
            'Item border color
            Using borderPen As New Pen(fc)
                ' The inset keeps the one-pixel pen inside the item, because DrawRectangle covers
                ' width plus one pixel. For a 100 by 22 item, the border spans x 1 to 99 and y 0
                ' to 21.
                e.Graphics.DrawRectangle(borderPen, 1, 0, r.Width - 2, r.Height - 1)
            End Using

        End Sub
        ' Form border color.
        Protected Overrides Sub OnRenderToolStripBorder(e As ToolStripRenderEventArgs)
        End Sub

    End Class

    ''' <summary>
    ''' Carries an HTTP request and its response together as one object.
    ''' </summary>
    Public Class RequestState
        ' This class stores the State of the request.
        Public request As HttpWebRequest
        Public response As HttpWebResponse
        ''' <summary>
        ''' Both fields start as Nothing, and response stays Nothing until a caller assigns it.
        ''' </summary>
        Public Sub New()
            request = Nothing
            response = Nothing
        End Sub ' New
    End Class ' RequestState

End Namespace
