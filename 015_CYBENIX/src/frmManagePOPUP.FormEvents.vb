' Shows the orders grid and keeps its look and filter controls in step with the shared `Master`
' object; `Option Compare Text` makes every `=` on strings here case-insensitive, so "Broker"
' matches "broker". `Load` fills dates and data, sets controls by user type and, unless the form
' is opened from a console, applies the template and subscribes to `Master.ReflictTemplateToMO`;
' `FormClosing` removes that subscription. `Shown` fills the filter combos, colours and sorts the
' grid, then binds it to the API order list. Focus and mouse events hide or show the filter group.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports System.IO
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Microsoft.Office.Interop

Namespace CYBENIX
Partial Public Class frmManagePOPUP
    Inherits OwnTitleBar.Form1

    Public WithEvents Panel1 As Panel
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents ShapeDot As Microsoft.VisualBasic.PowerPacks.OvalShape
    Private WithEvents OvalShape1 As Microsoft.VisualBasic.PowerPacks.OvalShape

    Public Sub setFromOrder()
        HidePanel()
    End Sub

    ' The filter group over the orders grid is hidden while the window shows one order under a console,
    ' and comes back while the mouse is over it.
    Public Sub HidePanel()
        UltraExpandableGroupBox1.Visible = False
    End Sub

    Public Sub ShowPanle()
        UltraExpandableGroupBox1.Visible = True
    End Sub


