' Declares MyIE as an empty class in the CYBENIX namespace.
Namespace CYBENIX
Public Class MyIE

End Class
End Namespace
