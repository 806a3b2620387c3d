' Builds local market and template data for the login form on background threads. getWatchLists
' downloads each market's active-ticker XML from the server and caches it as a .MKT file under
' MyDataPath\WLMKTS. It picks the markets from saved .WL watchlists, or else DFM and ADX, or else
' the first entry of MyMarkets, and then always adds the market of the last mini watchlist.
' LoadSetupFiles indexes the .WLX template files of two settings folders by file name. Each method
' returns a Task tied to its own TaskCompletionSource, and Option Compare Text makes this file's
' string comparisons case-insensitive.
Option Compare Text
Imports System.IO
Imports System.Xml
Imports System.Net.Mail
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports WIN = Microsoft.Win32

Namespace CYBENIX
Partial Public Class frmLognew
    Inherits Form

    Private Delegate Sub FirePingEventHandler()

    Public Delegate Sub CheckForUpdatesEventHandler()

    Public Delegate Sub FileListDelegat()

    Public Function getWatchLists() As Task(Of String)
        ' Callers await this source's task, not the Task.Run task, so they resume only when
        ' SetResult runs. Every path in the lambda reaches a SetResult, because each step sits in
        ' its own Try.
        Dim tcs As New TaskCompletionSource(Of String)

        Task.Run(Function()

                     Try
                         ' If creating the cache folder fails, the error is ignored here. Each
                         ' later WriteXml then fails inside its own Try.
                         If Not Directory.Exists(MyDataPath & "WLMKTS") Then
                             Directory.CreateDirectory(MyDataPath + "WLMKTS")
                         End If
                     Catch ex As Exception

                     End Try


                     Try


                         ' Only .WL files under Settings that contain at least one "<" anywhere in
                         ' their subfolders are returned, so files without XML markup never drive
                         ' a download.
                         Dim sss As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.FindInFiles(SetFolder & "Settings", "<", True, FileIO.SearchOption.SearchAllSubDirectories, "*.WL")

                         If sss.Count > 0 Then


                             For Each fl As String In sss

                                 ' Each file has its own Try, so one unreadable file or failed
                                 ' request skips just that market.
                                 Try
                                     Dim Reader As New StreamReader(fl)
                                     Dim wlmktContent As String = Reader.ReadToEnd()
                                     Reader.Close()
                                     Dim tableWlID As Hashtable = XMLtoHashTable(wlmktContent)
                                     ' If the XML has no "Market" entry, the Hashtable gives
                                     ' Nothing and the Replace below throws, so that file is
                                     ' skipped. Spaces and line breaks are stripped because the
                                     ' code serves both as the market lookup key and as the cache
                                     ' file name.
                                     Dim marketCode As String = tableWlID("Market")

                                     marketCode = marketCode.Replace(" ", "")
                                     marketCode = marketCode.Replace(vbNewLine, "")

                                     Dim start As String = ModAll.GetMarketID(marketCode)

                                     Dim dadatatest As Object = GetSKPage(ServerPath.ToString & "/api/MarketActiveTickerInformationAPI.php?marketId=" & start & "&type=xml", False, "", 0, "", "", "", 5000, False, False)
                                     Dim watchlistData As New DataSet
                                     ' Loading the reply into a DataSet and writing it back stores
                                     ' the parsed XML as WLMKTS\<code>.MKT. A repeated market code
                                     ' rewrites the same file.
                                     Dim wlxmlReader As New IO.StringReader(dadatatest)
                                     watchlistData.ReadXml(wlxmlReader)
                                     watchlistData.WriteXml(MyDataPath & "WLMKTS\" & marketCode & ".MKT")
                                     ' The saved watchlists' markets (here) and DFM and ADX (below)
                                     ' feed their tickers to DataManager.
                                     DataManager.LoadTickersFromWatchlistData(dadatatest)
                                 Catch er As Exception

                                 End Try

                             Next

                         Else
                             ' This fallback runs only when no .WL file matched and newServer is
                             ' set.
                             If newServer Then


                                 Dim wlxmlData As New DataSet
                                 ' DFM and ADX share one Try, so a failure while fetching DFM also
                                 ' skips ADX. Alfound stays False only if neither market finished.
                                 Dim Alfound As Boolean = False
                                 Try

                                     If MktsVsMKTFullName.ContainsKey("DFM") Then
                                         Dim start As String = ModAll.GetMarketID("DFM")

                                         Dim dadatatest As Object = GetSKPage(ServerPath.ToString & "/api/MarketActiveTickerInformationAPI.php?marketId=" & start & "&type=xml", False, "", 0, "", "", "", 5000, False, False)

                                         Dim wlxmlReader As New IO.StringReader(dadatatest)
                                         wlxmlData.ReadXml(wlxmlReader)
                                         wlxmlData.WriteXml(MyDataPath & "WLMKTS\DFM.MKT")
                                         DataManager.LoadTickersFromWatchlistData(dadatatest)
                                         Alfound = True


                                     End If
                                     If MktsVsMKTFullName.ContainsKey("ADX") Then

                                         Dim start = ModAll.GetMarketID("ADX")

                                         Dim dadatatest As Object = GetSKPage(ServerPath.ToString & "/api/MarketActiveTickerInformationAPI.php?marketId=" & start & "&type=xml", False, "", 0, "", "", "", 5000, False, False)

                                         Dim adxData As New DataSet
                                         Dim wlxmlReader As New IO.StringReader(dadatatest)
                                         adxData.ReadXml(wlxmlReader)
                                         adxData.WriteXml(MyDataPath & "WLMKTS\ADX.MKT")
                                         DataManager.LoadTickersFromWatchlistData(dadatatest)
                                         Alfound = True

                                     End If
                                 Catch ex As Exception

                                 End Try
                                 ' If neither DFM nor ADX could be fetched, the first market in
                                 ' MyMarkets is cached under its MarketSymbol, reusing wlxmlData.
                                 If Not Alfound Then


                                     Dim start As String = MyMarkets(0).MarketID

                                     Dim dadatatest As Object = GetSKPage(ServerPath.ToString & "/api/MarketActiveTickerInformationAPI.php?marketId=" & start & "&type=xml", False, "", 0, "", "", "", 5000, False, False)


                                     Dim wlxmlReader As New IO.StringReader(dadatatest)
                                     wlxmlData.ReadXml(wlxmlReader)
                                     wlxmlData.WriteXml(MyDataPath & "WLMKTS\" & MyMarkets(0).MarketSymbol & ".MKT")
                                 End If
                             End If
                         End If
                     Catch ex As Exception

                     End Try

                     Try

                         ' This runs after every branch above, so the last mini watchlist's market
                         ' is refreshed even if it was already cached. It is cleaned the same way
                         ' as the .WL market codes.
                         Dim marketCode As String = Me.GetLastMiniWL()
                         marketCode = marketCode.Replace(" ", "")
                         marketCode = marketCode.Replace(vbNewLine, "")

                         Dim start As String = ModAll.GetMarketID(marketCode)

                         Dim dadatatest As Object = GetSKPage(ServerPath.ToString & "/api/MarketActiveTickerInformationAPI.php?marketId=" & start & "&type=xml", False, "", 0, "", "", "", 5000, False, False)

                         ' When the server sends this exact text back, the task completes with
                         ' that text and nothing is written to the cache.
                         If dadatatest = "marketId is not passed" Then
                             tcs.SetResult("marketId is not passed")
                             Exit Function
                         End If
                         Dim watchlistData As New DataSet
                         Dim wlxmlReader As New IO.StringReader(dadatatest)
                         watchlistData.ReadXml(wlxmlReader)
                         watchlistData.WriteXml(MyDataPath & "WLMKTS\" & marketCode & ".MKT")


                     Catch ex As Exception

                     End Try

                     ' Otherwise the result is "Done." even when downloads failed, because every
                     ' Catch above is empty.
                     tcs.SetResult("Done.")
                 End Function)

        Return tcs.Task
    End Function

    Public Function LoadSetupFiles() As Task(Of String)
        Dim tcs As New TaskCompletionSource(Of String)

        Task.Run(Function()
                     Try
                     ' Both indexes are emptied before the rescan, so templates deleted from disk
                     ' drop out of the indexes.
                     WLFixedTemplateFiles.Clear()
                     WLUserTemplateFiles.Clear()


                     ' Both folders are created if absent, so the GetFiles calls below don't throw
                     ' on a missing directory.
                     If Not Directory.Exists(SetFolder & "/WLTemplates") Then
                         Directory.CreateDirectory(Master.SetFolder & "/WLTemplates")
                     End If
                     If Not Directory.Exists(SetFolder & "/WLTemplatesFixed") Then
                         Directory.CreateDirectory(Master.SetFolder & "/WLTemplatesFixed")
                     End If
                     Dim FixDir As New DirectoryInfo(SetFolder & "WLTemplatesFixed")
                     Dim FixFiles() As System.IO.FileInfo = FixDir.GetFiles("*.WLX")

                     ' Each fixed template is keyed by its name without extension. For example,
                     ' "Banks.WLX" becomes the key "Banks" mapped to its full path.
                     For Each FiXFile As FileInfo In FixFiles
                         ' The key is the file name without its extension. A name already indexed is
                         ' skipped, and any Add failure is ignored.
                         If Not Master.WLFixedTemplateFiles.Contains(Path.GetFileNameWithoutExtension(FiXFile.Name)) Then
                             Try
                                 Master.WLFixedTemplateFiles.Add(Path.GetFileNameWithoutExtension(FiXFile.Name), FiXFile.FullName)
                             Catch ex As Exception

                             End Try

                         End If
                     Next

                     Dim UserDir As New DirectoryInfo(SetFolder & "WLTemplates")
                     Dim UserFiles() As System.IO.FileInfo = UserDir.GetFiles("*.WLX")

                     ' User templates are indexed the same way. A fixed and a user template with
                     ' the same name both stay, each in its own index.
                     For Each UserFile As FileInfo In UserFiles
                         If Not Master.WLUserTemplateFiles.Contains(Path.GetFileNameWithoutExtension(UserFile.Name)) Then
                             Try
                                 Master.WLUserTemplateFiles.Add(Path.GetFileNameWithoutExtension(UserFile.Name), UserFile.FullName)
                             Catch ex As Exception

                             End Try
                         End If

                     Next

                     ' The task completes with "Done." only after both folders are indexed.
                     tcs.SetResult("Done.")
                     Catch ex As Exception
                         ' Any failure outside the per-file Try blocks, such as being unable to
                         ' create a folder, faults the returned task instead of being swallowed.
                         tcs.SetException(ex)
                     End Try
                 End Function)

        Return tcs.Task
    End Function

End Class
End Namespace
