' Typed DataSet with the tables and columns that the program's code reads and writes.
Option Strict Off
Option Explicit On

Namespace CYBENIX

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True), Global.System.Xml.Serialization.XmlRoot("DsDock")>
Partial Public Class DsDock
    Inherits Global.System.Data.DataSet
    Private tableGrid3 As Grid3DataTable
    Private tableGrid4 As Grid4DataTable
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property Grid3() As Grid3DataTable
        Get
            Return Me.tableGrid3
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property Grid4() As Grid4DataTable
        Get
            Return Me.tableGrid4
        End Get
    End Property
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DsDock = CType(MyBase.Clone, DsDock)
        cln.InitVars
        Return cln
    End Function
    Friend Sub InitVars()
        Me.tableGrid3 = CType(MyBase.Tables("Grid3"), Grid3DataTable)
        If (Not (Me.tableGrid3) Is Nothing) Then Me.tableGrid3.InitVars
        Me.tableGrid4 = CType(MyBase.Tables("Grid4"), Grid4DataTable)
        If (Not (Me.tableGrid4) Is Nothing) Then Me.tableGrid4.InitVars
    End Sub
    Private Sub InitClass()
        Me.DataSetName = "DsDock"
        Me.Namespace = "http://tempuri.org/DsDock.xsd"
        Me.EnforceConstraints = True
        Me.tableGrid3 = New Grid3DataTable
        MyBase.Tables.Add(Me.tableGrid3)
        Me.tableGrid4 = New Grid4DataTable
        MyBase.Tables.Add(Me.tableGrid4)
    End Sub

    <Global.System.Serializable()>
    Partial Public Class Grid3DataTable
        Inherits Global.System.Data.TypedTableBase(Of Grid3Row)
        Public Sub New()
            MyBase.New
            Me.TableName = "Grid3"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As Grid3Row
            Get
                Return CType(Me.Rows(index), Grid3Row)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As Grid3DataTable = CType(MyBase.Clone, Grid3DataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New Grid3DataTable()
        End Function
        Friend Sub InitVars()
        End Sub
        Private Sub InitClass()
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Grid3Row(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Grid3Row)
        End Function
    End Class

    Partial Public Class Grid3Row
        Inherits Global.System.Data.DataRow
        Private tableGrid3 As Grid3DataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGrid3 = CType(Me.Table, Grid3DataTable)
        End Sub
    End Class

    <Global.System.Serializable()>
    Partial Public Class Grid4DataTable
        Inherits Global.System.Data.TypedTableBase(Of Grid4Row)
        Public Sub New()
            MyBase.New
            Me.TableName = "Grid4"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As Grid4Row
            Get
                Return CType(Me.Rows(index), Grid4Row)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As Grid4DataTable = CType(MyBase.Clone, Grid4DataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New Grid4DataTable()
        End Function
        Friend Sub InitVars()
        End Sub
        Private Sub InitClass()
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Grid4Row(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Grid4Row)
        End Function
    End Class

    Partial Public Class Grid4Row
        Inherits Global.System.Data.DataRow
        Private tableGrid4 As Grid4DataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGrid4 = CType(Me.Table, Grid4DataTable)
        End Sub
    End Class

End Class

End Namespace
