' Shows orders in iGrid1, lets the user narrow them by market and symbol, and styles the grid from
' the shared template in Master.WLtemplateDefault. Load attaches ReflictTemplateView to
' Master.ReflictTemplateToMO and then calls Master.CallReflictTemplateToMO. FormClosing saves the
' grid layout and detaches the same handler, so the two must stay paired. Shown prepares Master's
' manage-order data, binds the combos and the grid to it, and sorts by Date. Market edits set
' Master.NeedSPMkt before doFilter runs. Option Compare Text makes comparisons such as "All
' Markets" ignore case.
Option Compare Text
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports System.IO
Imports Tools
Imports Newtonsoft.Json
Namespace CYBENIX
Partial Public Class frmManageOrdr2009
    Inherits System.Windows.Forms.Form

    Private Sub frmManageOrdr2009_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The layout is written to a relative path, so it lands in the process's current
        ' directory.
        Me.iGrid1.DisplayLayout.Save("mgm.norvarel")
        ' Detaching stops Master from calling ReflictTemplateView on this form's grid once the
        ' form is closed.
        RemoveHandler Master.ReflictTemplateToMO, AddressOf ReflictTemplateView
    End Sub


    Private Sub frmManageOrdr2009_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
    End Sub


    Private Sub combMarket_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles combMarket.KeyDown

        Try
            ' Enter applies the same normalisation as Leave, so typing a market and pressing Enter
            ' filters without leaving the box; other keys do nothing here.
            If e.KeyCode.Equals(Keys.Enter) Then
                ' An empty box and "All Markets" in any letter case both clear NeedSPMkt; any
                ' other text sets it. For example, "all markets" clears the flag.
                If combMarket.Text.Length = 0 Then
                    combMarket.Text = "All Markets"
                    Master.NeedSPMkt = False
                Else
                    If combMarket.Text = "All Markets" Then
                        Master.NeedSPMkt = False
                    Else
                        Master.NeedSPMkt = True
                    End If
                End If
                doFilter()
            End If
        Catch ex As Exception

        End Try

    End Sub 'combMarket_KeyDown


    ''' <summary>
    ''' This runs on every focus exit, so doFilter runs again even when the text has not changed. As
    ''' in KeyDown, any exception is dropped without notice.
    ''' </summary>
    Private Sub combMarket_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles combMarket.Leave

        Try
            If combMarket.Text.Length = 0 Then
                combMarket.Text = "All Markets"
                Master.NeedSPMkt = False
            Else
                If combMarket.Text = "All Markets" Then
                    Master.NeedSPMkt = False
                Else
                    Master.NeedSPMkt = True

                End If

            End If

            doFilter()
        Catch ex As Exception

        End Try

    End Sub

    Public Sub ReflictTemplateView()

        ' An exception part way through skips the remaining settings, which can leave the grid
        ' partly restyled.
        Try
            Me.iGrid1.DisplayLayout.Bands(0).Override.RowAppearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
            Me.iGrid1.DisplayLayout.Bands(0).Override.RowAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
            Me.iGrid1.DisplayLayout.Bands(0).Override.RowAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            Me.iGrid1.DisplayLayout.Bands(0).Override.RowAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
            Me.iGrid1.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
            Me.iGrid1.DisplayLayout.Override.BorderStyleRow = UIElementBorderStyle.None
            Me.iGrid1.DisplayLayout.Override.BorderStyleCell = Master.WLtemplateDefault.BorderStyle
            Me.iGrid1.DisplayLayout.Bands(0).Override.HeaderAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
            Me.iGrid1.DisplayLayout.Bands(0).Override.HeaderAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            Me.iGrid1.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
            Me.iGrid1.DisplayLayout.Appearance.BackColor = Master.WLtemplateDefault.AreaBehindGrid
            Me.iGrid1.DisplayLayout.Appearance.BackColor2 = Master.WLtemplateDefault.AreaBehindGrid2
            Me.UltraExpandableGroupBox1.Appearance.BackColor = Master.WLtemplateDefault.AreaBehindGrid
            Me.UltraExpandableGroupBox1.ContentAreaAppearance.BackColor2 = Master.WLtemplateDefault.AreaBehindGrid2
            Me.UltraExpandableGroupBox1.ContentAreaAppearance.BackGradientStyle = CType(11, GradientStyle)
            ' One Appearance object is assigned to all the labels and check boxes below, so they
            ' share a single transparent background and the template's row text colour.
            Dim ttApp As New Infragistics.Win.Appearance
            ttApp.BackColor = Color.Transparent
            ttApp.ForeColor = Master.WLtemplateDefault.PRowForeColor
            Me.UltraLabel5.Appearance = ttApp
            Me.UltraLabel4.Appearance = ttApp
            Me.UltraLabel7.Appearance = ttApp
            Me.UltraLabel6.Appearance = ttApp
            Me.UltraLabel8.Appearance = ttApp
            Me.chkAllPending.Appearance = ttApp
            Me.chkExpired.Appearance = ttApp
            Me.chkCompleted.Appearance = ttApp
            Me.chkRejected.Appearance = ttApp
            Me.chkCancelled.Appearance = ttApp
            Me.chkSuspended.Appearance = ttApp
            Me.LBLMKT.BackColor = Color.Transparent
            Me.LBLMKT.ForeColor = ttApp.ForeColor
            ' Turning off active appearances while keeping selected and hot-track appearances
            ' means the row under the cursor keeps the template's row colours.
            Me.iGrid1.DisplayLayout.Override.ActiveAppearancesEnabled = DefaultableBoolean.False
            Me.iGrid1.DisplayLayout.Override.SelectedAppearancesEnabled = DefaultableBoolean.True
            Me.iGrid1.DisplayLayout.Override.HotTrackRowCellAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
            Me.iGrid1.DisplayLayout.Override.HotTrackRowCellAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            Me.iGrid1.DisplayLayout.Override.HotTrackRowCellAppearance.BackGradientStyle = CType(11, GradientStyle)


        Catch ex As Exception
        End Try
    End Sub


    Private Sub frmManageOrdr2009_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblStartDate.Value = DateTime.Now
        lblEnddate.Value = Now
        Timer1.Enabled = True
        Me.iGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = ""
        ' The handler is attached before Master.CallReflictTemplateToMO is called, so this form's
        ' handler is in place when that call runs.
        AddHandler Master.ReflictTemplateToMO, AddressOf Me.ReflictTemplateView
        Me.cbSymbols.DataSource = Master.DtSymbols
        Me.cbSymbols.DisplayLayout.Bands(0).Columns(0).Hidden = True
        refreshed = True
        ' Combo1 is hidden for every user type. For any user type other than "broker", the
        ' investor number box and UltraLabel6 are also hidden.
        If (Master.UserType = "broker") Then
            UltraLabel6.Visible = True
            Combo1.Visible = False
        Else
            UltraLabel6.Visible = False
            Me.txtInvestorNumber.Visible = False
            Combo1.Visible = False
        End If
        Master.CallReflictTemplateToMO()
    End Sub

    Private Sub frmManageOrdr2009_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Maximizing is undone at once, and the main form's window-view menu handler is called
        ' with Nothing for both arguments.
        If Me.WindowState = Windows.Forms.FormWindowState.Maximized Then
            Me.WindowState = Windows.Forms.FormWindowState.Normal
            Master.frm.SwitchToWindowViewToolStripMenuItem_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub frmManageOrdr2009_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try

            cmdRefresh.Visible = True
            ' This runs before the combos are bound, because they read MyMarketsForManageOrder and
            ' objTickerAllForManageOrder from Master.
            Master.initilize_Ds_For_Manage_Order()
            Me.cmdCancelAll.Enabled = False
            combMarket.DataSource = Master.MyMarketsForManageOrder
            combMarket.DisplayMember = "MarketSymbol"
            combMarket.Text = "All Markets"
            ' Binding raised SelectedIndexChanged with the list's type name as its text.
            Master.NeedSPMkt = False
            cboGroupID.DataSource = Master.objTickerAllForManageOrder.Groups
            cboGroupID.DisplayMember = "GName"
            combPlacedBy.DataSource = Master.objTickerAllForManageOrder.DtBrokers
            combPlacedBy.DisplayMember = "BName"
            combPlacedBy.ValueMember = "BrokerID"


            ' The grid is bound before the sort is added, because band 0 needs its columns,
            ' including Date, for SortedColumns.Add.
            DoGetDatainitially()
            Dim band As Infragistics.Win.UltraWinGrid.UltraGridBand

            Try

                If System.IO.File.Exists("mgm.norvarel") Then

                End If


            Catch generatedExceptionName As Exception


            End Try
            implementOurSort()

            band = Me.iGrid1.DisplayLayout.Bands(0)
            ' The True argument sorts Date in descending order, so the newest orders come first.
            band.SortedColumns.Add("Date", True)
            Sorting = True

            Application.DoEvents()
        Catch ex As Exception

        End Try

        Try
            ' Client users do not get the placed-by combo or the investor number box.
            If (Master.UserType = "client") Then
                UltraLabel8.Visible = False
                combPlacedBy.Visible = False
                txtInvestorNumber.Visible = False
            End If
            ' An empty symbol box is normalised to "All Symbols", and the symbol filter flag is
            ' cleared.
            If (cbSymbols.Text = "All Symbols" Or cbSymbols.Text.Length = 0) Then
                cbSymbols.Text = "All Symbols"
                Master.NeedSpSymbol = False
                Me.LBLMKT.Text = ""
            End If
        Catch ex As Exception

        End Try
        ' isloading is cleared only at the end, after binding and sorting are finished.
        isloading = False
    End Sub

    Sub implementOurSort()
    End Sub

    Sub DoGetDatainitially()
        ' The orders that MasterAPIConnection keeps, as the one-order window shows them.
        If Master.objMasterAPIConnection IsNot Nothing Then iGrid1.DataSource = Master.objMasterAPIConnection.OrderList
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' Clicking Refresh resets Master.TimeStamp to "0", sets refreshed and callingForMOTab, and
        ' empties UltraDataSource1. It does not rebind iGrid1.
        Master.TimeStamp = "0"
        refreshed = True
        Master.callingForMOTab = True

        UltraDataSource1.Rows.Clear()
    End Sub

    ''' <summary>
    ''' this method will check if the orders is completed for an active 
    ''' order
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub checkactiveIfCompleted()
        Dim i As Integer
        'if an order has total filled then , its not shown in active pending
        ' grid,, but only in the completed order grid
        Dim n As Integer = 0
        ' The loop walks backwards, so deleting row i does not shift the rows still waiting to be
        ' visited.
        For i = iGrid1.Rows.Count - 1 To 0 Step -1
            ' Cell 13 holds the status text, and cell 7 holds the quantity that is compared.
            If iGrid1.Rows(i).Cells(13).Value = "Active" Then
                n = 0
                ' For each Active row, every row is scanned, which makes the check quadratic in
                ' the row count. The same orderId can appear on several rows.
                For k As Integer = 0 To iGrid1.Rows.Count - 1
                    If iGrid1.Rows(i).Cells("orderId").Value = iGrid1.Rows(k).Cells("orderId").Value And iGrid1.Rows(k).Cells(13).Value = "Completed" Then
                        n = n + iGrid1.Rows(k).Cells(7).Value
                    End If
                Next
                ' Example: an Active row with 100 in cell 7 and Completed rows of 60 and 40 for
                ' the same orderId gives n = 100, so the row is deleted. With only the 60 row, n =
                ' 60 and the row stays.
                If n = iGrid1.Rows(i).Cells(7).Value Then
                    iGrid1.Rows(i).Delete() 'Order is Completed
                End If
            End If

        Next

    End Sub
End Class
End Namespace
