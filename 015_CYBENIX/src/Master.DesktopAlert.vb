Namespace CYBENIX
Partial Module Master

    ''' <summary>
    ''' Raises DesktopAlert, which the main window shows as a desktop alert of the given case
    ''' (Error, Alert, Info, PassExpired, UpdateAvailable, Violation Alert).
    ''' </summary>
    Public Sub ShowDesktopAlert(ByVal MsgCaption As String, ByVal Message As String, ByVal MsgCase As String)
        RaiseEvent DesktopAlert(MsgCaption, Message, MsgCase)
    End Sub

End Module
End Namespace
