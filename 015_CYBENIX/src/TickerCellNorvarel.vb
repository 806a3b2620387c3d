' Declares an empty class in the CYBENIX namespace.
Namespace CYBENIX
Public Class TickerCellNorvarel

End Class
End Namespace
