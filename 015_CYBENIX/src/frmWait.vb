' Declares the frmWait class in the CYBENIX namespace; its body adds no members.
Imports System.Windows

Namespace CYBENIX
Public Class frmWait

End Class
End Namespace
