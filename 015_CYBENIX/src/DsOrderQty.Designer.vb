' Typed DataSet with the tables and columns that the program's code reads and writes.
Option Strict Off
Option Explicit On

Namespace CYBENIX

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True), Global.System.Xml.Serialization.XmlRoot("DsOrderQty")>
Partial Public Class DsOrderQty
    Inherits Global.System.Data.DataSet
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DsOrderQty = CType(MyBase.Clone, DsOrderQty)
        cln.InitVars
        Return cln
    End Function
    Friend Sub InitVars()
    End Sub
    Private Sub InitClass()
        Me.DataSetName = "DsOrderQty"
        Me.Namespace = "http://tempuri.org/DsOrderQty.xsd"
        Me.EnforceConstraints = True
    End Sub

End Class

End Namespace
