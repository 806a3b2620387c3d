' Shared enums for sounds, icons and stock-watcher alert settings, plus a callback that takes a
' message string and a structure pairing a file name with a duration.
Namespace CYBENIX
    Public Enum SoundName
        CashRegister
        Flush
        Notify
        WebServiceUnavailable
    End Enum

    Public Enum IconName
        App_16
        Info_32
        NoMore_16
        Data_16
        Exit_16
        Warning_32
        Star_32
        Offline_32
    End Enum

    Public Enum StockWatcherAlertCriteria
        AnyChange
        NewLowOrHigh
        ThresholdExceeded
    End Enum

    Public Enum StockWatcherAlertType
        ''' <summary>
        ''' As the first member, None is the value of any new or uninitialized variable of this
        ''' enum.
        ''' </summary>
        None
        Changed
        NewLow
        NewHigh
        LowThresholdExceeded
        HighThresholdExceeded
        WebServiceUnavailable
    End Enum

    Public Delegate Sub DelegateMessage(ByVal Reply As String)

    Public Structure FileNTime
        Dim FileName As String
        Dim Duration As Double
    End Structure
End Namespace
