Option Compare Text

Namespace CYBENIX
Partial Class frmConsol5
    Inherits System.Windows.Forms.Form

    Friend WithEvents BKUserFill As System.ComponentModel.BackgroundWorker
    Friend WithEvents SellToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BuyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreTradesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarketDepthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DtSymbolsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents lblCom As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents CboCustodian As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents DsCustodianBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DsCustodian As CYBENIX.DsCustodian
    Friend WithEvents DtNewPortfBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents dsCbForConsol As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Switch As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents txtStopPrice As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblstop As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtContract As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblContract As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents DtAvailableForTradeBindingSource As BindingSource
    Friend WithEvents DtCustodiansBindingSource As BindingSource
    Friend WithEvents txtPrice As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtqty As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraMessageBoxManager1 As Infragistics.Win.UltraMessageBox.UltraMessageBoxManager
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
    Friend WithEvents ShowHideColmunsToolStripMenuItem As ToolStripMenuItem

    Public CashDT As DsObjects.DtAvailableForTradeDataTable = New DsObjects.DtAvailableForTradeDataTable()
    Public Ds As DsWatchlist = New DsWatchlist()
    Public PortfolioDT As DsObjects.DtPortfolioDataTable = New DsObjects.DtPortfolioDataTable()
    Public dssell As DsObjects = New DsObjects()
    Public BuySell As String = "1"
    Public lastUser As String = ""
    Public GbDs As DataTable = New DataTable()
    Public CalledFromPos As Boolean = False
    Public isModifying As Boolean = False
    Public isclosed As Boolean = False
    Public FirstRun As Boolean = True
    Public SubUserIDvsName As Hashtable = New Hashtable()
    Public search As Boolean = False
    Public MyUserName As String = ""
    Public MyUserID As String = ""
    Public MyobjDtCustodian As CYBENIX.DsCustodian.DtCustodianDataTable = New CYBENIX.DsCustodian.DtCustodianDataTable()
    Public MyNins As DsNINs = New DsNINs()
    Public MyObjSubUsers As DsUsersSub = New DsUsersSub()
    Public MyUserIdVsUserName As Hashtable = New Hashtable()
    Public MyUserIdVsUserSubNames As Hashtable = New Hashtable()
    Public MyBalancesURLHash As Hashtable = New Hashtable()
    Public LastTriggersList As List(Of ZalriVio.Triggers) = New List(Of ZalriVio.Triggers)()
    Public callingHSH As Hashtable = New Hashtable()
    Public CalledWithUserID As Boolean = False
    Public DoItEveryXTimer As System.Threading.Timer = Nothing
    Public StartingAt As Integer = 0
    Public CalledFromChartToModify As Boolean = False
    Public RepliedFailModifyToChart As Boolean = True
    Public calledForSpicialTID As Boolean = False
    Public test As Boolean = False
    Public CalledCust As String = ""
    Public CustSelectedFirstTime As Boolean = False
    Public qtyFromPos As String = ""
    Public userchangedForCustodians As Boolean = False
    Public gf As Boolean = False
    Public excutingBalancecs As Boolean = False
    Public BasketOrder As String = "&apiBasketOrder=0"
    Public popupopen As Boolean = False
    Public allDone As Boolean = False
    Public custodianFilled As Boolean = False
    Public crMain As DsObjects.DtAvailableForTradeDataTable = New DsObjects.DtAvailableForTradeDataTable()
    Public uchanged As Boolean = False
    Public DoingComme As Boolean = False
    Public isshiftas As Boolean = False
    Public dontAllowrun As Boolean = False
    Public pairForCalling As System.Threading.Tasks.ConcurrentExclusiveSchedulerPair = New System.Threading.Tasks.ConcurrentExclusiveSchedulerPair()
    Public TokenTasksForCalling As TaskFactory = New TaskFactory(pairForCalling.ExclusiveScheduler)
    Public SelectedOrderID As String = ""
    Public fromTab As Boolean = False
    Public pattern As String = "^[A-Za-z0-9.#_^\b@\d_-]+$"
    Public isme As Boolean = False
    Public MyBasketOption As String = "MANUAL"
    Public MOrderID As String = ""
    Public NeedSpInv As Boolean = False
    Public NeedSpGroup As Boolean = False
    Public MGroupId As String = ""
    Public NeedSpSymbol As Boolean = False
    Public NeedSPMkt As Boolean = False
    Public MMkt As String = ""
    Public NeedPlacBy As Boolean = False
    Public NeeddCust As Boolean = False
    Public SelectedCust As String = ""
    Public MRejected As Boolean = True
    Public MCancelled As Boolean = True
    Public MCompleted As Boolean = True
    Public MPending As Boolean = True
    Public MExpired As Boolean = True
    Public MSuspended As Boolean = True
    Public MBuy As Boolean = True
    Public MSell As Boolean = True
    Public MBasket As Boolean = False
    Public MModified As Boolean = False

    Public Sub New()
        InitializeComponent()
        Try
            SuperMDP1.SetData(CStr(Master.StreamServer), Master.StreamPort, CStr(Master.ServerPath), NORVARELExtream.PHPSK, Master.UserName, PublicDiff.pass, Master.UserType, Master.MyTickers.ToList(), Master.MyMarkets)
        Catch ex As Exception
            Master.Logger("Consol: SuperMDP1 SetData   ", Now, ex.Message)
        End Try
        Try
            Mdp1.SetData(CStr(Master.StreamServer), Master.StreamPort, CStr(Master.ServerPath), NORVARELExtream.PHPSK, Master.UserName, PublicDiff.pass, Master.UserType, Master.MyTickers.ToList(), Master.MyMarkets)
        Catch ex As Exception
            Master.Logger("Consol: Mdp1 SetData   ", Now, ex.Message)
        End Try
        If Master.IsTradingDisabled Then
            Close()
            AddHandler Load, Sub(s As Object, e As EventArgs) Close()
            Exit Sub
        End If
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
                    Dim selectedUser As String = Master.lastSelectedUser
                Catch ex As Exception
                End Try
            Else
                cboOrders.Visible = False
                lblSource.Visible = False
            End If
            If Master.UserType = "client" Then
                cboUsers.Visible = True
                txtUName.Visible = False
                lblname1.Visible = False
                If Not isModifying Then
                    If Master.ObjDsAll.DtUserGroup.Rows.Count > 0 Then
                        For i As Integer = 0 To Master.ObjDsAll.DtUserGroup.Rows.Count - 1
                            cboUsers.Items.Add(Master.ObjDsAll.DtUserGroup.Rows(i)(0), CStr(Master.ObjDsAll.DtUserGroup.Rows(i)(1)))
                        Next
                        For j As Integer = 0 To Master.ObjDsAll.DtUserGroup.Rows.Count - 1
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
        Try
            AddHandler Master.ReflictTemplateToTabs, AddressOf UczPositions1.ReflictTemplateView
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
