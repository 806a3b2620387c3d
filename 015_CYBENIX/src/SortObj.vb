' Pairs an Integer field with a Windows Forms SortOrder value and has no methods.
Namespace CYBENIX
Public Class SortObj
    Public CI As Integer
    Public SoTp As System.Windows.Forms.SortOrder
End Class
End Namespace
