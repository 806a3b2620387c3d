Option Compare Text

Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
Partial Public Class frmManagorderGrouped
    Inherits System.Windows.Forms.Form

    Private Sub ShowHideBtnGetRejected(ByVal isvisible As Boolean)
        If BtnGetRejected.InvokeRequired Then
            BtnGetRejected.Invoke(New Action(Of Boolean)(AddressOf ShowHideBtnGetRejected), isvisible)
        Else
            BtnGetRejected.Visible = isvisible
        End If
    End Sub

    ''' <summary>
    ''' Raised by the orders connection: (re)attaches the sort handler for this window.
    ''' </summary>
    Private Sub addhndlertoSort()
        RemoveHandler Master.objMasterAPIConnection.SortManegOrder, AddressOf SortManageOrder
        AddHandler Master.objMasterAPIConnection.SortManegOrder, AddressOf SortManageOrder
    End Sub

    Private Sub FixFullNameColumn()
        Try
            With IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns("FullName")
                If Not .Hidden Then
                    .Header.Caption = "  Full Name  "
                    .PerformAutoResize(PerformAutoSizeType.AllRowsInBand)
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The buttons that act on checked orders are usable while any order is checked.
    ''' </summary>
    Private Sub iGrid1_AfterHeaderCheckStateChanged(ByVal sender As Object, ByVal e As AfterHeaderCheckStateChangedEventArgs)
        Dim state As CheckState = e.Column.GetHeaderCheckedState(e.Rows)
        cmdCancelAll.Enabled = (state = CheckState.Indeterminate Or state = CheckState.Checked)
        btnModifySelected.Enabled = cmdCancelAll.Enabled
    End Sub
End Class

''' <summary>
''' One checked order handed to the Modify Selected window.
''' </summary>
Public Class OrderToModify
    Public OrderId As String
    Public UserId As String
    Public Quantity As String
    Public Price As String
End Class
End Namespace
