' Declares a public class with no members, state or behavior.
Namespace CYBENIX
Public Class MultiOrdersGrid

End Class
End Namespace
