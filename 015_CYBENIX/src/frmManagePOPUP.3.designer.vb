Namespace CYBENIX
Partial Class frmManagePOPUP
	Inherits OwnTitleBar.Form1

End Class
End Namespace
