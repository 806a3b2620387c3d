' Loads reference data from the server's HTTP API into shared collections, most of them reached
' through Master: markets, tickers, currencies, groups, settings, broker offices and market flag
' images. It then builds lookup maps from that data and keeps gzip-compressed serialized copies of
' the tickers, markets and currencies for an order service. Tickers that arrive later, by id, by
' symbol or by market, are merged into MyTickers through UpdateTicker, except in the force-update
' reader, which does its own merge. Either merge sets IsDataUpdated when it adds a ticker, and a
' 5-second one-shot timer that re-arms itself calls TimerTask, which rebuilds the compressed
' copies whenever it finds that flag True. Option Compare Text makes every string comparison made
' with =, <> or Select Case case-insensitive, including those inside LINQ Where clauses. Nearly
' every step swallows its own exceptions, so a failed request leaves collections partly filled
' instead of stopping the load.
Option Compare Text
Imports ZalriVio
Imports System.IO
Imports System.Net

Namespace CYBENIX
''' <summary>
''' Members of a VB module are shared, so the process has one copy of these fields, and every caller
''' reaches the same timer, flags and scheduler.
''' </summary>
Module DataManager
    Public Event UpdateDate()
    ''' <summary>
    ''' Set to Now each time a ticker not yet in MyTickers is added, by UpdateTicker or by the
    ''' force-update loop; refreshing an existing ticker leaves it unchanged.
    ''' </summary>
    Public LastTimeUpdated As DateTime
    ''' <summary>
    ''' Set only after Start_DataServer returns without throwing, so a later LoadData skips the
    ''' start, while a start that failed is tried again on the next call.
    ''' </summary>
    Public isDataServerCreated As Boolean = False
    ''' <summary>
    ''' Becomes True when a new ticker is added, or when serialization throws inside TimerTask; each
    ''' timer tick that finds it True rebuilds the compressed snapshots.
    ''' </summary>
    Public IsDataUpdated As Boolean = False
    ''' <summary>
    ''' One-shot timer: it is created with an infinite period and re-armed from inside its own
    ''' callback, so two runs of TimerTask never overlap.
    ''' </summary>
    Dim RunEverySecondsTimer As System.Threading.Timer = Nothing
    ''' <summary>
    ''' Set before the timer is built, so repeated LoadData calls create only one timer.
    ''' </summary>
    Dim RunEverySecondTimerIsStarted As Boolean = False
    Public pair As New System.Threading.Tasks.ConcurrentExclusiveSchedulerPair()
    ''' <summary>
    ''' Tasks started through this factory run on the pair's exclusive scheduler, so no two of them
    ''' run at the same time.
    ''' </summary>
    Public UpdateTickersTask As New TaskFactory(pair.ExclusiveScheduler)



    ''' <summary>
    ''' Order matters. Markets with their tickers, currencies and groups load first, and
    ''' BulidHashAtRunTime then builds the maps from them. Settings, offices, privileges and the
    ''' flag images follow. After that come serialization for the order service, the custodian
    ''' default, the 5 s timer and the data server. The login awaits the returned Task, and each stage
    ''' swallows its own errors.
    ''' </summary>
    Public Async Function LoadData() As Task
        ' Outer guard for the three loading stages; the timer and data-server steps below lie
        ' outside it and still run even if every stage failed.
        Try
            Try
                ' An exception from any call in this lambda faults the task and is swallowed at
                ' the outer Catch. Every later step in the lambda, flag images included, is then
                ' skipped. getMarkets can throw out of its own Try.
                Await Task.Factory.StartNew(Sub()
                                                ' getMarkets fills MyMarkets and MktIdVsMktSymbol,
                                                ' then parses tickers through processMKT, which
                                                ' looks up each ticker's market symbol in that map;
                                                ' so markets must load before anything that reads
                                                ' tickers.
                                                getMarkets()
                                                GetAllCurrencies()
                                                GetAllgroups()

                                                ' Must follow the loading of markets, tickers and
                                                ' currencies: it first clears the lookup maps and
                                                ' then refills them from MyMarkets, MyTickers and
                                                ' AllCurrencies, so called earlier it would leave
                                                ' them empty.
                                                BulidHashAtRunTime()
                                                GetSystemSettings()
                                                GetBrokerOffices()
                                                ' GetBrokerPrivileges is an Async Sub, so it returns
                                                ' at its first Await and this lambda does not wait
                                                ' for it; its option change can land after
                                                ' LoadData's Task has completed.
                                                GetBrokerPrivileges()
                                                Try
                                                    ' Later paths are built as SetFolder & "img\"
                                                    ' without Path.Combine, so they name this same
                                                    ' folder only when SetFolder ends with a path
                                                    ' separator.
                                                    System.IO.Directory.CreateDirectory(IO.Path.Combine(SetFolder, "img\"))
                                                    Dim cimage As Image
                                                    Dim cstream As IO.Stream
                                                    For Each r As ZalriVio.Markets In MyMarkets
                                                        Try
                                                            Try
                                                                ' A market whose PNG is already on disk is skipped
                                                                ' whole, including the MKTvsImagePath entry at the
                                                                ' end of this branch; only markets handled on this
                                                                ' run get an entry.
                                                                If IO.File.Exists(SetFolder & "img\" & r.MarketSymbol & ".png") = True Then
                                                                Else
                                                                    ' An ImageURL of exactly "1" takes the Else branch,
                                                                    ' which uses the server's gold coin image; any other
                                                                    ' value is appended to ServerPath as the image
                                                                    ' location.
                                                                    If r.ImageURL <> "1" Then ''donot contian icons download the real icon
                                                                        cimage = Nothing
                                                                        cstream = Nothing
                                                                        Try
                                                                            ' A failure in either the download or the decode
                                                                            ' leaves cimage as Nothing and hands control to the
                                                                            ' raw download below.
                                                                            cstream = DownloadImage(ServerPath.ToString & r.ImageURL)
                                                                            cimage = Image.FromStream(cstream)
                                                                        Catch ex As Exception
                                                                        End Try

                                                                        ' Fallback: the response bytes are written straight
                                                                        ' to the .png file name with no decoding, so the
                                                                        ' file holds whatever format the server sent.
                                                                        If cimage Is Nothing Then
                                                                            Try
                                                                                Using WebClient1 As New WebClient
                                                                                    WebClient1.DownloadFile(ServerPath.ToString & r.ImageURL, SetFolder & "img\" & r.MarketSymbol & ".png")
                                                                                End Using
                                                                            Catch ex As Exception
                                                                            End Try
                                                                        End If
                                                                        Try
                                                                            ' The decoded image is written twice, under .png and
                                                                            ' under the URL's own extension, and MKTvsImagePath
                                                                            ' records the second name. For ImageURL
                                                                            ' "/flags/ab.gif" and symbol "AB", files AB.png and
                                                                            ' AB.gif are written and the map gets "AB.gif".
                                                                            If cimage IsNot Nothing Then cimage.Save(SetFolder & "img\" & r.MarketSymbol & ".png")
                                                                        Catch ex As Exception
                                                                        End Try
                                                                        Try
                                                                            If cimage IsNot Nothing Then cimage.Save(SetFolder & "img\" & r.MarketSymbol & IO.Path.GetExtension(r.ImageURL))
                                                                        Catch ex As Exception
                                                                        End Try
                                                                        ' The image is disposed before its stream because an
                                                                        ' Image built by FromStream needs that stream open
                                                                        ' for as long as the image exists.
                                                                        If cimage IsNot Nothing Then cimage.Dispose()
                                                                        If cstream IsNot Nothing Then cstream.Dispose()
                                                                    Else
                                                                        Try
                                                                            ' The gold coin path is fixed on the server, and the
                                                                            ' image is written under the market's own symbol, so
                                                                            ' every market whose ImageURL is "1" gets its own
                                                                            ' copy.
                                                                            Using goldStream As IO.Stream = DownloadImage(ServerPath.ToString & "/Images/flags/goldcoin.gif")
                                                                                Using goldImage As Image = Image.FromStream(goldStream)
                                                                                    If goldImage IsNot Nothing Then goldImage.Save(SetFolder & "img\" & r.MarketSymbol & ".png")
                                                                                End Using
                                                                            End Using
                                                                        Catch ex As Exception
                                                                        End Try
                                                                        ' If the gold coin could not be fetched, the
                                                                        ' application's icon file, looked up relative to the
                                                                        ' working directory, is saved in its place.
                                                                        If Not IO.File.Exists(SetFolder & "img\" & r.MarketSymbol & ".png") Then

                                                                            Using c As Image = Image.FromFile("CybenixTrader.16.ico")
                                                                                c.Save(SetFolder & "img\" & r.MarketSymbol & ".png")
                                                                            End Using
                                                                        End If
                                                                    End If
                                                                    ' The same last-resort icon covers markets on the
                                                                    ' download branch. After this step a PNG exists
                                                                    ' unless the icon file is missing; that case throws
                                                                    ' into the per-market Catch, and the loop moves on.
                                                                    If Not IO.File.Exists(SetFolder & "img\" & r.MarketSymbol & ".png") Then
                                                                        Using c As Image = Image.FromFile("CybenixTrader.16.ico")
                                                                            c.Save(SetFolder & "img\" & r.MarketSymbol & ".png")
                                                                        End Using
                                                                    End If

                                                                    ' The key guard keeps the first mapping for a symbol
                                                                    ' when markets repeat.
                                                                    If Not MKTvsImagePath.ContainsKey(r.MarketSymbol) Then MKTvsImagePath.Add(r.MarketSymbol, r.MarketSymbol & IO.Path.GetExtension(r.ImageURL))
                                                                End If
                                                            Catch ex As Exception
                                                            End Try
                                                        Catch ex As Exception
                                                        End Try
                                                    Next

                                                Catch ex As Exception
                                                End Try
                                            End Sub)
            Catch ex As Exception
            End Try

            Try
                ' Second stage: the snapshot for the order service. It starts only after the first
                ' stage's Task has finished, so it sees the markets and tickers loaded above.
                Await Task.Factory.StartNew(Sub()
                                                ' Each array is serialized and then replaced by its
                                                ' gzip form. If Compress fails it returns Nothing,
                                                ' and the array then becomes Nothing rather than
                                                ' keeping the uncompressed bytes.
                                                TickersArray = Serializer.SerializeTickersToByte("", MyTickers.ToList)
                                                MarketsArr = Serializer.SerializeMarketsToByte("", MyMarkets)

                                                TickersArray = Compress(TickersArray)
                                                MarketsArr = Compress(MarketsArr)

                                                CurrenciesArray = Serializer.SerializeCurrenciesToByte("", AllCurrencies)
                                                CurrenciesArray = Compress(CurrenciesArray)




                                                ' A sentinel market with MarketID -1 named "All
                                                ' Markets" goes first, followed by the real markets
                                                ' sorted by symbol. The list is appended to, not
                                                ' cleared, so the sentinel comes first only when the
                                                ' list starts empty.
                                                Dim m As New ZalriVio.Markets
                                                m.MarketID = -1
                                                m.MarketSymbol = "All Markets"
                                                MyMarketsForManageOrder.Add(m)


                                                ' Sorting a copy leaves MyMarkets in server order
                                                ' for the other code that walks it.
                                                Dim tmplist As New List(Of Markets)
                                                For Each mkt As Markets In MyMarkets
                                                    tmplist.Add(mkt)
                                                Next

                                                tmplist = tmplist.OrderBy(Function(x) x.MarketSymbol).ToList
                                                MyMarketsForManageOrder.AddRange(tmplist)
                                            End Sub)
            Catch ex As Exception
            End Try


            Try
                ' Adds a custodian named "All" with id "All" unless one with that name is already
                ' listed.
                DataManager.UpdateCustodians("All", "All")
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try

        Try
            If RunEverySecondTimerIsStarted = False Then
                RunEverySecondTimerIsStarted = True
                ' The callback stops the timer, runs TimerTask, then arms the timer again for a
                ' single 5000 ms wait. The gap counts from the end of each run: if TimerTask takes
                ' 2 s, runs begin at 5 s, 12 s and 19 s.
                RunEverySecondsTimer = New System.Threading.Timer(Sub()
                                                                      Try
                                                                          ' The field is assigned only after the Timer
                                                                          ' constructor returns, so the callback checks it
                                                                          ' before calling Change.
                                                                          If IsNothing(RunEverySecondsTimer) = False Then
                                                                              RunEverySecondsTimer.Change(Threading.Timeout.Infinite, Threading.Timeout.Infinite)
                                                                          End If
                                                                      Catch ex As Exception
                                                                      End Try
                                                                      ' TimerTask catches its own exceptions, so the
                                                                      ' re-arm step below is reached after every run.
                                                                      DataManager.TimerTask()
                                                                      Try
                                                                          If RunEverySecondsTimer IsNot Nothing Then RunEverySecondsTimer.Change(5000, Threading.Timeout.Infinite)
                                                                      Catch ex As Exception
                                                                      End Try
                                                                  End Sub, Nothing, 5000, Threading.Timeout.Infinite)
            End If
        Catch ex As Exception
        End Try
        Try
            ' Last step, after the timer exists. LoadData's Task completes only once
            ' Start_DataServer has returned or failed on the pool thread.
            Await Task.Factory.StartNew(Sub()
                                            Try
                                                If isDataServerCreated = False Then
                                                    Start_DataServer()
                                                    isDataServerCreated = True
                                                End If
                                            Catch ex As Exception
                                            End Try
                                        End Sub)
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Asks the server whether the signed-in broker holds one privilege and, if so, forces the
    ''' show-only-my-orders option on. Under Option Compare Text the user-type test is
    ''' case-insensitive, so "Client" also returns at once.
    ''' </summary>
    Private Async Sub GetBrokerPrivileges()
        If Master.UserType = "client" Then Exit Sub
        Try
            Dim result As String = Nothing
            Dim PrivCode As String = "Show_Only_Orders_of_Interest_for_Broker"
            Dim link As String = Master.ServerPath.ToString() & "/API/Dynamic/index.php?api=CheckPrivilege&outputType=csv&PrivCode=" & PrivCode
            ' GetSKPage blocks, so it runs on a pool thread; the method resumes after the Await
            ' with result filled in, or still Nothing if the request gave nothing.
            Await Task.Factory.StartNew(Sub()
                                            result = Master.GetSKPage(link)
                                        End Sub)
            If result IsNot Nothing Then
                ' Line breaks are stripped and Val reads the leading number. "1" plus a line break
                ' grants the privilege; "0", "" or text that reads as 0 leaves both flags as they
                ' were rather than setting them False.
                result = result.ToString.Replace(vbCrLf, "")
                If Val(result) = 1 Then
                    Master.FroceShowOnlyMyOrdersAndCustomers_FromServer = True
                    Master.ShowOnlyMyOrdersAndCustomers = True
                    ' SaveSetting writes to the current user's registry area for VB program
                    ' settings, so the forced value is stored beyond this session.
                    SaveSetting("CybenixTrader", "Options", "ShowOnlyMyOrdersAndCustomers", Master.ShowOnlyMyOrdersAndCustomers.ToString)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills BrokerOfficesList from a CSV response, one office per line, with fields in the order
    ''' id, name, enabled flag, market id, head office.
    ''' </summary>
    Private Sub GetBrokerOffices()
        Try
            Dim tmpstr As String = Master.GetSKPage(ServerPath.ToString() & "/api/AllbrokerofficesAPI.php?outputType=csv")
            If tmpstr IsNot Nothing Then
                Dim mktwtlist() As String = tmpstr.Split(Environment.NewLine)
                For igb = 0 To mktwtlist.Count - 1
                    ' A line with fewer than five fields, such as a trailing empty line, throws
                    ' when indexed and is logged and skipped, while the other lines still load.
                    Dim mktitems() As String = mktwtlist(igb).Split(",")

                    Dim BrokerItem As New BrokerOfficesDS
                    Try
                        BrokerItem.OfficeID = mktitems(0)
                        BrokerItem.OfficeName = mktitems(1)
                        BrokerItem.IsEnabled = mktitems(2)
                        BrokerItem.MarketID = mktitems(3)
                        BrokerItem.HeadOffice = mktitems(4)
                        ' A repeated OfficeID keeps the first office read. The list is not cleared
                        ' here, so a second call adds only offices it has not seen before.
                        If Not BrokerOfficesList.ContainsKey(BrokerItem.OfficeID) Then
                            BrokerOfficesList.Add(BrokerItem.OfficeID, BrokerItem)
                        End If
                    Catch ex As Exception
                        Master.Logger("DataManager.GetBrokerOffices.add", Now, ex.ToString)
                    End Try
                Next
            End If
        Catch ex As Exception
            Master.Logger("DataManager.GetBrokerOffices", Now, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the name/value pairs of a JSON response into SystemSettings. A name already present
    ''' is overwritten, so the last pair with a given name wins, and a repeated call refreshes
    ''' values instead of duplicating them.
    ''' </summary>
    Private Sub GetSystemSettings()
        Try
            Dim tmpstr As String = Master.GetSKPage(ServerPath & "/api/SystemSettingsAPI.php?outputType=json")
            If tmpstr IsNot Nothing Then

                Dim root As JsonAPIsClasses.RootSystemSettingsAPI = Newtonsoft.Json.JsonConvert.DeserializeObject(Of JsonAPIsClasses.RootSystemSettingsAPI)(tmpstr)
                With root
                    If .data.Count > 0 Then
                        For c3 = 0 To .data.Count - 1
                            If SystemSettings.ContainsKey(.data(c3).name) = False Then
                                SystemSettings.Add(.data(c3).name, .data(c3).value)
                            Else
                                SystemSettings(.data(c3).name) = .data(c3).value
                            End If
                        Next
                    End If
                End With
            End If

        Catch ex As Exception
            Master.Logger("DataManager.GetSystemSettings", Now, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the initialMargin of the first ticker with a matching TickerID. When no ticker
    ''' matches it returns the seven-letter string "Nothing", not a null reference, so callers must
    ''' test for that text.
    ''' </summary>
    Public Function GetTickerMargin(id As Integer) As String
        Dim item = From items In MyTickers
                   Where items.TickerID = id
                   Select items

        For Each ii In item

            Return ii.initialMargin
        Next
        Return "Nothing"
    End Function

    ''' <summary>
    ''' Fetches six server lists, five for non-client users, one after another, and stores each raw
    ''' response string unparsed in its module-level field. Only the market-information request
    ''' passes explicit eighth and ninth arguments to GetSKPage; the rest use its defaults.
    ''' </summary>
    Public Sub LoadMarketSettings()
        Dim l
        Dim s As String
        l = ServerPath & "/api/MarketInformationAPI.php?outputType=xml"
        s = GetSKPage(l, , , , , , , 15000, True)
        AllMktDataStr = s
        l = ServerPath & "/api/OrderExpiriesAPI.php"
        s = GetSKPage(l)
        AllMktExpiriesStr = s
        l = ServerPath & "/api/OrderInstructionsAPI.php"
        s = GetSKPage(l)
        AllOrderInstructionsStr = s
        l = ServerPath & "/api/SecurityTypesAPI.php"
        s = GetSKPage(l)
        AllSecurityTypesStr = s
        l = ServerPath & "/api/OrderSourcesAPI.php"
        s = GetSKPage(l)
        AllOrderSourcesStr = s

        ' Case-insensitive under Option Compare Text. Only clients fetch their authorized group
        ' members; for other users that field keeps its earlier value.
        If UserType = "client" Then
            l = ServerPath & "/api/AuthorizedGroupMembersAPI.php"
            s = GetSKPage(l)
            AllAuthorizedGroupMembersStr = s
        End If
    End Sub

    ''' <summary>
    ''' GZip-compresses a byte array in memory. On any failure, a Nothing input included, the Catch
    ''' falls through and the function returns Nothing.
    ''' </summary>
    Public Function Compress(ByVal raw As Byte()) As Byte()
        Try
            Using memory As New IO.MemoryStream()
                ' leaveOpen True keeps the MemoryStream usable after the GZipStream is disposed.
                ' Disposing the GZipStream writes the final compressed block, so ToArray must run
                ' after the inner Using ends or the output would be cut short.
                Using gzip As New IO.Compression.GZipStream(memory, IO.Compression.CompressionMode.Compress, True)
                    gzip.Write(raw, 0, raw.Length)
                End Using
                Return memory.ToArray()
            End Using
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Rebuilds the lookup maps from MyMarkets, MyTickers and AllCurrencies. Maps cleared first
    ''' hold only current data afterwards; MktsVsMKTFullName, MKtsVsMKTFullArName and
    ''' TickerIDvsContractSize are not cleared, so they keep the first value ever stored for a key.
    ''' </summary>
    Public Sub BulidHashAtRunTime()
        Try
            Master.MKTVsPersc.Clear()
            Master.MktEnabeled.Clear()
            Master.MktIdVsMktSymbol.Clear()
            Master.IndicesSymbols.Clear()
            Master.GeneralIndexTable.Clear()
            Master.SymbolsVsMarket.Clear()
            Master.TidVsMKT.Clear()
            Master.TickNameVsTickId.Clear()
            Master.TIDVSSymbol.Clear()
            Master.TickerIdVsPrecision.Clear()
            Master.HashTickerSymb.Clear()
            Master.TidVsDesc.Clear()
            Master.SymbolVsPersicesion.Clear()
            Master.CurrencyVSDecimals.Clear()
        Catch ex As Exception
        End Try

        Try
            ' Each map is guarded by ContainsKey, so when two markets share a symbol or id the
            ' first in MyMarkets wins. A market that throws is skipped by its own Catch, and the
            ' loop continues.
            For Each m In Master.MyMarkets
                Try
                    If Master.MKTVsPersc.ContainsKey(m.MarketSymbol) = False Then
                        Master.MKTVsPersc.Add(m.MarketSymbol, m.MKTPrec)
                    End If

                    If Master.MktsVsMKTFullName.ContainsKey(m.MarketSymbol) = False Then
                        Master.MktsVsMKTFullName.Add(m.MarketSymbol, m.MarketName)
                    End If
                    If Master.MKtsVsMKTFullArName.ContainsKey(m.MarketSymbol) = False Then
                        Master.MKtsVsMKTFullArName.Add(m.MarketSymbol, m.MArketArabicName)
                    End If

                    If Master.MktEnabeled.ContainsKey(m.MarketSymbol) = False Then
                        ' Every loaded market is marked enabled with "1"; nothing in this module
                        ' writes any other value.
                        Master.MktEnabeled.Add(m.MarketSymbol, "1")
                    End If

                    If Master.MktIdVsMktSymbol.ContainsKey(m.MarketID) = False Then
                        Master.MktIdVsMktSymbol.Add(m.MarketID, m.MarketSymbol)
                    End If
                Catch ex As Exception

                End Try

            Next

            ' The watchlist and indices views are not server markets, so their names are added by
            ' hand so that lookups by those keys succeed.
            If MktsVsMKTFullName.ContainsKey("My Web Watchlist") = False Then MktsVsMKTFullName.Add("My Web Watchlist", "My Web Watchlist")
            If MKtsVsMKTFullArName.ContainsKey("My Web Watchlist") = False Then MKtsVsMKTFullArName.Add("My Web Watchlist", "شاشة التداول خاصتي")

            If MktsVsMKTFullName.ContainsKey("Indices") = False Then MktsVsMKTFullName.Add("Indices", "Indices")
            If MKtsVsMKTFullArName.ContainsKey("Indices") = False Then MKtsVsMKTFullArName.Add("Indices", "Indices")
        Catch ex As Exception

        End Try

        Try
            For Each st As Tickers In MyTickers

                Try
                    ' These two Adds have no key check: a TickerID seen twice throws into the
                    ' per-ticker Catch, and that ticker's remaining maps are skipped.
                    If st.IsIndex = True Then
                        Master.IndicesSymbols.Add(st.TickerID, st.SymbolAlias)
                    End If

                    If st.IsGenralIndex = True Then
                        Master.GeneralIndexTable.Add(st.TickerID, st.SymbolAlias)
                    End If
                    If Master.SymbolsVsMarket.ContainsKey(st.SymbolAlias) = False Then
                        Master.SymbolsVsMarket.Add(st.SymbolAlias, st.MarketSymbol)
                    End If
                    If Master.TidVsMKT.ContainsKey(st.TickerID) = False Then
                        Master.TidVsMKT.Add(st.TickerID, st.MarketSymbol)
                    End If

                    If TickNameVsTickId.ContainsKey(st.SymbolAlias) = False Then
                        TickNameVsTickId.Add(st.SymbolAlias, st.TickerID)
                    End If
                    If Master.TIDVSSymbol.ContainsKey(st.TickerID) = False Then
                        ' TIDVSSymbol stores the alias upper-cased; the other maps keep symbols as
                        ' received.
                        TIDVSSymbol.Add(st.TickerID, UCase(st.SymbolAlias))
                    End If

                    If Master.TickerIdVsPrecision.ContainsKey(st.TickerID) = False Then
                        Master.TickerIdVsPrecision.Add(st.TickerID, st.Prescion)

                    End If
                    If Master.HashTickerSymb.ContainsKey(st.TickerID) = False Then
                        Master.HashTickerSymb.Add(st.TickerID, st.Symbol)
                    End If

                    If Master.TidVsDesc.ContainsKey(st.TickerID) = False Then
                        Master.TidVsDesc.Add(st.TickerID, st.Description)
                    End If

                    ' Keyed by Symbol rather than TickerID, so tickers that share a symbol across
                    ' markets all read the first one's precision.
                    If Master.SymbolVsPersicesion.ContainsKey(st.Symbol) = False Then
                        SymbolVsPersicesion.Add(st.Symbol, st.Prescion)
                    End If
                    If Master.TickerIDvsContractSize.ContainsKey(st.TickerID) = False Then
                        Master.TickerIDvsContractSize.Add(st.TickerID, st.ContractSize)
                    End If
                Catch ex As Exception

                End Try


            Next
        Catch ex As Exception
        End Try

        Try
            ' Currencies with the same symbol keep the first one's decimals.
            For Each c In Master.AllCurrencies
                Try
                    If CurrencyVSDecimals.ContainsKey(c.CurrencySymbol) = False Then
                        CurrencyVSDecimals.Add(c.CurrencySymbol, c.CurrencyDecimals)
                    End If
                Catch ex As Exception
                End Try

            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Parses a CSV list of currencies, one per line; fields 0, 1, 2 and 4 are read as id, symbol,
    ''' Arabic name and decimals.
    ''' </summary>
    Public Sub GetAllCurrencies()
        Try
            Dim link As String = ServerPath & "/api/AllCurrenciesAPI.php"
            Dim tmpstr As Object = GetSKPage(link)
            If tmpstr IsNot Nothing Then
                ' tmpstr is an Object, so Split is late-bound. There is no per-line Try: the first
                ' short or malformed line throws out of the loop, keeping the currencies added
                ' before it and dropping the rest.
                Dim mktwtlist() As String = tmpstr.split(Environment.NewLine)
                For i = 0 To mktwtlist.Length - 1
                    Dim mktitems() As String = mktwtlist(i).Split(",")
                    Dim c As New Currency
                    c.CurrencyID = mktitems(0)
                    c.CurrencySymbol = mktitems(1)
                    c.CurrencyNameAr = mktitems(2)
                    c.CurrencyDecimals = mktitems(4)
                    ' AllCurrencies is appended to, not cleared, so a second call lists every
                    ' currency twice.
                    AllCurrencies.Add(c)
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The request and ReadXml are inside the Try. A failed request or invalid XML is swallowed
    ''' here and adds no groups.
    ''' </summary>
    Public Sub GetAllgroups()
        Try
            Dim link As String = ServerPath & "/api/groupsapi.php?outputType=xml"
            Dim tmpstr As Object = Master.GetSKPage(link)
            Dim stream = New StringReader(tmpstr)
            Dim ds = New DataSet()
            ds.ReadXml(stream)

            If ds.Tables.Contains("Groups") Then

                ' Each row's id and name become a UserGroups entry appended to AllGroups; the list
                ' is not cleared first.
                For Each c As DataRow In ds.Tables("Group").Rows
                    Dim item = New UserGroups
                    item.Id = c("id")
                    item.Name = c("name")
                    AllGroups.Add(item)
                Next
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Loads markets, then tickers, from one XML response. Each market row updates the MyMarkets
    ''' entry with the same MarketID, or adds a new market if there is none. The same response text
    ''' then goes to processMKT for the tickers, and general-index tickers are copied into indices.
    ''' </summary>
    Public Sub getMarkets()
        Dim link As String = ServerPath & "/api/MarketTickerInformationAPI.php?marketIndexOnly=1&type=xml"
        Dim tmpstr As String = Master.GetSKPage(link, , , , , , , 21000, False)
        Dim stream = New StringReader(tmpstr)
        Dim ds = New DataSet()
        Try
            ds.ReadXml(stream)
            ' Table index 2 is taken by position, so the market rows must be the third table that
            ' ReadXml builds from this response; processMKT takes index 4 from the same text in
            ' the same way.
            For Each c As DataRow In ds.Tables(2).Rows
                Dim Added As Boolean = False
                ' Matches MarketID against the trimmed marketId text; if more than one market
                ' matches, every match is overwritten.
                Dim mts = From item In Master.MyMarkets
                          Where item.MarketID = c("marketId").ToString.Trim
                          Select item
                For Each m In mts
                    Try
                        m.MarketSymbol = c("symbol")
                        m.MarketName = c("englishName")
                        m.MArketArabicName = c("arabicname").ToString
                        m.ImageURL = c("flag")
                        m.MKTPrec = c("decimal")
                        Added = True


                        ' Each optional column is read in its own Try. On an existing market a
                        ' missing column keeps the old value, except currencyId, which becomes -1.
                        Try
                            m.DataSource = c("feedSource")
                        Catch ex As Exception

                        End Try
                        Try
                            m.CurrncyID = c("currencyId")
                        Catch ex As Exception
                            m.CurrncyID = -1
                        End Try

                        Try
                            m.RALMETECName = c("FeedMarketSymbol")
                        Catch ex As Exception
                        End Try
                        Try
                            m.CurrencySymbol = c("currencySymbol")
                        Catch ex As Exception
                        End Try
                        Try
                            m.DollarExchangeRate = c("dollarExchangeRate")
                            ' Writes each exchange rate to the console as it is read.
                            Console.WriteLine(m.DollarExchangeRate)
                        Catch ex As Exception
                        End Try
                    Catch ex As Exception
                        Master.Logger("GetMarkets() update MKTs: ", Now, ex.ToString)
                    End Try
                Next
                ' New market: a failure among the required fields is logged, but the partly filled
                ' market is still added to MyMarkets below.
                If Not Added Then

                    Dim m As New Markets
                    Try

                        m.MarketID = c("marketId")
                        m.MarketSymbol = c("symbol")
                        m.MarketName = c("englishName")
                        m.MArketArabicName = c("arabicname").ToString
                        m.ImageURL = c("flag")
                        m.MKTPrec = c("decimal")
                        Added = True
                    Catch ex As Exception
                        Master.Logger("GetMarkets() Adding MKTs: ", Now, ex.ToString)
                    End Try
                    Try

                        m.DataSource = c("feedSource")
                    Catch ex As Exception
                        ' Unlike the update branch, a missing feedSource here becomes an empty
                        ' string.
                        m.DataSource = ""

                    End Try

                    Try

                        m.CurrncyID = c("currencyId")
                    Catch ex As Exception
                        m.CurrncyID = -1
                    End Try

                    Try

                        m.RALMETECName = c("FeedMarketSymbol")
                    Catch ex As Exception
                    End Try
                    Try
                        m.CurrencySymbol = c("currencySymbol")
                    Catch ex As Exception
                    End Try
                    Try
                        m.DollarExchangeRate = c("dollarExchangeRate")
                    Catch ex As Exception
                    End Try

                    MyMarkets.Add(m)
                    ' No key check here: if the map already holds this MarketID, the throw leaves
                    ' the row loop for the outer Catch, and later rows, processMKT and the indices
                    ' step are all skipped.
                    MktIdVsMktSymbol.Add(m.MarketID, m.MarketSymbol)

                End If

                ' Called for every row, updated or new, with the raw id, symbol and English name.
                AddMarket(c("marketId"), c("symbol"), c("englishName"))
            Next

            ' Runs after all market rows because processMKT looks up each ticker's market symbol
            ' in MktIdVsMktSymbol.
            processMKT(tmpstr)
            Dim IndicesTbls = From item In MyTickers
                              Where item.IsGenralIndex = True
                              Select item
            ' indices.Add has no key check; a general-index TickerID already present throws into
            ' the outer Catch, and the remaining ones are not added.
            For Each ind In IndicesTbls

                indices.Add(ind.TickerID, ind.Symbol)
            Next
        Catch ex As Exception
            Master.Logger("DataManager", Now, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the first ticker with this id, or Nothing when there is none.
    ''' </summary>
    Public Function GetTickerFromMainList(id As Integer) As Tickers
        Dim item = From r In MyTickers
                   Where r.TickerID = id
                   Select r

        Return item.FirstOrDefault

    End Function
    ''' <summary>
    ''' Returns the first order with this id, or a new empty ParentOrder when none matches, so
    ''' callers never get Nothing. CInt(id) runs once per order inside the query, so a non-numeric
    ''' id throws only when AllOrders holds at least one order.
    ''' </summary>
    Public Function GetOrderFromMainList(id As String) As ParentOrder
        Dim item = From items In AllOrders
                   Where items.OrderID = CInt(id)
                   Select items

        For Each ii In item

            Return ii
        Next
        Dim newOrder As New ParentOrder
        Return newOrder
    End Function

    ''' <summary>
    ''' Reads ticker rows from the market response and merges them into MyTickers. An existing
    ''' ticker gets every column copied onto it in place; a new one is built and passed to
    ''' UpdateTicker.
    ''' </summary>
    Public Sub processMKT(tmpstr As Object)
        Dim ds = New DataSet
        ds.Clear()

        Console.WriteLine("start  proccssing  market  ")
        Try

            Dim stream = New StringReader(tmpstr)

            ds.ReadXml(stream)

            ' Table index 4 is taken by position, just as getMarkets takes index 2 from the same
            ' text.
            For Each row As DataRow In ds.Tables(4).Rows

                ' ItemArray has one slot per column of the table, so this test passes or fails for
                ' every row alike: in a table of 20 columns or fewer, each row is printed and
                ' skipped.
                If row.ItemArray.Length > 20 Then
                Else

                    Console.WriteLine("Problem in row : " & row(0))
                    Continue For
                End If

                ' The update branch below lies outside the inner Try. A bad tickerId, a missing
                ' column, or a MarketID absent from MktIdVsMktSymbol throws to the outer Catch and
                ' ends the loop for all remaining rows.
                Dim tickerId As Integer = CInt(row("tickerId"))


                Dim Added As Boolean = False
                Dim bs = From items In Master.MyTickers
                         Where items.TickerID = tickerId
                         Select items

                For Each b In bs

                    b.MarketID = CInt(row("marketId"))
                    b.TickerID = CInt(row("tickerId"))
                    b.Symbol = CStr(row("symbol"))
                    b.SymbolAlias = CStr(row("symbolAlias"))
                    b.Description = CStr(row("description"))
                    b.Price = CStr(row("price"))
                    b.Volume = CStr(row("volume"))
                    b.Dirction = CStr(row("direction"))
                    b.Bid = CStr(row("bid"))
                    b.Ask = CStr(row("ask"))
                    b.Change = CStr(row("delta"))
                    b.High52 = CStr(row("fiftyHigh"))
                    b.Low52 = CStr(row("fiftyLow"))
                    b.Close = CStr(row("close"))
                    b.Open = CStr(row("open"))
                    b.High = CStr(row("high"))
                    b.Low = CStr(row("low"))
                    b.BidVolume = CStr(row("bidVol"))
                    b.AskVolume = CStr(row("askVol"))
                    b.Trades = CStr(row("trades"))
                    b.Percent = CStr(row("percent"))
                    b.Value = CStr(row("lastValue"))
                    b.ArabicDescription = CStr(row("arabicName"))
                    b.LimitDown = CStr(row("minPrice"))
                    b.LimitUP = CStr(row("maxPrice"))
                    b.SecurityID = CInt(row("securityId"))


                    ' On an existing ticker only priceDecimals, ContractSize, idcsymbol and
                    ' initialMargin may be missing. A missing priceDecimals keeps the old
                    ' precision, and a missing ContractSize gives 1.
                    Try

                        b.Prescion = CInt(row("priceDecimals"))
                        Console.WriteLine("Ticker Name :" & b.Symbol & " Presicion = " & b.Prescion)
                    Catch ex As Exception
                    End Try


                    b.IsIndex = CBool(row("isIndex"))
                    b.IsGenralIndex = CBool(row("GI"))

                    ' The ticker's market must already be in MktIdVsMktSymbol, put there by
                    ' getMarkets; the lookup throws on an unknown id.
                    b.MarketSymbol = MktIdVsMktSymbol(b.MarketID)
                    Try

                        b.ContractSize = CDbl(row("ContractSize"))
                    Catch ex As Exception
                        b.ContractSize = 1

                    End Try


                    Try

                        b.RALMETECSymbol = CStr(row("idcsymbol"))
                    Catch ex As Exception
                        b.RALMETECSymbol = ""

                    End Try

                    Try
                        b.initialMargin = CStr(row("initialMargin"))
                    Catch ex As Exception
                    End Try


                    Added = True

                Next
                Try


                    ' New ticker: every column is required here, priceDecimals and idcsymbol
                    ' included. A failure skips only this row through the inner Catch, and the
                    ' loop goes on.
                    If Added = False Then

                        Dim t = New Tickers
                        t.MarketID = CInt(row("marketId"))
                        t.TickerID = CInt(row("tickerId"))

                        t.Symbol = CStr(row("symbol"))
                        t.SymbolAlias = CStr(row("symbolAlias"))
                        t.Description = CStr(row("description"))
                        t.Price = CStr(row("price"))
                        t.Volume = CStr(row("volume"))
                        t.Dirction = CStr(row("direction"))
                        t.Bid = CStr(row("bid"))
                        t.Ask = CStr(row("ask"))
                        t.Change = CStr(row("delta"))
                        t.High52 = CStr(row("fiftyHigh"))
                        t.Low52 = CStr(row("fiftyLow"))
                        t.Close = CStr(row("close"))
                        t.Open = CStr(row("open"))
                        t.High = CStr(row("high"))
                        t.Low = CStr(row("low"))
                        t.BidVolume = CStr(row("bidVol"))
                        t.AskVolume = CStr(row("askVol"))
                        t.Trades = CStr(row("trades"))
                        t.Percent = CStr(row("percent"))
                        t.Value = CStr(row("lastValue"))
                        t.ArabicDescription = CStr(row("arabicName"))
                        t.LimitDown = CStr(row("minPrice"))
                        t.LimitUP = CStr(row("maxPrice"))
                        t.SecurityID = CInt(row("securityId"))

                        t.Prescion = CInt(row("priceDecimals"))
                        t.IsIndex = CBool(row("isIndex"))
                        t.IsGenralIndex = CBool(row("GI"))

                        t.MarketSymbol = MktIdVsMktSymbol(t.MarketID)
                        t.RALMETECSymbol = CStr(row("idcsymbol"))
                        Try

                            t.ContractSize = CDbl(row("ContractSize"))
                        Catch ex As Exception
                            t.ContractSize = 1

                        End Try

                        Try
                            t.initialMargin = CStr(row("initialMargin"))
                        Catch ex As Exception
                        End Try

                        ' UpdateTicker repeats the existence check under the MyTickers lock, fills
                        ' in defaults and lookup maps, and adds the ticker.
                        UpdateTicker(t)
                    End If
                Catch ex As Exception
                    Console.WriteLine("issue in Tickers  : " & ex.ToString)
                End Try
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a custodian, under the list's lock, unless one with the same name is already listed.
    ''' Option Compare Text makes the name match case-insensitive, and a match leaves the existing
    ''' entry, its id included, unchanged.
    ''' </summary>
    Public Sub UpdateCustodians(id As String, Name As String)


        SyncLock MyCustodianslst
            Dim its = From item In MyCustodianslst
                      Where item.CustodianName = Name
                      Select item

            Dim updated As Boolean = False
            For Each tt In its

                updated = True
            Next

            If updated = False Then
                Dim t = New Custodians
                t.CustodianID = id
                t.CustodianName = Name
                MyCustodianslst.Add(t)

            End If
        End SyncLock

    End Sub
    ''' <summary>
    ''' Merges one ticker into MyTickers under the list's lock. An existing ticker with the same id
    ''' has only its descriptive fields refreshed. A new one is given defaults, added, and
    ''' registered in the lookup maps, the symbol@market maps and DtSymbols.
    ''' </summary>
    Public Sub UpdateTicker(Ticker As Tickers)
        SyncLock MyTickers


            Dim exsistTicker As Tickers = MyTickers.Where(Function(r) r.TickerID = Ticker.TickerID).FirstOrDefault
            Dim IsUpdated As Boolean = False
            If exsistTicker IsNot Nothing Then
                ' Only non-Nothing values replace stored ones, so a partial ticker cannot blank
                ' out fields already known. Price, bid, ask and the other quote fields of an
                ' existing ticker are not changed here.
                If Ticker.SecurityCode IsNot Nothing Then exsistTicker.SecurityCode = Ticker.SecurityCode
                If Ticker.Sector IsNot Nothing Then exsistTicker.Sector = Ticker.Sector
                ' Precision is always copied, even a 0, and TickerIdVsPrecision is updated to
                ' match.
                exsistTicker.Prescion = Ticker.Prescion
                If Master.TickerIdVsPrecision.ContainsKey(Ticker.TickerID) = False Then
                    Master.TickerIdVsPrecision.Add(Ticker.TickerID, Ticker.Prescion)
                Else
                    Master.TickerIdVsPrecision(Ticker.TickerID) = Ticker.Prescion
                End If
                If Ticker.Note IsNot Nothing Then exsistTicker.Note = Ticker.Note
                If Ticker.CurrencySymbol IsNot Nothing Then exsistTicker.CurrencySymbol = Ticker.CurrencySymbol
                If Ticker.UnderlyingSymbol IsNot Nothing Then
                    ' An empty UnderlyingSymbol, or an UnderlyingTickerId that Val reads as 0
                    ' (such as "0" or "abc"), keeps the stored value.
                    If Ticker.UnderlyingSymbol <> "" Then
                        exsistTicker.UnderlyingSymbol = Ticker.UnderlyingSymbol
                    End If
                End If
                If Ticker.UnderlyingTickerId IsNot Nothing Then
                    If Val(Ticker.UnderlyingTickerId) <> 0 Then
                        exsistTicker.UnderlyingTickerId = Ticker.UnderlyingTickerId
                    End If
                End If
                If Ticker.SymbolAlias IsNot Nothing Then exsistTicker.SymbolAlias = Ticker.SymbolAlias
                If Ticker.Symbol IsNot Nothing Then exsistTicker.Symbol = Ticker.Symbol

                IsUpdated = True
            End If
            ' Add path: missing text fields become empty strings, a ContractSize of 0 becomes 1, a
            ' precision of 0 becomes 3 and a missing margin becomes "0", all before the ticker
            ' goes into the list.
            If IsUpdated = False Then


                If IsNothing(Ticker.ISIN) = True Then Ticker.ISIN = ""
                If IsNothing(Ticker.Bloomberg) = True Then Ticker.Bloomberg = ""
                If IsNothing(Ticker.Description) = True Then Ticker.Description = ""
                If Ticker.ContractSize = 0 Then Ticker.ContractSize = 1
                If Ticker.Prescion = 0 Then Ticker.Prescion = 3

                If IsNothing(Ticker.initialMargin) = True Then Ticker.initialMargin = "0"
                MyTickers.Add(Ticker)
                ' IndicesSymbols, GeneralIndexTable, TidVsMKT, TIDVSSymbol, HashTickerSymb and
                ' TidVsDesc are added to without a key check. If one already holds this TickerID,
                ' the throw skips the maps after it, but the ticker stays in MyTickers.
                Try
                    If Ticker.IsIndex = True Then
                        Master.IndicesSymbols.Add(Ticker.TickerID, Ticker.SymbolAlias)
                    End If

                    If Ticker.IsGenralIndex = True Then
                        Master.GeneralIndexTable.Add(Ticker.TickerID, Ticker.SymbolAlias)
                    End If
                    If Master.SymbolsVsMarket.ContainsKey(Ticker.SymbolAlias) = False Then
                        Master.SymbolsVsMarket.Add(Ticker.SymbolAlias, Ticker.MarketSymbol)
                    End If
                    Master.TidVsMKT.Add(Ticker.TickerID, Ticker.MarketSymbol)
                    If TickNameVsTickId.ContainsKey(Ticker.SymbolAlias) = False Then
                        TickNameVsTickId.Add(Ticker.SymbolAlias, Ticker.TickerID)
                    End If
                    Master.TIDVSSymbol.Add(Ticker.TickerID, UCase(Ticker.SymbolAlias))

                    If Master.TickerIdVsPrecision.ContainsKey(Ticker.TickerID) = False Then
                        Master.TickerIdVsPrecision.Add(Ticker.TickerID, Ticker.Prescion)
                    Else
                        Master.TickerIdVsPrecision(Ticker.TickerID) = Ticker.Prescion
                    End If

                    Master.HashTickerSymb.Add(Ticker.TickerID, Ticker.Symbol)
                    Master.TidVsDesc.Add(Ticker.TickerID, Ticker.Description)
                    If Master.SymbolVsPersicesion.ContainsKey(Ticker.Symbol) = False Then
                        Master.SymbolVsPersicesion.Add(Ticker.Symbol, Ticker.Prescion)
                    End If
                Catch ex As Exception
                End Try

                Try


                    ' Keys are upper-cased "ALIAS@MARKET", so alias "abc" in market "xy" gives
                    ' "ABC@XY". A Nothing alias or market symbol throws, and only this map is
                    ' skipped.
                    If Not SymbolAliasAtMarketVsTickerID.ContainsKey(Ticker.SymbolAlias.ToUpper & "@" & Ticker.MarketSymbol.ToUpper) Then
                        Master.SymbolAliasAtMarketVsTickerID.Add(Ticker.SymbolAlias.ToUpper & "@" & Ticker.MarketSymbol.ToUpper, Ticker.TickerID)
                    End If
                Catch ex As Exception
                End Try

                Try
                    If Not Master.SymbolAtMarketVsTickerID.ContainsKey(Ticker.Symbol.ToUpper & "@" & Ticker.MarketSymbol.ToUpper) Then
                        Master.SymbolAtMarketVsTickerID.Add(Ticker.Symbol.ToUpper & "@" & Ticker.MarketSymbol.ToUpper, Ticker.TickerID)
                    End If
                Catch ex As Exception
                End Try

                Try

                    ' StartUpdateSymbols and StopUpdateSymbols bracket the DtSymbols change, and
                    ' their handlers run on this thread while MyTickers is still locked. Stop is
                    ' raised after the Try, so it still follows when the table step throws.
                    RaiseEvent StartUpdateSymbols()
                    SyncLock Master.DtSymbols
                        ' A table with fewer than six columns has its schema rebuilt before the
                        ' new row is written by index 0 to 5.
                        If Master.DtSymbols.Columns.Count < 6 Then
                            getDtSymbolsTable(Master.DtSymbols)
                        End If
                        ' A linear scan compares Val of column 0 with the TickerID; if a row for
                        ' this id already exists, no new row is added.
                        Dim rows As List(Of DataRow) = (From q As DataRow In Master.DtSymbols.Rows
                                                        Where Val(q(0)) = Ticker.TickerID
                                                        Select q).ToList

                        If rows.Count = 0 Then
                            Dim row As DataRow = Master.DtSymbols.NewRow
                            row(0) = Ticker.TickerID
                            row(1) = Ticker.SymbolAlias
                            row(2) = Ticker.MarketSymbol
                            row(3) = Ticker.ISIN
                            row(4) = Ticker.Description
                            row(5) = Ticker.Bloomberg

                            Master.DtSymbols.Rows.Add(row)

                        End If
                    End SyncLock

                Catch ex As Exception
                Finally
                    LastTimeUpdated = Now
                End Try
                RaiseEvent StopUpdateSymbols()
                ' Only the add path sets IsDataUpdated and so prompts the next timer tick to
                ' re-serialize; refreshing an existing ticker does not.
                IsDataUpdated = True
                LastTimeUpdated = Now
            End If
        End SyncLock
    End Sub
    ''' <summary>
    ''' Replaces the DtSymbols columns with six untyped columns, in the order callers fill row(0) to
    ''' row(5): id, alias, market symbol, ISIN, description, then the sixth code column.
    ''' </summary>
    Private Sub getDtSymbolsTable(ByRef table As DataTable)
        Try
            Master.DtSymbols.Columns.Clear()

            Master.DtSymbols.Columns.Add("Tid")
            Master.DtSymbols.Columns.Add("Symbol")
            Master.DtSymbols.Columns.Add("Market")
            Master.DtSymbols.Columns.Add("ISIN")
            Master.DtSymbols.Columns.Add("Description")
            Master.DtSymbols.Columns.Add("Bloomberg")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Raised before and after each new row goes into DtSymbols, by UpdateTicker and by the
    ''' force-update loop.
    ''' </summary>
    Public Event StartUpdateSymbols()
    Public Event StopUpdateSymbols()

    Public Sub RunTimer()
    End Sub
    ''' <summary>
    ''' Rebuilds the compressed snapshots at once, whether or not IsDataUpdated is set, then sends
    ''' "reload" to the order service. A channel that is not Opened is aborted and replaced by a new
    ''' client before the call.
    ''' </summary>
    Public Function ForcSendDataToSerivce()
        Try


            TickersArray = Serializer.SerializeTickersToByte("", MyTickers.ToList)
            MarketsArr = Serializer.SerializeMarketsToByte("", MyMarkets)

            TickersArray = Compress(TickersArray)
            MarketsArr = Compress(MarketsArr)

            CurrenciesArray = Serializer.SerializeCurrenciesToByte("", AllCurrencies)
            CurrenciesArray = Compress(CurrenciesArray)
            If ExeService.State = ServiceModel.CommunicationState.Opened Then

                ExeService.OpenFullQ("reload")
            Else
                ExeService.Abort()
                ExeService = New CYBENIX.FullQService.OrdersService2Client
                ' After the first Open, the loop calls Open up to 13 more times, processing UI
                ' messages each time. When tries reaches 13 the method leaves through Exit Try
                ' without sending "reload", and a throw from Open ends it through the Catch.
                Dim tries As Integer = 0
                ExeService.Open()
                Do Until ExeService.State = ServiceModel.CommunicationState.Opened

                    ExeService.Open()
                    Application.DoEvents()
                    tries += 1
                    If tries > 12 Then Exit Try

                Loop
                ExeService.OpenFullQ("reload")
            End If

        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Timer callback body: while IsDataUpdated is True, each tick rebuilds the three compressed
    ''' snapshots from the current lists. The flag is not cleared here, and a throw sets it True so
    ''' the next tick tries again.
    ''' </summary>
    Public Sub TimerTask()
        Try
            If IsDataUpdated = True Then


                TickersArray = Serializer.SerializeTickersToByte("", MyTickers.ToList)

                MarketsArr = Serializer.SerializeMarketsToByte("", MyMarkets)


                TickersArray = Compress(TickersArray)
                MarketsArr = Compress(MarketsArr)

                CurrenciesArray = Serializer.SerializeCurrenciesToByte("", AllCurrencies)
                CurrenciesArray = Compress(CurrenciesArray)

            End If
        Catch ex As Exception
            IsDataUpdated = True
        End Try
    End Sub
    ''' <summary>
    ''' Every ampersand that starts no entity becomes "and" before parsing. The method returns to
    ''' its caller at the Await.
    ''' </summary>
    Public Async Sub GetTickerWatchlistXML(marketID As String)
        Try
            ' Requests the market's active tickers, passing 5000 as the eighth argument. A Nothing
            ' response becomes "-1" through If(result, "-1"), which does not start with "<", so
            ' nothing is loaded.
            Dim result As String = Await Master.GetSKPageAsync(ServerPath & "/api/MarketActiveTickerInformationAPI.php?marketId=" & marketID & "&type=xml", False, "", 0, "", "", "", 5000)
            ' With this pattern "A&B" becomes "AandB", while "&amp;" and "&#38;" are left as they
            ' are.
            result = System.Text.RegularExpressions.Regex.Replace(If(result, "-1"), "&(?!(amp|lt|gt|quot|apos|#[0-9]+|#x[0-9a-fA-F]+);)", "and")
            Dim tmpstr As Object = result
            If tmpstr Is Nothing Then tmpstr = "-1"
            LoadTickersFromWatchlistData(tmpstr)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Parses watchlist XML and passes each row to UpdateTicker. The exact reply "marketId is not
    ''' passed", matched case-insensitively, and any text that does not start with "&lt;" load
    ''' nothing.
    ''' </summary>
    Public Function LoadTickersFromWatchlistData(str As String) As Task
        Try
            Dim ds = New DataSet()
            If str = "marketId is not passed" Then
                Exit Function
            End If
            Dim stream = New StringReader(str)
            If str.StartsWith("<") Then
                ds.ReadXml(stream)

                Dim dr As DataRow() = ds.Tables(0).Select()

                Dim i As Integer
                ' Required columns are read without a Try. One missing column or null value throws
                ' to the logging Catch, and the rows after it are not loaded, while earlier rows
                ' stay merged.
                For i = 0 To ds.Tables(0).Rows.Count - 1
                    Dim t As New ZalriVio.Tickers
                    t.TickerID = dr(i)("tickerId")
                    t.Symbol = dr(i)("symbol")
                    t.Description = dr(i)("description")
                    t.Price = dr(i)("price")
                    t.Volume = dr(i)("volume")
                    t.Dirction = dr(i)("direction")
                    t.Bid = dr(i)("bid")
                    t.Ask = dr(i)("ask")
                    t.Change = dr(i)("delta")
                    t.High52 = dr(i)("fiftyHigh")
                    t.Low52 = dr(i)("fiftyLow")
                    t.Close = dr(i)("close")
                    t.Open = dr(i)("open")
                    t.High = dr(i)("high")
                    t.Low = dr(i)("low")
                    t.BidVolume = dr(i)("bidVol")
                    t.AskVolume = dr(i)("askVol")
                    t.Trades = dr(i)("trades")
                    t.Value = dr(i)("lastValue")
                    t.Percent = dr(i)("percent")
                    t.SymbolAlias = dr(i)("symbolAlias")
                    t.ArabicDescription = dr(i)("arabicName")
                    t.MarketID = dr(i)("marketId")
                    t.LimitDown = dr(i)("minPrice")
                    t.LimitUP = dr(i)("maxPrice")

                    ' Only "0" means false; any other value, empty included, marks the ticker as
                    ' an index. The ticker-info readers below do the reverse and treat only "1" as
                    ' true.
                    t.IsIndex = IIf(dr(i)("isIndex") = "0", False, True)
                    t.IsGenralIndex = IIf(dr(i)("GI") = "0", False, True)

                    t.RALMETECSymbol = dr(i)("RALMETECSymbol")
                    t.IDCMKT = dr(i)("FeedMarketSymbol")
                    t.MarketSymbol = dr(i)("MarketSymbol")
                    t.ISIN = dr(i)("ISIN")
                    t.Prescion = CInt(dr(i)("priceDecimals"))
                    t.ContractSize = CDbl(dr(i)("ContractSize"))

                    Try
                        t.initialMargin = dr(i)("initialMargin")
                    Catch ex As Exception
                    End Try
                    Try
                        ' Lang 0 takes the English sector name; every other value takes the Arabic
                        ' one.
                        Select Case Master.Lang
                            Case 0
                                t.Sector = dr(i)("SectorNameEN").ToString
                            Case Else
                                t.Sector = dr(i)("SectorNameAR").ToString
                        End Select
                    Catch ex As Exception
                    End Try
                    Try
                        t.SecurityID = CInt(dr(i)("securityId"))
                    Catch ex As Exception
                    End Try


                    Try
                        t.HasFutures = dr(i)("hasFutures")

                    Catch ex As Exception
                    End Try
                    Try
                        t.SecurityCode = dr(i)("SecurityCode")

                    Catch ex As Exception
                    End Try

                    Try
                        t.CurrencySymbol = dr(i)("CurrencySymbol").ToString

                    Catch ex As Exception
                    End Try
                    Try
                        t.Note = dr(i)("note").ToString

                    Catch ex As Exception
                    End Try
                    Try
                        t.UnderlyingTickerId = dr(i)("UnderlyingTickerId")

                    Catch ex As Exception
                    End Try

                    Try
                        t.UnderlyingSymbol = dr(i)("UnderlyingSymbol")

                    Catch ex As Exception
                    End Try
                    ' For a ticker already in MyTickers only the descriptive fields are merged, so
                    ' the quote values parsed here take effect only for tickers new to the list.
                    UpdateTicker(t)
                Next

            End If
        Catch ex As Exception
            Master.Logger("DATA MANAGER LOADER ISSUE : ", Now, ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Has no Await, so it runs to the end on the calling thread, blocking in GetSKPage, and
    ''' returns an already completed Task. With no Try, any failure (no response, no ticker table, a
    ''' missing column) faults that Task. The result is not merged into MyTickers.
    ''' </summary>
    Public Async Function GetTickerInfoFromServerAsync(id As String) As Task(Of Tickers)
        Dim t As New Tickers
        Dim link As String = ServerPath & "/api/TickerInformationAPI.php?tickerId=" & id & "&outputType=xml"
        Dim tmpstr As Object = Master.GetSKPage(link)
        Dim stream = New StringReader(tmpstr)
        Dim ds = New DataSet()
        ds.ReadXml(stream)
        t.TickerID = id
        ' Column names cross over: symbolId fills Symbol and symbol fills SymbolAlias, as in the
        ' other ticker-info readers.
        t.Symbol = ds.Tables("ticker").Rows(0)("symbolId")
        t.Description = ds.Tables("ticker").Rows(0)("description")
        t.LimitDown = ds.Tables("ticker").Rows(0)("minprice")
        t.LimitUP = ds.Tables("ticker").Rows(0)("maxprice")
        t.MarketID = ds.Tables("ticker").Rows(0)("marketid")
        t.IsIndex = IIf(ds.Tables("ticker").Rows(0)("isindex") = "1", True, False)

        t.SymbolAlias = ds.Tables("ticker").Rows(0)("symbol")
        t.RALMETECSymbol = ds.Tables("ticker").Rows(0)("ralmetecSymbol")
        t.ISIN = ds.Tables("ticker").Rows(0)("isin")
        t.Bloomberg = ds.Tables("ticker").Rows(0)("bloombergSymbol")
        Try
            ' A missing marketSymbol column falls back to the market map; if that has no entry
            ' either, MarketSymbol stays unset.
            t.MarketSymbol = ds.Tables("ticker").Rows(0)("marketSymbol").ToString
        Catch ex As Exception
            Try
                t.MarketSymbol = MktIdVsMktSymbol.Item(t.MarketID).ToString
            Catch ex2 As Exception
            End Try
        End Try
        t.Bid = ds.Tables("ticker").Rows(0)("lastbid")
        t.Ask = ds.Tables("ticker").Rows(0)("lastask")
        ' Val followed by the format "###,###,###" gives grouped whole numbers: "12345" becomes
        ' "12,345", and 0 becomes an empty string.
        t.BidVolume = Format(Val(ds.Tables("ticker").Rows(0)("lastbidvol")), "###,###,###")
        t.AskVolume = Format(Val(ds.Tables("ticker").Rows(0)("lastaskvol")), "###,###,###")
        t.LimitUP = ds.Tables("ticker").Rows(0)("maxprice")
        t.LimitDown = ds.Tables("ticker").Rows(0)("minprice")
        ' Commas are removed before Val because Val stops at the first comma: Val("1,234") is 1,
        ' while Val("1234") is 1234.
        t.Trades = Format(Val(ds.Tables("ticker").Rows(0)("lasttrades").ToString.Replace(",", "")), "###,###,###")
        t.Volume = Format(Val(ds.Tables("ticker").Rows(0)("lastvolume").ToString.Replace(",", "")), "###,###,###")
        t.Value = Format(Val(ds.Tables("ticker").Rows(0)("lastvalue").ToString.Replace(",", "")), "###,###,###")
        t.High = ds.Tables("ticker").Rows(0)("lasthighprice")
        t.Low = ds.Tables("ticker").Rows(0)("lastlowprice")
        t.Change = ds.Tables("ticker").Rows(0)("lastdelta")
        t.Percent = ds.Tables("ticker").Rows(0)("deltapercent")
        t.Price = ds.Tables("ticker").Rows(0)("lastprice")
        Return t
    End Function
    ''' <summary>
    ''' Fetches one ticker by id, merges it through UpdateTicker and returns it. Every value goes
    ''' through ToString, so a null column becomes an empty string. Returns Nothing when there is no
    ''' response, when the response does not start with "&lt;", or when anything throws, which is
    ''' logged.
    ''' </summary>
    Public Function GetTickerInfoFromServer(id As String) As Tickers
        Try
            Dim t As New Tickers
            Dim link As String = ServerPath.ToString() & "/api/TickerInformationAPI2.php?tickerIdCSV=" & id & "&outputType=xml"

            Dim tmpstr As String = ""
            tmpstr = Master.GetSKPage(link, , , , , , , 10000)
            If IsNothing(tmpstr) Then Exit Try
            Dim stream = New StringReader(tmpstr)
            Dim ds = New DataSet()
            If tmpstr.ToString.StartsWith("<") Then
                ds.ReadXml(stream)
                t.TickerID = id
                ' Only the first ticker row is read, even if the response holds more.
                t.Symbol = ds.Tables("ticker").Rows(0)("symbolId").ToString
                t.Description = ds.Tables("ticker").Rows(0)("description").ToString
                t.LimitDown = ds.Tables("ticker").Rows(0)("minprice").ToString
                t.LimitUP = ds.Tables("ticker").Rows(0)("maxprice").ToString
                Dim mid As String = ds.Tables("ticker").Rows(0)("marketid").ToString
                ' A market id that does not parse leaves MarketID at 0.
                Integer.TryParse(mid, t.MarketID)
                t.IsIndex = IIf(ds.Tables("ticker").Rows(0)("isindex").ToString = "1", True, False)

                t.SymbolAlias = ds.Tables("ticker").Rows(0)("symbol").ToString
                t.RALMETECSymbol = ds.Tables("ticker").Rows(0)("ralmetecSymbol").ToString
                t.ISIN = ds.Tables("ticker").Rows(0)("isin").ToString
                t.Bloomberg = ds.Tables("ticker").Rows(0)("bloombergSymbol").ToString
                Try

                    t.MarketSymbol = ds.Tables("ticker").Rows(0)("marketSymbol").ToString
                Catch ex As Exception
                    Try
                        t.MarketSymbol = MktIdVsMktSymbol.Item(t.MarketID).ToString

                    Catch ex2 As Exception
                    End Try
                End Try
                t.Bid = ds.Tables("ticker").Rows(0)("lastbid").ToString
                t.Ask = ds.Tables("ticker").Rows(0)("lastask").ToString
                t.BidVolume = Format(Val(ds.Tables("ticker").Rows(0)("lastbidvol")), "###,###,###")
                t.AskVolume = Format(Val(ds.Tables("ticker").Rows(0)("lastaskvol")), "###,###,###")
                t.LimitUP = ds.Tables("ticker").Rows(0)("maxprice").ToString
                t.LimitDown = ds.Tables("ticker").Rows(0)("minprice").ToString
                t.Trades = Format(Val(ds.Tables("ticker").Rows(0)("lasttrades").ToString.Replace(",", "")), "###,###,###")
                t.Volume = Format(Val(ds.Tables("ticker").Rows(0)("lastvolume").ToString.Replace(",", "")), "###,###,###")
                t.Value = Format(Val(ds.Tables("ticker").Rows(0)("lastvalue").ToString.Replace(",", "")), "###,###,###")
                t.High = ds.Tables("ticker").Rows(0)("lasthighprice").ToString
                t.Low = ds.Tables("ticker").Rows(0)("lastlowprice").ToString
                t.Change = ds.Tables("ticker").Rows(0)("lastdelta").ToString
                t.Percent = ds.Tables("ticker").Rows(0)("deltapercent").ToString
                ' A missing or non-numeric priceDecimals gives a precision of 3.
                Try
                    t.Prescion = CInt(ds.Tables("ticker").Rows(0)("priceDecimals"))
                Catch ex As Exception
                    t.Prescion = 3
                End Try

                t.Price = ds.Tables("ticker").Rows(0)("lastprice").ToString
                Try
                    t.initialMargin = ds.Tables("ticker").Rows(0)("initialMargin").ToString
                Catch ex As Exception
                End Try
                Try

                    t.SecurityID = CInt(ds.Tables("ticker").Rows(0)("securityId"))
                Catch ex As Exception
                End Try
                Try
                    t.ContractSize = CDbl(ds.Tables("ticker").Rows(0)("contractSize"))
                Catch ex As Exception
                End Try
                ' One Try covers the reference, sector, status and bond fields, so the first
                ' missing column among them leaves every later field in the block unset.
                Try
                    t.ReutersCode = ds.Tables("ticker").Rows(0)("ReutersSymbol").ToString
                    Select Case Master.Lang
                        Case 0
                            t.Sector = ds.Tables("ticker").Rows(0)("SectorNameEN").ToString
                        Case Else
                            t.Sector = ds.Tables("ticker").Rows(0)("SectorNameAR").ToString
                    End Select
                    t.Status = ds.Tables("ticker").Rows(0)("TradingSuspended").ToString
                    ' TradingSuspended "0" means Active; any other value, empty included, means
                    ' Suspended.
                    Select Case t.Status
                        Case "0"
                            t.Status = "Active"
                        Case Else
                            t.Status = "Suspended"
                    End Select

                    t.Bond_Issue_Date = ds.Tables("ticker").Rows(0)("BondIssueDate").ToString
                    t.Bond_Mutu_Date = ds.Tables("ticker").Rows(0)("BondMatureDate").ToString
                    t.Bond_Dist_Rate = ds.Tables("ticker").Rows(0)("BondDistributionPercent").ToString
                    t.Bond_Distributions = ds.Tables("ticker").Rows(0)("BondDistributionsPerYear").ToString
                    t.Next_Distribution = ds.Tables("ticker").Rows(0)("BondNextDistributionDate").ToString
                    t.Last_Distribution = ds.Tables("ticker").Rows(0)("BondLastDistributionDate").ToString
                Catch ex As Exception
                End Try
                Try
                    t.initialMargin = ds.Tables("ticker").Rows(0)("initialMargin").ToString
                Catch ex As Exception
                End Try
                Try

                    t.SecurityID = CInt(ds.Tables("ticker").Rows(0)("securityId"))
                Catch ex As Exception
                End Try

                Try
                    ' HasFutures takes the Futures column's text as it is, whereas the
                    ' force-update reader stores "1" for any non-empty value.
                    If Not IsNothing(ds.Tables("ticker").Rows(0)("Futures")) Then t.HasFutures = ds.Tables("ticker").Rows(0)("Futures").ToString
                Catch ex As Exception
                End Try
                Try
                    t.SecurityCode = ds.Tables("ticker").Rows(0)("SecurityCode").ToString

                Catch ex As Exception
                End Try
                Try
                    t.CurrencySymbol = ds.Tables("ticker").Rows(0)("CurrencySymbol").ToString

                Catch ex As Exception
                End Try
                Try
                    t.Note = ds.Tables("ticker").Rows(0)("Note").ToString

                Catch ex As Exception
                End Try
                Try
                    t.UnderlyingTickerId = ds.Tables("ticker").Rows(0)("UnderlyingTickerId")

                Catch ex As Exception
                End Try

                Try
                    t.UnderlyingSymbol = ds.Tables("ticker").Rows(0)("UnderlyingSymbol")

                Catch ex As Exception
                End Try
                UpdateTicker(t)

                Return t

            End If


        Catch ex As Exception
            Logger("Reading Ticker info from server :", Now, ex.ToString)


        End Try
    End Function
    ''' <summary>
    ''' Fetches tickers for a comma-separated id list and merges each through UpdateTicker. There is
    ''' no per-row Try: the first row missing a required column ends the loop, keeping the rows
    ''' merged before it.
    ''' </summary>
    Public Sub GetTickersInfoFromServerBYIDS(id As String)
        Try
            Dim link As String = ServerPath & "/api/TickerInformationAPI2.php?tickerIdCSV=" & id & "&outputType=xml"
            Dim tmpstr As Object = Master.GetSKPage(link, , , , , , , 10000)
            Dim stream = New StringReader(tmpstr)
            Dim ds = New DataSet()
            ds.ReadXml(stream)

            For c3 = 0 To ds.Tables("ticker").Rows.Count - 1
                Dim t As New Tickers
                t.TickerID = ds.Tables("ticker").Rows(c3)("tickerid")
                t.Symbol = ds.Tables("ticker").Rows(c3)("symbolId")
                t.Description = ds.Tables("ticker").Rows(c3)("description")
                t.LimitDown = ds.Tables("ticker").Rows(c3)("minprice")
                t.LimitUP = ds.Tables("ticker").Rows(c3)("maxprice")
                t.MarketID = ds.Tables("ticker").Rows(c3)("marketid")
                t.IsIndex = IIf(ds.Tables("ticker").Rows(c3)("isindex") = "1", True, False)

                t.SymbolAlias = ds.Tables("ticker").Rows(c3)("symbol")
                t.RALMETECSymbol = ds.Tables("ticker").Rows(c3)("ralmetecSymbol")
                t.ISIN = ds.Tables("ticker").Rows(c3)("isin")
                t.Bloomberg = ds.Tables("ticker").Rows(c3)("bloombergSymbol")
                Try
                    t.MarketSymbol = ds.Tables("ticker").Rows(c3)("marketSymbol").ToString

                Catch ex As Exception
                    Try
                        t.MarketSymbol = MktIdVsMktSymbol.Item(t.MarketID).ToString

                    Catch ex2 As Exception
                    End Try

                End Try

                t.Bid = ds.Tables("ticker").Rows(c3)("lastbid")
                t.Ask = ds.Tables("ticker").Rows(c3)("lastask")
                t.BidVolume = Format(Val(ds.Tables("ticker").Rows(c3)("lastbidvol")), "###,###,###")
                t.AskVolume = Format(Val(ds.Tables("ticker").Rows(c3)("lastaskvol")), "###,###,###")
                t.LimitUP = ds.Tables("ticker").Rows(c3)("maxprice")
                t.LimitDown = ds.Tables("ticker").Rows(c3)("minprice")
                t.Trades = Format(Val(ds.Tables("ticker").Rows(c3)("lasttrades").ToString.Replace(",", "")), "###,###,###")
                t.Volume = Format(Val(ds.Tables("ticker").Rows(c3)("lastvolume").ToString.Replace(",", "")), "###,###,###")
                t.Value = Format(Val(ds.Tables("ticker").Rows(c3)("lastvalue").ToString.Replace(",", "")), "###,###,###")
                t.High = ds.Tables("ticker").Rows(c3)("lasthighprice")
                t.Low = ds.Tables("ticker").Rows(c3)("lastlowprice")
                t.Change = ds.Tables("ticker").Rows(c3)("lastdelta")
                t.Percent = ds.Tables("ticker").Rows(c3)("deltapercent")
                ' Val gives 0 for a missing or non-numeric size, and UpdateTicker then stores 1
                ' for a new ticker.
                t.ContractSize = Val(ds.Tables("ticker").Rows(c3)("contractSize"))
                Try
                    t.Prescion = CInt(ds.Tables("ticker").Rows(c3)("priceDecimals"))
                Catch ex As Exception
                    t.Prescion = 3
                End Try
                Try
                    t.ReutersCode = ds.Tables("ticker").Rows(c3)("ReutersSymbol")
                    Select Case Master.Lang
                        Case 0
                            t.Sector = ds.Tables("ticker").Rows(c3)("SectorNameEN")
                        Case Else
                            t.Sector = ds.Tables("ticker").Rows(c3)("SectorNameAR")
                    End Select
                    t.Status = ds.Tables("ticker").Rows(c3)("TradingSuspended")
                    Select Case t.Status
                        Case "0"
                            t.Status = "Active"
                        Case Else
                            t.Status = "Suspended"
                    End Select

                    t.Bond_Issue_Date = ds.Tables("ticker").Rows(c3)("BondIssueDate")
                    t.Bond_Mutu_Date = ds.Tables("ticker").Rows(c3)("BondMatureDate")
                    t.Bond_Dist_Rate = ds.Tables("ticker").Rows(c3)("BondDistributionPercent")
                    t.Bond_Distributions = ds.Tables("ticker").Rows(c3)("BondDistributionsPerYear")
                    t.Next_Distribution = ds.Tables("ticker").Rows(c3)("BondNextDistributionDate")
                    t.Last_Distribution = ds.Tables("ticker").Rows(c3)("BondLastDistributionDate")

                Catch ex As Exception
                End Try
                t.Price = ds.Tables("ticker").Rows(c3)("lastprice")
                Try
                    t.initialMargin = ds.Tables("ticker").Rows(c3)("initialMargin")
                Catch ex As Exception
                End Try
                Try

                    t.SecurityID = ds.Tables("ticker").Rows(c3)("securityId")
                Catch ex As Exception
                End Try
                Try
                    t.HasFutures = ds.Tables("ticker").Rows(c3)("hasFutures")

                Catch ex As Exception
                End Try
                Try
                    t.SecurityCode = ds.Tables("ticker").Rows(c3)("SecurityCode")

                Catch ex As Exception
                End Try
                Try
                    t.CurrencySymbol = ds.Tables("ticker").Rows(c3)("CurrencySymbol")

                Catch ex As Exception
                End Try
                Try
                    t.Note = ds.Tables("ticker").Rows(c3)("Note")

                Catch ex As Exception
                End Try
                Try
                    t.UnderlyingTickerId = ds.Tables("ticker").Rows(c3)("UnderlyingTickerId")

                Catch ex As Exception
                End Try

                Try
                    t.UnderlyingSymbol = ds.Tables("ticker").Rows(c3)("UnderlyingSymbol")

                Catch ex As Exception
                End Try
                UpdateTicker(t)
            Next

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Looks tickers up by comma-separated symbols on a pool thread and merges each through
    ''' UpdateTicker. The Task never faults: it completes with "OK" after every row, or with the
    ''' exception text at the first failure, by which point earlier rows are already merged.
    ''' </summary>
    Public Function GetTickersInfoFromServerBYSymbols(id As String) As Task(Of String)
        Dim tcs As New TaskCompletionSource(Of String)

        Task.Factory.StartNew(Sub()
                                  Try
                                      Dim link As String = ServerPath & "/api/TickerInformationAPI2.php?tickerSymbolCSV=" & id & "&outputType=xml"
                                      Dim tmpstr As Object = Master.GetSKPage(link, , , , , , , 23000)
                                      Dim stream = New StringReader(tmpstr)
                                      Dim ds = New DataSet()
                                      ds.ReadXml(stream)

                                      For c3 = 0 To ds.Tables("ticker").Rows.Count - 1
                                          Dim t As New Tickers
                                          t.TickerID = ds.Tables("ticker").Rows(c3)("tickerid")
                                          t.Symbol = ds.Tables("ticker").Rows(c3)("symbolId")
                                          t.Description = ds.Tables("ticker").Rows(c3)("description")
                                          t.LimitDown = ds.Tables("ticker").Rows(c3)("minprice")
                                          t.LimitUP = ds.Tables("ticker").Rows(c3)("maxprice")
                                          t.MarketID = ds.Tables("ticker").Rows(c3)("marketid")
                                          t.IsIndex = IIf(ds.Tables("ticker").Rows(c3)("isindex") = "1", True, False)

                                          t.SymbolAlias = ds.Tables("ticker").Rows(c3)("symbol")
                                          t.RALMETECSymbol = ds.Tables("ticker").Rows(c3)("ralmetecSymbol")
                                          t.ISIN = ds.Tables("ticker").Rows(c3)("isin")
                                          t.Bloomberg = ds.Tables("ticker").Rows(c3)("bloombergSymbol")
                                          ' Here marketSymbol is required, with no fallback to the
                                          ' market map; a row without it throws and stops the
                                          ' whole batch.
                                          t.MarketSymbol = ds.Tables("ticker").Rows(c3)("marketSymbol")
                                          t.Bid = ds.Tables("ticker").Rows(c3)("lastbid")
                                          t.Ask = ds.Tables("ticker").Rows(c3)("lastask")
                                          t.BidVolume = Format(Val(ds.Tables("ticker").Rows(c3)("lastbidvol")), "###,###,###")
                                          t.AskVolume = Format(Val(ds.Tables("ticker").Rows(c3)("lastaskvol")), "###,###,###")
                                          t.LimitUP = ds.Tables("ticker").Rows(c3)("maxprice")
                                          t.LimitDown = ds.Tables("ticker").Rows(c3)("minprice")
                                          t.Trades = Format(Val(ds.Tables("ticker").Rows(c3)("lasttrades").ToString.Replace(",", "")), "###,###,###")
                                          t.Volume = Format(Val(ds.Tables("ticker").Rows(c3)("lastvolume").ToString.Replace(",", "")), "###,###,###")
                                          t.Value = Format(Val(ds.Tables("ticker").Rows(c3)("lastvalue").ToString.Replace(",", "")), "###,###,###")
                                          t.High = ds.Tables("ticker").Rows(c3)("lasthighprice")
                                          t.Low = ds.Tables("ticker").Rows(c3)("lastlowprice")
                                          t.Change = ds.Tables("ticker").Rows(c3)("lastdelta")
                                          t.Percent = ds.Tables("ticker").Rows(c3)("deltapercent")
                                          t.ContractSize = Val(ds.Tables("ticker").Rows(c3)("contractSize"))

                                          Try
                                              t.Prescion = CInt(ds.Tables("ticker").Rows(c3)("priceDecimals"))
                                          Catch ex As Exception
                                              t.Prescion = 3
                                          End Try
                                          Try
                                              t.ReutersCode = ds.Tables("ticker").Rows(c3)("ReutersSymbol")
                                              Select Case Master.Lang
                                                  Case 0
                                                      t.Sector = ds.Tables("ticker").Rows(c3)("SectorNameEN")
                                                  Case Else
                                                      t.Sector = ds.Tables("ticker").Rows(c3)("SectorNameAR")
                                              End Select
                                              t.Status = ds.Tables("ticker").Rows(c3)("TradingSuspended")
                                              Select Case t.Status
                                                  Case "0"
                                                      t.Status = "Active"
                                                  Case Else
                                                      t.Status = "Suspended"
                                              End Select

                                              t.Bond_Issue_Date = ds.Tables("ticker").Rows(c3)("BondIssueDate")
                                              t.Bond_Mutu_Date = ds.Tables("ticker").Rows(c3)("BondMatureDate")
                                              t.Bond_Dist_Rate = ds.Tables("ticker").Rows(c3)("BondDistributionPercent")
                                              t.Bond_Distributions = ds.Tables("ticker").Rows(c3)("BondDistributionsPerYear")
                                              t.Next_Distribution = ds.Tables("ticker").Rows(c3)("BondNextDistributionDate")
                                              t.Last_Distribution = ds.Tables("ticker").Rows(c3)("BondLastDistributionDate")
                                          Catch ex As Exception
                                          End Try
                                          t.Price = ds.Tables("ticker").Rows(c3)("lastprice")
                                          Try
                                              t.ISIN = ds.Tables("ticker").Rows(c3)("isin")
                                          Catch ex As Exception
                                          End Try
                                          Try
                                              t.initialMargin = ds.Tables("ticker").Rows(c3)("initialMargin")
                                          Catch ex As Exception
                                          End Try
                                          Try

                                              t.SecurityID = ds.Tables("ticker").Rows(c3)("securityId")
                                          Catch ex As Exception
                                          End Try
                                          Try
                                              t.HasFutures = ds.Tables("ticker").Rows(c3)("hasFutures")

                                          Catch ex As Exception
                                          End Try
                                          Try
                                              t.SecurityCode = ds.Tables("ticker").Rows(c3)("SecurityCode")

                                          Catch ex As Exception
                                          End Try
                                          Try
                                              t.CurrencySymbol = ds.Tables("ticker").Rows(c3)("CurrencySymbol")

                                          Catch ex As Exception
                                          End Try
                                          Try
                                              t.Note = ds.Tables("ticker").Rows(c3)("Note")

                                          Catch ex As Exception
                                          End Try
                                          Try
                                              t.UnderlyingTickerId = ds.Tables("ticker").Rows(c3)("UnderlyingTickerId")

                                          Catch ex As Exception
                                          End Try

                                          Try
                                              t.UnderlyingSymbol = ds.Tables("ticker").Rows(c3)("UnderlyingSymbol")

                                          Catch ex As Exception
                                          End Try
                                          UpdateTicker(t)
                                      Next
                                      ' Reached only when every row was merged; callers compare
                                      ' the result with "OK" to tell success from an error text.
                                      tcs.SetResult("OK")
                                  Catch ex As Exception
                                      tcs.SetResult(ex.ToString)
                                  End Try

                              End Sub)

        Return tcs.Task
    End Function
    ''' <summary>
    ''' Fetches tickers by comma-separated ids and merges them without calling UpdateTicker. Each
    ''' row has its own Try, so a bad row is skipped and the rest still load, and optional columns
    ''' are checked first with Columns.Contains.
    ''' </summary>
    Public Sub GetTickersInfoFromServerBYIDS_And_Force_Update(id As String)
        Try
            Dim link As String = ServerPath & "/api/TickerInformationAPI2.php?tickerIdCSV=" & id & "&outputType=xml"
            Dim tmpstr As Object = Master.GetSKPage(link, , , , , , , 10000)
            Dim stream = New StringReader(tmpstr)
            Dim ds = New DataSet()
            ds.ReadXml(stream)

            For c3 = 0 To ds.Tables("ticker").Rows.Count - 1
                Try
                    Dim t As New Tickers
                    t.TickerID = ds.Tables("ticker").Rows(c3)("tickerid")
                    t.Symbol = ds.Tables("ticker").Rows(c3)("symbolId")
                    t.Description = ds.Tables("ticker").Rows(c3)("description")
                    t.LimitDown = ds.Tables("ticker").Rows(c3)("minprice")
                    t.LimitUP = ds.Tables("ticker").Rows(c3)("maxprice")
                    ' Val turns a missing or non-numeric market id into 0 instead of throwing.
                    t.MarketID = Val(ds.Tables("ticker").Rows(c3)("marketid"))
                    t.IsIndex = IIf(ds.Tables("ticker").Rows(c3)("isindex") = "1", True, False)

                    t.SymbolAlias = ds.Tables("ticker").Rows(c3)("symbol")
                    t.RALMETECSymbol = ds.Tables("ticker").Rows(c3)("ralmetecSymbol")
                    t.ISIN = ds.Tables("ticker").Rows(c3)("isin")
                    t.Bloomberg = ds.Tables("ticker").Rows(c3)("bloombergSymbol")
                    t.MarketSymbol = ds.Tables("ticker").Rows(c3)("marketSymbol")
                    t.Bid = ds.Tables("ticker").Rows(c3)("lastbid")
                    t.Ask = ds.Tables("ticker").Rows(c3)("lastask")
                    t.BidVolume = Format(Val(ds.Tables("ticker").Rows(c3)("lastbidvol")), "###,###,###")
                    t.AskVolume = Format(Val(ds.Tables("ticker").Rows(c3)("lastaskvol")), "###,###,###")
                    t.LimitUP = ds.Tables("ticker").Rows(c3)("maxprice")
                    t.LimitDown = ds.Tables("ticker").Rows(c3)("minprice")
                    t.Trades = Format(Val(ds.Tables("ticker").Rows(c3)("lasttrades").ToString.Replace(",", "")), "###,###,###")
                    t.Volume = Format(Val(ds.Tables("ticker").Rows(c3)("lastvolume").ToString.Replace(",", "")), "###,###,###")
                    t.Value = Format(Val(ds.Tables("ticker").Rows(c3)("lastvalue").ToString.Replace(",", "")), "###,###,###")
                    t.High = ds.Tables("ticker").Rows(c3)("lasthighprice")
                    t.Low = ds.Tables("ticker").Rows(c3)("lastlowprice")
                    t.Change = ds.Tables("ticker").Rows(c3)("lastdelta")
                    t.Percent = ds.Tables("ticker").Rows(c3)("deltapercent")
                    t.ContractSize = Val(ds.Tables("ticker").Rows(c3)("contractSize"))
                    Try
                        ' An empty priceDecimals gives 0, which the add path below turns into 3; a
                        ' conversion failure gives 3 directly.
                        If (ds.Tables("ticker").Rows(c3)("priceDecimals") Is Nothing) OrElse (ds.Tables("ticker").Rows(c3)("priceDecimals") = "") Then
                            t.Prescion = 0
                        Else
                            t.Prescion = ds.Tables("ticker").Rows(c3)("priceDecimals")
                        End If
                    Catch ex As Exception
                        t.Prescion = 3
                    End Try
                    Try
                        t.ReutersCode = ds.Tables("ticker").Rows(c3)("ReutersSymbol")
                        Select Case Master.Lang
                            Case 0
                                t.Sector = ds.Tables("ticker").Rows(c3)("SectorNameEN")
                            Case Else
                                t.Sector = ds.Tables("ticker").Rows(c3)("SectorNameAR")
                        End Select
                        t.Status = ds.Tables("ticker").Rows(c3)("TradingSuspended")
                        Select Case t.Status
                            Case "0"
                                t.Status = "Active"
                            Case Else
                                t.Status = "Suspended"
                        End Select

                        t.Bond_Issue_Date = ds.Tables("ticker").Rows(c3)("BondIssueDate")
                        t.Bond_Mutu_Date = ds.Tables("ticker").Rows(c3)("BondMatureDate")
                        t.Bond_Dist_Rate = ds.Tables("ticker").Rows(c3)("BondDistributionPercent")
                        t.Bond_Distributions = ds.Tables("ticker").Rows(c3)("BondDistributionsPerYear")
                        t.Next_Distribution = ds.Tables("ticker").Rows(c3)("BondNextDistributionDate")
                        t.Last_Distribution = ds.Tables("ticker").Rows(c3)("BondLastDistributionDate")
                    Catch ex As Exception
                    End Try
                    If ds.Tables("ticker").Columns.Contains("lastprice") Then
                        t.Price = ds.Tables("ticker").Rows(c3)("lastprice")
                    End If
                    Try
                        If ds.Tables("ticker").Columns.Contains("initialMargin") Then
                            t.initialMargin = ds.Tables("ticker").Rows(c3)("initialMargin")
                        End If
                    Catch ex As Exception
                    End Try
                    Try

                        If ds.Tables("ticker").Columns.Contains("securityId") Then
                            t.SecurityID = Val(ds.Tables("ticker").Rows(c3)("securityId"))
                        End If
                    Catch ex As Exception
                    End Try
                    Try
                        If ds.Tables("ticker").Columns.Contains("Futures") Then
                            ' Any non-empty Futures text sets HasFutures to "1"; an empty one
                            ' leaves it unset.
                            If ds.Tables("ticker").Rows(c3)("Futures").ToString.Length > 0 Then
                                t.HasFutures = "1"
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                    Try
                        If ds.Tables("ticker").Columns.Contains("SecurityCode") Then
                            t.SecurityCode = ds.Tables("ticker").Rows(c3)("SecurityCode")
                        End If
                    Catch ex As Exception
                    End Try
                    Try
                        If ds.Tables("ticker").Columns.Contains("CurrencySymbol") Then
                            t.CurrencySymbol = ds.Tables("ticker").Rows(c3)("CurrencySymbol")
                        End If
                    Catch ex As Exception
                    End Try
                    Try
                        If ds.Tables("ticker").Columns.Contains("Note") Then
                            t.Note = ds.Tables("ticker").Rows(c3)("Note")
                        End If
                    Catch ex As Exception
                    End Try
                    Try
                        If ds.Tables("ticker").Columns.Contains("UnderlyingTickerId") Then
                            t.UnderlyingTickerId = ds.Tables("ticker").Rows(c3)("UnderlyingTickerId")
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        If ds.Tables("ticker").Columns.Contains("UnderlyingSymbol") Then
                            t.UnderlyingSymbol = ds.Tables("ticker").Rows(c3)("UnderlyingSymbol")
                        End If
                    Catch ex As Exception
                    End Try


                    SyncLock MyTickers
                        Dim exitTicker = From item In MyTickers
                                         Where item.TickerID = t.TickerID
                                         Select item
                        Dim Updated As Boolean = False
                        ' For an existing ticker only Sector, Note and CurrencySymbol change, and
                        ' they are overwritten even with Nothing, whereas UpdateTicker keeps the
                        ' old values when the new ones are Nothing.
                        For Each ex In exitTicker
                            Try

                                ex.Sector = t.Sector
                                ex.Note = t.Note
                                ex.CurrencySymbol = t.CurrencySymbol
                            Catch ex2 As Exception
                            End Try
                            Updated = True
                        Next
                        ' The add path uses the same defaults as UpdateTicker but fills fewer
                        ' maps: the symbol@market maps and TickerIDvsContractSize are not touched.
                        If Updated = False Then
                            If IsNothing(t.ISIN) = True Then t.ISIN = ""
                            If IsNothing(t.Bloomberg) = True Then t.Bloomberg = ""
                            If IsNothing(t.Description) = True Then t.Description = ""
                            If t.ContractSize = 0 Then t.ContractSize = 1
                            If t.Prescion = 0 Then t.Prescion = 3

                            If IsNothing(t.initialMargin) = True Then t.initialMargin = "0"
                            MyTickers.Add(t)
                            Try
                                If t.IsIndex = True Then
                                    IndicesSymbols.Add(t.TickerID, t.SymbolAlias)
                                End If

                                If t.IsGenralIndex = True Then
                                    GeneralIndexTable.Add(t.TickerID, t.SymbolAlias)
                                End If

                                If SymbolsVsMarket.ContainsKey(t.SymbolAlias) = False Then
                                    SymbolsVsMarket.Add(t.SymbolAlias, t.MarketSymbol)
                                End If
                                TidVsMKT.Add(t.TickerID, t.MarketSymbol)
                                If TickNameVsTickId.ContainsKey(t.SymbolAlias) = False Then
                                    TickNameVsTickId.Add(t.SymbolAlias, t.TickerID)
                                End If
                                TIDVSSymbol.Add(t.TickerID, UCase(t.SymbolAlias))

                                ' Unlike UpdateTicker, this Add has no key check; an existing
                                ' precision entry throws, and the remaining maps for this ticker
                                ' are skipped.
                                TickerIdVsPrecision.Add(t.TickerID, t.Prescion)

                                HashTickerSymb.Add(t.TickerID, t.Symbol)
                                TidVsDesc.Add(t.TickerID, t.Description)
                                If SymbolVsPersicesion.ContainsKey(t.Symbol) = False Then
                                    SymbolVsPersicesion.Add(t.Symbol, t.Prescion)
                                End If
                            Catch ex As Exception
                            End Try

                            Try

                                ' Same DtSymbols step as in UpdateTicker: the two events bracket
                                ' it, and a row is added only if no row holds this TickerID.
                                RaiseEvent StartUpdateSymbols()
                                SyncLock Master.DtSymbols
                                    If Master.DtSymbols.Columns.Count < 6 Then
                                        getDtSymbolsTable(Master.DtSymbols)
                                    End If
                                    Dim rows As List(Of DataRow) = (From q As DataRow In Master.DtSymbols.Rows
                                                                    Where Val(q(0)) = t.TickerID
                                                                    Select q).ToList

                                    If rows.Count = 0 Then
                                        Dim row As DataRow = Master.DtSymbols.NewRow
                                        row(0) = t.TickerID
                                        row(1) = t.SymbolAlias
                                        row(2) = t.MarketSymbol
                                        row(3) = t.ISIN
                                        row(4) = t.Description
                                        row(5) = t.Bloomberg

                                        Master.DtSymbols.Rows.Add(row)

                                    End If
                                End SyncLock

                            Catch ex As Exception
                            End Try
                            RaiseEvent StopUpdateSymbols()
                            IsDataUpdated = True
                            LastTimeUpdated = Now
                        End If
                    End SyncLock
                Catch ex As Exception
                End Try

            Next

        Catch ex As Exception
        End Try

    End Sub
End Module
End Namespace
