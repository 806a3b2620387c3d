' Drives a treemap heat map of market tickers inside a user control, and the host supplies all
' network traffic through events. On load the control shows a placeholder node and raises
' MapControlsLoaded. The host then passes market XML through AfterMktsReady, which builds the
' market checkbox list, selects the default market and starts a 37-second refresh timer.
' UpdateHeatMap turns the selected market ids into a query raised as CallForDataUpdate; the host's
' answer goes through AfterDataUpdates to CopyData, ProcessMkt builds grouped ticker nodes on a
' worker task, and Data_Client_Completed binds them. A right-click on a ticker node records it for
' the context menu, whose items re-raise its TickerId as events.
Imports System.Threading
Imports System.Windows
Imports System.Windows.Controls
Imports System.ComponentModel
Imports Infragistics.Controls.Charts
Imports System.Collections.ObjectModel
Imports System.Globalization

Partial Public Class HeatMap
    Public ServerPath As String
   
    ''' <summary>
    ''' Raised with a query such as "marketId=7,3"; data comes back only when the host calls
    ''' AfterDataUpdates with the response text.
    ''' </summary>
    Public Event CallForDataUpdate(Params As String)
    ''' <summary>
    ''' Handled by CopyData once HeatMap_Loaded has attached it, so raising it earlier reaches
    ''' neither this control's parsing nor its binding.
    ''' </summary>
    Public Event MapDataUpdated(Response As String)
    ''' <summary>
    ''' Handled by StartInitMkts, attached in HeatMap_Loaded like MapDataUpdated.
    ''' </summary>
    Public Event MapMktsReady(Response As String)
    Public Event MapControlsLoaded()

    ''' <summary>
    ''' Holds the last query raised through CallForDataUpdate, already trimmed of its trailing
    ''' comma.
    ''' </summary>
    Public Par2 As String

    ''' <summary>
    ''' A DispatcherTimer ticks on the UI thread; it is started only at the end of InitMarkets, so
    ''' no refresh runs before the market list exists.
    ''' </summary>
    Public WithEvents UpdateTimer As New System.Windows.Threading.DispatcherTimer() With {.Interval = TimeSpan.FromSeconds(37)}

    Public Sub UpdateTimer_tick(sender As Object, args As EventArgs) Handles UpdateTimer.Tick
        ' UpdateIsWorking is set True in UpdateHeatMap and cleared in Data_Client_Completed, or when
        ' loading or processing the response fails.
        ' Timer ticks therefore queue nothing more until a response has been processed. Checkbox
        ' clicks call UpdateHeatMap without this check.
        If UpdateIsWorking = False Then
            Dispatcher.BeginInvoke(Sub() UpdateHeatMap())
        End If
    End Sub

    ''' <summary>
    ''' Host entry point for the market list XML, which reaches StartInitMkts through MapMktsReady.
    ''' </summary>
    Public Sub AfterMktsReady(Response As String)
        RaiseEvent MapMktsReady(Response)
    End Sub

    Public Sub AfterDataUpdates(Response As String)
        RaiseEvent MapDataUpdated(Response)
    End Sub

    ''' <summary>
    ''' Keyed by MarketInfo.Indx, with 1 for checked and 0 for unchecked; entries are overwritten in
    ''' place and never removed.
    ''' </summary>
    Dim hsMarketSelected As New System.Collections.Hashtable
    ''' <summary>
    ''' Checking the [ Select All ] row sets IsSelected on every row, itself included, and marks
    ''' each in the table; no refresh is started here.
    ''' </summary>
    Private Sub CheckBox_Checked(sender As Object, e As RoutedEventArgs)
        Dim item As MarketInfo = CType(CType(sender, CheckBox).DataContext, MarketInfo)
        If hsMarketSelected.ContainsKey(item.Indx) Then
            hsMarketSelected(item.Indx) = 1
        Else
            hsMarketSelected.Add(item.Indx, 1)
        End If
        If item.MarketName = "[ Select All ]" Then
            For Each mkt In MarketsDS
                mkt.IsSelected = True
                If hsMarketSelected.ContainsKey(mkt.Indx) Then
                    hsMarketSelected(mkt.Indx) = 1
                Else
                    hsMarketSelected.Add(mkt.Indx, 1)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Market list document loaded by StartInitMkts and read by InitMarkets.
    ''' </summary>
    Public DocXMkt As XDocument
    Public UpdateIsWorking As Boolean = False


    ''' <summary>
    ''' Indx equals the row's position in MarketsDS (row 0 is Select All), so it can be used as
    ''' SelectedIndex. The refresh is only queued while SetClearNode runs at once, so when nothing
    ''' is selected the placeholder is bound first and the queued UpdateHeatMap then raises no
    ''' request.
    ''' </summary>
    Private Sub CheckBox_Click(sender As Object, e As RoutedEventArgs)
        Dim item As MarketInfo = CType(CType(sender, CheckBox).DataContext, MarketInfo)
        lstMarkets.SelectedIndex = item.Indx

        Dispatcher.BeginInvoke(Sub() UpdateHeatMap())
        SetClearNode()
    End Sub

  

    Dim Data_Client As New System.Net.WebClient
    ''' <summary>
    ''' Placeholder data bound whenever no market is selected; filled by InitDS.
    ''' </summary>
    Dim DS As New System.Collections.ObjectModel.ObservableCollection(Of ParentMapInfo)
    ''' <summary>
    ''' Builds one unnamed parent with a single child "Select Market(s)" whose TickerId is 0; that
    ''' zero is what makes Menu_Opening cancel the context menu on the placeholder.
    ''' </summary>
    Public Sub InitDS()
        Try
            Console.WriteLine("InitDS Started " & Now)
            Dim Parent As New ParentMapInfo
            Parent.IsParent = True
            Parent.Name = ""
            Dim SubI = New System.Collections.ObjectModel.ObservableCollection(Of MapInfo)
            Dim Child = New MapInfo
            Child.Name = "Select Market(s)"
            Child.TickerId = 0
            Child.IsParent = False
            Child.Description = "EMPTY"
            Child.Size = 100
            SubI.Add(Child)

            Parent.SubItems = SubI

            DS.Clear()
            DS.Add(Parent)
        Catch ex As Exception
            Console.WriteLine("InitDS Started " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Binds the placeholder only when no row, Select All included, is selected; otherwise the
    ''' current map stays until new data arrives. DS.First throws if InitDS has not filled DS, and
    ''' the Catch only logs it.
    ''' </summary>
    Public Sub SetClearNode()
        Console.WriteLine("Clear Map Started " & Now)
        Try
            Dim HaveSelected = False
            For Each mkt In MarketsDS
                If mkt.IsSelected Then
                    HaveSelected = True
                    Exit For
                End If
            Next
            If HaveSelected = False Then
                Console.WriteLine("SetClearNode | " & DS.First.SubItems.First.Name)
                heatMap.DataContext = DS
            End If
        Catch ex As Exception
            Console.WriteLine("Clear Heat Map " & ex.Message & "|" & ex.StackTrace)
        End Try
        End Sub


    ''' <summary>
    ''' Unchecking Select All clears every row and shows the placeholder at once; unchecking a
    ''' single row leaves the map as it is until the refresh queued by CheckBox_Click.
    ''' </summary>
    Private Sub CheckBox_Unchecked(sender As Object, e As RoutedEventArgs)
        Dim item As MarketInfo = CType(CType(sender, CheckBox).DataContext, MarketInfo)
        If hsMarketSelected.ContainsKey(item.Indx) Then
            hsMarketSelected(item.Indx) = 0
        Else
            hsMarketSelected.Add(item.Indx, 0)
        End If
        If item.MarketName = "[ Select All ]" Then
            For Each mkt In MarketsDS
                mkt.IsSelected = False
                If hsMarketSelected.ContainsKey(mkt.Indx) Then
                    hsMarketSelected(mkt.Indx) = 0
                Else
                    hsMarketSelected.Add(mkt.Indx, 0)
                End If
            Next
            SetClearNode()
        End If

    End Sub

    Private Sub Grid_MouseEnter(sender As Object, e As Input.MouseEventArgs)

    End Sub

    Private Sub heatMap_MouseEnter(sender As Object, e As Input.MouseEventArgs)

    End Sub

    Private Sub UserControl_Loaded(sender As Object, e As RoutedEventArgs)
        RaiseEvent MapControlsLoaded()
    End Sub
    ''' <summary>
    ''' The response is parsed as UTF-8 XML synchronously, so malformed XML throws back to the
    ''' host's caller; InitMarkets is only queued.
    ''' </summary>
    Public Sub StartInitMkts(Response As String)
        Dim stream As New IO.MemoryStream(System.Text.Encoding.UTF8.GetBytes(Response))
        DocXMkt = XDocument.Load(stream)
        Dispatcher.BeginInvoke(Sub() InitMarkets())

    End Sub
    ''' <summary>
    ''' Market id selected by InitMarkets; it must be set before the market list arrives to have any
    ''' effect.
    ''' </summary>
    Dim _DefaultMarketId As Integer = 2
    Public Property DefaultMarketId As Integer
        Get
            Return _DefaultMarketId
        End Get
        Set(value As Integer)
            _DefaultMarketId = value
        End Set
    End Property
    ''' <summary>
    ''' Reads response/MarketDetails/market elements sorted on the description attribute's ToString
    ''' text, which has the same name prefix on every item, so order follows the value. Row 0 is
    ''' always Select All and each market's Indx equals its position in MarketsDS. Example: if the
    ''' default market sorts second, cuint is 1 when it is reached, so Indxselected becomes 2 and
    ''' its Indx becomes 2.
    ''' </summary>
    Public Sub InitMarkets()
        Try
            Dim mkts = From item In DocXMkt.Element("response").Elements("MarketDetails")
                       Select item
            Dim SortedMkts = From item In mkts.Elements("market")
                             Order By item.Attribute("description").ToString
                             Select item

            Dim All As New MarketInfo
            All.MarketName = "[ Select All ]"
            All.IsSelected = False
            MarketsDS.Add(All)
            Dim [cuint] As Integer = 0
            Dim Indxselected As Integer = 0
            For Each mkt In SortedMkts


                Dim Mkt_ = New MarketInfo
                Mkt_.MarketId = CInt(mkt.Attribute("id"))
                ' If no market matches DefaultMarketId, Indxselected stays 0, which selects the
                ' Select All row and records key 0 in the table.
                If Mkt_.MarketId = DefaultMarketId Then
                    Mkt_.IsSelected = True
                    Indxselected = [cuint] + 1
                Else
                    Mkt_.IsSelected = False
                End If
                [cuint] += 1
                Mkt_.Indx = [cuint]

                Mkt_.MarketName = CStr(mkt.Attribute("description"))
                MarketsDS.Add(Mkt_)
            Next
            ' Failures while binding the list are swallowed so the first refresh and the timer
            ' still start.
            Try
                lstMarkets.ItemsSource = MarketsDS
                lstMarkets.SelectedIndex = Indxselected
                lstMarkets.Text = lstMarkets.Items(lstMarkets.SelectedIndex)
            Catch ex As Exception

            End Try

            hsMarketSelected.Add(Indxselected, 1)
            ' The first refresh is queued before the timer starts, so it runs ahead of the first
            ' tick 37 seconds later.
            Dispatcher.BeginInvoke(Sub() UpdateHeatMap())

            UpdateTimer.Start()
        Catch ex As Exception

        End Try
    End Sub

    Dim MarketsDS As New ObservableCollection(Of MarketInfo)
    ''' <summary>
    ''' Sets UpdateIsWorking before building the query so timer ticks skip while a request is
    ''' pending. The loop starts at 1 to skip Select All. Example: rows with MarketIds 7 and 3
    ''' selected give "marketId=7,3,", and the Substring trims it to "marketId=7,3".
    ''' </summary>
    Public Sub UpdateHeatMap()
        Try
            UpdateIsWorking = True
            Dim Params As String = "marketId="
            For c = 1 To MarketsDS.Count - 1
                Dim Mkt As MarketInfo = MarketsDS(c)
                If Mkt.IsSelected Then
                    Params &= Mkt.MarketId & ","
                End If
            Next
            ' With no market selected, no request is raised.
            If Params = "marketId=" Then
                Exit Sub
            End If
            Params = Params.Substring(0, Params.Length - 1)
            Par2 = Params
            RaiseEvent CallForDataUpdate(Params)

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs as the MapDataUpdated handler. The response is parsed through a StringReader into DocX.
    ''' The queued dispatcher call starts ProcessMkt on a pool task and waits for it, while
    ''' ProcessMkt's binding step is queued with BeginInvoke and so runs after that wait returns.
    ''' </summary>
    Public Sub CopyData(Response As String)

        Console.WriteLine(" Reading Response Before CALLING Process MKT " & Now)
        Try
            Dim stream As New IO.MemoryStream(System.Text.Encoding.Default.GetBytes(Response))
            Dim sr As New System.IO.StringReader(Response)
            DocX = XDocument.Load(sr)
            Dispatcher.BeginInvoke(Sub() System.Threading.Tasks.Task.Factory.StartNew(Sub() ProcessMkt()).Wait())
            Console.WriteLine(" After CALLING Process MKT " & Now)

        Catch ex As Exception
            ' A parse failure clears the flag so the next timer tick can request again.
            UpdateIsWorking = False
        End Try

    End Sub
    ''' <summary>
    ''' Runs on the dispatcher and binds the dictionary's Values, one ParentMapInfo per group.
    ''' </summary>
    Public Sub Data_Client_Completed(MainDS As Dictionary(Of String, ParentMapInfo))
       
        Try
            heatMap.DataContext = MainDS.Values
            UpdateIsWorking = False
            Console.WriteLine(" -- End OF Loading the new  (HEAT MAP) @ " & Now)
        Catch ex As Exception
            Console.WriteLine("E " & ex.Message & " | " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Latest data response, written by CopyData on the UI thread and read by ProcessMkt on a
    ''' worker task.
    ''' </summary>
    Public DocX As XDocument
    ''' <summary>
    ''' Expects Groups/Group elements, each with Ticker children carrying Symbol, TickerID, Price,
    ''' Change, ChangePercent, Name and Size. Numbers are parsed with the invariant culture, so "."
    ''' is the decimal separator whatever the UI culture is. A missing or malformed attribute throws
    ''' and abandons the whole update, leaving the previous map bound.
    ''' </summary>
    Public Sub ProcessMkt()

        Try

            Console.WriteLine(" -- STARTING DATA PROCESSING OF (HEAT MAP) @ " & Now)
            Dim MainDS As New Dictionary(Of String, ParentMapInfo)
            Dim Groups = From item In DocX.Element("Groups").Elements("Group")
                         Select item
            MainDS.Clear()
            Dim bFirst As Boolean = True
            Dim maxParent As Long = 0
            Dim minParent As Long = 0
            For Each Item In Groups
                Dim Parent = New ParentMapInfo
                Parent.IsParent = True
                Parent.Name = CStr(Item.Attribute("Name"))
                Dim Tickers = From ticker In Item.Elements("Ticker")
                              Select ticker
                Dim tbusy As Long = 0
                Dim Subitem = New ObservableCollection(Of MapInfo)
                For i = 0 To Tickers.Count - 1
                    Dim Child = New MapInfo
                    Child.Name = Tickers(i).Attribute("Symbol")
                    Child.TickerId = Int32.Parse(Tickers(i).Attribute("TickerID"))
                    Child.Price = Double.Parse(CStr(Tickers(i).Attribute("Price")), CultureInfo.InvariantCulture)
                    Child.Change = Double.Parse(CStr(Tickers(i).Attribute("Change")), CultureInfo.InvariantCulture)
                    ' Name becomes three display lines: symbol, price, then "%" with the percent
                    ' rounded to 2 places, for example "ABC", "12.5", "%-1.23".
                    Child.Name &= Chr(13) & Chr(10) & Child.Price
                    Child.Percent = Double.Parse(CStr(Tickers(i).Attribute("ChangePercent")), CultureInfo.InvariantCulture)
                    Child.Name &= Chr(13) & Chr(10) & "%" & Math.Round(Child.Percent, 2)
                    Child.Description = Tickers(i).Attribute("Name")
                    ' Size is parsed as a Double and then converted by Convert.ToInt64, which
                    ' rounds half to even: 2.5 becomes 2 and 3.5 becomes 4.
                    Dim sz As Long = Convert.ToInt64(Double.Parse(CStr(Tickers(i).Attribute("Size")), CultureInfo.InvariantCulture))
                    Child.IsParent = False
                    Child.Size = sz

                    ' The first ticker of the first group seeds maxParent and minParent, so both
                    ' span all groups processed so far.
                    If bFirst Then
                        If bFirst Then
                            maxParent = Child.Size
                            minParent = Child.Size
                            bFirst = False
                        End If
                    Else
                        If Child.Size > maxParent Then
                            maxParent = Child.Size
                        End If
                        If Child.Size < minParent Then
                            minParent = Child.Size
                        End If
                    End If

                    tbusy += Child.Size
                    Subitem.Add(Child)
                Next
                ' A group's size is the sum of its tickers' sizes.
                Parent.Size = tbusy
                For Each itm In Subitem
                    ' FSize divides by maxParent as it stands after this group's tickers, the
                    ' largest Size in this and earlier groups. Example: sizes 50 and 200 after an
                    ' earlier maximum of 400 give 0.125 and 0.5.
                    itm.FSize = itm.Size / maxParent
                Next
                Parent.SubItems = Subitem
                ' A duplicate group Name makes Add throw. The Catch then skips queuing
                ' Data_Client_Completed and clears UpdateIsWorking itself.
                MainDS.Add(Parent.Name, Parent)

            Next
            ' The finished dictionary is handed back to the UI thread for binding; UpdateIsWorking
            ' is cleared there.
            Dispatcher.BeginInvoke(Sub() Data_Client_Completed(MainDS))
            Console.WriteLine(" -- End OF DATA PROCESSING OF (HEAT MAP) @ " & Now)

        Catch ex As Exception
            Console.WriteLine(" HeatMap Error in Processing markets : " & ex.Message & " \ " & ex.StackTrace)
            UpdateIsWorking = False
        End Try

    End Sub

    ''' <summary>
    ''' Builds parent nodes like ProcessMkt, but parses numbers with the current culture and seeds
    ''' the maximum per group from each group's first ticker. It appends them to DS, then clears DS
    ''' before binding it.
    ''' </summary>
    Public Sub Data_Client_Completed_old()

        Try
            Console.WriteLine(" -- STARTING DATA PROCESSING OF (HEAT MAP) @ " & Now)
            Dim Groups = From item In DocX.Element("Groups").Elements("Group")
                         Select item

            For Each Item In Groups
                Dim Parent = New ParentMapInfo
                Parent.IsParent = True
                Parent.Name = CStr(Item.Attribute("Name"))
                Dim Tickers = From ticker In Item.Elements("Ticker")
                              Select ticker
                Dim tbusy As Long = 0
                Dim Subitem = New ObservableCollection(Of MapInfo)
                Dim mx As Long = 0
                Dim mn As Long = 0
                For i = 0 To Tickers.Count - 1
                    Dim Child = New MapInfo
                    Child.Name = Tickers(i).Attribute("Symbol")
                    Child.TickerId = Int32.Parse(Tickers(i).Attribute("TickerID"))
                    Child.Price = Double.Parse(Tickers(i).Attribute("Price"))
                    Child.Change = Double.Parse(Tickers(i).Attribute("Change"))
                    Child.Name &= Chr(13) & Chr(10) & Child.Price
                    Child.Percent = Double.Parse(Tickers(i).Attribute("ChangePercent"))
                    Child.Name &= Chr(13) & Chr(10) & "%" & Math.Round(Child.Percent, 2)
                    Child.Description = Tickers(i).Attribute("Name")
                    Dim sz As Long = Convert.ToInt64(Double.Parse(Tickers(i).Attribute("Size")))
                    Child.IsParent = False
                    Child.Size = sz
                    If i = 0 Then
                        mx = Child.Size
                        mn = Child.Size
                    Else
                        If Child.Size > mx Then
                            mx = Child.Size
                        End If
                        If Child.Size < mn Then
                            mn = Child.Size
                        End If
                    End If

                    tbusy += Child.Size
                    Subitem.Add(Child)
                Next
                Parent.Size = tbusy
                For Each itm In Subitem
                    itm.FSize = itm.Size / mx
                Next
                Parent.SubItems = Subitem
                DS.Add(Parent)

            Next
            DS.Clear()
            heatMap.DataContext = DS
            Console.WriteLine(" -- End OF DATA PROCESSING OF (HEAT MAP) @ " & Now)

        Catch ex As Exception
            Console.WriteLine("E " & ex.Message & " | " & ex.StackTrace)
        End Try



    End Sub
    ''' <summary>
    ''' Type and data of the node last right-clicked, read by Menu_Opening and the menu item
    ''' handlers.
    ''' </summary>
    Dim CntrlType As Type
    Dim CurrentInfo As MapInfo
    ''' <summary>
    ''' Opens the menu only for a ticker node: anything other than MapInfo, the placeholder
    ''' (TickerId 0) and parent nodes cancel. The first item's header shows Name up to its first
    ''' line break, which is the symbol.
    ''' </summary>
    Private Sub Menu_Opening(sender As Object, e As Infragistics.Controls.Menus.OpeningEventArgs)
        Try
            If CntrlType Is GetType(MapInfo) Then
                If CurrentInfo.TickerId = 0 Or CurrentInfo.IsParent Then
                    e.Cancel = True
                End If
                CType(Me.Menu.Items.Item(0), Infragistics.Controls.Menus.XamMenuItem).Header = CurrentInfo.Name.Split(Environment.NewLine).ElementAt(0)
            Else
                e.Cancel = True
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' CntrlType is set before the cast, so for another node type the cast can throw, but
    ''' Menu_Opening still sees a type other than MapInfo and cancels. Marking the mouse event
    ''' handled keeps the right-click from going further.
    ''' </summary>
    Private Sub heatMap_NodeMouseRightButtonDown(sender As Object, e As TreemapNodeClickEventArgs)
        Try
            CntrlType = e.Node.DataContext.GetType
            CurrentInfo = CType(e.Node.DataContext, MapInfo)
            e.MouseEventArgs.Handled = True

        Catch ex As Exception

        End Try
    End Sub


    Public Sub New()

        ' This call is required by the designer.
        Try
            InitializeComponent()
            ' Add any initialization after the InitializeComponent() call.


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handlers are attached here, not in New, so AfterMktsReady and AfterDataUpdates do nothing
    ''' until the control has loaded.
    ''' </summary>
    Private Sub HeatMap_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        AddHandler MapDataUpdated, AddressOf CopyData
        AddHandler MapMktsReady, AddressOf StartInitMkts
        InitDS()
    End Sub

    ''' <summary>
    ''' Menu events pass MapInfo.TickerId, an Integer, converted to its string form.
    ''' </summary>
    Public Event MapBuy(TickerID As String)
    Public Event MapSell(TickerID As String)
    Public Event MapTriggers()
    Public Event MapMktDepth(TIckerId As String)
    Public Event MapTrades(TickerID As String)
    Public Event MapChart(TickerID As String)
    Public Event MapSymbolInfo(TickerID As String)
    Public Event MapSymbolNews(TickerID As String)
    Public Event MapTechEvents(TickerID As String)
    Public Event MapValueAnalysis(TickerID As String)
    Public Event MapSymbolDiscuss(TickerID As String)
    Public Event MapLiveChat(TickerID As String)

    ''' <summary>
    ''' Each menu handler acts on the node recorded by the last right-click.
    ''' </summary>
    Private Sub mnuItemBuy_Click(sender As Object, e As EventArgs)
        RaiseEvent MapBuy(CurrentInfo.TickerId)
    End Sub

    Private Sub mnuItemSell_Click(sender As Object, e As EventArgs)
        RaiseEvent MapSell(CurrentInfo.TickerId)
    End Sub

    Private Sub mnuItemTriggers_Click(sender As Object, e As EventArgs)
        RaiseEvent MapTriggers()
    End Sub

    Private Sub mnuItemMarketDepth_Click(sender As Object, e As EventArgs)
        RaiseEvent MapMktDepth(CurrentInfo.TickerId)
    End Sub

    Private Sub mnuItemTrades_Click(sender As Object, e As EventArgs)
        RaiseEvent MapTrades(CurrentInfo.TickerId)
    End Sub

    Private Sub mnuItemChart_Click(sender As Object, e As EventArgs)
        RaiseEvent MapChart(CurrentInfo.TickerId)
    End Sub

    Private Sub mnuItemSymbolInfo_Click(sender As Object, e As EventArgs)
        RaiseEvent MapSymbolInfo(CurrentInfo.TickerId)
    End Sub

    Private Sub mnuItemNews_Click(sender As Object, e As EventArgs)
        RaiseEvent MapSymbolNews(CurrentInfo.TickerId)
    End Sub

    Private Sub mnuItemTechEvents_Click(sender As Object, e As EventArgs)
        RaiseEvent MapTechEvents(CurrentInfo.TickerId)
    End Sub

    Private Sub mnuItemValueAnalysis_Click(sender As Object, e As EventArgs)
        RaiseEvent MapValueAnalysis(CurrentInfo.TickerId)
    End Sub

    Private Sub mnuItemDiscuss_Click(sender As Object, e As EventArgs)
        RaiseEvent MapSymbolDiscuss(CurrentInfo.TickerId)
    End Sub

    Private Sub mnuItemLiveChat_Click(sender As Object, e As EventArgs)
        RaiseEvent MapLiveChat(CurrentInfo.TickerId)
    End Sub

End Class
