' Implementers expose a read-only PrintDocument that callers can print or preview.
Namespace CYBENIX
    Public Interface ISupportPrint
        ReadOnly Property PrintDocument As Printing.PrintDocument
    End Interface
End Namespace
