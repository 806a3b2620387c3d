' Declares the public class MOWpf, which has no members, fields or behavior of its own.
Namespace CYBENIX

Public Class MOWpf
End Class
End Namespace
