' Declares class frmPostions in namespace CYBENIX, adding no members here.
Namespace CYBENIX
Public Class frmPostions

End Class
End Namespace
