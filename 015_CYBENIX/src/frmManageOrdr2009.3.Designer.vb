Namespace CYBENIX
Partial Class frmManageOrdr2009
    Inherits System.Windows.Forms.Form

End Class
End Namespace
