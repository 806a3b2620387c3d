' Shows the signed-in user's cash balances, portfolio holdings and a market status grid with a
' per-market change chart, all on one form. On load it subscribes to the Cashready and
' PortfolioReady events of Master.objMasterAPIConnection and then calls GetUserInfo; replies that
' arrive on another thread are marshalled onto the UI thread through Invoke, where each grid is
' bound and formatted. Market status is copied from Master.MarketStatusDs1 into
' TriggersShared.MarketStatusDs, and table 1 of that set is bound before ResetFields and
' CreateChart run. Each timer tick starts a thread that downloads fresh market XML and rebinds the
' grid. TriggersShared.MarketDataFilledFlag is set to 1 after a successful parse and to 0 after
' any failure.
Option Compare Text
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinChart
Imports Infragistics.Win

Namespace CYBENIX
Public Class FrmMktInfo
    ''' <summary>
    ''' Groups the event arguments into one object, because GeneralDelegate3 passes a single
    ''' parameter through Control.Invoke.
    ''' </summary>
    Public Structure CashDataStructure
        Dim id As String
        Dim name As String
        Dim ds As DsObjects.DtCashNewDataTable
    End Structure
    ''' <summary>
    ''' Does the same job for portfolio replies, which InvokedData2 unpacks.
    ''' </summary>
    Structure PortfolioDataStructure
        Dim id As String
        Dim name As String
        Dim ds As DsObjects.DtNewPortfDataTable
    End Structure

    ''' <summary>
    ''' Holds the single form that View_form hands out.
    ''' </summary>
    Public Shared X As FrmMktInfo
    ''' <summary>
    ''' Get builds a new form when X is Nothing or already disposed, so a closed form is never
    ''' returned. Set stores whatever instance it is given.
    ''' </summary>
    Public Shared Property View_form() As FrmMktInfo
        Get
            If (X Is Nothing OrElse X.IsDisposed) Then
                X = New FrmMktInfo
            End If

            Return X
        End Get
        Set(ByVal value As FrmMktInfo)
            X = value
        End Set
    End Property
    ''' <summary>
    ''' Carries the raw server reply from the worker-thread pass of ChangeMarketStatusData to its
    ''' UI-thread pass.
    ''' </summary>
    Private Res As String
    Private Sub ChangeMarketStatusData()
        ' The timer thread fetches the reply into the Res field and re-enters through Invoke, so
        ' only the XML parse below runs on the UI thread.
        If Me.InvokeRequired = True Then
            Try
                ' If the download or the Invoke throws, the flag drops to 0 and the grid keeps
                ' whatever it showed before.
                Res = Master.GetHTMLPage(TriggersShared.MyServerPath & "api_market_detail.php?type=xml", False, "", 0, "", "", "")
                Me.Invoke(New Definitions.GeneralDelegate(AddressOf ChangeMarketStatusData))
            Catch ex As Exception
                TriggersShared.MarketDataFilledFlag = 0
                Exit Sub
            End Try
        Else
            Try
                ' CheckDs parses the file first, so malformed XML throws before MarketStatusDs is
                ' cleared and the old data survives.
                System.IO.File.WriteAllText("NewMarketData.xml", Res)
                Dim CheckDs As New DataSet
                CheckDs.ReadXml("NewMarketData.xml")
                TriggersShared.MarketStatusDs.Clear()
                TriggersShared.MarketStatusDs.ReadXml("NewMarketData.xml")
                TriggersShared.MarketDataFilledFlag = 1
            Catch ex As Exception
                TriggersShared.MarketDataFilledFlag = 0
                Exit Sub
            End Try

            ' A data set without a second table is left unbound.
            If TriggersShared.MarketStatusDs.Tables.Count < 2 Then Exit Sub

            ' Binds through DataMember by table name, whereas MarketMainInfo_Load binds table 1
            ' directly. CreateChart is not called here, so the chart keeps its values from load.
            MarketsStatusGrid.DataSource = TriggersShared.MarketStatusDs
            MarketsStatusGrid.DataMember = TriggersShared.MarketStatusDs.Tables(1).TableName
            MarketsStatusGrid.DataBind()
            ResetFields()
        End If

    End Sub

    ''' <summary>
    ''' These flags make grid formatting and translation run once, on the first data that comes
    ''' through Invoke. FrmMktInfo_Load sets both back to False.
    ''' </summary>
    Private CashLoaded As Boolean
    Private PortfolioLoaded As Boolean
    Private NumberOfAvailForTrade As Integer
    Private Selected_Row As UltraGridRow
    Private CashDT As New DataTable
    Private PortfolioDT As New DataTable("Portfolio")
    ''' <summary>
    ''' Handles Cashready. From a worker thread it packs the arguments and invokes InvokedData,
    ''' which also formats the grid on first load. On the UI thread it only sets DataSource, so that
    ''' path does no formatting.
    ''' </summary>
    Private Sub CashData(ByVal UserId As String, ByVal username As String, ByVal Dt As DsObjects.DtCashNewDataTable)
        If CashDG.InvokeRequired Then
            Dim PDS As CashDataStructure
            PDS.id = UserId
            PDS.name = username
            PDS.ds = Dt
            CashDG.Invoke(New Definitions.GeneralDelegate3(AddressOf InvokedData), PDS)
        Else
            CashDG.DataSource = Dt
        End If
    End Sub
    Private Sub InvokedData(ByVal Obj As Object)
        Dim Data = Obj
        Dim arg As CashDataStructure = CType(Data, CashDataStructure)
        Dim UserId = arg.id
        Dim username = arg.name
        Dim Dt = arg.ds
        CashDG.DataSource = Dt
        ' FormatCashGrid writes English captions, so the Arabic captions must be applied after it
        ' or they would be overwritten.
        If CashLoaded = False Then
            FormatCashGrid()
            If Master.Lang = 1 Then ChaangeLanguage(1)
            CashLoaded = True
        End If

    End Sub
    Private Sub InvokedData2(ByVal Obj As Object)

        Dim Data = Obj
        Dim arg As PortfolioDataStructure = CType(Data, PortfolioDataStructure)
        Dim UserId = arg.id
        Dim username = arg.name
        Dim dt = arg.ds
        PortfolioDG.DataSource = dt
        ' Follows the same first-load order as InvokedData: English formatting first, then
        ' translation.
        If PortfolioLoaded = False Then
            FormatPortfolioGrid()
            If Master.Lang = 1 Then ChaangeLanguage(1)
            PortfolioLoaded = True
        End If
    End Sub
    ''' <summary>
    ''' Handles PortfolioReady. The name is taken from Master.UserName because the event supplies no
    ''' name.
    ''' </summary>
    Private Sub PortfolioData(userid As String, dt As DsObjects.DtNewPortfDataTable)
        If PortfolioDG.InvokeRequired Then
            Dim PDS As PortfolioDataStructure
            PDS.id = userid
            PDS.name = Master.UserName
            PDS.ds = dt
            ' The call goes through CashDG, which works because both grids live on the form's one
            ' UI thread.
            CashDG.Invoke(New Definitions.GeneralDelegate3(AddressOf InvokedData2), PDS)
        Else
            PortfolioDG.DataSource = dt
        End If
    End Sub
    ''' <summary>
    ''' Runs after closing has finished, disposing the form and forcing a collection.
    ''' </summary>
    Private Sub FrmMktInfo_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
        GC.Collect()
    End Sub
    ''' <summary>
    ''' Unhooks both API events so the connection stops calling into a form that is going away.
    ''' </summary>
    Private Sub FrmMktInfo_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        RemoveHandler Master.objMasterAPIConnection.Cashready, AddressOf CashData
        RemoveHandler Master.objMasterAPIConnection.PortfolioReady, AddressOf PortfolioData
    End Sub
    ''' <summary>
    ''' The handlers are added before GetUserInfo so its replies are caught. The market grid is then
    ''' filled, and translation runs last over whatever columns exist by then.
    ''' </summary>
    Private Sub FrmMktInfo_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        CashLoaded = False
        PortfolioLoaded = False
        AddHandler Master.objMasterAPIConnection.Cashready, AddressOf CashData
        AddHandler Master.objMasterAPIConnection.PortfolioReady, AddressOf PortfolioData
        Master.objMasterAPIConnection.GetUserInfo(Master.tmpUserID, False)

        MarketMainInfo_Load()
        If Master.Lang = 1 Then
            ChaangeLanguage(1)
        End If
    End Sub
    ''' <summary>
    ''' Id is a string compared with 1: "1" selects Arabic captions and any other value selects
    ''' English. On Error Resume Next lets the remaining lines run when a grid has no band or fewer
    ''' columns yet, for example before cash or portfolio data has arrived.
    ''' </summary>
    Public Sub ChaangeLanguage(ByVal Id As String)
        On Error Resume Next
        If Id = 1 Then
            MktGroupbox.Text = "الحالة"
            UltraGroupBox4.Text = "المحفظة"
            UltraGroupBox3.Text = "حساب النقد والاصول"
            With CashDG.DisplayLayout.Bands(0)
                .Columns(0).Header.Caption = "الرقم"
                .Columns(1).Header.Caption = "العملة"
                .Columns(2).Header.Caption = "الرصيد المتوفر"
                .Columns(3).Header.Caption = "متوفر للتجارة"
                .Columns(4).Header.Caption = "متوفر للسحب"
                .Columns(5).Header.Caption = "محجوز"
            End With
            With PortfolioDG.DisplayLayout.Bands(0)
                .Columns(0).Header.Caption = "رقم العميل"
                .Columns(1).Header.Caption = "الرمز"
                .Columns(2).Header.Caption = "السوق"
                .Columns(3).Header.Caption = "العملة"
                .Columns(4).Header.Caption = "الكمية"
                .Columns(5).Header.Caption = "اخر سعر"
                .Columns(6).Header.Caption = "التغيير"
                .Columns(7).Header.Caption = "النسبة"
                .Columns(8).Header.Caption = "قيمة السوق الاجمالية"
                .Columns(9).Header.Caption = "معدل السعر"
            End With

            ' Columns 1, 8 and 10 are the same ones that RenameFeilds captions as Market, Index
            ' and Change.
            MarketsStatusGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "السوق"
            MarketsStatusGrid.DisplayLayout.Bands(0).Columns(8).Header.Caption = "سعر السوق"
            MarketsStatusGrid.DisplayLayout.Bands(0).Columns(10).Header.Caption = "التغيير"
        Else

            MktGroupbox.Text = "Status"
            UltraGroupBox4.Text = "Portfolio"
            UltraGroupBox3.Text = "Cash and Balances"
            With CashDG.DisplayLayout.Bands(0)
                .Columns(0).Header.Caption = "User ID"
                .Columns(1).Header.Caption = "Currency"
                .Columns(2).Header.Caption = "Balance Cash"
                .Columns(3).Header.Caption = "AFT"
                .Columns(4).Header.Caption = "AFW"
                .Columns(5).Header.Caption = "Reserved"
            End With
            With PortfolioDG.DisplayLayout.Bands(0)
                .Columns(0).Header.Caption = "UserID"
                .Columns(1).Header.Caption = "Symbol"
                .Columns(2).Header.Caption = "Mkt"
                .Columns(3).Header.Caption = "Currency"
                .Columns(4).Header.Caption = "Qty."
                .Columns(5).Header.Caption = "Last Price"
                .Columns(6).Header.Caption = "Change"
                .Columns(7).Header.Caption = "Percent"
                .Columns(8).Header.Caption = "Total Mkt.Value"
                .Columns(9).Header.Caption = "Avg.Cost"
            End With
            MarketsStatusGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Market"
            MarketsStatusGrid.DisplayLayout.Bands(0).Columns(8).Header.Caption = "Index"
            MarketsStatusGrid.DisplayLayout.Bands(0).Columns(10).Header.Caption = "Change"
        End If

    End Sub
    ''' <summary>
    ''' Replaces both shared data sets with new ones. It then copies Master.MarketStatusDs1 by
    ''' writing it to MarketData.xml and reading that file back, so the grid works on its own copy.
    ''' </summary>
    Private Sub MarketMainInfo_Load()
        TriggersShared.MarketStatusDs = New DataSet
        TriggersShared.NewMarketStatusDs = New DataSet
        Try
            TriggersShared.MarketStatusDs.Clear()
            Master.MarketStatusDs1.WriteXml("MarketData.xml")
            TriggersShared.MarketStatusDs.ReadXml("MarketData.xml")
            TriggersShared.MarketDataFilledFlag = 1
        Catch ex As Exception
            TriggersShared.MarketDataFilledFlag = 0
            Exit Sub
        End Try
        ' Table 1 holds the per-market rows. Without it the grid stays unbound and the chart is
        ' not built.
        If TriggersShared.MarketStatusDs.Tables.Count < 2 Then Exit Sub
        MarketsStatusGrid.DataSource = TriggersShared.MarketStatusDs.Tables(1)

        ' ResetFields reads cell 9 before CreateChart clears it.
        ResetFields()
        CreateChart()
        ' Moves columns 3 and 0, then 2 and 1, in the layout only after ResetFields and
        ' CreateChart have done their work on the cells by index.
        MarketsStatusGrid.DisplayLayout.Bands(0).Columns(3).Swap(MarketsStatusGrid.DisplayLayout.Bands(0).Columns(0))
        MarketsStatusGrid.DisplayLayout.Bands(0).Columns(2).Swap(MarketsStatusGrid.DisplayLayout.Bands(0).Columns(1))

    End Sub
    ''' <summary>
    ''' Builds a two-column table, Market and Change Percent, with one row per row of table 1. An
    ''' empty change, price or direction cell counts as 0. Cell 9 of each grid row is emptied
    ''' afterwards so only the arrow image that ResetFields set is left.
    ''' </summary>
    Private Sub CreateChart()
        Try

            Dim ChartDT As New DataTable
            ChartDT.Columns.Add("Market", GetType(String))
            ChartDT.Columns.Add("Change Percent", GetType(Double))

            Dim a1 As Double
            Dim ind_price As Double
            Dim direction As Double

            For i = 0 To TriggersShared.MarketStatusDs.Tables(1).Rows.Count - 1
                ChartDT.Rows.Add()

                If TriggersShared.MarketStatusDs.Tables(1).Rows(i).Item(10).ToString.Length = 0 Then
                    a1 = 0
                Else
                    a1 = TriggersShared.MarketStatusDs.Tables(1).Rows(i).Item(10)
                End If

                If TriggersShared.MarketStatusDs.Tables(1).Rows(i).Item(8).ToString.Length = 0 Then
                    ind_price = 0
                Else
                    ind_price = TriggersShared.MarketStatusDs.Tables(1).Rows(i).Item(8)
                End If

                If TriggersShared.MarketStatusDs.Tables(1).Rows(i).Item(9).ToString.Length = 0 Then
                    direction = 0
                Else
                    direction = TriggersShared.MarketStatusDs.Tables(1).Rows(i).Item(9)
                End If

                ChartDT.Rows(i).Item(0) = TriggersShared.MarketStatusDs.Tables(1).Rows(i).Item(1).ToString
                ' Takes change from column 10, index price from column 8 and direction from column
                ' 9. For example, change 5, price 105 and direction 1 give 100*5/(105-5) = 5.
                ChartDT.Rows(i).Item(1) = CalculatePercentageOfAverage(a1, ind_price, direction)
                ' Addresses grid row i as table row i, matching the order just bound.
                MarketsStatusGrid.Rows(i).Cells(9).Value = ""
            Next

            UltraChart1.Visible = True
            UltraChart1.DataSource = ChartDT
            UltraChart1.DataBind()


        Catch ex As Exception
            ' Any failure inside the loop or the bind is reported once, and the chart keeps
            ' whatever was bound earlier.
            MsgBox("Error in creating charts for market information" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "MarketView")
        End Try
    End Sub
    ''' <summary>
    ''' The denominator rebuilds the previous index level from the current price minus direction
    ''' times change. For example, price 95, change 5 and direction -1 give 100*5/(95+5) = 5, which
    ''' is returned as -5. The added 0.000001 keeps an all-zero row at 0 instead of dividing by
    ''' zero.
    ''' </summary>
    Private Function CalculatePercentageOfAverage(ByVal IndexDelta As Double, ByVal IndexPrice As Double, ByVal IndexDirection As Double) As Double
        Dim perc As Double = 100 * IndexDelta / (IndexPrice - (IndexDirection * IndexDelta) + 0.000001)
        If IndexDirection < 0 Then
            Return (perc * -1)
        Else
            Return (perc)
        End If
    End Function
    ''' <summary>
    ''' Applies captions, then sets a flag image and an arrow for each row, then always reapplies
    ''' colours and number formatting through FormatGrid.
    ''' </summary>
    Public Sub ResetFields()
        Dim i = 0
        RenameFeilds()

        Try
            For i = 0 To MarketsStatusGrid.Rows.Count - 1
                ' Cell 3 arrives as a path relative to the server. It is prefixed, downloaded as
                ' the cell image, then cleared so only the flag shows. A failed flag is logged and
                ' the loop goes on with the arrow and the remaining rows.
                Try
                    MarketsStatusGrid.Rows(i).Cells(3).Value = Master.ServerPath & MarketsStatusGrid.Rows(i).Cells(3).Value
                    MarketsStatusGrid.Rows(i).Cells(3).Appearance.Image = Image.FromStream(Master.DownloadImage(MarketsStatusGrid.Rows(i).Cells(3).Value.ToString))
                    MarketsStatusGrid.Rows(i).Cells(3).Value = ""
                Catch ex As Exception
                    Master.Logger("FrmMktInfo ResetFields", Now, ex.ToString)
                End Try

                ' A negative cell 9 gets the down arrow, a positive one the up arrow, and zero or
                ' empty gets the equal image.
                If IsNothing(MarketsStatusGrid.Rows(i).Cells(9).Value) = False And MarketsStatusGrid.Rows(i).Cells(9).Value.ToString.Length > 0 Then
                    If (MarketsStatusGrid.Rows(i).Cells(9).Value < 0) Then
                        MarketsStatusGrid.Rows(i).Cells(9).Appearance.Image = (Definitions.ImageDown)
                    ElseIf (MarketsStatusGrid.Rows(i).Cells(9).Value > 0) Then
                        MarketsStatusGrid.Rows(i).Cells(9).Appearance.Image = Definitions.ImageUp
                    Else
                        MarketsStatusGrid.Rows(i).Cells(9).Appearance.Image = Definitions.ImageEqual
                    End If
                Else
                    MarketsStatusGrid.Rows(i).Cells(9).Appearance.Image = Definitions.ImageEqual
                End If
            Next
        Catch ex As Exception
        End Try
        FormatGrid()
    End Sub
    ''' <summary>
    ''' Colours rows by their current index, with even rows light blue and odd rows white. It
    ''' formats cell 8 to at most three decimals, so 12345.6789 becomes "12,345.679".
    ''' </summary>
    Private Sub FormatGrid()
        For i = 0 To MarketsStatusGrid.Rows.Count - 1

            If (i Mod 2 = 0) Then
                MarketsStatusGrid.Rows(i).Appearance.BackColor = Color.FromArgb(194, 217, 247)
            Else
                MarketsStatusGrid.Rows(i).Appearance.BackColor = Color.White
            End If
            MarketsStatusGrid.Rows(i).Cells(8).Value = Format(Val(MarketsStatusGrid.Rows(i).Cells(8).Value), "###,###.###")

        Next
    End Sub

    ''' <summary>
    ''' Left-aligns the ID and currency columns and sets English captions; ChaangeLanguage replaces
    ''' them when Arabic is chosen.
    ''' </summary>
    Private Sub FormatCashGrid()


        With CashDG.DisplayLayout.Bands(0)


            .Columns(0).CellAppearance.TextHAlign = HAlign.Left
            .Columns(1).CellAppearance.TextHAlign = HAlign.Left

            .Columns(0).Header.Caption = "User ID"
            .Columns(1).Header.Caption = "Currency"
            .Columns(2).Header.Caption = "Balance Cash"
            .Columns(3).Header.Caption = "AFT."
            .Columns(4).Header.Caption = "AFW."
            .Columns(5).Header.Caption = "Reserved"

        End With


    End Sub
    ''' <summary>
    ''' Needs table 1 to exist; both callers check for two tables first. The flag column 3 and arrow
    ''' column 9 get blank captions and narrow widths, and ActivateOnly stops their cells from being
    ''' edited.
    ''' </summary>
    Public Sub RenameFeilds()
        TriggersShared.MarketStatusDs.Tables(1).Columns(1).Caption = "Market"
        MarketsStatusGrid.DisplayLayout.Bands(0).Columns(1).CellActivation = Activation.ActivateOnly
        TriggersShared.MarketStatusDs.Tables(1).Columns(3).Caption = ""
        MarketsStatusGrid.DisplayLayout.Bands(0).Columns(3).CellActivation = Activation.ActivateOnly


        TriggersShared.MarketStatusDs.Tables(1).Columns(8).Caption = "Index"
        MarketsStatusGrid.DisplayLayout.Bands(0).Columns(8).CellActivation = Activation.ActivateOnly
        TriggersShared.MarketStatusDs.Tables(1).Columns(9).Caption = ""
        MarketsStatusGrid.DisplayLayout.Bands(0).Columns(9).CellActivation = Activation.ActivateOnly
        TriggersShared.MarketStatusDs.Tables(1).Columns(10).Caption = "Change"
        MarketsStatusGrid.DisplayLayout.Bands(0).Columns(10).CellActivation = Activation.ActivateOnly


        MarketsStatusGrid.DisplayLayout.Bands(0).Header.Appearance.TextVAlign = VAlign.Middle
        MarketsStatusGrid.DisplayLayout.Bands(0).Header.Appearance.TextHAlign = HAlign.Center

        With MarketsStatusGrid.DisplayLayout.Bands(0)
            .Columns(2).Width = 100
            .Columns(3).Width = 20
            .Columns(8).Width = 40
            .Columns(9).Width = 10
            .Columns(10).Width = 50
        End With
    End Sub

    ''' <summary>
    ''' Starts a new thread on every tick, at the 60000 ms interval set on the timer. Each thread
    ''' fetches the reply itself and marshals the parse back onto the UI thread, so overlapping
    ''' ticks apply their data one after another rather than at the same time.
    ''' </summary>
    Private Sub MarketsTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarketsTimer.Tick
        ' The thread is started without being kept, so nothing waits for it or stops it.
        Dim T As New Threading.Thread(AddressOf ChangeMarketStatusData)
        T.Start()
    End Sub
    ''' <summary>
    ''' Row colours are tied to row positions, so after a sort they are applied again to keep the
    ''' alternating pattern.
    ''' </summary>
    Private Sub MarketsStatusGrid_AfterSortChange(sender As Object, e As BandEventArgs)
        FormatGrid()
    End Sub
    ''' <summary>
    ''' Cancelling every cell activation keeps the grid read-only.
    ''' </summary>
    Private Sub balanc_BeforeCellActivate(sender As Object, e As CancelableCellEventArgs)
        e.Cancel = True
    End Sub
    ''' <summary>
    ''' Matches currency codes numerically through Val, so "01" matches 1. LanID 1 returns column 1
    ''' and any other value returns column 2. With no match it returns Nothing.
    ''' </summary>
    Private Function GetCurrency(ByVal C As String, ByVal LanID As Integer) As String
        Try
            For i = 0 To Master.ObjDsAll.dtCurnC.Rows.Count - 1
                If Val(C) = Val(Master.ObjDsAll.dtCurnC.Rows(i).Item(0)) Then
                    If LanID = 1 Then
                        Return Master.ObjDsAll.dtCurnC.Rows(i).Item(1).ToString
                    Else
                        Return Master.ObjDsAll.dtCurnC.Rows(i).Item(2).ToString

                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox("Problem in retrieving currencies" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "MarketView")
        End Try
    End Function
    ''' <summary>
    ''' Returns column 10 of the first watchlist row with that Ticker_ID, or Nothing when no row
    ''' matches. Errors are shown in a message box.
    ''' </summary>
    Private Function GetLastPrice(ByVal TID As String) As String
        Try
            Dim dr() As DataRow = Master.ObjDsAll.DtWatchlistDs.Select("Ticker_ID = '" & TID & "'")
            If dr.Length > 0 Then
                Return dr(0).Item(10)
            End If

        Catch ex As Exception
            MsgBox("Error in retreiving portfolio data" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "MarketView")
        End Try
    End Function
    ''' <summary>
    ''' Returns column 1 of the first matching watchlist row. No match, or any error, gives Nothing
    ''' without a message.
    ''' </summary>
    Private Function GetSymbol(ByVal TID As String) As String
        Try
            Dim dr() As DataRow = Master.ObjDsAll.DtWatchlistDs.Select("Ticker_ID ='" & TID & "'")
            If dr.Length > 0 Then
                Return dr(0).Item(1)
            End If
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Left-aligns the first four columns and captions seven of them in English. Columns 1, 2 and 6
    ''' keep their table names until ChaangeLanguage runs.
    ''' </summary>
    Private Sub FormatPortfolioGrid()
        With PortfolioDG.DisplayLayout.Bands(0)
            .Columns(0).CellAppearance.TextHAlign = HAlign.Left
            .Columns(1).CellAppearance.TextHAlign = HAlign.Left
            .Columns(2).CellAppearance.TextHAlign = HAlign.Left
            .Columns(3).CellAppearance.TextHAlign = HAlign.Left


            .Columns(0).Header.Caption = "User ID"
            .Columns(3).Header.Caption = "Currency"
            .Columns(4).Header.Caption = "QTY."
            .Columns(5).Header.Caption = "Last Price"
            .Columns(7).Header.Caption = "Percent"
            .Columns(8).Header.Caption = "Total Mkt.Value"
            .Columns(9).Header.Caption = "AVG.Cost"
        End With
    End Sub
    ''' <summary>
    ''' Cancelling activation here, and in the two handlers below, keeps all three grids read-only
    ''' and without cell focus.
    ''' </summary>
    Private Sub PortfolioDG_BeforeCellActivate(sender As Object, e As CancelableCellEventArgs) Handles PortfolioDG.BeforeCellActivate
        e.Cancel = True
    End Sub
    Private Sub CashDG_BeforeCellActivate(sender As Object, e As CancelableCellEventArgs) Handles CashDG.BeforeCellActivate
        e.Cancel = True
    End Sub
    Private Sub MarketsStatusGrid_BeforeCellActivate(sender As Object, e As CancelableCellEventArgs) Handles MarketsStatusGrid.BeforeCellActivate
        e.Cancel = True
    End Sub
End Class
End Namespace
