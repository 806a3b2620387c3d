' Declares the frmFlashPlayer form class with no members of its own.
Namespace CYBENIX
Public Class frmFlashPlayer

End Class
End Namespace
