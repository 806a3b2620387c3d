' Shared state and helpers for a trading client: lists of tickers, markets and currencies are
' fetched from a remote service as gzip-compressed serialized bytes, unpacked by DecompressGZip,
' and stored in module fields and lookup dictionaries that GetTickerID, GetMarketID and
' TickerSymbol search. RunTimerForUpdates starts a timer whose ticks run UpdateData on a separate
' thread, one run at a time; UpdateData asks the service whether data changed and calls
' Master.ReloadData when it has. The reader methods, UpdateData and CheckService share one service
' client, and each replaces it with a new instance when it is not open. Other helpers open depth
' and quote windows from the shared SelectedTickerId and SelectedMkt, and download web pages with
' a session cookie and decompression. Option Compare Text makes every string = in this module
' case-insensitive, including inside the LINQ queries.
Option Compare Text

Imports log4net
Imports System.Reflection
Imports System.IO
Imports System.ServiceModel
Imports System.Runtime.InteropServices
Imports System.IO.MemoryMappedFiles
Imports System.Security.AccessControl
Imports ZalriVio
Imports MeldeTo.CybenixService

Module Definitions
#Region "Delegates"
    ''' <summary>
    ''' Parameters declared without As, as in GeneralDelegate3, Textbox1Delegate and FormatRow, are
    ''' typed Object.
    ''' </summary>
    Public Delegate Sub LangCboDelegate()
    Public Delegate Sub MaktDPthDelegate()

    Public Delegate Sub SortThreadDelegate()
    Public Delegate Sub GeneralDelegate()
    Public Delegate Sub GeneralDelegate1()
    Public Delegate Sub GeneralDelegate2(ByVal str As String)
    Public Delegate Sub GeneralDelegate3(ByVal str)
    Public Delegate Sub GeneralDelegate4(ByVal str As String, ByVal str1 As String)
    Public Delegate Sub CrossThreadDel(ByVal Parm As Object)
    Public Delegate Sub Textbox1Delegate(ByVal Str)
    Public Delegate Sub UpdateUIDelegate(ByVal Data As Object)
    Public Delegate Sub TickerDelegate(ByVal TickerSymbol As Object)
    Public Delegate Sub FormatRow(ByVal CellIndex, ByVal ColumnIndex, ByVal OldValue, ByVal NewValue)
    Public Delegate Sub CustomizeColumns()

#End Region

    ''' <summary>
    ''' Holds one ticker row with every value kept as unparsed text; LastCalledTickerRow stores one
    ''' such row.
    ''' </summary>
    Public Structure TickerRowtems
        Public Tid As String
        Public Last As String
        Public per As String
        Public ch As String
        Public bid As String
        Public ask As String
        Public Trades As String
        Public vol As String
        Public open As String

    End Structure

    ''' <summary>
    ''' Logger named after the module's own type. Initializelog changes only the file appenders that
    ''' the repository already has, so with no file appenders configured it changes nothing.
    ''' </summary>
    Public ReadOnly log As ILog = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Moves every file appender of the default repository into logDirectory and keeps each file
    ''' name. For example, C:\old\app.log with D:\logs becomes D:\logs\app.log. ActivateOptions is
    ''' called because setting File alone does not make log4net reopen the file at the new path.
    ''' </summary>
    Public Sub Initializelog(ByVal logDirectory As String)
        Dim repo As log4net.Repository.ILoggerRepository = LogManager.GetRepository()
        Dim appenders() As log4net.Appender.IAppender = repo.GetAppenders()
        Dim fileAppender As log4net.Appender.FileAppender

        For Each appender As log4net.Appender.IAppender In appenders.Where(Function(iAppender) TypeOf iAppender Is log4net.Appender.FileAppender)
            fileAppender = TryCast(appender, log4net.Appender.FileAppender)
            fileAppender.File = IO.Path.Combine(logDirectory, IO.Path.GetFileName(fileAppender.File))
            fileAppender.ActivateOptions()
        Next
    End Sub


#Region "GetMarketID From Symbol"

    ''' <summary>
    ''' Returns the MarketID of the first market in MyMarkets whose MarketSymbol equals the
    ''' argument, compared without case. With no match, or after any exception, the function falls
    ''' off its end and returns the Integer default 0, so 0 means not found.
    ''' </summary>
    Public Function GetMarketID(ByVal strMarketSymbol As String) As Integer
        Try

            Dim results = (From item In MyMarkets Where item.MarketSymbol = strMarketSymbol Select item)

            For Each ticker As ZalriVio.Markets In results

                Return ticker.MarketID

            Next
        Catch ex As Exception
        End Try

    End Function

