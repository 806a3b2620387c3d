Option Compare Text

Imports System.IO
Imports System.ComponentModel
Imports System.ServiceModel
Imports CybenixTrader.ZAGJSON
Imports System.Globalization
Imports System.Resources

Imports Newtonsoft.Json
Imports Infragistics.Win.UltraWinGrid
Imports ZalriVio
Imports System.Threading
Imports CybenixTrader.DataBinding

Namespace CYBENIX
Partial Public Class LineWatchlist
    Inherits System.Windows.Forms.UserControl

    Public ImageUp As New Bitmap(My.Resources.Up2)
    Public ImageDown As New Bitmap(My.Resources.Down2)
    Public ImageUpi As New Bitmap(My.Resources.ImageUpI)
    Public ImageDowni As New Bitmap(My.Resources.ImageDownI)
    Public ImageEqual As New Bitmap(My.Resources.Equal2)
    Public LoadingImage As New Bitmap(My.Resources.wait)
    Public LangImage As New Bitmap(My.Resources.Arabiccopy)
    Public WLHash As New Hashtable
    Dim lastactivity As Double = DateAndTime.Timer
    Private ActRow As New Action(Of RowData)(AddressOf ActionProcessRow)
    Public WithEvents MostActiveTickers As New System.Timers.Timer(180000)
    Public DockedWatchlistLoadedLoaded As Boolean = False
    Dim ColOrderTable As New System.Data.DataTable("ColOrder")
    Public WatchlistDocked As Boolean = True
    Public IsMarket As Boolean = False
    Public isWebWatchlist As Boolean = False
    Public isCustomeWatchlist As Boolean = False
    Public MarketName As String = ""
    Dim RefreshRequest As Boolean = False
    Public WidthArr(19) As String
    Public ItemsArr(19) As String
    Public XX As Boolean = True ' we call function fill hid_show when =true
    Private SI As Boolean = True 'Spreed indicator
    Public WlLang As Integer = 0
    Public Q As New Queue()
    Dim Q2 As New Queue(Of NewQ)()
    Public Q1 As New clsQueue
    Public Customized As Boolean = False
    Public SetClass As New WLSET()
    Public LightWL As Boolean = True
    Public HeadersDone As Boolean = False
    Public SetClassMkt As New WLSETMKT()
    Dim WLTickers As New Hashtable
    Public WLDT2 As New BindingList(Of ZalriVio.Watchlist)
    Public isRALMETEC As Boolean = False
    Public mycolorName As String = "Watchlist Broadcast Color (None)"
    Public mycolorindex As Integer = 0
    Public myhash As New Hashtable
    Public IsIndicesWL As Boolean = False
    Public isLoadingFromFiles As Boolean = False
    Private StartAfter As Integer = 2000
    Dim isListFilled As Boolean = False
    Public AppliedTemplate As String = "0"
    Dim changedfromme As Boolean = False
    Public FullyLoaded As Boolean = False
    Dim lastTime As DateTime = Now
    Dim checktime As DateTime = Now
    Dim pair As New ConcurrentExclusiveSchedulerPair()
    Dim MKTasks As New TaskFactory(pair.ExclusiveScheduler)
    Dim IsGroup As Boolean = False
    Dim isCashWorking As Boolean = False
    Dim iscustomized As Boolean = False
    Dim MSGDisplayed As Boolean = False
    Public isSorting As Boolean = False
    Dim indicateToHideSec As Boolean = False
    Dim HiddenArr As New ArrayList
    Dim objTbl As New DsNorvaRel.DtTickersDataTable
    Public MyWatchlist As New BindingList(Of ZalriVio.Watchlist)
    Public Insymbols As New Hashtable
    Public TidVsSymbol1 As New Hashtable
    Dim pairWL As New ConcurrentExclusiveSchedulerPair()
    Dim WLTasks As New TaskFactory(pairWL.ExclusiveScheduler)
    Dim FinishedReceivingWatchlistsymbols As Boolean = False

    Private Sub HighLowOpt_Click(sender As Object, e As System.EventArgs) Handles HighLowOption.Click
        Try
            Dim fs1 As FileStream = New FileStream("SHL.txt", FileMode.OpenOrCreate)
            Dim t1 As StreamWriter = New StreamWriter(fs1)
            If HighLowOption.Checked = True Then
                HighLowOption.Checked = False
                WlGrid.DisplayLayout.Bands(0).Columns(5).Hidden = True
                WlGrid.DisplayLayout.Bands(0).Columns(6).Hidden = True
                Width = Width - 100
                t1.Write(0)
                t1.Flush()
                t1.Close()
            ElseIf HighLowOption.Checked = False Then
                HighLowOption.Checked = True
                WlGrid.DisplayLayout.Bands(0).Columns(5).Hidden = False
                WlGrid.DisplayLayout.Bands(0).Columns(6).Hidden = False
                WlGrid.DisplayLayout.Bands(0).Columns(5).Width = 50
                WlGrid.DisplayLayout.Bands(0).Columns(6).Width = 50
                Width = Width + 100
                t1.Write(1)
                t1.Flush()
                t1.Close()
            End If
        Catch fileEx As FileNotFoundException
        Catch Ex As Exception

        End Try
    End Sub
    Private Sub RestByClass()
        Try
            If Q2.Count = 0 Then Return
            Recheck_Ctr += 1
            For i As Integer = 1 To Q2.Count
                Dim nq = Q2.Peek
                Dim nam = nq.Cell.Column.Key
                Dim c = nq.Cell
                If (Now - nq.Time).Seconds > 0 Then
                    Q2.Dequeue()
                    Select Case c.Column.Key.ToLower
                        Case "last"
                            c.Appearance.Reset()
                            c.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                        Case "percent", "change"
                            If c.Value > 0 Then
                                c.Appearance.ForeColor = System.Drawing.Color.Green
                                c.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                            ElseIf c.Value < 0 Then
                                c.Appearance.ForeColor = System.Drawing.Color.Red
                                c.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                            Else
                                c.Appearance.ForeColor = System.Drawing.Color.Blue
                                c.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                            End If
                        Case Else
                            c.Appearance.Reset()
                    End Select
                    Try
                        If nam = "Bid" Or nam = "Ask" Or nam = "BidVolume" Or nam = "AskVolume" Then
                            If Master.WLtemplateDefault.IsBidAskHaveDiffrentColor Then
                                Select Case nam
                                    Case "Bid"
                                        c.Appearance.BackColor = Master.WLtemplateDefault.PBidBackColor
                                    Case "BidVolume"
                                        c.Appearance.BackColor = Master.WLtemplateDefault.PBidVolBackColor
                                    Case "Ask"
                                        c.Appearance.BackColor = Master.WLtemplateDefault.PAskBackColor
                                    Case "AskVolume"
                                        c.Appearance.BackColor = Master.WLtemplateDefault.PAskVolBackColor
                                End Select
                            Else
                                c.Appearance.BackColor = c.Row.Cells("Symbol").Appearance.BackColor
                            End If
                        Else
                            c.Appearance.BackColor = c.Row.Cells("Symbol").Appearance.BackColor
                        End If
                    Catch ex As Exception
                    End Try
                Else
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub
    Private Sub MenStrp_Opening(sender As Object, e As CancelEventArgs) Handles MenStrp.Opening
        If MarketName = "My Web Watchlist" Or MarketName = "" Or isCustomeWatchlist Then
            MenStrp.Items("EditMyWatchlistToolStripMenuItem").Visible = True
            RemoveOpt.Visible = False
        Else
            MenStrp.Items("EditMyWatchlistToolStripMenuItem").Visible = False
            RemoveOpt.Visible = False
        End If

        If Master.Lang = 0 Then
            ToolStripMenuItem4.Text = "Market Heat Map   ( " & MarketName & " )"
        Else
            ToolStripMenuItem4.Text = "خارطة السوق الحرارية   ( " & MarketName & " )"
        End If
        MenStrp.Items("mktopt").Visible = True
        MenStrp.Items("PreviousTradesOpt").Visible = True
        If WlGrid.Selected.Rows(0).Cells(17).Value < 0 Then
            MenStrp.Items("mktopt").Visible = False
            MenStrp.Items("PreviousTradesOpt").Visible = False
        End If

        If IsIndicesWL Then
            ShowVolumeValueToolStripMenuItem.Visible = True
        Else
            ShowVolumeValueToolStripMenuItem.Visible = False

        End If
        If WatchlistDocked Then
            HighLowOption.Visible = True
        Else
            HighLowOption.Visible = False
        End If

    End Sub

    Private Sub BuyOpt_Click(sender As Object, e As EventArgs) Handles BuyOpt.Click
        With Cticker
            RaiseEvent BuyEvent(.SymbolName, .TickerID)
        End With
    End Sub
    Private Sub SellOpt_Click(sender As Object, e As EventArgs) Handles SellOpt.Click
        With Cticker
            RaiseEvent SellEvent(.SymbolName, .TickerID)
        End With
    End Sub
    Private Sub MktOpt_Click(sender As Object, e As EventArgs) Handles MktOpt.Click
        SaveSetting("CybenixTrader", "Depth", "State", "2")
        SaveSetting("CybenixTrader", "CybenixQ", "Mode", "2")
        Application.DoEvents()
        With Cticker
            Master.LastCalledTickerRow.Tid = .TickerID
            Master.LastCalledTickerRow.Last = .last
            Master.LastCalledTickerRow.ask = .ask
            Master.LastCalledTickerRow.bid = .bid
            Master.LastCalledTickerRow.ch = .ch
            Master.LastCalledTickerRow.per = .per
            Master.LastCalledTickerRow.vol = .vol
            Master.LastCalledTickerRow.Trades = .trades
            RaiseEvent MarketDepthEvent(.SymbolName, .TickerID)
        End With


    End Sub
    Private Sub ChartOpt_Click(sender As Object, e As EventArgs) Handles ChartOpt.Click
        With Cticker
            RaiseEvent ChartEvent(.SymbolName, .TickerID)
        End With
    End Sub
    Private Sub PreviousTradesOpt_Click(sender As Object, e As EventArgs) Handles PreviousTradesOpt.Click
        With Cticker
            Master.LastCalledTickerRow.Tid = .TickerID
            Master.LastCalledTickerRow.Last = .last
            Master.LastCalledTickerRow.ask = .ask
            Master.LastCalledTickerRow.bid = .bid
            Master.LastCalledTickerRow.ch = .ch
            Master.LastCalledTickerRow.per = .per
            Master.LastCalledTickerRow.vol = .vol
            Master.LastCalledTickerRow.Trades = .trades

            RaiseEvent PreTradesEvent(.SymbolName, .TickerID)
        End With
    End Sub
    Private Sub RemoveOpt_Click(sender As Object, e As EventArgs) Handles RemoveOpt.Click
        If isCustomeWatchlist = False Then
            Dim sy As New ArrayList
            sy.Add(Cticker.SymbolName)
            RemoveSymbolFromWatchlist(sy)
            Dim MainForm As frmNewMaster3 = My.Application.OpenForms(My.Forms.frmNewMaster3.Name)
            If WatchlistDocked Then

                For Each i As Form In MainForm.MdiChildren
                    If i.Text = "My Web Watchlist" Then
                        Dim frm As FrmNewWatchlist = i
                        frm.WatchList1.RemoveSymbolFromWatchlist(sy)
                    End If
                Next
            Else
                MainForm.WatchList1.RemoveSymbolFromWatchlist(sy)
            End If

            MainForm.removeFromWeb(sy)

        Else
            Dim tidxx As String = Cticker.TickerID
            Dim frmcus As New frmCustomeWatchlist
            frmcus.loadfrmText(MarketName)
            frmcus.removeTid(tidxx)
            frmcus.savwWL(MarketName)
        End If

    End Sub


    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
    End Sub

    Public Sub ChanLang(ByVal LangID As Integer)
        Try
            If LangID = 0 Then
                Me.CboShow.Items.Clear()
                Me.CboHide.Items.Clear()
                WlLang = 0
                RenameEngColumns()
                FillHide_Show()
            Else

                WlLang = 1
                Me.RenameColumns()
                Fill_arabic_Hide()
                Fill_Arabic_Show()

            End If
            If Me.CboHide.Items.Count <> 0 Then
                Me.CboHide.Text = Me.CboHide.Items.Item(0)
            End If


            If Me.CboShow.Items.Count <> 0 Then
                Me.CboShow.Text = Me.CboShow.Items.Item(0)
            End If
        Catch ex As Exception

        End Try
        WlGrid.DisplayLayout.UseFixedHeaders = False

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ChanLang(0)
    End Sub
    Sub New()

        If Master.Lang = 1 Then
            InitializeComponent()
            ApplyLocale("ar-JO")
        Else
            InitializeComponent()
        End If
        Me.WlGrid.DisplayLayout.Bands(0).ColHeadersVisible = False
        Try
            If (Master.UserType = "broker") Then
                Me.CreditRiskToolStripMenuItem.Visible = False
                Me.BusinessRiskToolStripMenuItem.Visible = False
                Me.ShariaaRatingToolStripMenuItem.Visible = False
            End If
            If Not (Master.isLogedToCybenix) Then
                Me.CreditRiskToolStripMenuItem.Visible = False
                Me.BusinessRiskToolStripMenuItem.Visible = False
                Me.ShariaaRatingToolStripMenuItem.Visible = False
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ApplyLocaleToControl(ByVal ctl As System.Windows.Forms.Control, ByVal component_resource_manager As System.ComponentModel.ComponentResourceManager, ByVal culture_info As System.Globalization.CultureInfo)
        ' Translate the control itself.
        component_resource_manager.ApplyResources(ctl, ctl.Name, culture_info)

        ' Translate the control's children.
        If TypeOf ctl Is MenuStrip Then
            Dim main_menu As MenuStrip = DirectCast(ctl, MenuStrip)
            For Each item As ToolStripMenuItem In main_menu.Items
                ApplyLocaleToToolStripItem(item, component_resource_manager, culture_info)
            Next item
        Else
            For Each child As Control In ctl.Controls
                ApplyLocaleToControl(child, component_resource_manager, culture_info)
            Next child
        End If
        For Each ctxitems In MenStrp.Items
            If Not TypeOf ctxitems Is ToolStripSeparator Then _
                ApplyLocaleToContextToolStripItem(ctxitems, component_resource_manager, culture_info)
        Next
    End Sub

    Private Sub ApplyLocaleToToolStripItem(ByVal item As System.Windows.Forms.ToolStripItem, ByVal component_resource_manager As System.ComponentModel.ComponentResourceManager, ByVal culture_info As System.Globalization.CultureInfo)
        ' Translate the control itself.
        component_resource_manager.ApplyResources(item, item.Name, culture_info)

        ' Translate the subitem's children.
        If TypeOf item Is ToolStripMenuItem Then
            Dim menu_item As ToolStripMenuItem = DirectCast(item, ToolStripMenuItem)
            For Each sub_item As ToolStripItem In menu_item.DropDownItems
                ApplyLocaleToToolStripItem(sub_item, component_resource_manager, culture_info)
            Next sub_item
        End If
    End Sub
    Private Sub ApplyLocaleToContextToolStripItem(ByVal item As Object, ByVal component_resource_manager As System.ComponentModel.ComponentResourceManager, ByVal culture_info As System.Globalization.CultureInfo)
        Try
            ' Translate the control itself.
            component_resource_manager.ApplyResources(item, CStr(item.Name), culture_info)

            ' Translate the subitem's children.
            If TypeOf item Is ToolStripMenuItem Then
                Dim menu_item As ToolStripMenuItem = DirectCast(item, ToolStripMenuItem)
                For Each sub_item In menu_item.DropDownItems
                    If Not TypeOf sub_item Is ToolStripSeparator Then _
               ApplyLocaleToContextToolStripItem(sub_item, component_resource_manager, culture_info)
                Next sub_item
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

