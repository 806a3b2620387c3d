' Fetches one symbol's bars over HTTP, parses them into ChartBar values and feeds them to a WPF
' StockChartX that is built on first use and hosted in an ElementHost. doall is the reload path:
' it asks for tickId, SpanDays and ResolutionCode, replaces Bars, refills the chart, puts back
' indicators when a period-change flag is set, reapplies priceStyle and scrolls. Its Finally
' always raises DrawChartIcons and frmNewMaster_MdiChildActivate. Bars is shared by the
' click-to-draw handler, the text export and the data viewer. Indicators survive a reload only if
' SaveIndicators runs before doall with LoadingFromChangePeriod set.
Imports System.Globalization
Imports System.Windows.Forms.Integration
Imports ModulusFE
Imports ModulusFE.Indicators
Imports ModulusFE.LineStudies

''' <summary>
''' The main chart window: one symbol's bars from the server's ChartDataAPI2 page, drawn by
''' StockChartX with its indicators and line studies. MDI hosts (frmHostChart, frmNewMaster3) set
''' MyMasterPeriod (the span) and MyMinorPeriod (the bar size) and call doall to reload; the
''' window raises events so the host can mirror its state on the toolbar.
''' </summary>
Public Class frmMainChartWpf
    Inherits System.Windows.Forms.Form

    ''' <summary>The span of data, in days; N (and Daily) mean none chosen yet.</summary>
    Public Enum MasterPeriods As Integer
        ''' <summary>
        ''' Several names share a value, so only the number counts: DayTwo, Two_Days and M5 are all
        ''' 2, and H1 here means 90 days. N is -1, which fails the "&gt; 0" test in SpanDays, so the
        ''' days fall back to Days or 90.
        ''' </summary>
        N = -1
        Daily = -1
        DayFOne = 1
        M1 = 1
        DayTwo = 2
        Two_Days = 2
        M5 = 2
        M15 = 5
        M14 = 14
        M30 = 30
        M90 = 90
        H1 = 90
        M180 = 180
        H4 = 180
        Y1 = 365
        D = 365
        W = 720
        MAX = 1500
        M = 1500
        Ten_Years = 3650
    End Enum

    ''' <summary>The bar size; the values are the host's interval button tags "1" to "9".</summary>
    Public Enum InerPeriods As Integer
        ''' <summary>
        ''' The aliases share values with the first seven names, so ResolutionCode maps an alias by
        ''' its number. For example, sixtyM is 5 and gives "H1".
        ''' </summary>
        M1 = 1
        M5 = 2
        M15 = 3
        M30 = 4
        H1 = 5
        H4 = 6
        D1 = 7
        W1 = 8
        MN1 = 9
        oneMinuteInterval = 1
        fiveM = 2
        fifteenM = 3
        sixtyM = 5
        hourly = 6
    End Enum

    ''' <summary>Price styles, as the hosts' style buttons pass them to ChangeStyle.</summary>
    Public Enum chartType As Integer
        ''' <summary>
        ''' ChangeStyle matches 1 and 2 only. Every other value, 3 included, draws candles.
        ''' </summary>
        rahod = 1
        pkodat = 2
        cndle = 3
    End Enum

    ''' <summary>
    ''' Only SymbolPicker_EnterKeyPressed raises this, always with ActionX "Replace". It carries the
    ''' picked symbol and ticker, this window's handle and the symbol and ticker shown now.
    ''' </summary>
    Public Event ReplaceMeOrJustAdd(ByVal SymbolX As String, ByVal TickerIDX As String, ByVal ActionX As String, ByVal hwnd As IntPtr, ByVal CurrentSymbol As String, ByVal CurrentTickID As String)
    Public Event showloader()
    Public Event HideLoader()
    Public Event frmNewMaster_MdiChildActivate(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Raised at the end of every doall and after each line study drawn. After a drawing all six
    ''' flags are False.
    ''' </summary>
    Public Event DrawChartIcons(ByVal IsError As Boolean, ByVal Isline As Boolean, ByVal IsVertical As Boolean, ByVal IsHorizantal As Boolean, ByVal IsFBC1 As Boolean, ByVal isFBC2 As Boolean)

    ''' <summary>The WPF chart, held untyped and made on first use, so the form loads without WPF until a chart is built.</summary>
    Private stockChart As Object
    ''' <summary>
    ''' The setter does not call BuildChart or rehost anything. Assigning only changes which object
    ''' later reads return, and SaveIndicatorsOf relies on that to point the indicator code at an
    ''' unhosted chart.
    ''' </summary>
    Public Property _stockChartX As ModulusFE.StockChartX
        Get
            If stockChart Is Nothing Then BuildChart()
            Return stockChart
        End Get
        Set(value As ModulusFE.StockChartX)
            stockChart = value
        End Set
    End Property
    ''' <summary>
    ''' Lives inside TopStrip at a fixed width of 160, because AutoSize is off on its host.
    ''' </summary>
    Private WithEvents SymbolPicker As New ToolUltraCombo
    Private ReadOnly TopStrip As New ToolStrip
    Private WithEvents ChartMenu As New ContextMenuStrip
    Private WithEvents ViewDataToolStripMenuItem As New ToolStripMenuItem("View data")
    Private WithEvents OptionsToolStripMenuItem As New ToolStripMenuItem("Options")
    Private WithEvents ObjectsToolStripMenuItem As New ToolStripMenuItem("Objects on chart")
    Private WithEvents ToolStripMenuItem7 As New ToolStripMenuItem("Save image as...")

    Public curver As String = "2"
    Public symb As String
    Public tickId As String
    Public SName As String
    Public SID As String
    Public Mkt As String
    ''' <summary>
    ''' Starts at N (-1), so until a host sets it the request uses Days, or 90 if Days is 0.
    ''' </summary>
    Public MyMasterPeriod As MasterPeriods = MasterPeriods.N
    Public MyMinorPeriod As InerPeriods = InerPeriods.D1
    Public OLDmasterPeriod As MasterPeriods = MasterPeriods.M90
    Public OLDMinorPeriod As InerPeriods = InerPeriods.D1
    Public Days As Integer
    Public MyVisableRecords As Integer
    Public Precision As Integer
    Public DiffTime As Double
    Public ServerTime As DateTime
    Public UserId As String
    Public showordersG As Boolean
    Public IsLogedToCybenix As Boolean
    Public IsCrypto As Boolean
    Public SortOrderOfData As SortOrder = SortOrder.Ascending

    Public reloading As Boolean
    Public loaded As Boolean
    Public loaddedfromFile As Boolean
    Public calledFromMaster As Boolean
    Public LoadingFromChangePeriod As Boolean
    Public LoadingFromChangePeriodFromMaster As Boolean
    Public LoadedFromChaningPeriod As Boolean
    Public NeedtocheckServer As Boolean
    Public isFix As Boolean
    Public IDEActive As Boolean
    ''' <summary>
    ''' doall reapplies this after each fill, so a style chosen before data exists still takes
    ''' effect.
    ''' </summary>
    Public priceStyle As Integer = chartType.cndle
    Public MyFile As String = ""
    Public myTmpFile As String = ""

    Public Isline, IsHorizantal, IsVertical, IsError, IsFBC1, isFBC2 As Boolean
    ''' <summary>
    ''' When True, every doall ends with ForcScroll.
    ''' </summary>
    Public isAutoScroll As Boolean = True
    Public AutoLeftScroll As Boolean = True
    Public IsRightSpace As Boolean
    Public IsIncreased As Boolean
    Public Iscrosshaired As Boolean
    Public isCross As Boolean
    Public IsMouse As Boolean = True

    ''' <summary>Indicators kept by SaveIndicators for the next doall: type, name, parameters, colour, thickness.</summary>
    Private SavedIndicators As New List(Of Object())
    Private Bars As New List(Of ChartBar)
    ''' <summary>
    ''' Set by Draw and cleared after one click on the chart, so each tool draws once.
    ''' </summary>
    Private Drawing As LineStudy.StudyTypeEnum?
    ''' <summary>
    ''' Kept so that paintLineStudyByCode can reuse the last template's line study colour.
    ''' </summary>
    Private AppliedTemplate As ChTemplate

    ''' <summary>One bar as the chart data page gives it.</summary>
    Public Structure ChartBar
        Public BarDate As DateTime
        Public Open As Double
        Public High As Double
        Public Low As Double
        Public Close As Double
        Public Volume As Double
    End Structure

    ''' <summary>
    ''' Builds the strip and menu in code. The chart itself waits for the first _stockChartX read.
    ''' The RemoveTheseIndicators handler added here is removed in FormClosing.
    ''' </summary>
    Public Sub New()
        SymbolPicker.Height = 22
        TopStrip.Items.Add(New ToolStripControlHost(SymbolPicker) With {.AutoSize = False, .Width = 160})
        Controls.Add(TopStrip)
        ChartMenu.Items.AddRange(New ToolStripItem() {ViewDataToolStripMenuItem, OptionsToolStripMenuItem, ObjectsToolStripMenuItem, ToolStripMenuItem7})
        ContextMenuStrip = ChartMenu
        Tag = "Chart"
        Size = New Size(800, 500)
        AddHandler ChartMaster.RemoveTheseIndicators, AddressOf RemoveIndicatorsByName
    End Sub

    Private Sub BuildChart()
        Dim chart As New ModulusFE.StockChartX
        stockChart = chart
        ' Only charts made here get the click-to-draw handler. A chart assigned through the
        ' property setter has none.
        AddHandler chart.MouseLeftButtonUp, AddressOf _stockChartX_MouseLeftButtonUp
        Dim host As New ElementHost With {.Dock = DockStyle.Fill, .Child = chart}
        Controls.Add(host)
        ' BringToFront puts the host first in z-order, which WinForms docks last, so the Fill host
        ' takes the space left below TopStrip.
        host.BringToFront()
    End Sub

    ''' <summary>
    ''' Me.New runs first, so the strip and menu exist before any field is set. The symbol and
    ''' ticker are stored twice; doall, the cache name and the series names use symb and tickId.
    ''' IndGrid is kept as it was when Nothing is passed.
    ''' </summary>
    Public Sub New(ByVal lang As Integer, ByVal mkt As String, ByVal symbol As String, ByVal tid As String, ByVal DiffTime As Double, ByVal SetFolder As String,
                   ByVal ServerPath As String, ByVal PHPSK As String, ByVal SortOrder As SortOrder, ByVal precision As Integer, ByVal usertype As String,
                   ByVal IndGrid As Hashtable, ByVal ServerTime As DateTime, ByVal userid As String, ByVal showorders As Boolean, ByVal isLogedToCybenix As Boolean, ByVal IsCrypto As Boolean)
        Me.New()
        ChartMaster.lang = lang
        ChartMaster.SetFolder = SetFolder
        ChartMaster.TheServerPath = ServerPath
        ChartMaster.PHPSK = PHPSK
        ChartMaster.UserType = usertype
        If IndGrid IsNot Nothing Then ChartMaster.IndGrid = IndGrid
        Mkt = mkt
        symb = symbol
        SName = symbol
        tickId = tid
        SID = tid
        Me.DiffTime = DiffTime
        Me.ServerTime = ServerTime
        SortOrderOfData = SortOrder
        Precision = precision
        UserId = userid
        showordersG = showorders
        Me.IsLogedToCybenix = isLogedToCybenix
        Me.IsCrypto = IsCrypto
    End Sub

    ''' <summary>
    ''' Indicators from MyFile come back only if LoadFile1 set loaddedfromFile before the form
    ''' loaded. loaded becomes True even when doall failed, because doall logs its own errors.
    ''' </summary>
    Private Sub frmMainChartWpf_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _stockChartX.Symbol = symb
        doall()
        If loaddedfromFile AndAlso MyFile <> "" Then RestoreIndicators(MyFile & ".scg")
        loaded = True
    End Sub

#Region "Data"
    ''' <summary>The server's resolution code of a bar size.</summary>
    Public Shared Function ResolutionCode(ByVal minor As InerPeriods) As String
        ' Case Else covers D1 and any unnamed value, so CType(0, InerPeriods) also gives "D1".
        Select Case minor
            Case InerPeriods.M1 : Return "M1"
            Case InerPeriods.M5 : Return "M5"
            Case InerPeriods.M15 : Return "M15"
            Case InerPeriods.M30 : Return "M30"
            Case InerPeriods.H1 : Return "H1"
            Case InerPeriods.H4 : Return "H4"
            Case InerPeriods.W1 : Return "W1"
            Case InerPeriods.MN1 : Return "MN1"
            Case Else : Return "D1"
        End Select
    End Function

    ''' <summary>
    ''' Reads the chart data page: one bar a line (lines split on carriage returns), fields date,
    ''' open, high, low, close, volume. Daily dates are "yyyy.MM.dd", intraday ones
    ''' "yyyy-MM-dd HH:mm:ss.fff". Lines with fewer than six fields or an unreadable date are skipped.
    ''' </summary>
    Public Shared Function ParseBars(ByVal data As String) As List(Of ChartBar)
        Dim result As New List(Of ChartBar)
        If String.IsNullOrEmpty(data) Then Return result
        ' Lines are split on CR only. A trailing LF from a CRLF pair is removed by Trim, and a
        ' blank line yields one field, which the length check then skips.
        For Each line As String In data.Split(Chr(13))
            Dim f() As String = line.Trim().Split(","c)
            If f.Length < 6 Then Continue For
            Dim d As DateTime
            ' A date without milliseconds, "yyyy-MM-dd HH:mm:ss", is accepted as well.
            If Not DateTime.TryParseExact(f(0), New String() {"yyyy.MM.dd", "yyyy-MM-dd HH:mm:ss.fff", "yyyy-MM-dd HH:mm:ss"}, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Continue For
            ' Val reads the leading number with "." as the decimal point in any culture, so "1.25"
            ' gives 1.25. A field it cannot read gives 0, and the bar is kept with that 0.
            Dim b As New ChartBar With {.BarDate = d, .Open = Val(f(1)), .High = Val(f(2)), .Low = Val(f(3)), .Close = Val(f(4)), .Volume = Val(f(5))}
            result.Add(b)
        Next
        Return result
    End Function

    ''' <summary>The days asked of the server: the master period's span, else Days, else 90.</summary>
    Private Function SpanDays() As Integer
        ' Y1 gives 365. N gives -1, which fails, so a Days of 0 leads to 90.
        If MyMasterPeriod > 0 Then Return MyMasterPeriod
        If Days > 0 Then Return Days
        Return 90
    End Function

    ''' <summary>
    ''' Reloads the chart for the current symbol, span and bar size, then puts back the indicators
    ''' that SaveIndicators kept when the reload comes from a period change.
    ''' </summary>
    Public Sub doall()
        reloading = True
        ShowLoading()
        Try
            ' With tickId "17", M30 and H1, the query becomes
            ' ticker_id=17&days=30&resolution=H1&limit=2500.
            Dim url As String = ChartMaster.TheServerPath & "/api/ChartDataAPI2.php?ticker_id=" & tickId & "&days=" & SpanDays() & "&resolution=" & ResolutionCode(MyMinorPeriod) & "&limit=2500"
            Dim data As String = ChartMaster.GetSKPage(url)
            Bars = ParseBars(data)
            ' With Descending, the list is reversed before FillChart appends it, so the chart gets
            ' it in the opposite order to the page.
            If SortOrderOfData = SortOrder.Descending Then Bars.Reverse()
            FillChart()
            ' This runs after FillChart so the close series exists to bind to. The flags are
            ' cleared only after a successful restore, so a throw earlier leaves them set for the
            ' next doall.
            If LoadingFromChangePeriod Then
                RestoreSavedIndicators()
                LoadingFromChangePeriod = False
            End If
            ' This runs after the step above and replaces SavedIndicators with the file's
            ' indicators.
            If LoadedFromChaningPeriod AndAlso myTmpFile <> "" Then
                RestoreIndicators(myTmpFile & ".Scg")
                LoadedFromChaningPeriod = False
            End If
            ChangeStyle(priceStyle)
            If isAutoScroll Then ForcScroll()
        Catch ex As Exception
            ChartMaster.Logger("frmMainChartWpf", Now, "doall: " & ex.ToString)
        Finally
            reloading = False
            calledFromMaster = False
            HideLoading()
            RaiseEvent DrawChartIcons(IsError, Isline, IsVertical, IsHorizantal, IsFBC1, isFBC2)
            RaiseEvent frmNewMaster_MdiChildActivate(Me, EventArgs.Empty)
        End Try
    End Sub

    Private Sub FillChart()
        Dim keep As New List(Of Indicator)(_stockChartX.IndicatorsCollection)
        ' Panels and series are created only on the first fill. Later reloads clear and refill the
        ' same series.
        If _stockChartX.PanelsCount = 0 Then
            _stockChartX.Symbol = symb
            Dim price As ChartPanel = _stockChartX.AddChartPanel(ChartPanel.PositionType.Top)
            _stockChartX.AddOHLCSeries(symb, price.Index)
            Dim volume As ChartPanel = _stockChartX.AddChartPanel(ChartPanel.PositionType.Bottom)
            _stockChartX.AddVolumeSeries(symb, volume.Index)
            _stockChartX.SetPanelHeight(volume.Index, 25)
        End If
        _stockChartX.ClearValues()
        For Each b As ChartBar In Bars
            ' These five names, symb plus ".open" and so on, are the ones that ChangeStyle,
            ' implementMyTemplate and RestoreSavedIndicators look up.
            _stockChartX.AppendValue(symb & ".open", b.BarDate, b.Open)
            _stockChartX.AppendValue(symb & ".high", b.BarDate, b.High)
            _stockChartX.AppendValue(symb & ".low", b.BarDate, b.Low)
            _stockChartX.AppendValue(symb & ".close", b.BarDate, b.Close)
            _stockChartX.AppendValue(symb & ".volume", b.BarDate, b.Volume)
        Next
        _stockChartX.Update(True)
    End Sub