#Region "Reflict Template"


    Private Sub frmManagePOPUP_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Pairs with the `AddHandler` in `Load` so `Master` stops calling into a closed form;
        ' removing a handler that was never added raises no error.
        RemoveHandler Master.ReflictTemplateToMO, AddressOf ReflictTemplateView
    End Sub

    Private Sub frmManagePOPUP_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp

    End Sub

    ''' <summary>
    ''' Copies font, colours and border styles from `Master.WLtemplateDefault` onto band 0, its
    ''' headers and the area behind the grid. An exception stops the remaining assignments but keeps
    ''' those already made.
    ''' </summary>
    Public Sub ReflictTemplateView()
        Try
            iGrid1.DisplayLayout.Bands(0).Override.RowAppearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
            iGrid1.DisplayLayout.Bands(0).Override.RowAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
            iGrid1.DisplayLayout.Bands(0).Override.RowAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            iGrid1.DisplayLayout.Bands(0).Override.RowAppearance.BackColor = Master.WLtemplateDefault.PRowBackground

            iGrid1.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground

            ' Row borders are always none, so only the template's cell border style draws lines.
            iGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
            iGrid1.DisplayLayout.Override.BorderStyleCell = Master.WLtemplateDefault.BorderStyle


            iGrid1.DisplayLayout.Bands(0).Override.HeaderAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
            iGrid1.DisplayLayout.Bands(0).Override.HeaderAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            iGrid1.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
            iGrid1.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor2 = Master.WLtemplateDefault.PRowBackground
            iGrid1.DisplayLayout.Appearance.BackColor = Master.WLtemplateDefault.AreaBehindGrid
            iGrid1.DisplayLayout.Appearance.BackColor2 = Master.WLtemplateDefault.AreaBehindGrid2

        Catch ex As Exception
        End Try
    End Sub

#End Region

    Private Sub frmManagePOPUP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        lblStartDate.Value = Date.Now
        lblEnddate.Value = Now
        Timer1.Enabled = True


        ' The first column gets a blank caption; `Shown` later hides it.
        iGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = ""

        DsObjects.Merge(Master.ObjDsAll)
        refreshed = True

        ' Combo1 is hidden for every user type; `txtInvestorNumber` stays visible only for
        ' brokers.
        If Master.UserType = "broker" Then
            UltraLabel6.Visible = True
            Combo1.Visible = False
        Else
            UltraLabel6.Visible = False
            txtInvestorNumber.Visible = False
            Combo1.Visible = False
        End If
        ' A console-opened form skips the template and its subscription, so it keeps the
        ' designer's look.
        If calledFromConsole = True Then

            Exit Sub
        End If

        ReflictTemplateView()
        AddHandler Master.ReflictTemplateToMO, AddressOf ReflictTemplateView

    End Sub

    Private Sub frmManagePOPUP_LostFocus(sender As Object, e As EventArgs) Handles Me.LostFocus
        HidePanel()

    End Sub

    Private Sub frmManagePOPUP_MouseHover(sender As Object, e As EventArgs) Handles Me.MouseHover
        ShowPanle()

    End Sub
    Private Sub frmManagePOPUP_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        HidePanel()

    End Sub

    Private Sub frmManagePOPUP_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub

    Private Sub frmManagePOPUP_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' The grid stays hidden until it is bound and filtered; if no order list exists it is
            ' never shown.
            iGrid1.Visible = False
            cmdRefresh.Visible = True
            ' This must run before the lines below, which read tables from
            ' `objTickerAllForManageOrder`.
            Master.initilize_Ds_For_Manage_Order()
            cmdCancelAll.Enabled = False
            combMarket.DataSource = Master.objTickerAllForManageOrder.DtMKT
            combMarket.DisplayMember = "MKTSym"
            cboGroupID.DataSource = Master.objTickerAllForManageOrder.Groups
            cboGroupID.DisplayMember = "GName"
            combPlacedBy.DataSource = Master.objTickerAllForManageOrder.DtBrokers
            combPlacedBy.DisplayMember = "BName"
            ' `SelectedValue` yields the broker's ID while `BName` is displayed.
            combPlacedBy.ValueMember = "BrokerID"

        Catch ex As Exception


        End Try
        DoGetDatainitially()

        Try

            If System.IO.File.Exists("mgm.norvarel") = True Then

            End If
        Catch ex As Exception
        End Try

        implementOurSort()

        ' This targets the last band and sorts by Status ascending, then by oDate descending; the
        ' `False` third argument means no group-by rows.
        With iGrid1.DisplayLayout.Bands(iGrid1.DisplayLayout.Bands.Count - 1)
            .SortedColumns.Add("Status", False, False)
            .SortedColumns.Add("oDate", True, False)
        End With
        sorting = True
        ' Lets pending window messages, such as painting, run before the binding below.
        Application.DoEvents()
        Try


            If Master.UserType = "client" Then
                UltraLabel8.Visible = False
                combPlacedBy.Visible = False
                txtInvestorNumber.Visible = False
            End If

            ' An empty symbol box is treated as "All Symbols"; `NeedSpSymbol` and the market label
            ' are then cleared.
            If cbSymbols.Text = "All Symbols" Or cbSymbols.Text.Length = 0 Then
                cbSymbols.Text = "All Symbols"
                Master.NeedSpSymbol = False
                LBLMKT.Text = ""
            End If
        Catch


        End Try
        Try
            If Not IsNothing(Master.objMasterAPIConnection) Then
                If Not IsNothing(Master.objMasterAPIConnection.OrderList) Then
                    iGrid1.DataSource = Master.objMasterAPIConnection.OrderList
                    isloading = False


                    doFilter()
                    iGrid1.DisplayLayout.Bands(0).Columns(0).Hidden = True
                    ' `Shown` fires once per form, so the order ID is appended to the title only
                    ' once.
                    Me.Text = Me.Text & " - " & MYOrderID
                    iGrid1.Visible = True
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If

        Catch ex As Exception

        Finally
            ' Runs even on the `Exit Sub` paths, so `isloading` is always reset.
            isloading = False
        End Try


    End Sub

    Sub implementOurSort()


    End Sub
    Sub DoGetDatainitially()
        Try


            ' The lock is taken on the grid object itself, so any other code that locks on
            ' `iGrid1` waits while `ColorGrid` runs.
            SyncLock iGrid1
                ColorGrid()
            End SyncLock
        Catch ex As Exception

        End Try


    End Sub


    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click


    End Sub

    ''' <summary>
    ''' For each Active row, myqty adds the quantity (cell 7) of every Completed row with the same
    ''' orderId. When the total equals the row's quantity, the row is deleted.
    ''' </summary>
    Sub checkactiveIfCompleted()
        Dim i As Integer
        Dim myqty As Int32 = 0


        ' The outer loop walks from the last row to the first so that `Delete` does not shift the
        ' rows not yet visited. For example, an Active row with quantity 100 and Completed rows of
        ' 60 and 40 sums to 100 and is removed; with only the 60 row it stays.
        For i = iGrid1.Rows.Count - 1 To 0 Step -1
            If iGrid1.Rows(i).Cells(13).Value = "Active" Then
                Dim j As Integer
                ' The total restarts for each Active row. The inner scan also visits the row
                ' itself, which adds nothing because its column 13 reads "Active", not
                ' "Completed".
                myqty = 0


                For j = 0 To iGrid1.Rows.Count - 1
                    If iGrid1.Rows(i).Cells("orderId").Value = iGrid1.Rows(j).Cells("orderId").Value And iGrid1.Rows(j).Cells(13).Value = "Completed" Then

                        myqty = myqty + iGrid1.Rows(j).Cells(7).Value

                    End If

                Next

                If myqty = iGrid1.Rows(i).Cells(7).Value Then
                    ' Passing `False` deletes the row without a confirmation prompt.
                    iGrid1.Rows(i).Delete(False)
                End If
            End If

        Next

    End Sub


End Class
End Namespace
