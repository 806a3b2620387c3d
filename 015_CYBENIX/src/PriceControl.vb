' Declares PriceControl in the CYBENIX namespace as a class with no members.
Namespace CYBENIX
Public Class PriceControl

End Class
End Namespace
