Option Compare Text
Namespace CYBENIX
Partial Public Class frmNewMaster3
    ''' <summary>
    ''' The custom watchlists that Manage creates, deletes and saves (Master.ADDWL, RemoveWL,
    ''' UpdateWl) reach the Watchlists menu and the docked list's combo at once.
    ''' </summary>
    Private Sub frmNewMaster3_LoadCustomLists(sender As Object, e As EventArgs) Handles Me.Load
        AddHandler Master.AddNewCuWL, AddressOf AddCustomList
        AddHandler Master.RemoveCuWl, AddressOf RemoveCustomList
        AddHandler Master.UpdatCueWL, AddressOf UpdateCustomList
        ' The docked list's Edit My Watchlist (WatchList1_EditWatchList -> Master.showEditEvent).
        AddHandler Master.ShowEditWatchlist, AddressOf WatchList11_EditWatchList
    End Sub

    ''' <summary>One list, as DoSomeStuffFromLoad adds each name of all.WL.</summary>
    Private Sub AddCustomList(ByVal WLName As String)
        Dim obj As New ToolStripMenuItem(WLName)
        Master.MyCuWL.Add(WLName, 1)
        obj.Tag = WLName
        AddHandler obj.Click, AddressOf CustomXWatchlist
        WatchList1.CboWl.BeginUpdate()
        WatchList1.AddMarketToMenu(WLName, WLName)
        Master.MktsVsMKTFullName.Add(WLName, WLName)
        Master.MKtsVsMKTFullArName.Add(WLName, WLName)
        WatchList1.CboWl.EndUpdate()
        MyWaToolStripMenuItem.DropDownItems.Add(obj)
        Master.ListOfCustomWLs = GetCustomWLs()
    End Sub

    Private Sub RemoveCustomList(ByVal WLName As String)
        For Each obj As ToolStripItem In MyWaToolStripMenuItem.DropDownItems
            If obj.Tag = WLName Then
                MyWaToolStripMenuItem.DropDownItems.Remove(obj)
                Exit For
            End If
        Next
        Master.MyCuWL.Remove(WLName)
        WatchList1.CboWl.Items.Remove(WLName)
        WatchList1.myhash.Remove(WLName)
        Master.MktsVsMKTFullName.Remove(WLName)
        Master.MKtsVsMKTFullArName.Remove(WLName)
        Master.ListOfCustomWLs = GetCustomWLs()
    End Sub

    ''' <summary>An open window of the saved list loads it again.</summary>
    Private Sub UpdateCustomList(ByVal WLName As String)
        For Each MdiChild As Form In MdiChildren
            If MdiChild.Tag = "WL" AndAlso CType(MdiChild, FrmNewWatchlist).WatchList1.MarketName = WLName Then
                CType(MdiChild, FrmNewWatchlist).WatchList1.WatchlistBindingSource.Clear()
                CType(MdiChild, FrmNewWatchlist).WatchList1.LoadWL(False)
            End If
        Next
    End Sub
End Class
End Namespace