#End Region

#Region "Indicators and templates"
    ''' <summary>Keeps the chart's indicators so the next doall can put them back.</summary>
    Public Sub SaveIndicators()
        SavedIndicators.Clear()
        For Each ind As Indicator In _stockChartX.IndicatorsCollection
            Dim parameters As New List(Of Object)
            ' Tries up to 12 parameter indexes and stops at the first that throws
            ' ArgumentOutOfRangeException. An indicator with 3 parameters stores indexes 0 to 2,
            ' and any other exception propagates.
            For i As Integer = 0 To 11
                Try
                    parameters.Add(ind.GetParameterValue(i))
                Catch ex As ArgumentOutOfRangeException
                    Exit For
                End Try
            Next
            SavedIndicators.Add(New Object() {ind.IndicatorType, ind.Name, parameters, ind.StrokeColor, ind.StrokeThickness})
        Next
    End Sub

    Private Sub RestoreSavedIndicators()
        For Each saved As Object() In SavedIndicators
            ' Any indicator whose name already exists as a series is skipped, so restoring twice
            ' adds no duplicates.
            If _stockChartX.GetSeriesByName(saved(1)) IsNot Nothing Then Continue For
            Dim type As IndicatorType = saved(0)
            ' Overlay types go on panel 0, the first price panel created. Each other type gets a
            ' panel of its own.
            Dim panel As ChartPanel = If(_stockChartX.IsOverlayIndicator(type), _stockChartX.GetPanelByIndex(0), _stockChartX.AddChartPanel())
            Dim ind As Indicator = _stockChartX.AddIndicator(type, saved(1), panel, False)
            Dim parameters As List(Of Object) = saved(2)
            For i As Integer = 0 To parameters.Count - 1
                ind.SetParameterValue(i, parameters(i))
            Next
            ' Parameter 0 is overwritten after the copy, so indicators taken from another symbol's
            ' file read this chart's close series.
            ind.SetParameterValue(0, symb & ".close")
            ind.StrokeColor = saved(3)
            ind.StrokeThickness = saved(4)
        Next
        _stockChartX.Update(True)
    End Sub

    ''' <summary>Adds the indicators of a saved chart file, bound to this chart's close series.</summary>
    Private Sub RestoreIndicators(ByVal fileName As String)
        ' A missing file does nothing and raises no error.
        If Not IO.File.Exists(fileName) Then Exit Sub
        Dim other As New ModulusFE.StockChartX
        ' The file is loaded into a chart that is never shown, only to read its indicators.
        other.LoadFile(fileName, ModulusFE.StockChartX.SerializationTypeEnum.UIOnly)
        SaveIndicatorsOf(other)
        ' SaveIndicatorsOf has replaced SavedIndicators, so indicators kept by an earlier
        ' SaveIndicators call are gone after this.
        RestoreSavedIndicators()
    End Sub

    Private Sub SaveIndicatorsOf(ByVal chart As ModulusFE.StockChartX)
        Dim mine As ModulusFE.StockChartX = _stockChartX
        ' The setter only swaps the field, so the hosted chart stays on screen while
        ' SaveIndicators reads the other one.
        _stockChartX = chart
        SaveIndicators()
        _stockChartX = mine
    End Sub

    Private Sub RemoveIndicatorsByName(ByVal indsToRemove As List(Of String), ByVal handle As IntPtr)
        ' The event reaches every listening chart, and only the one whose handle matches acts.
        ' This is the handle that ObjectsToolStripMenuItem_Click passes to frmObjectsOnChart.
        If handle <> Me.Handle Then Exit Sub
        For Each name As String In indsToRemove
            Dim s As Series = _stockChartX.GetSeriesByName(name)
            If s IsNot Nothing Then _stockChartX.RemoveSeries(s)
        Next
        _stockChartX.Update(True)
    End Sub

    ''' <summary>Saves the chart's panels and indicators next to the cache, under MyFile.</summary>
    Public Sub SaveFile1()
        ' An empty MyFile saves nothing. Otherwise ".scg" is appended, with the UIOnly
        ' serialization type.
        If MyFile = "" Then Exit Sub
        _stockChartX.SaveFile(MyFile & ".scg", ModulusFE.StockChartX.SerializationTypeEnum.UIOnly)
    End Sub

    ''' <summary>Opens a saved chart: symbol and ticker, then the indicators of MyFile once loaded.</summary>
    Public Sub LoadFile1(ByVal tid As String, ByVal symbol As String)
        ' Only fields change here, and nothing reloads. Load reads loaddedfromFile, so this must
        ' come before the form is shown, or be followed by doall.
        tickId = tid
        SID = tid
        symb = symbol
        SName = symbol
        loaddedfromFile = True
    End Sub

    ''' <summary>Writes the chart to the cache folder, so a re-opened chart starts from it.</summary>
    Public Sub savecach()
        Try
            ' SetFolder is joined with no separator added. For example, "D:\Charts\" with symb
            ' "AB" and tickId "7" gives "D:\Charts\Cache\AB_7.scg".
            Dim folder As String = ChartMaster.SetFolder & "Cache\"
            IO.Directory.CreateDirectory(folder)
            _stockChartX.SaveFile(folder & symb & "_" & tickId & ".scg", ModulusFE.StockChartX.SerializationTypeEnum.AllIncludingData)
        Catch ex As Exception
            ChartMaster.Logger("frmMainChartWpf", Now, "savecach: " & ex.ToString)
        End Try
    End Sub

    ''' <summary>Saves the indicators to a temporary file whose name goes in myTmpFile; a chart opened with it gets them back.</summary>
    Public Function SaveTempTemplate() As String
        Dim folder As String = ChartMaster.SetFolder & "Templates\"
        IO.Directory.CreateDirectory(folder)
        ' The window handle in the name keeps two charts of one symbol apart. myTmpFile is stored
        ' without ".Scg", and doall appends ".Scg" when it reads the file back.
        myTmpFile = folder & symb & Handle.ToString & ".TMP"
        _stockChartX.SaveFile(myTmpFile & ".Scg", ModulusFE.StockChartX.SerializationTypeEnum.UIOnly)
        Return myTmpFile
    End Function

    ''' <summary>Applies a chart template's colours, grid and price style.</summary>
    Public Sub implementMyTemplate(ByVal temp As ChTemplate, ByVal filename As String, ByVal loadIndicators As Boolean)
        If temp Is Nothing Then Exit Sub
        ' Stored before any property is set, so paintLineStudyByCode sees this template even if a
        ' later step throws.
        AppliedTemplate = temp
        ' Brush properties are skipped when Nothing. The colours, grid flags and 3D flag are
        ' always copied.
        If temp.Background IsNot Nothing Then _stockChartX.Background = temp.Background
        If temp.FontForeground IsNot Nothing Then _stockChartX.FontForeground = temp.FontForeground
        If temp.GridStroke IsNot Nothing Then _stockChartX.GridStroke = temp.GridStroke
        _stockChartX.UpColor = temp.UpColor
        _stockChartX.DownColor = temp.DownColor
        _stockChartX.CandleDownOutlineColor = temp.CandleDownOutlineColor
        _stockChartX.CandleUpOutlineColor = temp.CandleUpOutlineColor
        _stockChartX.XGrid = temp.GridX
        _stockChartX.YGrid = temp.GridY
        _stockChartX.ThreeDStyle = temp.ThreeD
        For i As Integer = 0 To _stockChartX.PanelsCount - 1
            If temp.Background IsNot Nothing Then _stockChartX.GetPanelByIndex(i).Background = temp.Background
            If temp.TitleBarColor IsNot Nothing Then _stockChartX.GetPanelByIndex(i).TitleBarBackground = temp.TitleBarColor
        Next
        Dim volume As ChartPanel = _stockChartX.GetPanelBySeriesName(symb & ".volume")
        If volume IsNot Nothing Then volume.Visible = temp.VolVisable
        ' The file name is used exactly as passed under Templates, with no extension added.
        If loadIndicators Then RestoreIndicators(ChartMaster.SetFolder & "Templates\" & filename)
        ' ChangeStyle also stores the template's style in priceStyle, so later reloads keep it.
        ChangeStyle(temp.Mystyle)
    End Sub

    ''' <summary>Gives every line study the line study colour of the template applied last.</summary>
    Public Sub paintLineStudyByCode()
        If AppliedTemplate Is Nothing OrElse AppliedTemplate.LineStudyColor Is Nothing Then Exit Sub
        Dim brush As Windows.Media.Brush = AppliedTemplate.LineStudyColor
        For Each ls As LineStudy In _stockChartX.LineStudiesCollection
            ls.Stroke = brush
        Next
        _stockChartX.Update(False)
    End Sub

    Public Sub RefreshTemplates()
        ChartMaster.DoRefreshTemplates()
    End Sub
