Option Compare Text
Imports System.IO
Namespace CYBENIX
Partial Public Class Igroup
    ''' <summary>Suspends the grid's row sync until StopUpdate. It leaves the grid's layout alone.</summary>
    Public Sub StartUpdate()
        Try
            If iGridgrouped.InvokeRequired = True Then
                iGridgrouped.Invoke(New Definitions.GeneralDelegate(AddressOf StartUpdate))
            Else
                iGridgrouped.SuspendRowSynchronization()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Sub StopUpdate()
        Try
            If iGridgrouped.InvokeRequired = True Then
                iGridgrouped.Invoke(New Definitions.GeneralDelegate(AddressOf StopUpdate))
            Else
                iGridgrouped.ResumeRowSynchronization()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Saves the grid layout to the file Master.getIgroupedLayOut reads for this control and language.</summary>
    Public Sub SaveLayOut() Handles Me.SaveLayout4ConsoleEvent
        Try
            Dim langSuffix As String = If(Master.Lang = 1, "Ar", "En")
            iGridgrouped.DisplayLayout.Save(Master.SetFolder & Master.LayoutIgroupedFileName & Me.Name & langSuffix)
        Catch ex As Exception
            Master.Logger(Me.Name, Now, ex.ToString)
        End Try
    End Sub

    Public Sub GetLayOut()
        Master.getIgroupedLayOut(Me)
    End Sub

    Public Sub CallSaveLayout4ConsoleEvent()
        RaiseEvent SaveLayout4ConsoleEvent()
    End Sub

    ''' <summary>A grid error is logged under the control's name instead of the grid's own message box, as Manage Orders' pop-up grid cancels it.</summary>
    Private Sub iGridgrouped_Error(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.ErrorEventArgs) Handles iGridgrouped.Error
        e.Cancel = True
        Master.Logger(Me.Name, Now, e.ErrorText)
    End Sub

    ''' <summary>
    ''' Attaches the handlers that Igroup_Disposed detaches (template, filter clearing, fills, new
    ''' orders, filter refresh), removing each first so a repeated call does not attach it twice.
    ''' </summary>
    Public Sub addDefhandler()
        RemoveHandler Master.ReflictTemplateToMO, AddressOf ReflictTemplateView
        AddHandler Master.ReflictTemplateToMO, AddressOf ReflictTemplateView
        RemoveHandler Master.FilterToClear, AddressOf DoFilterToClearData
        AddHandler Master.FilterToClear, AddressOf DoFilterToClearData
        If Not IsNothing(objMasterAPIConnection) Then
            RemoveHandler objMasterAPIConnection.UpdateFillednRemining, AddressOf GetUpdatesOfFillednRemain
            AddHandler objMasterAPIConnection.UpdateFillednRemining, AddressOf GetUpdatesOfFillednRemain
            RemoveHandler objMasterAPIConnection.NewOrderRowAdded, AddressOf ScrollUpForANewOrderAdded
            AddHandler objMasterAPIConnection.NewOrderRowAdded, AddressOf ScrollUpForANewOrderAdded
            RemoveHandler objMasterAPIConnection.RefreshFiltersOnManageOrderGrids, AddressOf RefreshFilters
            AddHandler objMasterAPIConnection.RefreshFiltersOnManageOrderGrids, AddressOf RefreshFilters
        End If
    End Sub

    ''' <summary>
    ''' MasterAPIConnection raises FilterToClear with 1 before it clears and refetches the orders and
    ''' with 0 after: the grid stops painting meanwhile, then shows the new rows through its filters.
    ''' </summary>
    Public Sub DoFilterToClearData(ByVal mode As Integer)
        If mode = 1 Then
            StartUpdate()
        Else
            StopUpdate()
            RefreshFilters()
        End If
    End Sub
    ''' <summary>
    ''' False when the grid row no longer shows its order's client (the order list gives the order
    ''' another customer than the row's client column), so the caller drops a stale selection.
    ''' </summary>
    Private Function CheckSelectedClientWithOrder(ByVal row As Infragistics.Win.UltraWinGrid.UltraGridRow) As Boolean
        If row Is Nothing Then Return False
        Dim id As Integer = CInt(Val(row.Cells("OrderId").Value))
        Dim o As ZalriVio.Orders = Master.objMasterAPIConnection.OrderList.Where(Function(r) r.OrderID = id).FirstOrDefault
        Return o Is Nothing OrElse Trim(o.InvNum) = Trim(CStr(row.Cells(2).Value))
    End Function
End Class
End Namespace
