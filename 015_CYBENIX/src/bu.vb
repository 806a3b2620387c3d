Option Compare Text
Namespace CYBENIX
Partial Public Class frmConsol5
    ''' <summary>
    ''' The outer scope that bt's "GT"/"GTE" trigger filters read: aot holds the selected order's
    ''' fields, the custodian at index 10.
    ''' </summary>
    Friend NotInheritable Class bu
        Public aot As String()
    End Class
End Class
End Namespace
