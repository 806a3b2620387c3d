' Rebuilds the watchlist menu under ToolStripMenuItem4 and the market combo of the docked
' WatchList1 from the loaded market lists, then reselects and reloads the watchlist that was last
' shown. UpdateMenu and UpdateMenu2 take the same path. They pick the market to restore and strip
' old menu items through DisposeMenuItem. They gather display names into a sorted list, with each
' name's symbol kept in a hash, and add one clickable item per name wired to CustomWatchlist.
' Finally they append the web watchlist entry and load WatchList1. UpdateMenu2 also groups markets
' by region and adds saved custom watchlists. Option Compare Text makes every string = and <> in
' this file ignore case, including the combo search and the MDI tag checks.
Option Compare Text

Imports System.IO
Imports System.Math
Imports System.Net.Sockets
Imports System.Net.Mail
Imports Newtonsoft.Json
Imports Infragistics.Documents.Excel
Imports ZalriVio
Imports System.ServiceModel
Imports RemotingEvents
Imports System.Windows.Threading
Imports System.Windows.Interop
Imports System.Drawing.Text
Imports Telerik.WinControls
Imports ModulusFE.StockChartX
Imports System.Runtime.InteropServices

Namespace CYBENIX
Partial Public Class frmNewMaster3
    Inherits System.Windows.Forms.Form

