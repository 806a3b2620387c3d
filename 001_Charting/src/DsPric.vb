''' <summary>
''' Typed DataSet that frmCompareChart's designer binds DsPricBindingSource to; no code reads a
''' table from it.
''' </summary>
<System.ComponentModel.DesignerCategory("code")>
Partial Public Class DsPric
    Inherits DataSet

    Public Sub New()
        DataSetName = "DsPric"
    End Sub
End Class
