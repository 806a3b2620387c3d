' Shows the market depth of one symbol, either grouped by price in SuperMDP1 or listed by order in
' Mdp1, together with a ticker row and a web view, and passes buy and sell requests to the data
' service. When the form is shown it connects the remoting client frmclint and runs insilize on
' background tasks. insilize sets the symbol and market, applies the saved font and starts the
' visible book, then moves the fly-symbol subscription from the previous key to the new one.
' frmclint relays broadcast commands and order lists. A font step made here is saved, applied and
' broadcast, and the isme flag stops the echo from being applied a second time.
Option Compare Text
Imports Infragistics.Win.UltraWinGrid
Imports ZalriVio
Imports Infragistics.Win


Namespace Global.CYBENIX

Public Class FrmNewSmallDepth
    ''' <summary>
    ''' Title-bar buttons added in Load: c pins the form (TopMost), b switches between the by-price
    ''' and by-order books, a and d step the font size, and edit opens the symbol search dialog.
    ''' </summary>
    Dim WithEvents c As New Telerik.WinControls.UI.RadButtonElement
    Dim WithEvents b As New Telerik.WinControls.UI.RadButtonElement
    Dim WithEvents a As New Telerik.WinControls.UI.RadButtonElement
    Dim WithEvents d As New Telerik.WinControls.UI.RadButtonElement
    Dim WithEvents edit As New Telerik.WinControls.UI.RadButtonElement
    ''' <summary>
    ''' Remoting client, connected from a worker task in Shown. Its CodeWrapping and OrdersArrived
    ''' events drive broadcasts and order refreshes.
    ''' </summary>
    Dim WithEvents frmclint As New RemotingEvents.Client.Form1
    ''' <summary>
    ''' Set to True just before this window broadcasts A+ or A-, so that the echoed command is not
    ''' applied again. Every CodeWrapping call sets it back to False.
    ''' </summary>
    Public isme As Boolean = False
    ''' <summary>
    ''' While this is False, insilize only adds the new fly symbol and removes no earlier key.
    ''' </summary>
    Dim isConnected As Boolean = False

    ''' <summary>
    ''' The last fly-symbol key added, as symbol and market, kept so that the next insilize can
    ''' remove it.
    ''' </summary>
    Dim oldSymb As String
    Dim OldMKT As String


    ''' <summary>
    ''' Any failure while closing the remoting client is swallowed, so the form still closes.
    ''' </summary>
    Private Sub frmSuperMarketDepth_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            frmclint.Close()
        Catch ex As Exception
        End Try
    End Sub
