''' <summary>
''' What MeldeTo's depth and quote windows share (frmSuperMarketDepth, FrmNewTabbedDepth, frmFullQutes,
''' TimeAndSales2): the symbol the caller sets, a top panel with the symbol box and the client number,
''' the quote row, the depth by price (SuperMDP1) or by order (Mdp1), and the saved-window file that
''' LoadFile@ restores (Master.HashToXML, read back by frmstart and Master.Main).
''' </summary>
Public Class QuoteWindow
    Inherits System.Windows.Forms.Form

    Public outCalled As Boolean
    Public SelectedSymbol As String = ""
    Public SelectedTicker As String = ""
    Public TickerMkt As String = ""
    Public userid As String
    Public subuserid As String
    Public mysize As System.Drawing.Size
    Public calledfromsetting As Boolean = False
    Public GrpByOpt As Integer
    Public defFontSize As Integer = 8
    ''' <summary>Saved window mode: -1 depth window, 0 full quote, 1 depth, 2 time and sales.</summary>
    Protected SaveMode As Integer = -1

    Public WithEvents Panel5 As New System.Windows.Forms.Panel
    Public WithEvents cbSymbols As New System.Windows.Forms.ComboBox
    Public txtuserid As New System.Windows.Forms.TextBox
    Friend WithEvents TickerRow41 As New TickerRow4
    Friend WithEvents SuperMDP1 As New SuperMDP
    Friend WithEvents Mdp1 As New MDP
    Dim WithEvents frmclint As New RemotingEvents.Client.Form1

    Public Sub New()
        Size = New Size(520, 420)
        Panel5.Dock = DockStyle.Top
        Panel5.Height = 28
        cbSymbols.Location = New Point(4, 3)
        cbSymbols.Width = 140
        txtuserid.Location = New Point(150, 3)
        txtuserid.Width = 90
        Panel5.Controls.AddRange(New Control() {cbSymbols, txtuserid})
        TickerRow41.Dock = DockStyle.Top
        TickerRow41.Height = 40
        SuperMDP1.Dock = DockStyle.Fill
        Mdp1.Dock = DockStyle.Fill
        Mdp1.Visible = False
        Controls.Add(SuperMDP1)
        Controls.Add(Mdp1)
        Controls.Add(TickerRow41)
        Controls.Add(Panel5)
    End Sub

    ''' <summary>Fills the quote row and the depth for SelectedSymbol/SelectedTicker and subscribes to the feed.</summary>
    Public Overridable Sub ShowSymbol()
        ' The map's keys are upper case (ReadMemoryMappedTickers), whatever case the symbol is typed in.
        If SelectedTicker = "" AndAlso SelectedSymbol <> "" AndAlso Master.SymbolAtMarketVsTickerID.ContainsKey(UCase(SelectedSymbol & "@" & Definitions.SelectedMkt)) Then
            SelectedTicker = Master.SymbolAtMarketVsTickerID(UCase(SelectedSymbol & "@" & Definitions.SelectedMkt))
        End If
        If TickerMkt = "" AndAlso Definitions.TidVsMKT.ContainsKey(CInt(Val(SelectedTicker))) Then TickerMkt = Definitions.TidVsMKT(CInt(Val(SelectedTicker)))
        Text = SelectedSymbol & "@" & TickerMkt
        cbSymbols.Text = SelectedSymbol
        Try
            TickerRow41.Initilize(SelectedSymbol, SelectedTicker, False, TickerMkt)
            If GrpByOpt = 1 Then
                SuperMDP1.Visible = False
                Mdp1.Visible = True
                Mdp1.GrpByOpt = 1
                Mdp1.DepthSymbol = SelectedSymbol
                Mdp1.Initlize(SelectedSymbol, SelectedTicker)
            ElseIf SuperMDP1.Visible OrElse TypeOf SuperMDP1.Parent Is TabPage Then ' on a tab page it is hidden while another tab is shown
                SuperMDP1.GrpByOpt = 0
                SuperMDP1.DepthSymbol = SelectedSymbol
                SuperMDP1.Initlize(SelectedSymbol, SelectedTicker)
            End If
            Definitions.objfrmConnectionManager.AddFlySymbol(SelectedSymbol & "@" & TickerMkt)
            Definitions.objfrmConnectionManager.GetWatchlist2(SelectedTicker)
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub QuoteWindow_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If calledfromsetting AndAlso mysize.Width > 0 AndAlso mysize.Height > 0 Then Size = mysize
        ShowSymbol()
        Task.Factory.StartNew(Sub()
                                  frmclint.MyserverPort = Master.MasterClientPort
                                  frmclint.Connect()
                              End Sub)
    End Sub

    ''' <summary>015's ENDALL (sent as it closes) saves the window for LoadFile@ and closes it, as FrmNewSmallDepth does.</summary>
    Private Sub frmclint_CodeWrapping(name As String) Handles frmclint.CodeWrapping
        If name <> "ENDALL" Then Return
        BeginInvoke(Sub()
                        saveMyForm()
                        Close()
                    End Sub)
    End Sub

    ''' <summary>Each order list that 015 publishes (after its orders poll) marks the own orders again, as after the first book.</summary>
    Private Sub frmclint_OrdersArrived(Orderdata As ComponentModel.BindingList(Of ZalriVio.Orders)) Handles frmclint.OrdersArrived
        BeginInvoke(New MethodInvoker(AddressOf SuperMDP1_getAllOrder))
    End Sub

    ''' <summary>After the first book: the user's own orders of the symbol, from 015's data service, mark their price levels.</summary>
    Private Sub SuperMDP1_getAllOrder() Handles SuperMDP1.getAllOrder
        Try
            Master.myorder = ZalriVio.Serializer.DeserializeOrders(Definitions.CybenixServiceObj.GetData(SelectedSymbol, Master.mappeduserid))
            SuperMDP1.getAllordersShares()
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>A trade from the depth opens 015's order console at the chosen price and volume ("1" buys).</summary>
    Private Sub Depth_DepthToBuy(Price As Double, Volume As Double) Handles SuperMDP1.DepthToBuy, Mdp1.DepthToBuy
        Try
            Definitions.CybenixServiceObj.TradeExt(SelectedSymbol, SelectedTicker, Master.mappeduserid, "1", Price, Volume)
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub Depth_DepthToSell(Price As Double, Volume As Double) Handles SuperMDP1.DepthToSell, Mdp1.DepthToSell
        Try
            Definitions.CybenixServiceObj.TradeExt(SelectedSymbol, SelectedTicker, Master.mappeduserid, "2", Price, Volume)
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>Picking another symbol in the box shows it in this window; one not in the symbol map on the window's market leaves it on its own.</summary>
    Private Sub cbSymbols_KeyDown(sender As Object, e As KeyEventArgs) Handles cbSymbols.KeyDown
        If e.KeyCode <> Keys.Enter Then Return
        If Not Master.SymbolAtMarketVsTickerID.ContainsKey(UCase(cbSymbols.Text.Split("@"c)(0) & "@" & Definitions.SelectedMkt)) Then cbSymbols.Text = SelectedSymbol : Return
        SelectedSymbol = cbSymbols.Text.Split("@"c)(0)
        SelectedTicker = ""
        TickerMkt = ""
        ShowSymbol()
    End Sub

    ''' <summary>Writes the window to a file that LoadFile@ opens again (same keys as FrmNewSmallDepth.saveMyForm).</summary>
    Public Sub saveMyForm()
        Try
            If WindowState = FormWindowState.Minimized Then WindowState = FormWindowState.Normal
            Dim MyHash As New Hashtable
            MyHash.Add("mode", SaveMode)
            MyHash.Add("symbol", SelectedSymbol)
            MyHash.Add("tickerid", SelectedTicker)
            MyHash.Add("x", Location.X)
            MyHash.Add("y", Location.Y)
            MyHash.Add("h", Size.Height)
            MyHash.Add("w", Size.Width)
            MyHash.Add("color", Panel5.BackColor.ToArgb)
            MyHash.Add("colorname", Panel5.BackColor.Name)
            MyHash.Add("userid", Master.mappeduserid)
            MyHash.Add("subid", Master.mappedsubid)
            MyHash.Add("MKT", TickerMkt)
            MyHash.Add("mbo", GrpByOpt)
            MyHash.Add("scmode", If(TickerRow41.Visible, 1, 0))
            Master.HashToXML(MyHash, SelectedSymbol & Handle.ToString & ".FQT")
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub QuoteWindow_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            frmclint.Close()
            Definitions.objfrmConnectionManager.RemoveFlySymbol(SelectedSymbol & "@" & TickerMkt)
        Catch ex As Exception
        End Try
    End Sub
End Class