#End Region

#Region "Style, drawing and view"
    ''' <summary>1 line, 2 OHLC bars, 3 candles, as the hosts' style buttons pass them.</summary>
    Public Sub ChangeStyle(ByVal Id As Integer)
        ' Stored before any series check, so doall can apply it once data exists. For example, Id
        ' 2 gives HLC_Bar and Id 5 gives candles.
        priceStyle = Id
        Dim type As SeriesTypeEnum
        Select Case Id
            Case chartType.rahod : type = SeriesTypeEnum.Line_Chart
            Case chartType.pkodat : type = SeriesTypeEnum.HLC_Bar
            Case Else : type = SeriesTypeEnum.Candle_Stick
        End Select
        For Each part As String In New String() {".open", ".high", ".low", ".close"}
            Dim s As Series = _stockChartX.GetSeriesByName(symb & part)
            If s IsNot Nothing Then s.SeriesType = type
        Next
        _stockChartX.Update(False)
    End Sub

    ''' <summary>Arms a line study tool from the toolbar button's tag; the next click on the chart draws it.</summary>
    Public Sub Draw(ByVal sender As Object, ByVal e As EventArgs)
        Dim kind As LineStudy.StudyTypeEnum
        ' The button's Tag text is parsed as a StudyTypeEnum name or number. A missing or
        ' unreadable tag disarms the tool.
        If [Enum].TryParse(CStr(sender.Tag), kind) Then Drawing = kind Else Drawing = Nothing
    End Sub

    Private Sub _stockChartX_MouseLeftButtonUp(sender As Object, e As Windows.Input.MouseButtonEventArgs)
        If Not Drawing.HasValue OrElse _stockChartX.RecordCount = 0 OrElse Bars.Count = 0 Then Exit Sub
        ' The click's share of the chart width, scaled to the record count. A click at 300 px on a
        ' 600 px chart with 200 records gives x = 100, and Math.Max keeps a zero width from
        ' dividing by zero.
        Dim x As Double = e.GetPosition(_stockChartX).X / Math.Max(1, _stockChartX.ActualWidth) * _stockChartX.RecordCount
        ' The price is the close of bar Floor(x), clamped to 0..Bars.Count-1, so x = 100 reads
        ' Bars(100).Close. Bars is indexed here, not the chart's records.
        Dim y As Double = Bars(Math.Min(Bars.Count - 1, Math.Max(0, CInt(Math.Floor(x))))).Close
        Dim ls As LineStudy = _stockChartX.CreateLineStudy(Drawing.Value, Guid.NewGuid.ToString, Windows.Media.Brushes.Red, 0)
        ' The study runs from the click to the last record at the same price.
        ls.SetXYValues(x, y, _stockChartX.RecordCount - 1, y)
        Drawing = Nothing
        Isline = False : IsHorizantal = False : IsVertical = False : IsError = False : IsFBC1 = False : isFBC2 = False
        _stockChartX.Update(False)
        RaiseEvent DrawChartIcons(IsError, Isline, IsVertical, IsHorizantal, IsFBC1, isFBC2)
    End Sub

    Public Sub DrawCrossHair(ByVal show As Boolean)
        _stockChartX.CrossHairs = show
        Iscrosshaired = show
    End Sub

    ''' <summary>Shows the latest bars: every record is in view again.</summary>
    Public Sub ForcScroll()
        ' Only with isFix and a positive MyVisableRecords is the view limited to that count.
        _stockChartX.VisibleRecordCount = If(MyVisableRecords > 0 AndAlso isFix, MyVisableRecords, _stockChartX.RecordCount)
        _stockChartX.Update(False)
    End Sub

    ''' <summary>Leaves room right of the last bar, or takes it away again.</summary>
    Public Sub IncreaseRightValue()
        IsIncreased = Not IsIncreased
        ' Each call flips the state. With 200 records, the first call shows 210 slots and the next
        ' call 200.
        _stockChartX.VisibleRecordCount = _stockChartX.RecordCount + If(IsIncreased, 10, 0)
        _stockChartX.Update(False)
    End Sub

    Public Sub ZoomOut()
        ' Nothing in this form turns DisableZoomArea back off.
        _stockChartX.DisableZoomArea = True
        _stockChartX.VisibleRecordCount = _stockChartX.RecordCount
        _stockChartX.Update(False)
    End Sub

    Public Sub ShowLoading()
        ' Only this form's cursor changes. The event lets the host show its own indicator.
        Cursor = Cursors.WaitCursor
        RaiseEvent showloader()
    End Sub

    Public Sub HideLoading()
        Cursor = Cursors.Default
        RaiseEvent HideLoader()
    End Sub

    ''' <summary>The bars as text, one line each: date, open, high, low, close, volume.</summary>
    Public Function DataAsText() As String
        Dim sb As New System.Text.StringBuilder
        For Each b As ChartBar In Bars
            ' Tab-separated with the date cut to the minute, so seconds are dropped. The numbers
            ' use the current culture's ToString.
            sb.AppendLine(String.Join(vbTab, b.BarDate.ToString("yyyy-MM-dd HH:mm", CultureInfo.InvariantCulture), b.Open, b.High, b.Low, b.Close, b.Volume))
        Next
        Return sb.ToString
    End Function

    Public Sub DataToClipboard()
        Clipboard.SetText(DataAsText())
    End Sub

    Private Function ChartImage() As Windows.Media.Imaging.BitmapSource
        ' Each side is at least 1 px. At 96 DPI, one pixel matches one WPF unit of the chart's
        ' actual size.
        Dim w As Integer = Math.Max(1, CInt(_stockChartX.ActualWidth)), h As Integer = Math.Max(1, CInt(_stockChartX.ActualHeight))
        Dim bmp As New Windows.Media.Imaging.RenderTargetBitmap(w, h, 96, 96, Windows.Media.PixelFormats.Pbgra32)
        bmp.Render(_stockChartX)
        Return bmp
    End Function

    Public Sub ImageToClipboard()
        ' The WPF clipboard takes the BitmapSource directly. DataToClipboard uses the Windows
        ' Forms clipboard for text.
        Windows.Clipboard.SetImage(ChartImage())
    End Sub

    ''' <summary>Saves the chart as a PNG file the user names.</summary>
    Public Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        Using sfd As New SaveFileDialog With {.Filter = "PNG (*.png)|*.png", .FileName = symb}
            If sfd.ShowDialog() <> DialogResult.OK Then Exit Sub
            Dim encoder As New Windows.Media.Imaging.PngBitmapEncoder
            encoder.Frames.Add(Windows.Media.Imaging.BitmapFrame.Create(ChartImage()))
            ' FileMode.Create overwrites a file that already exists.
            Using fs As New IO.FileStream(sfd.FileName, IO.FileMode.Create)
                encoder.Save(fs)
            End Using
        End Using
    End Sub

    Private Sub ViewDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewDataToolStripMenuItem.Click
        Dim frm As New frmViewChartData(Me)
        frm.sym = symb
        ' Rows are copied from the current Bars, so a later doall, which builds a new list, does
        ' not change the viewer.
        For Each b As ChartBar In Bars
            frm.dsch.chartData.AddchartDataRow(b.BarDate, b.Open, b.High, b.Low, b.Close, b.Volume)
        Next
        frm.grid.DataSource = frm.dsch.chartData
        frm.Show()
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OptionsToolStripMenuItem.Click
        Dim frm As New frmOptions
        frm.caller = Me
        frm.LoadControl(frm._stockChartX)
        frm.ShowDialog(MyFile, MyFile)
    End Sub

    Private Sub ObjectsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ObjectsToolStripMenuItem.Click
        Dim frm As New frmObjectsOnChart(Handle, symb)
        For Each ind As Indicator In _stockChartX.IndicatorsCollection
            ' Keyed by name, so of two indicators with the same name only the later one's type is
            ' kept.
            frm.Inds(ind.Name) = ind.IndicatorType
        Next
        frm.Show()
    End Sub

    ''' <summary>A symbol picked in the bar asks the host to replace this chart or compare with it.</summary>
    Private Sub SymbolPicker_EnterKeyPressed() Handles SymbolPicker.EnterKeyPressed
        RaiseEvent ReplaceMeOrJustAdd(SymbolPicker.Symbol, SymbolPicker.TickerId, "Replace", Handle, symb, tickId)
    End Sub

    Public Sub frmMainChartWpf_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Each close writes the cache, data included, and then detaches the broadcast handler so
        ' the closed form no longer reacts.
        savecach()
        RemoveHandler ChartMaster.RemoveTheseIndicators, AddressOf RemoveIndicatorsByName
    End Sub
#End Region

End Class
