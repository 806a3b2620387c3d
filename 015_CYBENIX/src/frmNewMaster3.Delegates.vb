Namespace CYBENIX
Partial Class frmNewMaster3
    ' The handler types of the events the main window declares, in the form they are raised and
    ' handled (WatchList2.Updating, SendWLDragItem). PeriodChanged, WatchlistRealTime and
    ' SendMACDIndicators are neither raised nor handled anywhere, so they carry no arguments.
    Public Delegate Sub PlsUpdateEventHandler()
    Public Delegate Sub PeriodChangedEventHandler()
    Public Delegate Sub WatchlistRealTimeEventHandler()
    Public Delegate Sub SendDragedItemEventHandler(ByVal ItemType As Integer, ByVal ItemName As String, ByVal ItemId As String, ByVal ItemObj As Object)
    Public Delegate Sub SendMACDIndicatorsEventHandler()
End Class
End Namespace
