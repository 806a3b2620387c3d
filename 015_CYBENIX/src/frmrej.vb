' Declares a public class with an empty body inside this namespace.
Namespace CYBENIX
Public Class frmrej
End Class
End Namespace
