Option Compare Text

Namespace CYBENIX
Partial Class frmConsol3
    Inherits System.Windows.Forms.Form

    Friend WithEvents DsObjects As CYBENIX.DsObjects
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents DtWatchlistDsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DsWatchlist As CYBENIX.DsWatchlist
    Friend WithEvents bkFillWatchlist As System.ComponentModel.BackgroundWorker
    Friend WithEvents BKUserFill As System.ComponentModel.BackgroundWorker
    Friend WithEvents SellToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BuyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreTradesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarketDepthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label2 As Label

    Public Sub New()
        CashDT = New CYBENIX.DsObjects.DtAvailableForTradeDataTable()
        Ds = New CYBENIX.DsWatchlist()
        PortfolioDT = New CYBENIX.DsObjects.DtPortfolioDataTable()
        dssell = New CYBENIX.DsObjects()
        BuySell = "1"
        lastUser = ""
        GbDs = New DataTable()
        sock = New ZallaRex.SocketTCP()
        CalledFromPos = False
        isModifying = False
        isclosed = False
        FirstRun = True
        SubUserIDvsName = New Hashtable()
        TheSortIndicatorRemover = New NoSortIndicatorsCreationFilter()
        search = False
        CalledFromChartToModify = False
        RepliedFailModifyToChart = True
        calledForSpicialTID = False
        test = False
        NeedsConfirmation = False
        ConfirmationText = Nothing
        CalledCust = ""
        CustSelectedFirstTime = False
        qtyFromPos = ""
        userchangedForCustodians = False
        IsCalledFromClosed = False
        gf = False
        BasketOrder = "&apiBasketOrder=0"
        popupopen = False
        allDone = False
        custodianFilled = False
        uchanged = False
        QtyDecimal = 0
        QtyDecimalsFormatString = "#,#0"
        DoingComme = False
        isshiftas = False
        CountCommCalled = 0L
        OldCountCommCalled = 0L
        OrderCostForBond = ""
        dontAllowrun = False
        isMKTOrder = False
        pairForCalling = New ConcurrentExclusiveSchedulerPair()
        TokenTasksForCalling = New TaskFactory(pairForCalling.ExclusiveScheduler)
        fromTab = False
        pattern = "^[A-Za-z0-9.#_^\b@\d_-]+$"
        isme = False
        MyBasketOption = "MANUAL"
        Firstactivate = False
        SubUsersDS = New List(Of SubUsersData)()
        apiTextTag58 = ""

        InitializeComponent()

        UltraDockManager1.ControlPanes(0).Closed = True
        Try
            SuperMDP1.SetData(CStr(Master.StreamServer), Master.StreamPort, CStr(Master.ServerPath), NORVARELExtream.PHPSK, Master.UserName, PublicDiff.pass, Master.UserType, Enumerable.ToList(Of ZalriVio.Tickers)(CType(Master.MyTickers, IEnumerable(Of ZalriVio.Tickers))), Master.MyMarkets)
        Catch ex As Exception
            Master.Logger("Consol: Stream Data Setup   ", Now, ex.Message)
        End Try
        If Master.IsTradingDisabled Then
            Close()
            AddHandler Load, Sub(s As Object, e As EventArgs) Close()
            Exit Sub
        End If
        RemoveHandler Master.ActiveUserChanged, AddressOf UserChangedFromMaster
        AddHandler Master.ActiveUserChanged, AddressOf UserChangedFromMaster
        UltraGrid2.CreationFilter = TheSortIndicatorRemover
        Holding.CreationFilter = TheSortIndicatorRemover
        sock.MKT = "Chart"
        sock.IsRealTimeWatchlist = True
        search = False
        Try
            AddHandler Master.GoBack, AddressOf SetBack
            AddHandler Master.GoFront, AddressOf SetFront
            PictureBox1.Cursor = Cursors.Hand
            txtqty.Tag = "1"
            If Master.UserType = "broker" Then
                PictureBox1.Visible = True
                lblname1.Visible = True
                Try
                    Dim d As String = Master.lastSelectedUser
                Catch ex As Exception
                End Try
            Else
                cboOrders.Visible = False
                lblSource.Visible = False
            End If
            AddHandler Master.objMasterAPIConnection.NameReady, AddressOf catchname
            AddHandler Master.objMasterAPIConnection.PortfolioReady, AddressOf portHandler
            AddHandler Master.objMasterAPIConnection.Cashready, AddressOf cashIscoming
            AddHandler Master.CleanConsol, AddressOf CleanMe
            If Master.UserType = "client" Then
                cboUsers.Visible = True
                txtUName.Visible = False
                lblname1.Visible = False
                If Not isModifying Then
                    If Master.ObjDsAll.DtUserGroup.Rows.Count > 0 Then
                        Dim i, j As Integer
                        For i = 0 To Master.ObjDsAll.DtUserGroup.Rows.Count - 1
                            cboUsers.Items.Add(Master.ObjDsAll.DtUserGroup.Rows(i)(0), CStr(Master.ObjDsAll.DtUserGroup.Rows(i)(1)))
                        Next
                        For j = 0 To Master.ObjDsAll.DtUserGroup.Rows.Count - 1
                            Dim userId As String = Master.ObjDsAll.DtUserGroup.Rows(j)(0).ToString()
                            If Val(Mid(userId, 1, 1)) = 0 Then userId = Strings.Right(userId, Len(userId) - 1)
                            If Master.mappedUserId = userId Then
                                cboUsers.Text = CStr(Master.ObjDsAll.DtUserGroup.Rows(j)(1))
                                txtUName.Text = Master.mappedUserId
                                txtUName_Leave(Nothing, Nothing)
                            End If
                        Next
                    End If
                End If
            Else
                cboUsers.Visible = False
                txtUName.Visible = True
                Application.DoEvents()
            End If
        Catch ex As Exception
            Master.Logger("Consol: Loading Function   ", Now, ex.Message)
        End Try
        If Master.Lang = 1 Then ChangeLanguage("ar-JO")
    End Sub

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents BUYToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DtSymbolsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SwitchToSell As System.Windows.Forms.CheckBox
    Friend WithEvents SwitchToBuy As System.Windows.Forms.CheckBox
    Friend WithEvents lblCom As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents CboCustodian As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents DsCustodianBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DsCustodian As CYBENIX.DsCustodian
    Friend WithEvents DtNewPortfBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents dsCbForConsol As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Switch As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents txtStopPrice As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblstop As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtContract As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblContract As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents DtAvailableForTradeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DtCustodiansBindingSource As System.Windows.Forms.BindingSource
End Class
End Namespace
