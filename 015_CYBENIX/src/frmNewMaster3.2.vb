Namespace CYBENIX
Partial Class frmNewMaster3
    Inherits System.Windows.Forms.Form

End Class
End Namespace
