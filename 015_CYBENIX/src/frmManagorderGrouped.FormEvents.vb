' Keeps order-management form state and the grouped order grid in step with the main window.
' Activation sets a flag, the template handler restyles labels and check boxes, and user-change
' and sort events are passed on to the grid. On close, a floating form is docked back into the
' main MDI parent and the close is cancelled. A docked form saves its grid layout, detaches from
' shared events and stops the grid's timer. Text compare mode makes string tests such as the
' "Completed" check ignore case.
Option Compare Text

Imports CYBENIX.Common
Imports CYBENIX.CybenixTasks
Imports Infragistics.Win.UltraWinGrid
Imports System.Drawing.Printing
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Drawing

Namespace CYBENIX
Partial Public Class frmManagorderGrouped
    Inherits System.Windows.Forms.Form

    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents ShapeDot As Microsoft.VisualBasic.PowerPacks.OvalShape
    Private WithEvents OvalShape1 As Microsoft.VisualBasic.PowerPacks.OvalShape

    Private Sub frmManagorderGrouped_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Active is True only between Activated and Deactivate, so it tracks whether this form has
        ' focus.
        Active = True
    End Sub
    Private Sub frmManagorderGrouped_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Active = False
    End Sub
    ''' <summary>
    ''' Hides each row whose cell 17 reads "Completed" in any casing. It never unhides rows, and an
    ''' exception ends the loop silently, leaving earlier rows hidden.
    ''' </summary>
    Public Sub HideCompleted()
        Try
            For i As Integer = 0 To IgroupMaster.iGridgrouped.Rows.Count - 1
                If IgroupMaster.iGridgrouped.Rows(i).Cells(17).Value = "Completed" Then
                    IgroupMaster.iGridgrouped.Rows(i).Hidden = True

                End If

            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmManagorderGrouped_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cleared before the Try so the flag resets even if saving the layout fails.
        Master.objMasterAPIConnection.HandlerAddedToManageOrder = False
        Try
            If Me.IsMdiChild Then Call SaveLayOut()


        Catch : End Try
        ' A floating form is not closed. It is restored to Normal, DoEvents lets that take effect,
        ' it is made a child of Master.frm, and Cancel keeps it open, so only a later close of the
        ' docked form runs the cleanup branch.
        If Me.IsMdiChild = False Then
            Me.WindowState = FormWindowState.Normal
            Application.DoEvents()




            Me.MdiParent = Master.frm
            e.Cancel = True

        Else


            ' Removes every handler this form placed on Master, the API connection and
            ' DataManager, so the publishers stop calling into a closed form and stop holding a
            ' reference to it.
            RemoveHandler Master.ReflictTemplateToMO, AddressOf ReflictTemplateView
            RemoveHandler Master.ShowHideGetAllRejectedEV, AddressOf ShowHideBtnGetRejected
            RemoveHandler Master.ActiveUserChanged, AddressOf ActiveUserChanged
            RemoveHandler Master.StartUpdateManageOrder, AddressOf IgroupMaster.StartUpdate
            RemoveHandler Master.StopUpdateManageOrder, AddressOf IgroupMaster.StopUpdate

            RemoveHandler DataManager.StartUpdateSymbols, AddressOf startUpdateSymbol
            RemoveHandler DataManager.StopUpdateSymbols, AddressOf stopUpdateSymbol
            RemoveHandler Master.DoFilterAfterRefresh, AddressOf doFilter
            RemoveHandler Master.objMasterAPIConnection.SortManegOrder, AddressOf SortManageOrder
            RemoveHandler Master.objMasterAPIConnection.ApplyManageOrderHandler, AddressOf addhndlertoSort

            IgroupMaster.StopTimerObject()

        End If

    End Sub

    Public Sub ActiveUserChanged(ByVal newUser As String)
        Try
            If Master.ConnectSelectedUserWithManageOrders = True Then
                txtInvestorNumber.Text = newUser
                ' Called directly with Nothing for sender and args, so that handler must not rely
                ' on either.
                txtInvestorNumber_ValueChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
        End Try

    End Sub
    Public Sub SortManageOrder()
        Try
            IgroupMaster.sortOrders1()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Repaints the group box and its labels and check boxes from the current default template
    ''' whenever Master raises the template event.
    ''' </summary>
    Public Sub ReflictTemplateView()
        Try

            UltraExpandableGroupBox1.Appearance.BackColor2 = Master.WLtemplateDefault.AreaBehindGrid2
            UltraExpandableGroupBox1.Appearance.BackGradientStyle = 11
            UltraExpandableGroupBox1.Appearance.BackColor = Master.WLtemplateDefault.AreaBehindGrid
            UltraExpandableGroupBox1.ContentAreaAppearance.BackColor = Master.WLtemplateDefault.AreaBehindGrid
            UltraExpandableGroupBox1.ContentAreaAppearance.BackGradientStyle = 11

            Dim APP As Infragistics.Win.Appearance

            APP = New Infragistics.Win.Appearance()
            APP.BackColor = Color.Transparent
            APP.ForeColor = Master.WLtemplateDefault.PRowForeColor

            ' One Appearance object goes to all of these controls, giving each a transparent
            ' background and the template row fore color.
            UltraLabel5.Appearance = APP
            UltraLabel4.Appearance = APP
            UltraLabel7.Appearance = APP
            UltraLabel6.Appearance = APP
            lblPlaced.Appearance = APP
            lblCust.Appearance = APP
            chkAllPending.Appearance = APP
            chkExpired.Appearance = APP
            chkCompleted.Appearance = APP
            chkRejected.Appearance = APP
            chkCancelled.Appearance = APP
            chkSuspended.Appearance = APP
            checkScroll.Appearance = APP
            chkBuy.Appearance = APP
            chkSell.Appearance = APP
            ChkPF.Appearance = APP
            ChkActive.Appearance = APP
            chkIsBasket.Appearance = APP
            chkIsModified.Appearance = APP
            LBLMKT.BackColor = Color.Transparent
            LBLMKT.ForeColor = APP.ForeColor
        Catch : End Try
    End Sub
    Private Sub SaveLayOut()
        Try


            Dim Multibands As UltraGridBand = IgroupMaster.iGridgrouped.DisplayLayout.Bands(0)
            ' Band 0 filters are cleared before saving, so the saved layout holds no filters; the
            ' live grid loses its filters as well.
            Multibands.ColumnFilters.ClearAllFilters()
            ' The file path is the settings folder plus the layout file name plus ext. Any failure
            ' is ignored, so the close still goes ahead.
            IgroupMaster.iGridgrouped.DisplayLayout.Save(Master.SetFolder & Master.LayoutMainManageOrdersFileName & ext, PropertyCategories.All)
        Catch : End Try
    End Sub
End Class
End Namespace