#Region "Watchlist Menu"

    ''' <summary>
    ''' Rebuilds a flat market menu and combo. The market to restore comes from GetLastMiniWL only
    ''' on the first call, guarded by afj; later calls keep whatever WatchList1 currently shows.
    ''' That market is passed to RemoveMkt before anything is rebuilt, and the combo is cleared only
    ''' when updateWLv is True; otherwise its existing entries are not cleared here.
    ''' </summary>
    Sub UpdateMenu()
        Dim lCounter As Integer
        Dim nm As String
        If Not afj Then
            nm = GetLastMiniWL()
            afj = True
        Else
            nm = WatchList1.MarketName
        End If
        Master.objfrmConnectionManager.RemoveMkt(nm, False)
        If updateWLv = True Then
            Try
                WatchList1.CboWl.BeginUpdate()
                WatchList1.CboWl.Items.Clear()
                WatchList1.CboWl.EndUpdate()
            Catch ex As Exception
            End Try
        End If
        Try
            ' Walks backwards and stops at index 2, so removals never shift items still to be
            ' visited and the first two dropdown entries survive every rebuild. Each removed item
            ' goes through DisposeMenuItem so its icon, loaded with Image.FromFile and holding its
            ' file open until disposed, is released.
            For lCounter = ToolStripMenuItem4.DropDownItems.Count - 1 To 2 Step -1
                Dim oldItem As ToolStripItem = ToolStripMenuItem4.DropDownItems(lCounter)
                ToolStripMenuItem4.DropDownItems.RemoveAt(lCounter)
                DisposeMenuItem(oldItem)
            Next
        Catch ex As Exception
        End Try
        Try
            Dim arr As New ArrayList()
            Try
                ' Without the tick-bar settings file, names come straight from Master.MyMarkets
                ' using each market's own MarketName; both branches of the Lang test do the same
                ' thing.
                If Not File.Exists(SetFolder & "MKTInTickBar.norvarel") Then

                    For Each Mkt As Markets In Master.MyMarkets
                        Try
                            ' The symbol, with outer and inner spaces removed, serves as both the
                            ' icon file name and the value stored in Master.hsh; e.g. " A B "
                            ' becomes "AB" and its icon is img\AB.png.
                            Dim mktt As String = Trim(Mkt.MarketSymbol)
                            mktt = mktt.Replace(" ", "")
                            ' addmarket has its own Try, so a missing icon or a failed
                            ' registration still lets the name reach arr and the menu.
                            Try
                                Me.cbmkts.addmarket(Mkt.MarketID, SetFolder & "\img\" & mktt & ".png", Mkt.MarketSymbol, True)

                            Catch ex As Exception
                            End Try
                            If Lang <> 1 Then
                                ' arr.Add runs before Master.hsh.Add. Hashtable.Add throws on a
                                ' key already present, for instance one left by an earlier call.
                                ' The surrounding Catch then skips only the mapping, leaving the
                                ' name in arr and the earlier symbol in Master.hsh.
                                arr.Add(Mkt.MarketName)
                                Master.hsh.Add(Mkt.MarketName, mktt)
                            Else
                                arr.Add(Mkt.MarketName)
                                Master.hsh.Add(Mkt.MarketName, mktt)

                            End If

                        Catch ex As Exception
                        End Try
                    Next
                Else

                    ' With the settings file present, the MyMarkets pass runs first and then the
                    ' file is parsed. Only a parse with no keys falls back to arrMarkets, which
                    ' adds names again using the full-name lookups.
                    For Each Mkt As Markets In Master.MyMarkets
                        Try
                            Dim mktt As String = Trim(Mkt.MarketSymbol)
                            mktt = mktt.Replace(" ", "")
                            Try
                                Me.cbmkts.addmarket(Mkt.MarketID, SetFolder & "\img\" & mktt & ".png", Mkt.MarketSymbol, True)

                            Catch ex As Exception
                            End Try
                            If Lang <> 1 Then
                                arr.Add(Mkt.MarketName)
                                Master.hsh.Add(Mkt.MarketName, mktt)
                            Else
                                arr.Add(Mkt.MarketName)
                                Master.hsh.Add(Mkt.MarketName, mktt)

                            End If
                        Catch ex As Exception
                        End Try
                    Next
                    Me.cbmkts.SetFirst()

                    Dim ss As String = File.ReadAllText(SetFolder & "MKTInTickBar.norvarel")
                    Dim hshpar As Hashtable = XMLtoHashTable(ss)
                    If hshpar.Keys.Count > 0 Then
                        Dim kk As String
                        For Each kk In hshpar.Keys
                            Dim ss1 As String = CType(hshpar(kk), String)
                            ss1 = Trim(ss1)
                            ss1 = ss1.Replace(" ", "")
                        Next
                    Else
                        Dim i As Integer
                        ' The loop starts at 1, so arrMarkets(0) never contributes a market.
                        ' Display names come from MktsVsMKTFullName, or from MKtsVsMKTFullArName
                        ' when Lang is 1, keyed by the space-stripped symbol.
                        For i = 1 To arrMarkets.Length - 1
                            Try
                                Dim mktt As String = Trim(arrMarkets(i).MarketSymbol)
                                mktt = mktt.Replace(" ", "")
                                Try
                                    Me.cbmkts.addmarket(arrMarkets(i).MarketID, SetFolder & "\img\" & mktt & ".png", arrMarkets(i).MarketSymbol, True)

                                Catch ex As Exception
                                End Try
                                If Lang <> 1 Then
                                    arr.Add(MktsVsMKTFullName(mktt))
                                    Master.hsh.Add(MktsVsMKTFullName(mktt), mktt)
                                Else
                                    arr.Add(MKtsVsMKTFullArName(mktt))
                                    Master.hsh.Add(MKtsVsMKTFullArName(mktt), mktt)
                                End If
                            Catch ex As Exception
                            End Try
                        Next

                    End If

                End If
                ' SetFirst is reached only when reading and parsing the settings file did not
                ' throw. On a failure there it is skipped, but arr keeps every name gathered
                ' before the failure.
                Me.cbmkts.SetFirst()
            Catch ex As Exception
            End Try
            ' ArrayList.Sort uses the default comparer, so menu and combo both list markets
            ' alphabetically by display name rather than by ID.
            arr.Sort()
            For lCounter = 0 To arr.Count - 1
                Try
                    Dim wtch As String = Trim(arr(lCounter)).ToString.TrimStart
                    Dim mktsi As String = Master.hsh(wtch)
                    ' Text holds the display name and Tag holds the symbol from Master.hsh. The
                    ' icon is optional: a failed Image.FromFile leaves the item without an image
                    ' but still adds it to the menu and the combo.
                    Dim itm As New ToolStripMenuItem(wtch)
                    Try
                        itm.Image = Image.FromFile(SetFolder & "\img\" & mktsi & ".png")

                    Catch ex As Exception
                    End Try
                    AddHandler itm.Click, AddressOf CustomWatchlist
                    itm.Tag = mktsi
                    ToolStripMenuItem4.DropDownItems.Add(itm)

                    ' Each AddMarketToMenu call is wrapped in BeginUpdate/EndUpdate on the combo.
                    WatchList1.CboWl.BeginUpdate()
                    WatchList1.AddMarketToMenu(wtch, mktsi)
                    WatchList1.CboWl.EndUpdate()
                Catch ex As Exception

                End Try
            Next

        Catch ex As Exception

        End Try

        ' The web watchlist entry is added after all sorted markets. Its value is always the
        ' English key "My Web Watchlist", while the shown text is Arabic whenever Lang is not 0.
        WatchList1.CboWl.BeginUpdate()
        If Lang = 0 Then

            WatchList1.AddMarketToMenu("My Web Watchlist", "My Web Watchlist")
        Else

            WatchList1.AddMarketToMenu("شاشة التداول خاصتي", "My Web Watchlist")
        End If

        WatchList1.CboWl.EndUpdate()

        Try
            Try
                Dim isfoundMKT As Boolean = False
                Dim iiiz As Integer
                ' Searches the combo items for the restored market's full display name, ignoring
                ' case under Option Compare Text. A market missing from the rebuilt list falls
                ' back to the web watchlist.
                If Lang = 0 Then

                    For iiiz = 0 To WatchList1.CboWl.Items.Count - 1

                        If WatchList1.CboWl.Items(iiiz) = MktsVsMKTFullName(nm) Then
                            isfoundMKT = True
                            Exit For

                        End If
                    Next
                Else

                    For iiiz = 0 To WatchList1.CboWl.Items.Count - 1

                        If WatchList1.CboWl.Items(iiiz) = MKtsVsMKTFullArName(nm) Then
                            isfoundMKT = True
                            Exit For

                        End If
                    Next
                End If

                ' Only MarketName takes the fallback here. nm keeps its original value, so the
                ' type flags and combo text set below still follow the original name.
                If isfoundMKT Then
                    WatchList1.MarketName = nm
                Else
                    WatchList1.MarketName = "My Web Watchlist"

                End If

                ' One of isWebWatchlist, isCustomeWatchlist or IsMarket is set, chosen by nm: the
                ' web key, a key of MyCuWL, or otherwise a plain market.
                WatchList1.WatchlistDocked = True
                WatchList1.WlLang = 0
                If nm = "My Web Watchlist" Then
                    WatchList1.isWebWatchlist = True
                Else
                    If MyCuWL.ContainsKey(nm) Then
                        WatchList1.isCustomeWatchlist = True
                    Else
                        WatchList1.IsMarket = True
                    End If
                End If
                ' FullyLoaded stays False for the whole of LoadWL and becomes True only after it
                ' returns.
                WatchList1.FullyLoaded = False
                WatchList1.LoadWL(WatchList1.WatchlistDocked)
                WatchList1.FullyLoaded = True
                ' Text is assigned between RmvSelectedHandler and AddSelectedHandler; keep the
                ' assignment inside that pair.
                WatchList1.RmvSelectedHandler()
                WatchList1.CboWl.BeginUpdate()
                If Lang <> 1 Then
                    WatchList1.CboWl.Text = MktsVsMKTFullName(nm)
                Else
                    WatchList1.CboWl.Text = MKtsVsMKTFullArName(nm)
                End If
                WatchList1.CboWl.EndUpdate()
                WatchList1.AddSelectedHandler()
                WatchList1.addHandlers()
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' First-call flags for UpdateMenu and UpdateMenu2 respectively. They are independent, so each
    ''' method reads GetLastMiniWL once, on its own first run.
    ''' </summary>
    Private afj As Boolean
    Private afk As Boolean
    ''' <summary>
    ''' Disposes a menu item and, depth first, every nested dropdown item. Children are visited from
    ''' last to first so index positions stay valid while the collection changes. The image is taken
    ''' and detached before the item is disposed and then disposed itself, which releases files
    ''' opened by Image.FromFile.
    ''' </summary>
    Private Sub DisposeMenuItem(ByVal item As ToolStripItem)
        Dim mi As ToolStripMenuItem = TryCast(item, ToolStripMenuItem)
        If mi IsNot Nothing Then
            For i As Integer = mi.DropDownItems.Count - 1 To 0 Step -1
                DisposeMenuItem(mi.DropDownItems(i))
            Next
        End If
        Dim img As Image = item.Image
        item.Image = Nothing
        item.Dispose()
        If img IsNot Nothing Then img.Dispose()
    End Sub
    ''' <summary>
    ''' Region-aware rebuild. Layout is suspended for the whole run and resumed in Finally, so an
    ''' exception cannot leave the form suspended. Unlike UpdateMenu it always clears the combo,
    ''' makes no RemoveMkt call, takes names only from arrMarkets and adds custom watchlists from
    ''' disk.
    ''' </summary>
    Sub UpdateMenu2()

        Try
            Me.SuspendLayout()
            Dim lCounter As Integer
            Dim nm As String
            If Not afk Then
                nm = GetLastMiniWL()
                afk = True
            Else
                nm = WatchList1.MarketName
            End If
            Try
                WatchList1.CboWl.BeginUpdate()
                WatchList1.CboWl.Items.Clear()
                WatchList1.CboWl.EndUpdate()
            Catch ex As Exception
            End Try
            Try
                For lCounter = ToolStripMenuItem4.DropDownItems.Count - 1 To 2 Step -1
                    Dim oldItem As ToolStripItem = ToolStripMenuItem4.DropDownItems(lCounter)
                    ToolStripMenuItem4.DropDownItems.RemoveAt(lCounter)
                    DisposeMenuItem(oldItem)
                Next
            Catch ex As Exception
            End Try
            Try
                Dim arr As New ArrayList()
                Try
                    ' Without the settings file, every arrMarkets entry from index 1 is
                    ' registered. Here addmarket shares one Try with arr.Add, so a market whose
                    ' registration throws is also left out of the menu.
                    If Not File.Exists(SetFolder & "MKTInTickBar.norvarel") Then
                        Dim i As Integer
                        For i = 1 To arrMarkets.Length - 1
                            Try
                                Dim mktt As String = Trim(arrMarkets(i).MarketSymbol)
                                mktt = mktt.Replace(" ", "")
                                Me.cbmkts.addmarket(arrMarkets(i).MarketID, SetFolder & "\img\" & mktt & ".png", arrMarkets(i).MarketSymbol, True)
                                If Lang <> 1 Then
                                    arr.Add(MktsVsMKTFullName(mktt))
                                    Master.hsh.Add(MktsVsMKTFullName(mktt), mktt)
                                Else
                                    arr.Add(MKtsVsMKTFullArName(mktt))
                                    Master.hsh.Add(MKtsVsMKTFullArName(mktt), mktt)
                                End If
                            Catch ex As Exception
                            End Try
                        Next
                    Else
                        Dim i As Integer
                        For i = 1 To arrMarkets.Length - 1
                            Try
                                Dim mktt As String = Trim(arrMarkets(i).MarketSymbol)
                                ' With the settings file present, the symbol is upper-cased before
                                ' it becomes the hsh value and icon name. addmarket then receives
                                ' False as its last argument instead of True.
                                mktt = mktt.Replace(" ", "").ToUpper
                                Me.cbmkts.addmarket(arrMarkets(i).MarketID, SetFolder & "\img\" & mktt & ".png", arrMarkets(i).MarketSymbol, False)
                                If Lang <> 1 Then
                                    arr.Add(MktsVsMKTFullName(mktt))
                                    Master.hsh.Add(MktsVsMKTFullName(mktt), mktt)
                                Else
                                    arr.Add(MKtsVsMKTFullArName(mktt))
                                    Master.hsh.Add(MKtsVsMKTFullArName(mktt), mktt)
                                End If
                            Catch ex As Exception
                            End Try
                        Next
                        ' The file's contents only decide the fallback. When it parses to no keys,
                        ' every market is added again with its icon looked up under
                        ' Application.StartupPath instead of SetFolder.
                        Dim ss As String = File.ReadAllText(SetFolder & "MKTInTickBar.norvarel")
                        Dim hshpar As Hashtable = XMLtoHashTable(ss)
                        If hshpar.Keys.Count > 0 Then
                            Dim kk As String
                            For Each kk In hshpar.Keys
                                Dim ss1 As String = CType(hshpar(kk), String)
                                ss1 = Trim(ss1)
                                ss1 = ss1.Replace(" ", "")
                            Next
                        Else
                            For i = 1 To arrMarkets.Length - 1
                                Try
                                    Dim mktt As String = Trim(arrMarkets(i).MarketSymbol)
                                    mktt = mktt.Replace(" ", "")
                                    Me.cbmkts.addmarket(arrMarkets(i).MarketID, Application.StartupPath & "\img\" & mktt & ".png", arrMarkets(i).MarketSymbol, True)
                                    If Lang <> 1 Then
                                        arr.Add(MktsVsMKTFullName(mktt))
                                        Master.hsh.Add(MktsVsMKTFullName(mktt), mktt)
                                    Else
                                        arr.Add(MKtsVsMKTFullArName(mktt))
                                        Master.hsh.Add(MKtsVsMKTFullArName(mktt), mktt)
                                    End If
                                Catch ex As Exception

                                End Try
                            Next
                        End If
                    End If
                    Me.cbmkts.SetFirst()
                Catch ex As Exception
                End Try

                arr.Sort()

                ' Reg records each distinct region from MKTvsRegion once. A header item is created
                ' for every key, but only the first one per region is added, and only when
                ' NumberOfRegions has more than one entry. E.g. {M1:R1, M2:R1, M3:R2} yields
                ' headers R1 and R2 and a Reg.Count of 2.
                Dim Reg As New Dictionary(Of String, String)
                Dim myReg As String
                For Each key As String In MKTvsRegion.Keys
                    myReg = MKTvsRegion(key)
                    Dim itm As New ToolStripMenuItem(myReg)
                    If Not Reg.ContainsKey(myReg) Then
                        If NumberOfRegions.Count > 1 Then

                            ToolStripMenuItem4.DropDownItems.Add(itm)
                        End If
                        Reg.Add(myReg, myReg)
                    End If
                Next

                ' With two or more regions, each market is nested under the header whose text
                ' equals its region, found by scanning ToolStripMenuItem4's dropdown. A market
                ' whose region has no header is left out of both the menu and the combo. With a
                ' single region the list stays flat, as in UpdateMenu.
                If Reg.Count > 1 Then
                    Dim reforX As ToolStripMenuItem
                    For lCounter = 0 To arr.Count - 1
                        Try
                            If arr(lCounter) Is Nothing Then
                                Continue For
                            End If
                            Dim wtch As String = Trim(arr(lCounter).ToString).ToString.TrimStart
                            ' The symbol found for the name is the key into MKTvsRegion, so both
                            ' maps must hold the symbol in the same space-stripped form.
                            Dim mktsi As String = hsh(wtch).ToString
                            Dim mktReg As String = MKTvsRegion(mktsi)
                            Dim regandl As Boolean = False
                            For zzjj As Integer = 0 To Me.ToolStripMenuItem4.DropDownItems.Count - 1
                                If Me.ToolStripMenuItem4.DropDownItems(zzjj).Text = mktReg Then
                                    regandl = True
                                    ' The scan stops at the first dropdown item whose text
                                    ' matches, and reforX holds that header for the Add below.
                                    reforX = Me.ToolStripMenuItem4.DropDownItems(zzjj)
                                    Exit For
                                End If
                            Next
                            If regandl Then
                                Dim itm As New ToolStripMenuItem(wtch)
                                ' A missing icon leaves the item without an image; the market
                                ' stays in the menu and the combo.
                                Try
                                    itm.Image = Image.FromFile(SetFolder & "\img\" & mktsi & ".png")
                                Catch ex As Exception
                                End Try
                                AddHandler itm.Click, AddressOf CustomWatchlist
                                itm.Tag = mktsi
                                reforX.DropDownItems.Add(itm)

                                WatchList1.CboWl.BeginUpdate()
                                WatchList1.AddMarketToMenu(wtch, mktsi)
                                WatchList1.CboWl.EndUpdate()
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                Else
                    For lCounter = 0 To arr.Count - 1
                        Try
                            If arr(lCounter) Is Nothing Then
                                Continue For
                            End If
                            Dim wtch As String = Trim(arr(lCounter)).ToString.TrimStart
                            Dim mktsi As String = Master.hsh(wtch)
                            Dim itm As New ToolStripMenuItem(wtch)
                            Try
                                itm.Image = Image.FromFile(SetFolder & "\img\" & mktsi & ".png")
                            Catch ex As Exception
                            End Try
                            AddHandler itm.Click, AddressOf CustomWatchlist
                            itm.Tag = mktsi
                            ToolStripMenuItem4.DropDownItems.Add(itm)

                            WatchList1.CboWl.BeginUpdate()
                            WatchList1.AddMarketToMenu(wtch, mktsi)
                            WatchList1.CboWl.EndUpdate()
                        Catch ex As Exception
                        End Try
                    Next
                End If

                ' Custom watchlists come from WLCustome\all.WL, one name per line, and each line
                ' is both display text and value. The folder is created if missing, and a missing
                ' file makes ReadAllText throw so the Catch skips custom entries. E.g. "A" CR LF
                ' "B" CR LF splits on CR into "A", LF "B" and LF; removing LF leaves "A", "B" and
                ' an empty piece that Len filters out.
                Try
                    If Not Directory.Exists(SetFolder & "WLCustome") Then

                        Directory.CreateDirectory(SetFolder & "WLCustome")
                    End If

                    Dim s As String = File.ReadAllText(SetFolder & "WLCustome\all.WL")
                    Dim sss As String() = s.Split(ChrW(13))
                    For lCounter = 0 To sss.Length - 1
                        Dim ss As String = sss(lCounter)
                        ss = ss.Replace(ChrW(10), "")
                        If Len(ss) > 0 Then
                            WatchList1.CboWl.BeginUpdate()
                            WatchList1.AddMarketToMenu(ss, ss)
                            WatchList1.CboWl.EndUpdate()
                        End If
                    Next
                Catch ex As Exception
                End Try

            Catch ex As Exception

            End Try

            WatchList1.CboWl.BeginUpdate()
            If Lang = 0 Then

                WatchList1.AddMarketToMenu("My Web Watchlist", "My Web Watchlist")
            Else

                WatchList1.AddMarketToMenu("شاشة التداول خاصتي", "My Web Watchlist")
            End If

            WatchList1.CboWl.EndUpdate()

            ' Same restore as UpdateMenu, except the fallback also rewrites nm, and an exception
            ' during the search falls back too. The flags below therefore mark the web watchlist
            ' whenever the original market is not found.
            Try
                Try
                    Dim iiiz As Integer
                    Dim isfoundMKT As Boolean = False
                    Try
                        If Lang = 0 Then

                            For iiiz = 0 To WatchList1.CboWl.Items.Count - 1

                                If WatchList1.CboWl.Items(iiiz) = MktsVsMKTFullName(nm) Then
                                    isfoundMKT = True
                                    Exit For

                                End If
                            Next
                        Else

                            For iiiz = 0 To WatchList1.CboWl.Items.Count - 1

                                If WatchList1.CboWl.Items(iiiz) = MKtsVsMKTFullArName(nm) Then
                                    isfoundMKT = True
                                    Exit For

                                End If
                            Next
                        End If

                        If isfoundMKT Then
                            WatchList1.MarketName = nm
                        Else
                            WatchList1.MarketName = "My Web Watchlist"
                            nm = "My Web Watchlist"

                        End If

                    Catch ex As Exception
                        WatchList1.MarketName = "My Web Watchlist"
                        nm = "My Web Watchlist"
                    End Try

                    WatchList1.WatchlistDocked = True
                    WatchList1.WlLang = 0
                    If nm = "My Web Watchlist" Then
                        WatchList1.isWebWatchlist = True
                    Else
                        If MyCuWL.ContainsKey(nm) Then
                            WatchList1.isCustomeWatchlist = True
                        Else
                            WatchList1.IsMarket = True
                        End If
                    End If
                    WatchList1.FullyLoaded = False
                    WatchList1.LoadWL(WatchList1.WatchlistDocked)
                    WatchList1.FullyLoaded = True

                    WatchList1.RmvSelectedHandler()
                    If Lang <> 1 Then
                        WatchList1.CboWl.Text = MktsVsMKTFullName(nm)
                    Else
                        WatchList1.CboWl.Text = MKtsVsMKTFullArName(nm)
                    End If
                    WatchList1.AddSelectedHandler()
                    WatchList1.addHandlers()
                Catch ex As Exception
                End Try
            Catch ex As Exception
            End Try
        Catch ex As Exception
        Finally
            Me.ResumeLayout()
        End Try
    End Sub




#End Region

    ''' <summary>
    ''' Arranges the MDI children side by side using TileVertical.
    ''' </summary>
    Private Sub TabbedMDIToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TabbedMDIToolStripMenuItem.Click
        Me.LayoutMdi(System.Windows.Forms.MdiLayout.TileVertical)
    End Sub

    ''' <summary>
    ''' Closes every MDI child except those tagged "-300300", "-500" or "-800" and those whose Tag
    ''' compares equal to Nothing. And evaluates all four comparisons for each child.
    ''' </summary>
    Private Sub CloseReports()
        For Each child As Form In Me.MdiChildren
            If child.Tag <> "-300300" And child.Tag <> "-500" And child.Tag <> "-800" And child.Tag <> Nothing Then
                child.Close()
            End If
        Next
    End Sub


End Class
End Namespace
