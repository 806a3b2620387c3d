Namespace CYBENIX
Partial Public Class WatchList2
    Inherits System.Windows.Forms.UserControl

End Class
End Namespace