#Region " Event Handlers Section "
    Private Sub CboWl_SelectedIndexChanged(sender As Object, e As EventArgs)
        Try
            If HeadersDone Then
                RemoveHandler Master.objfrmConnectionManager.WatchlistData, AddressOf ExtraWL
                RemoveHandler Master.objfrmConnectionManager.watchlistMsg, AddressOf WatchlistMsgHnadler
                Try
                    If isCustomeWatchlist = False Then
                        Master.objfrmConnectionManager.RemoveMkt(MarketName, False)
                    Else
                        Master.objfrmConnectionManager.RemoveMkt(MarketName, False)
                    End If
                    isWebWatchlist = False
                    IsMarket = False
                    isCustomeWatchlist = False
                Catch ex As Exception

                End Try
                Me.Insymbols.Clear()
                Me.TidVsSymbol1.Clear()

                HighLowOption.Checked = False

                changedfromme = True

                AppliedTemplate = "0"
                Master.CallRefilctTemplateToAllWL(Master.WLUserTemplate)
            End If
        Catch ex As Exception
            Master.log.Error("Issue in Mini Watchlist :" & ex.ToString)
        End Try

    End Sub
#End Region

#Region " Populate DataSet "
    Private Sub PopulateWatchlistDataSet()
        PopulateMarketDataSet3(MarketName)
        FormatMyWatchlist()
    End Sub
#End Region

End Class
End Namespace
