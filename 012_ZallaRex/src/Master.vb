' Module Master holds one Sub that takes a log directory and has an empty body.
Imports log4net
Imports log4net.Core


Module Master
    Sub Initializelog(ByVal logDirectory As String)
    End Sub
End Module