#Region "Menu"
    Private Sub BuyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuyToolStripMenuItem.Click
        Try
            ' 015's data service opens its order console ("1" buys).
            Definitions.CybenixServiceObj.Trade(SelectedSymbol, SelectedTicker, Master.mappeduserid, "1")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' "2" is the sell code, matching the "1" buy code used by the Buy item and by TradeExt.
    ''' </summary>
    Private Sub SellToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SellToolStripMenuItem.Click
        Try
            Definitions.CybenixServiceObj.Trade(SelectedSymbol, SelectedTicker, Master.mappeduserid, "2")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Raised by either book when a depth level is chosen. It passes that level's price and volume
    ''' to TradeExt with the buy code "1".
    ''' </summary>
    Private Sub Depth_DepthToBuy(Price As Double, Volume As Double) Handles SuperMDP1.DepthToBuy, Mdp1.DepthToBuy
        Try
            Definitions.CybenixServiceObj.TradeExt(SelectedSymbol, SelectedTicker, Master.mappeduserid, "1", Price, Volume)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Depth_DepthToSell(Price As Double, Volume As Double) Handles SuperMDP1.DepthToSell, Mdp1.DepthToSell
        Try
            Definitions.CybenixServiceObj.TradeExt(SelectedSymbol, SelectedTicker, Master.mappeduserid, "2", Price, Volume)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Each order list that 015 publishes (after its orders poll) marks the own orders again, as after the first book.</summary>
    Private Sub frmclint_OrdersArrived(Orderdata As ComponentModel.BindingList(Of ZalriVio.Orders)) Handles frmclint.OrdersArrived
        ' BeginInvoke queues the refresh on the UI thread and returns at once. The refresh reads
        ' the orders from the data service again and does not use Orderdata.
        BeginInvoke(New MethodInvoker(AddressOf SuperMDP1_getAllOrder))
    End Sub

    ''' <summary>After the first book: the user's own orders of the symbol, from 015's data service.</summary>
    Private Sub SuperMDP1_getAllOrder() Handles SuperMDP1.getAllOrder
        Try
            ' The deserialized orders go into the shared Master.myorder before the book's
            ' getAllordersShares is called.
            Master.myorder = ZalriVio.Serializer.DeserializeOrders(Definitions.CybenixServiceObj.GetData(SelectedSymbol, Master.mappeduserid))
            SuperMDP1.getAllordersShares()
        Catch ex As Exception
        End Try
    End Sub

    Sub Refreshme()
        ' By Order shows Mdp1, and SuperMDP1 is Nothing once the title button chose it.
        If SuperMDP1 IsNot Nothing AndAlso SuperMDP1.Visible Then
            SuperMDP1.Initlize2(SelectedSymbol, SelectedTicker)
        Else
            Mdp1.Initlize(SelectedSymbol, SelectedTicker)
        End If
    End Sub


    ''' <summary>
    ''' Persists the window layout to an XML file named symbol, then window handle, then ".FQT".
    ''' With symbol X and handle 1234 the file is "X1234.FQT", so two windows on one symbol write
    ''' different files.
    ''' </summary>
    Sub saveMyForm()

        Try
            Console.WriteLine("Saving File")

            ' A minimized form is first restored, and DoEvents lets the restore take effect, so
            ' that the saved location and size are the normal bounds.
            If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
            System.Windows.Forms.Application.DoEvents()
            ' Hashtable.Add throws on a duplicate key, so each key must be added only once.
            Dim MyHash As New Hashtable
            MyHash.Add("mode", -1)
            MyHash.Add("symbol", SelectedSymbol)
            MyHash.Add("tickerid", SelectedTicker)
            MyHash.Add("x", Me.Location.X)
            MyHash.Add("y", Me.Location.Y)
            MyHash.Add("h", Me.Size.Height)
            MyHash.Add("w", Me.Size.Width)
            MyHash.Add("userid", Master.mappedUserId)
            MyHash.Add("subid", Master.mappedsubId)
            MyHash.Add("MyType", "Comp")
            MyHash.Add("FontSize", defFontSize)
            MyHash.Add("MKT", Definitions.SelectedMkt)

            Try
                ' The mbo entry records the grouping of whichever book is visible. Any failure
                ' here is caught, and the file is still written without that entry.
                If SuperMDP1.Visible Then
                    MyHash.Add("mbo", SuperMDP1.GrpByOpt)
                Else
                    MyHash.Add("mbo", Mdp1.GrpByOpt)
                End If
            Catch ex As Exception
            End Try

            Master.HashToXML(MyHash, SelectedSymbol & Me.Handle.ToString & ".FQT")
        Catch ex As Exception

        End Try

    End Sub

    ' =============================================================================
    'codewraping 
    ' =============================================================================
    Private Sub frmclint_CodeWrapping(name As String) Handles frmclint.CodeWrapping
        Console.WriteLine(name)
        Try
            ' With Option Compare Text these command matches ignore case. ENDALL saves the layout
            ' before the form closes.
            If name = "ENDALL" Then
                saveMyForm()
                Me.Close()
            End If
            If name = "Minimize" Then Master.MinimizeMe(Me)
            If name = "Restore" Then Master.RestoreMe(Me)
            If name = "ReLoadALL" Then
                Master.BulidHashAtRunTime()
                ' Refreshme reinitialises the book shown: SuperMDP1 by price, Mdp1 by order.
                Refreshme()
            End If
            Try

                ' The sender has already saved the new size, so FontFromSetting only rereads it.
                ' The window that sent the command has isme True, skips the reread, and clears the
                ' flag.
                If name = "A+" Then
                    If isme = False Then
                        Console.WriteLine("A+")
                        FontFromSetting()
                    End If
                    isme = False
                End If
            Catch ex As Exception

            End Try
            Try

                If name = "A-" Then
                    If isme = False Then
                        Console.WriteLine("A-")
                        FontFromSetting()
                    End If
                    isme = False
                End If
            Catch ex As Exception

            End Try


            Try
                ' The five-character prefix test also ignores case.
                If Strings.Left(name, 5) = "CUIDP" Then
                    Console.WriteLine(name)
                End If
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
            End Try
            If isme = False Then
                Try
                    Dim cd() As String = name.Split("@")
                    ' A message with more than two @-separated fields is read as colour parts in
                    ' fields 0 to 2 and a sender id in field 5. When that id equals myid the
                    ' handler returns at once, and isme is not reset.
                    If cd.Length > 2 Then
                        If CInt(cd(5)) = myid Then
                            Return
                        End If
                        Dim mycl = Drawing.Color.FromArgb(0, cd(0), cd(1), cd(2))
                    End If
                Catch ex As Exception

                End Try
            End If
            isme = False

        Catch ex As Exception

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Each button is inserted at index 0, so the last one inserted is leftmost. The final order is
    ''' edit, A-, A+, pin, By Price, then the system buttons.
    ''' </summary>
    Private Sub FrmNewSmallDepth_Load(sender As Object, e As EventArgs) Handles Me.Load

        b.ShowBorder = False
        b.Text = "By Price"

        Me.FormElement.TitleBar.SystemButtons.Children.Insert(0, b)

        c.ShowBorder = False
        c.Image = My.Resources.pinfinal1
        Me.FormElement.TitleBar.SystemButtons.Children.Insert(0, c)

        a.ShowBorder = False
        a.Text = "A+"

        Me.FormElement.TitleBar.SystemButtons.Children.Insert(0, a)

        d.ShowBorder = False
        d.Text = "A-"

        Me.FormElement.TitleBar.SystemButtons.Children.Insert(0, d)

        edit.ShowBorder = False
        edit.Image = My.Resources.Search2
        Me.FormElement.TitleBar.SystemButtons.Children.Insert(0, edit)
        SuperMDP1.BSmode()
        SuperMDP1.HideCon()
        Mdp1.HideCon()
    End Sub
    Dim expandedsymbole As String
    Dim expndtickerid As String

    ''' <summary>
    ''' Called from a worker task in Shown. Invoke re-enters this method on the UI thread and blocks
    ''' the caller until it finishes.
    ''' </summary>
    Sub insilize(symbol As String, ticker As String)
        If Me.InvokeRequired Then
            Me.Invoke(New Definitions.GeneralDelegate4(AddressOf insilize), New Object() {symbol, ticker})
        Else
            SuperMDP1.BSmode()
            expandedsymbole = symbol
            expndtickerid = ticker
            SelectedSymbol = symbol
            SelectedTicker = ticker

            Try
                Try
                    ' TidVsMKT maps the ticker id, as an Integer, to its market. When the map is
                    ' empty TickerMkt keeps its current value. A non-numeric ticker throws, and
                    ' the error is logged by the outer Catch.
                    If Definitions.TidVsMKT.Count > 0 Then
                        Dim myvalye As String = Definitions.TidVsMKT(CInt(ticker))
                        TickerMkt = myvalye
                    End If


                    SelectedSymbol = symbol
                    SelectedTicker = ticker
                    Definitions.SelectedMkt = TickerMkt
                    ' The fly symbol key uses Definitions.SelectedMarket. TickerMkt is restored to the
                    ' looked-up market afterwards.
                    TickerMkt = Definitions.SelectedMarket
                    '
                    Dim tt = Now

                    ' The font is applied both before and after the book is initialised, so the
                    ' saved size is also set on the grids as they stand after Initlize.
                    FontFromSetting()
                    If SuperMDP1.Visible Then
                        SuperMDP1.DepthSymbol = SelectedSymbol
                        SuperMDP1.Initlize2(SelectedSymbol, ticker)
                        ' A zero minimum size lets the docked book shrink with the form.
                        SuperMDP1.MinimumSize = New Size(0, 0)
                        SuperMDP1.BSmode()
                    Else
                        Mdp1.DepthSymbol = SelectedSymbol
                        Mdp1.Initlize(SelectedSymbol, ticker)
                        Mdp1.MinimumSize = New Size(0, 0)
                    End If
                    FontFromSetting()
                    TickerRow41.Initilize(SelectedSymbol, SelectedTicker, False, "")

                    ' The subscription key is symbol@market. The old key is removed only on the
                    ' connected path, and the new one is added on both paths before the old pair
                    ' is replaced.
                    If isConnected Then
                        Definitions.objfrmConnectionManager.RemoveFlySymbol(oldSymb & "@" & OldMKT)
                        Definitions.objfrmConnectionManager.AddFlySymbol(SelectedSymbol & "@" & TickerMkt)
                        Definitions.objfrmConnectionManager.GetWatchlist2(SelectedTicker)
                        oldSymb = SelectedSymbol
                        OldMKT = TickerMkt
                        ' After the key is built, TickerMkt goes back to Definitions.SelectedMkt,
                        ' the market looked up above.
                        TickerMkt = Definitions.SelectedMkt
                    Else

                        Definitions.objfrmConnectionManager.AddFlySymbol(SelectedSymbol & "@" & TickerMkt)
                        oldSymb = SelectedSymbol
                        OldMKT = TickerMkt
                        TickerMkt = Definitions.SelectedMkt
                    End If


                Catch ex As Exception
                    Definitions.Logger("FullQoute - insilize() ", Now, ex.ToString)
                End Try
            Finally
            End Try
        End If

    End Sub



    ''' <summary>
    ''' Set by the code that opens the form, before Shown reads them for the title, the web view and
    ''' insilize.
    ''' </summary>
    Public SelectedSymbol As String
    Public SelectedTicker As String
    Public TickerMkt As String
    Public mysize As System.Drawing.Size


    ''' <summary>
    ''' When True, Shown applies mysize to the form.
    ''' </summary>
    Public calledfromsetting As Boolean = False
    ''' <summary>
    ''' Compared with the sender id in broadcast colour messages, so that the window ignores its own
    ''' messages.
    ''' </summary>
    Public myid As Integer
    Public outCalled As Boolean


    Public userid As String
    Public txtuserid As New System.Windows.Forms.TextBox
    Public subuserid As String
    ''' <summary>
    ''' When GrpByOpt is 1 the by-order book fills the form, otherwise the by-price book stays. The
    ''' connect task and the insilize task run in no set order.
    ''' </summary>
    Private Sub FrmNewSmallDepth_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Me.Text = SelectedSymbol & "@" & TickerMkt
        If GrpByOpt = 1 Then
            SuperMDP1.Visible = False

            Mdp1.Visible = True
            Mdp1.Dock = DockStyle.Fill

        Else

        End If

        ' The web view loads the server's cashmap page for this window's ticker.
        WebBrowser1.Navigate(Definitions.ServerPath & "/component/cashmap.php?tickerId=" & SelectedTicker)
        If calledfromsetting Then
            Me.Size = mysize
        End If

        Task.Factory.StartNew(Sub()
                                  frmclint.MyserverPort = Master.MasterClientPort
                                  frmclint.Connect()
                              End Sub)
        Task.Factory.StartNew(Sub()
                                  insilize(SelectedSymbol, SelectedTicker)
                              End Sub)

    End Sub
    ''' <summary>
    ''' Read once in Shown to choose the book: 1 means by order.
    ''' </summary>
    Public GrpByOpt As Integer
    ''' <summary>
    ''' Font point size, kept between 7 and 14 by the A- and A+ buttons and reread from the saved
    ''' Depth/FontSize setting.
    ''' </summary>
    Public defFontSize As Integer = 8
    ''' <summary>
    ''' By Order removes SuperMDP1 from the form and sets it to Nothing. By Price builds a new
    ''' SuperMDP with the designer settings, where Dock Fill overrides the location, and starts it
    ''' with grouping 0.
    ''' </summary>
    Private Sub b_MouseDown(sender As Object, e As MouseEventArgs) Handles b.MouseDown


        If b.Text = "By Price" Then
            b.Text = "By Order"
            SuperMDP1.Visible = False
            SuperMDP1.disableALL()
            Me.Controls.Remove(SuperMDP1)
            SuperMDP1 = Nothing
            Mdp1.Dock = DockStyle.Fill
            Mdp1.Visible = True
            Mdp1.GrpByOpt = 1
            Mdp1.Initlize(SelectedSymbol, SelectedTicker)
        Else
            b.Text = "By Price"
            Mdp1.Visible = False

            SuperMDP1 = New SuperMDP()

            Me.Controls.Add(SuperMDP1)
            SuperMDP1.Visible = True
            SuperMDP1.Dock = DockStyle.Fill
            SuperMDP1.Location = New System.Drawing.Point(0, 40)

            SuperMDP1.Name = "SuperMDP1"
            SuperMDP1.Size = New System.Drawing.Size(366, 123)
            SuperMDP1.TabIndex = 0
            SuperMDP1.BringToFront()
            SuperMDP1.BSmode()
            SuperMDP1.GrpByOpt = 0
            SuperMDP1.Initlize2(SelectedSymbol, SelectedTicker)
            SuperMDP1.BSmode()
        End If

        ' DoEvents lets the new layout settle before and after the font is reapplied.
        System.Windows.Forms.Application.DoEvents()
        FontFromSetting()
        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' The pin image tracks the TopMost state: pinfinal1 when on top, pinfinal2 when not.
    ''' </summary>
    Private Sub c_MouseDown(sender As Object, e As MouseEventArgs) Handles c.MouseDown
        If Me.TopMost Then
            Me.TopMost = False
            c.Image = My.Resources.pinfinal2
        Else
            Me.TopMost = True
            c.Image = My.Resources.pinfinal1
        End If
    End Sub



    ''' <summary>
    ''' The size is raised by one up to a maximum of 14. From 13 it becomes 14 and the ticker row
    ''' grows to 45, and at 14 the click does nothing. The size is saved before FontFromSetting,
    ''' because that method rereads the saved value.
    ''' </summary>
    Private Sub a_MouseDown(sender As Object, e As MouseEventArgs) Handles a.MouseDown
        Try


            If defFontSize >= 14 Then Return
            defFontSize += 1
            FixSize()
            SaveSetting("TaltaLor", "Depth", "FontSize", defFontSize)
            FontFromSetting()
            isme = True
            Task.Factory.StartNew(Sub()
                                      frmclint.SendData("A+")
                                  End Sub)


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Failures are isolated in groups: an exception in the by-price grids (1 and 2) does not stop
    ''' the by-order grids (3 and 4), and FontFromSetting5 runs after both groups.
    ''' </summary>
    Sub FontFromSetting()

        Try

            FontFromSetting1()
            FontFromSetting2()

        Catch ex As Exception

        End Try
        Try

            FontFromSetting3()
            FontFromSetting4()

        Catch ex As Exception

        End Try
        FontFromSetting5()

    End Sub
    ''' <summary>
    ''' Each FontFromSetting method re-enters itself on the grid's thread when required. It reads
    ''' the saved size, default "8", which is implicitly converted to Integer, and keeps the grid's
    ''' current font family.
    ''' </summary>
    Public Sub FontFromSetting1()

        If SuperMDP1.UltraGrid1.InvokeRequired Then
            SuperMDP1.UltraGrid1.Invoke(New Definitions.GeneralDelegate(AddressOf FontFromSetting1))
        Else

            defFontSize = GetSetting("TaltaLor", "Depth", "FontSize", "8")

            Dim Tsafont As New Font(SuperMDP1.UltraGrid1.Font.FontFamily.Name, defFontSize)
            Try
                SuperMDP1.UltraGrid1.Font = Tsafont
                SuperMDP1.UltraGrid1.DisplayLayout.Bands(0).Columns("Bid").PerformAutoResize()
                SuperMDP1.UltraGrid1.DisplayLayout.Bands(0).Override.HeaderAppearance.FontData.Bold = DefaultableBoolean.True
            Catch ex As Exception

            End Try
        End If
    End Sub
    Public Sub FontFromSetting2()
        If SuperMDP1.UltraGrid2.InvokeRequired Then
            SuperMDP1.UltraGrid2.Invoke(New Definitions.GeneralDelegate(AddressOf FontFromSetting2))
        Else

            defFontSize = GetSetting("TaltaLor", "Depth", "FontSize", "8")

            Dim Tsafont As New Font(SuperMDP1.UltraGrid2.Font.FontFamily.Name, defFontSize)
            Try
                SuperMDP1.UltraGrid2.Font = Tsafont
                SuperMDP1.UltraGrid2.DisplayLayout.Bands(0).Columns("Ask").PerformAutoResize()
                SuperMDP1.UltraGrid2.DisplayLayout.Bands(0).Override.HeaderAppearance.FontData.Bold = DefaultableBoolean.True
            Catch ex As Exception

            End Try
        End If
    End Sub
    Public Sub FontFromSetting3()
        If Mdp1.UltraGrid2.InvokeRequired Then
            Mdp1.UltraGrid2.Invoke(New Definitions.GeneralDelegate(AddressOf FontFromSetting3))
        Else

            defFontSize = GetSetting("TaltaLor", "Depth", "FontSize", "8")

            Dim Tsafont As New Font(Mdp1.UltraGrid2.Font.FontFamily.Name, defFontSize)
            Mdp1.UltraGrid1.DisplayLayout.Bands(0).Override.HeaderAppearance.FontData.Bold = DefaultableBoolean.True

            Try
                Mdp1.UltraGrid2.Font = Tsafont
                Mdp1.UltraGrid2.DisplayLayout.Bands(0).Columns("Ask").PerformAutoResize()
            Catch ex As Exception

            End Try
        End If
    End Sub
    Public Sub FontFromSetting4()
        If Mdp1.UltraGrid1.InvokeRequired Then
            Mdp1.UltraGrid1.Invoke(New Definitions.GeneralDelegate(AddressOf FontFromSetting4))
        Else

            defFontSize = GetSetting("TaltaLor", "Depth", "FontSize", "8")

            Dim Tsafont As New Font(Mdp1.UltraGrid1.Font.FontFamily.Name, defFontSize)
            Mdp1.UltraGrid2.DisplayLayout.Bands(0).Override.HeaderAppearance.FontData.Bold = DefaultableBoolean.True
            Try
                Mdp1.UltraGrid1.Font = Tsafont
                Mdp1.UltraGrid1.DisplayLayout.Bands(0).Columns("Bid").PerformAutoResize()
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Styles the ticker row with SuperMDP1's font family. If that throws, for example when the
    ''' by-price book is Nothing, the Catch uses Mdp1's family and still calls FixSize.
    ''' </summary>
    Public Sub FontFromSetting5()

        If TickerRow41.UltraGrid1.InvokeRequired Then
            TickerRow41.UltraGrid1.Invoke(New Definitions.GeneralDelegate(AddressOf FontFromSetting5))
        Else

            Try
                defFontSize = GetSetting("TaltaLor", "Depth", "FontSize", "8")

                Dim Tsafont As New Font(SuperMDP1.UltraGrid1.Font.FontFamily.Name, defFontSize)
                TickerRow41.UltraGrid1.DisplayLayout.Bands(0).Override.HeaderAppearance.FontData.Bold = DefaultableBoolean.True
                Try
                    TickerRow41.UltraGrid1.Font = Tsafont

                Catch ex As Exception

                End Try
                Try

                    FixSize()
                Catch ex As Exception

                End Try
            Catch ex As Exception
                defFontSize = GetSetting("TaltaLor", "Depth", "FontSize", "8")

                Dim Tsafont As New Font(Mdp1.UltraGrid1.Font.FontFamily.Name, defFontSize)
                Try
                    TickerRow41.UltraGrid1.Font = Tsafont

                Catch ez As Exception

                End Try
                Try

                    FixSize()
                Catch ex2 As Exception

                End Try
            End Try

        End If

    End Sub

    ''' <summary>
    ''' The size is lowered by one down to a minimum of 7, so 8 becomes 7 and at 7 the click does
    ''' nothing. FixALL runs only while the by-price book exists.
    ''' </summary>
    Private Sub d_MouseDown(sender As Object, e As MouseEventArgs) Handles d.MouseDown
        Try
            If defFontSize <= 7 Then Return
            defFontSize -= 1
            FixSize()
            SaveSetting("TaltaLor", "Depth", "FontSize", defFontSize)
            FontFromSetting()
            isme = True
            Task.Factory.StartNew(Sub()
                                      frmclint.SendData("A-")
                                  End Sub)

        Catch ex As Exception

        End Try


        If SuperMDP1 IsNot Nothing Then SuperMDP1.FixALL()

    End Sub
    ''' <summary>
    ''' Makes the title bar bold at the current size. The ticker row is 45 pixels high at size 13 or
    ''' 14 and 40 below that.
    ''' </summary>
    Sub FixSize()

        Try
            Me.FormElement.TitleBar.Font = New System.Drawing.Font(SuperMDP1.UltraGrid1.Font.FontFamily.Name, Me.defFontSize, FontStyle.Bold)
        Catch ex As Exception
        End Try

        Select Case defFontSize
            Case Is >= 13
                TickerRow41.Height = 45
            Case Else
                TickerRow41.Height = 40
        End Select


    End Sub

    ''' <summary>
    ''' The button stays disabled while the modal dialog is open, and since exceptions are swallowed
    ''' it is always re-enabled. On OK the web view uses the global Definitions.SelectedTickerId,
    ''' not this window's SelectedTicker.
    ''' </summary>
    Private Sub edit_Click(sender As Object, e As EventArgs) Handles edit.Click
        edit.Enabled = False
        Try
            Dim config As New frmOpenChart
            config.TopMost = True

            If config.ShowDialog = Windows.Forms.DialogResult.OK Then
                WebBrowser1.Navigate(Definitions.ServerPath & "/component/cashmap.php?tickerId=" & Definitions.SelectedTickerId)
            End If
        Catch ex As Exception

        End Try
        edit.Enabled = True
    End Sub
End Class
End Namespace