#End Region


    Public SelectedSymbol As String
    Public SelectedTickerId As String
    Public SelectedMarket As String
    Public checngedID As String
    Public changedSymbol As String
    Public changedMKT As String
    Public StreamServer As String
    Public StreamPort As String
    Public oldStreamPort As String
    Public UserName As String
    Public Pass As String
    Public usertype As String

    Public LastSelectedTicker As String
    Public ServerPath As String

    ''' <summary>
    ''' Sent as the PHPSESSID cookie by GetSKPageUzip and GetSKPage; it is read on each request, so
    ''' a new value applies from the next call.
    ''' </summary>
    Public PHPSK As String
    Public SelectedMkt As String
    Public SecTypReq As Boolean
    Public GroupSecDone As Boolean = False
    Public GroupMktDone As Boolean = False
    Public TidVsDesc As New Hashtable

    Public TidVsMKT As New Dictionary(Of Integer, String)
    Public Sec_DT As DataTable
    Public Mkt_DT As DataTable
    Public WatchlistRowThread As Threading.Thread
    Public Tabdone As Boolean
    Public Market_Connected As Boolean

    Public LoadingDS As Boolean = True
    Public ReadingSecTypes As Boolean = False
    Public Q3 As New Queue

    Public SECDS As New DataSet("SEC_ARRAY")
    Public DiffTime As Integer
    Public ServerTime As Date
    Public WLFRMDONE As Boolean = False
    Public Customized As Boolean = False
    Public SetFolder As String
    Public objfrmConnectionManager As frmConnectionManager
    Public mkt As String
    Public IndGrid As New Hashtable
    Public TickerIdVsPrecision As New Hashtable
    Public IsRealTimeWatchlist As Boolean
    Public MySymbols As String
    Public AppVersion As String
    ''' <summary>
    ''' Replaced as a whole by ReadMemoryMappedTickers. GetTickerID searches it, so lookups return 0
    ''' until it has been filled.
    ''' </summary>
    Public MyTickers As New List(Of ZalriVio.Tickers)
    Public AllCurrencies As New List(Of ZalriVio.Currency)
    Public LastCalledTickerRow As TickerRowtems

    ''' <summary>
    ''' Finds the TickerID of the first ticker whose SymbolAlias equals strSymbol and whose market
    ''' matches, either by MKTName or by a numeric strMarketID. For example, GetTickerID("abc", "3")
    ''' returns the first ticker with alias ABC and MarketID 3. It returns 0 when nothing matches or
    ''' when any exception is thrown.
    ''' </summary>
    Public Function GetTickerID(ByVal strSymbol As String, Optional ByVal strMarketID As String = "0", Optional ByVal MKTName As String = "") As Integer

        Try

            Dim results = (From item In MyTickers Where item.SymbolAlias = strSymbol Select item)

            For Each ticker As ZalriVio.Tickers In results

                ' A non-empty market name takes priority: the first alias match whose MarketSymbol
                ' equals MKTName is returned, whatever strMarketID holds.
                If MKTName = ticker.MarketSymbol And MKTName <> "" Then
                    Return ticker.TickerID
                End If
                ' With strMarketID "0" the market id filter is off. If MKTName is also empty, no
                ' ticker can be returned and the result is 0. CInt on non-numeric text throws, and
                ' the Catch turns that into 0.
                If CInt(strMarketID) = 0 Then
                Else
                    If CInt(strMarketID) = ticker.MarketID Then
                        Return ticker.TickerID
                    End If
                End If
            Next
        Catch ex As Exception
        End Try

        Return 0
    End Function

    Public TIDVSSymbol As New Dictionary(Of Integer, String)
    Public SymbolsVsMarket As New Dictionary(Of String, String)
    Public MktsVsMKTFullName As New Dictionary(Of String, String)

    Public MysymbolsHash As New Hashtable

    ''' <summary>
    ''' Reads the dictionary by its indexer, so an id that was never added throws
    ''' KeyNotFoundException to the caller instead of returning an empty string.
    ''' </summary>
    Public Function TickerSymbol(ByVal TickerID As Integer) As String
        Return TIDVSSymbol(TickerID)
    End Function

    Public Event Sorted()

    ''' <summary>
    ''' Replaced as a whole by ReadMemoryMappedMKT and searched by GetMarketID.
    ''' </summary>
    Public MyMarkets As New List(Of ZalriVio.Markets)

    Public WithEvents Sorting_Thread As System.Threading.Thread
    Public NumOfMarkets As Integer
    ' The market and symbol lists (1-based) and their counts, as the trades window lists them.
    Public arrMarkets() As ZalriVio.Markets
    Public NumOfSymbols As Integer
    Public arrSymbols() As ZalriVio.Tickers
    Public LastSelectedSymbol As String
    Public DtSymbols As New DataTable
    Public Rows_Created As Boolean = False
    Public FirstTime As Boolean = True
    Public SortingColumn As String
    Public ST As SortOrder
    Public TabEvtCtr As Integer
    Public ClosingMainWL As Boolean
    Public CellCtr As Integer = 0
    ''' <summary>
    ''' VB array bounds are upper indexes, so WidthArr and ItemsArr each hold 20 slots, numbered 0
    ''' to 19.
    ''' </summary>
    Public WidthArr(19) As String
    Public ItemsArr(19) As String
    Public err_out As Integer
    Public Err_Cast As Integer
    Public RowThread As System.Threading.Thread
    Public DynamicSorting As Boolean
    Public Sort_Index As Integer
    Public LangIsSet As Boolean = False
    Public GeneralIndexTable As New Dictionary(Of Integer, String)
    Public Changing As Boolean = True
    Public Allign_Thread As Threading.Thread
    Public ItemsCtr As Integer
    Public MKtsVsMKTFullArName As New Dictionary(Of String, String)
    Public hsh As New Dictionary(Of String, String)
    ''' <summary>
    ''' Shared client used by the three readers, UpdateData and CheckService. Each of them assigns a
    ''' new instance when the current one is not Opened, so a reference copied elsewhere keeps
    ''' pointing at the old instance.
    ''' </summary>
    Public CybenixServiceObj As New CybenixService.OrdersServiceClient
    Public Sort_Index2 As Integer
    Public DepthMessage As String
    Public SymbolForMkt As String
    Public WithEvents SA As String
    ''' <summary>
    ''' Maps a currency symbol to its number of decimals and is filled by
    ''' ReadMemoryMappedCurrencies. Only new symbols are added, so a symbol already present keeps
    ''' its first value across reloads.
    ''' </summary>
    Public CurrencyVSDecimals As New Dictionary(Of String, Integer)
    Public Header_Coloring As Boolean = True
    Public ClosingMainWl2 As Boolean = True
    ''' <summary>
    ''' Starts at the time the module initializes. UpdateData reloads only when the server's last
    ''' update time is later than this value, and then stores that server time here.
    ''' </summary>
    Public lastTimeChecked As Date = Now
    ''' <summary>
    ''' When True, the next UpdateData run reloads whatever the timestamps say, then sets this back
    ''' to False.
    ''' </summary>
    Public ForceUpdate As Boolean = False
    Public WatchlistPopUped As Boolean = False
    Public MySymbolsList As New List(Of ZalriVio.DtSymbols)
    Public EN As Boolean = False

    ''' <summary>
    ''' Fetches the compressed currency list, decompresses it, replaces AllCurrencies and then adds
    ''' new symbols to CurrencyVSDecimals. Errors are written to the console and swallowed, so a
    ''' failure before the assignment leaves AllCurrencies unchanged.
    ''' </summary>
    Public Sub ReadMemoryMappedCurrencies()
        Try
            Dim byteResult As Byte()

            If CybenixServiceObj.State = ServiceModel.CommunicationState.Opened Then

                byteResult = CybenixServiceObj.GetCurrencies()

                byteResult = DecompressGZip(byteResult)
                AllCurrencies = ZalriVio.Serializer.DeserializeCurrenciesFromByte(byteResult)
            Else

                ' When the client is not open, a new client is created and Open is called once,
                ' then up to 13 more times in the loop, with DoEvents processing pending window
                ' messages between tries. Once counter passes 12 the method exits without
                ' fetching, and the lists keep their old contents.
                CybenixServiceObj = New CybenixService.OrdersServiceClient
                Dim counter As Integer = 0
                CybenixServiceObj.Open()
                Do Until CybenixServiceObj.State = ServiceModel.CommunicationState.Opened
                    CybenixServiceObj.Open()
                    Application.DoEvents()
                    counter += 1
                    If counter > 12 Then
                        Exit Sub
                    End If
                Loop
                byteResult = CybenixServiceObj.GetCurrencies()

                byteResult = DecompressGZip(byteResult)
                AllCurrencies = ZalriVio.Serializer.DeserializeCurrenciesFromByte(byteResult)

            End If

            ' Reached only after a successful fetch. A symbol listed twice keeps the decimals of
            ' its first entry.
            For Each curr As ZalriVio.Currency In AllCurrencies
                If Not CurrencyVSDecimals.ContainsKey(curr.CurrencySymbol) Then
                    CurrencyVSDecimals.Add(curr.CurrencySymbol, curr.CurrencyDecimals)

                End If
            Next
            Console.WriteLine("Read currencies is Done")

        Catch ex As Exception
            Console.WriteLine("Read currencies is Not DONE : " & ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same open, retry and decompress steps as ReadMemoryMappedCurrencies, but for
    ''' MyTickers. It then fills Master's two lookups with uppercase keys: the alias or the symbol,
    ''' then "@", then the market symbol.
    ''' </summary>
    Public Sub ReadMemoryMappedTickers()
        Try
            Dim byteResult As Byte()
            If CybenixServiceObj.State = ServiceModel.CommunicationState.Opened Then

                byteResult = CybenixServiceObj.GetTickers()

                byteResult = DecompressGZip(byteResult)
                MyTickers = ZalriVio.Serializer.DeserializeTickersFromByte(byteResult)
            Else
                CybenixServiceObj = New CybenixService.OrdersServiceClient
                Dim counter As Integer = 0
                CybenixServiceObj.Open()
                Do Until CybenixServiceObj.State = ServiceModel.CommunicationState.Opened
                    CybenixServiceObj.Open()
                    Application.DoEvents()
                    counter += 1
                    If counter > 12 Then
                        Exit Sub
                    End If
                Loop
                byteResult = CybenixServiceObj.GetTickers()

                byteResult = DecompressGZip(byteResult)
                MyTickers = ZalriVio.Serializer.DeserializeTickersFromByte(byteResult)
            End If

            Console.WriteLine("Read Tickers is Done")

        Catch ex As Exception
            Console.WriteLine("Read Tickers is Not DONE : " & ex.ToString)
        End Try
        ' This loop sits outside the Try, so it also runs after a failed fetch and indexes
        ' whatever MyTickers already held; only the Exit Sub taken after too many Open attempts
        ' skips it. For example, alias "abc" at market "x1" gives the key "ABC@X1", and the first
        ' ticker to produce a key wins.
        For Each ticker As ZalriVio.Tickers In MyTickers
            Try
                ' Each map has its own Try, so a ticker whose alias, symbol or market symbol is
                ' Nothing is left out of that map only. Because of ToUpper, keys that differ only
                ' by case collapse into one entry.
                If Not Master.SymbolAliasAtMarketVsTickerID.ContainsKey(ticker.SymbolAlias.ToUpper & "@" & ticker.MarketSymbol.ToUpper) Then
                    Master.SymbolAliasAtMarketVsTickerID.Add(ticker.SymbolAlias.ToUpper & "@" & ticker.MarketSymbol.ToUpper, ticker.TickerID)
                End If
            Catch ex As Exception

            End Try
            Try
                If Not Master.SymbolAtMarketVsTickerID.ContainsKey(ticker.Symbol.ToUpper & "@" & ticker.MarketSymbol.ToUpper) Then
                    Master.SymbolAtMarketVsTickerID.Add(ticker.Symbol.ToUpper & "@" & ticker.MarketSymbol.ToUpper, ticker.TickerID)
                End If
            Catch ex As Exception

            End Try

        Next
    End Sub
    ''' <summary>
    ''' Reads the decompressed stream in 4096-byte chunks into a MemoryStream until Read returns 0,
    ''' then returns all the bytes. Input that is not valid gzip throws to the caller, and the
    ''' readers catch that.
    ''' </summary>
    Public Function DecompressGZip(bytesToDecompress As Byte()) As Byte()
        Using sourceStream As New Compression.GZipStream(New MemoryStream(bytesToDecompress), Compression.CompressionMode.Decompress)

            Dim readBuffer As Byte() = New Byte(4095) {}
            Dim numRead As Integer

            Using memStream As New MemoryStream()
                Do
                    numRead = sourceStream.Read(readBuffer, 0, readBuffer.Length)
                    If numRead > 0 Then

                        memStream.Write(readBuffer, 0, numRead)
                    End If
                Loop While numRead > 0
                Return memStream.ToArray()
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Starts the polling cycle: the System.Threading.Timer calls TimerTask on a pool thread. Each
    ''' call creates another timer, so calling this twice gives two cycles, but the flag in
    ''' TimerTask still stops their UpdateData runs from overlapping.
    ''' </summary>
    Public Sub RunTimerForUpdates()

        Dim TimerItem As New StateObjClass
        TimerItem.TimerCanceled = False
        TimerItem.SomeValue = 1

        ' Create the delegate that invokes methods for the timer.
        Dim TimerDelegate As _
            New System.Threading.TimerCallback(AddressOf Definitions.TimerTask)

        ' Create a timer that invokes TimerTask after five seconds, then every ten seconds.
        Dim TimerReference As New System.Threading.Timer(TimerDelegate, _
            TimerItem, _
            5000, _
            10000)

        ' Keep a reference to the timer so that it can be disposed when done.
        TimerItem.TimerReference = TimerReference

    End Sub
    ''' <summary>
    ''' Holds 0 while idle and 1 while an UpdateData thread is running; only TimerTask changes it.
    ''' </summary>
    Private updateDataRunning As Integer
    ''' <summary>
    ''' Each tick starts its own thread, so a slow service call does not hold the timer thread.
    ''' A tick is skipped while the previous UpdateData run is still going.
    ''' </summary>
    Public Sub TimerTask(ByVal StateObj As Object)
        ' CompareExchange sets the flag to 1 only if it was 0 and returns the old value. A
        ' non-zero result therefore means a run is still active, and this tick is dropped.
        If Threading.Interlocked.CompareExchange(updateDataRunning, 1, 0) <> 0 Then Exit Sub
        Dim thr As New Threading.Thread(Sub()
                                            Try
                                                Definitions.UpdateData()
                                            Finally
                                                ' Cleared in Finally so that an exception, or the
                                                ' early Exit Sub in UpdateData, cannot leave the
                                                ' flag set and block every later tick.
                                                updateDataRunning = 0
                                            End Try
                                        End Sub)
        thr.Start()
    End Sub
    ''' <summary>
    ''' Asks the service whether data changed and when, then reads the server's record counts. It
    ''' calls Master.ReloadData when a change is newer than lastTimeChecked, when any count is 0, or
    ''' when ForceUpdate is set.
    ''' </summary>
    Public Sub UpdateData()
        Dim lastTimeUpdated As Date
        Dim isDataUpd As Boolean = False
        Try
            If CybenixServiceObj.State = ServiceModel.CommunicationState.Opened Then

                isDataUpd = CybenixServiceObj.IIsDataUpdated()
                lastTimeUpdated = CybenixServiceObj.IGetLastTimeUpdated()

            Else
                ' If the client still is not open after the retries, the method returns at once
                ' and nothing is reloaded on this tick.
                CybenixServiceObj = New CybenixService.OrdersServiceClient
                Dim counter As Integer = 0
                CybenixServiceObj.Open()
                Do Until CybenixServiceObj.State = ServiceModel.CommunicationState.Opened
                    CybenixServiceObj.Open()
                    Application.DoEvents()
                    counter += 1
                    If counter > 12 Then
                        Exit Sub
                    End If
                Loop
                isDataUpd = CybenixServiceObj.IIsDataUpdated()
                lastTimeUpdated = CybenixServiceObj.IGetLastTimeUpdated()

            End If

            Console.WriteLine("Reading Settings  is Done : LastTime @ Server : " & lastTimeUpdated.ToString & "  , Last Time At My Side  : " & lastTimeChecked)

        Catch ex As Exception
            ' After a failure here, isDataUpd stays False and lastTimeUpdated stays at
            ' Date.MinValue, and the method goes on to the count check.
            Console.WriteLine("Reading Markets Not Done :" & ex.ToString)
        End Try

        Dim DictionaryCounts As Dictionary(Of String, Integer)
        Dim mytickerCount As Integer = 0
        Dim myMarketCount As Integer = 0
        Dim myCurrencyCount As Integer = 0
        Try
            ' The counts stay 0 if the call, the deserialization or a key lookup fails. A key
            ' missing from the dictionary throws and leaves that count and any later ones at 0,
            ' and a zero count forces a reload below.
            Dim byteresults As Byte() = CybenixServiceObj.GetLastDictionariesCounts()
            DictionaryCounts = ZalriVio.Serializer.DeserializeDictionaryCountsFromByte(byteresults)
            If Not DictionaryCounts Is Nothing Then

                mytickerCount = DictionaryCounts.Item("MyTickers")
                myMarketCount = DictionaryCounts.Item("MyMarkets")
                myCurrencyCount = DictionaryCounts.Item("AllCurrencies")
            End If

        Catch ex As Exception

        End Try
        Try
            ' For example, with isDataUpd True, a server time five minutes after lastTimeChecked
            ' and non-zero counts, ReloadData runs; with a server time earlier than
            ' lastTimeChecked, nothing reloads. Any zero count reloads even when isDataUpd is
            ' False.
            If isDataUpd Or mytickerCount = 0 Or myMarketCount = 0 Or myCurrencyCount = 0 Or ForceUpdate = True Then
                If lastTimeUpdated > lastTimeChecked Or mytickerCount = 0 Or myMarketCount = 0 Or myCurrencyCount = 0 Or ForceUpdate = True Then
                    Master.ReloadData()
                    ' Stores the server's time, not the local clock, so later comparisons are
                    ' between two server times.
                    lastTimeChecked = lastTimeUpdated
                    ForceUpdate = False
                End If

            End If
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Replaces MyMarkets from the service with the same open, retry and decompress steps as the
    ''' other readers. On failure, MyMarkets keeps its previous list.
    ''' </summary>
    Public Sub ReadMemoryMappedMKT()
        Try
            Dim byteResult As Byte()

            If CybenixServiceObj.State = ServiceModel.CommunicationState.Opened Then
                byteResult = CybenixServiceObj.GetMarkets()

                byteResult = DecompressGZip(byteResult)
                MyMarkets = ZalriVio.Serializer.DeserializeMarketsFromByte(byteResult)
            Else
                CybenixServiceObj = New CybenixService.OrdersServiceClient
                Dim counter As Integer = 0
                CybenixServiceObj.Open()
                Do Until CybenixServiceObj.State = ServiceModel.CommunicationState.Opened
                    CybenixServiceObj.Open()
                    Application.DoEvents()
                    counter += 1
                    If counter > 12 Then
                        Exit Sub
                    End If
                Loop
                byteResult = CybenixServiceObj.GetMarkets()

                byteResult = DecompressGZip(byteResult)
                MyMarkets = ZalriVio.Serializer.DeserializeMarketsFromByte(byteResult)
            End If

            Console.WriteLine("Reading Markets is Done")

        Catch ex As Exception
            Console.WriteLine("Reading Markets Not Done :" & ex.ToString)
        End Try
    End Sub

    Public Sub ReadMemoryMappedSymbols()

    End Sub


#Region "Logger"
    Public Sub Logger(ByVal ControlName As String, ByVal DateOfOccuerance As Date, ByVal Description As String)

    End Sub
#End Region

#Region "CallFullQuote"

    ''' <summary>
    ''' Opens a frmFullQutes window without waiting for it to close. Only the text before the first
    ''' '@' of symbolx is used, so "ABC@MKT" gives "ABC". The ticker id comes from SelectedTickerId,
    ''' which the caller must set first, and outCalled is set True whatever outCalledx holds.
    ''' </summary>
    Public Sub CallFullQoute2(ByVal FQmode As Integer, ByVal outCalledx As Boolean, ByVal symbolx As String)
        Dim callformFQ As frmFullQutes
        Try

            callformFQ = New frmFullQutes(FQmode)
            Dim SymbolsResult() As String = symbolx.Split("@")
            callformFQ.outCalled = True
            callformFQ.SelectedSymbol = SymbolsResult(0)

            callformFQ.SelectedTicker = SelectedTickerId
            callformFQ.Show()


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Opens a modal depth window for the symbol part of symbolx. A registry setting read with
    ''' GetSetting chooses the form: "1" gives FrmNewSmallDepth, and any other value, including the
    ''' default "2", gives frmSuperMarketDepth. Both forms take SelectedMkt and SelectedTickerId
    ''' from the shared fields, and both paths copy the mapped ids into Master.
    ''' </summary>
    Public Sub CallSuperMDp(ByVal FQmode As Integer, ByVal outCalledx As Boolean, ByVal symbolx As String, ByVal mappeduserid1 As String, ByVal mappedsubid1 As String, Optional ByVal MyLocation As Point = Nothing)
        Try
            Console.WriteLine("open 1 for  : " & symbolx & "@" & Now)
            Dim callform As New FrmNewSmallDepth
            Console.WriteLine("open 2  for  : " & symbolx & "@" & Now)

            Dim NewDepthSelected As Boolean = False
            Dim NewDepthSelectedStr As String = GetSetting("CybenixTrader", "Depth", "State", "2")
            If NewDepthSelectedStr = "1" Then
                NewDepthSelected = True
            End If
            ' Symbol text shorter than two characters always gets frmSuperMarketDepth, whatever
            ' the setting says.
            If symbolx.Length < 2 Then
                NewDepthSelected = False
            End If


            If NewDepthSelected = True Then '' ON

                Dim SymbolsResult() As String = symbolx.Split("@")


                callform.outCalled = True
                callform.SelectedSymbol = SymbolsResult(0)

                callform.TickerMkt = SelectedMkt

                callform.SelectedTicker = SelectedTickerId

                Console.WriteLine(" Call super  : " & mappeduserid1 & "|" & mappedsubid1 & "@" & Now)
                callform.userid = mappeduserid1
                callform.txtuserid.Text = mappeduserid1
                callform.subuserid = mappedsubid1
                Master.mappeduserid = mappeduserid1
                Master.mappedsubid = mappedsubid1

                ' An omitted MyLocation arrives as (0,0), which keeps the form's own start
                ' position. Any other point places the form there; StartPosition is set to Manual
                ' so that Location takes effect.
                If Not IsNothing(MyLocation) Then
                    If MyLocation.X = 0 And MyLocation.Y = 0 Then

                    Else
                        callform.StartPosition = FormStartPosition.Manual
                        callform.Location = MyLocation
                    End If
                Else

                End If


                ' ShowDialog blocks until the window closes, so the caller waits here.
                callform.ShowDialog()
            Else  '' OFF
                Console.WriteLine(" Call super  : " & mappeduserid1 & "|" & mappedsubid1 & "@" & Now)
                Dim callform2 As New frmSuperMarketDepth
                Dim SymbolsResult() As String = symbolx.Split("@")
                callform2.outCalled = True
                callform2.SelectedSymbol = SymbolsResult(0)
                callform2.TickerMkt = SelectedMkt
                callform2.SelectedTicker = SelectedTickerId
                Console.WriteLine(" Call super  : " & mappeduserid1 & "|" & mappedsubid1 & "@" & Now)
                callform2.userid = mappeduserid1
                callform2.txtuserid.Text = mappeduserid1
                callform2.subuserid = mappedsubid1
                Master.mappeduserid = mappeduserid1
                Master.mappedsubid = mappedsubid1
                If Not IsNothing(MyLocation) Then
                    If MyLocation.X = 0 And MyLocation.Y = 0 Then

                    Else
                        callform2.StartPosition = FormStartPosition.Manual
                        callform2.Location = MyLocation
                    End If
                Else

                End If
                Console.WriteLine(" show  : " & mappeduserid1 & "|" & mappedsubid1 & "@" & Now)
                callform2.ShowDialog()

            End If
        Catch ex2 As Exception
            Console.WriteLine(ex2.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' FQmode 2 opens TimeAndSales2 as a topmost modal window. Any other value opens
    ''' FrmNewTabbedDepth with that mode and with the user ids held in Master, which CallSuperMDp
    ''' sets. Both take only the text before '@' from symbolx.
    ''' </summary>
    Public Sub CallFullQoute(ByVal FQmode As Integer, ByVal outCalledx As Boolean, ByVal symbolx As String)
        Try
            If FQmode <> 2 Then
                Dim callform3 As New FrmNewTabbedDepth(FQmode)
                Dim SymbolsResult() As String = symbolx.Split("@")
                callform3.outCalled = True
                callform3.SelectedSymbol = SymbolsResult(0)
                callform3.TickerMkt = SelectedMkt
                callform3.SelectedTicker = SelectedTickerId
                callform3.userid = Master.mappeduserid
                callform3.txtuserid.Text = Master.mappeduserid
                callform3.subuserid = Master.mappedsubid
                callform3.ShowDialog()

            Else
                Dim Depth As New TimeAndSales2
                Dim SymbolsResult() As String = symbolx.Split("@")
                Depth.isTimenSalse2Call = True
                Depth.SelectedSymbol = SymbolsResult(0)
                Depth.TickerMkt = SelectedMkt
                Depth.SelectedTicker = SelectedTickerId
                Depth.outCalled = True
                Depth.cbSymbols.Text = SymbolsResult(0)
                Depth.TopMost = True
                Depth.ShowDialog()
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try

    End Sub

#End Region

#Region "GetSKPageUzip"
    ''' <summary>
    ''' Downloads URL with a GET that carries the session cookie and asks for gzip. It decodes the
    ''' body with code page 1256 whatever content type the response declares, and waits up to 120
    ''' seconds.
    ''' </summary>
    Public Function GetSKPageUzip(ByVal URL As String, Optional ByVal UseProxy As Boolean = False, Optional ByVal ProxyAddress As String = "", Optional ByVal ProxyPort As Integer = 0, Optional ByVal UserName As String = "", Optional ByVal PassWord As String = "", Optional ByVal Domain As String = "") As String

        Try
            Dim ResultSourcePage As String = ""
            Dim pageRequest As System.Net.WebRequest
            pageRequest = System.Net.WebRequest.Create(URL)
            ' If one Add throws, the headers after it are not added, but the request is still
            ' sent.
            Try
                pageRequest.Headers.Add(Net.HttpRequestHeader.Cookie, "PHPSESSID=" & PHPSK)

                pageRequest.Headers.Add(Net.HttpRequestHeader.AcceptEncoding, "gzip")
                pageRequest.Headers.Add("AcceptLanguage", "en-gb")
            Catch ex As Exception

            End Try
            pageRequest.Method = "GET"
            pageRequest.Timeout = 1000 * 120
            Dim pageResponse As Net.WebResponse

            pageResponse = pageRequest.GetResponse()
            ' Under Option Compare Text, "GZIP" also matches. A missing header reads as Nothing,
            ' which does not match, so the body is read as plain text.
            If pageResponse.Headers("Content-Encoding") = "gzip" Then
                ' A failure while unzipping returns "-1", as a failed request does.
                Try
                    Dim unzip As New UncompressedGzipResponse(CType(pageResponse, Net.HttpWebResponse))
                    Dim stringreader As New StreamReader(unzip.GetResponseStream, System.Text.Encoding.GetEncoding(1256))
                    ResultSourcePage = stringreader.ReadToEnd
                    stringreader.Close()
                Catch ex As Exception
                    pageResponse.Close()
                    Return "-1"
                End Try
            Else
                Dim stringreader As New StreamReader(pageResponse.GetResponseStream, System.Text.Encoding.GetEncoding(1256))
                ResultSourcePage = stringreader.ReadToEnd
                stringreader.Close()
            End If

            pageResponse.Close()
            Return ResultSourcePage
        Catch ex As System.Net.WebException
            ' A 403 status returns "-2". Any other WebException
            ' returns "-1". Failures that are not WebExceptions, such as a bad URL in Create,
            ' reach the caller.
            Dim forbidden As Boolean = TypeOf ex.Response Is Net.HttpWebResponse AndAlso CType(ex.Response, Net.HttpWebResponse).StatusCode = Net.HttpStatusCode.Forbidden
            If ex.Response IsNot Nothing Then ex.Response.Close()
            If forbidden Then
                Return "-2"
            End If
            Return "-1"
        End Try

    End Function

#End Region


    ''' <summary>
    ''' Only clears LoadingDS, which starts out True.
    ''' </summary>
    Public Sub LoadAllDataSets()

        LoadingDS = False
    End Sub
    Public Sub SetValue(ByVal r_id As Integer, ByVal c_id As Integer)
        On Error Resume Next
    End Sub
    ''' <summary>
    ''' Queues a text record time,row,column onto Q3, where time is the seconds since midnight from
    ''' DateAndTime.Timer. For example, row 4 and column 7 at 36000.5 seconds give "36000.5,4,7". On
    ''' Error Resume Next skips a failing step silently.
    ''' </summary>
    Public Sub SetValue3(ByVal r_id As Integer, ByVal c_id As Integer)
        On Error Resume Next
        Q3.Enqueue(Format(DateAndTime.Timer, "") & "," & Format(r_id, "") & "," & Format(c_id, ""))
    End Sub
#Region " GetSKPage "
    ''' <summary>
    ''' Runs GetSKPage on a thread-pool task and blocks on Result, so the caller waits as long as a
    ''' direct call would. An exception from GetSKPage comes out wrapped in an AggregateException.
    ''' </summary>
    Public Function GetSKPage2(ByVal URL As String, Optional ByVal UseProxy As Boolean = False, Optional ByVal ProxyAddress As String = "", Optional ByVal ProxyPort As Integer = 0, Optional ByVal UserName As String = "", Optional ByVal PassWord As String = "", Optional ByVal Domain As String = "", Optional ByVal timestamp As Integer = 1000 * 120) As String
        Dim pageTask = Task(Of String).Factory.StartNew(Function() GetSKPage(URL, UseProxy, ProxyAddress, ProxyPort, UserName, PassWord, Domain, timestamp))
        Return pageTask.Result
    End Function
    Public encodingUTF As Boolean
    ''' <summary>
    ''' A shared field that every GetSKPage call overwrites before it reads the body.
    ''' </summary>
    Public myencod As Text.Encoding
    ''' <summary>
    ''' Works like GetSKPageUzip, with these differences: a caller-set timeout in milliseconds
    ''' (default 120000), UTF-8 or code page 1256 chosen from the content type, deflate support, and
    ''' other failure results. A failed request or unzip returns Nothing, and a 403 returns the
    ''' response body rather than a code.
    ''' </summary>
    Public Function GetSKPage(ByVal URL As String, Optional ByVal UseProxy As Boolean = False, Optional ByVal ProxyAddress As String = "", Optional ByVal ProxyPort As Integer = 0, Optional ByVal UserName As String = "", Optional ByVal PassWord As String = "", Optional ByVal Domain As String = "", Optional ByVal timestamp As Integer = 1000 * 120) As String
        Try
            Dim ResultSourcePage As String = ""
            Dim pageRequest As System.Net.WebRequest
            pageRequest = System.Net.WebRequest.Create(URL)
            Try
                pageRequest.Headers.Add(Net.HttpRequestHeader.Cookie, "PHPSESSID=" & PHPSK)

                pageRequest.Headers.Add(Net.HttpRequestHeader.AcceptEncoding, "gzip")
                pageRequest.Headers.Add("AcceptLanguage", "en-gb")
            Catch ex As Exception

            End Try
            pageRequest.Method = "GET"
            pageRequest.Timeout = timestamp
            Dim pageResponse As Net.WebResponse
            pageResponse = pageRequest.GetResponse()
            ' UTF-8 is chosen only for these two content types, compared without case and with or
            ' without a trailing semicolon; any other falls to code page 1256.
            If pageResponse.ContentType.ToString.ToLower.TrimEnd(";"c) = "text/xml; charset=UTF-8".ToLower Or pageResponse.ContentType.ToString.ToLower.TrimEnd(";"c) = "text/html; charset=UTF-8".ToLower Then
                myencod = System.Text.Encoding.UTF8
            Else
                myencod = System.Text.Encoding.GetEncoding(1256)
            End If
            If pageResponse.Headers("Content-Encoding") = "gzip" Then
                Try
                    Dim unzip As New UncompressedGzipResponse(CType(pageResponse, Net.HttpWebResponse))
                    Dim stringreader As New StreamReader(unzip.GetResponseStream, myencod)
                    ResultSourcePage = stringreader.ReadToEnd
                    stringreader.Close()
                Catch ex As Exception
                    pageResponse.Close()
                    Return Nothing
                End Try

            Else
                ' This reader is built without an encoding, so it decodes as UTF-8, honouring a
                ' byte order mark, rather than with myencod.
                If pageResponse.Headers("Content-Encoding") = "deflate" Then
                    Dim inflater As New System.IO.Compression.DeflateStream(pageResponse.GetResponseStream, System.IO.Compression.CompressionMode.Decompress)
                    Dim deflateReader As New IO.StreamReader(inflater)
                    ResultSourcePage = deflateReader.ReadToEnd
                    deflateReader.Close()
                Else
                    Dim stringreader As New StreamReader(pageResponse.GetResponseStream, myencod)
                    ResultSourcePage = stringreader.ReadToEnd
                    stringreader.Close()
                End If
            End If
            pageResponse.Close()
            Return ResultSourcePage
        Catch ex As System.Net.WebException
            ' A 403 still carries a body, so it is read and returned like a normal page, always
            ' with code page 1256. A gzip read failure on this path returns an empty string.
            If TypeOf ex.Response Is Net.HttpWebResponse AndAlso CType(ex.Response, Net.HttpWebResponse).StatusCode = Net.HttpStatusCode.Forbidden Then
                Dim ResultSourcePage As String = ""
                If ex.Response.Headers("Content-Encoding") = "gzip" Then
                    Try
                        Dim unzip As New UncompressedGzipResponse(CType(ex.Response, Net.HttpWebResponse))
                        Dim stringreader As New StreamReader(unzip.GetResponseStream, System.Text.Encoding.GetEncoding(1256))
                        ResultSourcePage = stringreader.ReadToEnd
                        stringreader.Close()
                    Catch ex2 As Exception

                    End Try

                Else
                    If ex.Response.Headers("Content-Encoding") = "deflate" Then
                        Dim inflater As New System.IO.Compression.DeflateStream(ex.Response.GetResponseStream, System.IO.Compression.CompressionMode.Decompress)
                        Dim deflateReader As New IO.StreamReader(inflater, System.Text.Encoding.GetEncoding(1256))
                        ResultSourcePage = deflateReader.ReadToEnd
                        deflateReader.Close()
                    Else
                        Dim stringreader As New StreamReader(ex.Response.GetResponseStream, System.Text.Encoding.GetEncoding(1256))
                        ResultSourcePage = stringreader.ReadToEnd
                        stringreader.Close()
                    End If


                End If
                Return ResultSourcePage
            End If
            ' Any other WebException, including a timeout that has no response, returns Nothing.
            ' Exceptions that are not WebExceptions reach the caller.
            If ex.Response IsNot Nothing Then ex.Response.Close()
            Return Nothing
        End Try

    End Function

#End Region


    Public Function FindTickerInGroupedTabs(ByVal TickerId As Integer) As Integer


    End Function

    ''' <summary>
    ''' Returns True at once when the shared client is open. Otherwise it replaces the client and
    ''' calls Open once before the loop and up to 12 times inside it, returning False once counter
    ''' passes 11. There is no Try, so an exception from Open faults the returned task instead of
    ''' producing False.
    ''' </summary>
    Public Async Function CheckService() As Task(Of Boolean)
        Dim counter As Integer = 0
        If CybenixServiceObj.State = ServiceModel.CommunicationState.Opened Then
            Return True
        End If
        CybenixServiceObj = New CybenixService.OrdersServiceClient
        CybenixServiceObj.Open()
        Do Until CybenixServiceObj.State = ServiceModel.CommunicationState.Opened
            Task.Yield()
            CybenixServiceObj.Open()
            counter += 1
            If counter > 11 Then
                Return False
            End If
        Loop
        If CybenixServiceObj.State = ServiceModel.CommunicationState.Opened Then
            Return True
        End If
        Return False
    End Function


    ''' <summary>
    ''' Removes every comma, so "1,234,567" becomes "1234567". A Nothing input throws inside the Try
    ''' and yields an empty string.
    ''' </summary>
    Public Function StripCommas(ByVal StrIn As String) As String
        Try
            StripCommas = StrIn.Replace(",", "")
        Catch ex As Exception
            StripCommas = ""
        End Try

    End Function

    Public Sorting As Boolean = False
End Module
