' Declares frmPopOut with no members, so it adds no behaviour here.
Namespace CYBENIX
Public Class frmPopOut

End Class
End Namespace
