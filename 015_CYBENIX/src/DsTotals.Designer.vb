' Typed DataSet with the tables and columns that the program's code reads and writes.
Option Strict Off
Option Explicit On

Namespace CYBENIX

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True), Global.System.Xml.Serialization.XmlRoot("DsTotals")>
Partial Public Class DsTotals
    Inherits Global.System.Data.DataSet
    Private tableDtTotals As DtTotalsDataTable
    Private tableDtDailyTotals As DtDailyTotalsDataTable
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DtTotals() As DtTotalsDataTable
        Get
            Return Me.tableDtTotals
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DtDailyTotals() As DtDailyTotalsDataTable
        Get
            Return Me.tableDtDailyTotals
        End Get
    End Property
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DsTotals = CType(MyBase.Clone, DsTotals)
        cln.InitVars
        Return cln
    End Function
    Friend Sub InitVars()
        Me.tableDtTotals = CType(MyBase.Tables("DtTotals"), DtTotalsDataTable)
        If (Not (Me.tableDtTotals) Is Nothing) Then Me.tableDtTotals.InitVars
        Me.tableDtDailyTotals = CType(MyBase.Tables("DtDailyTotals"), DtDailyTotalsDataTable)
        If (Not (Me.tableDtDailyTotals) Is Nothing) Then Me.tableDtDailyTotals.InitVars
    End Sub
    Private Sub InitClass()
        Me.DataSetName = "DsTotals"
        Me.Namespace = "http://tempuri.org/DsTotals.xsd"
        Me.EnforceConstraints = True
        Me.tableDtTotals = New DtTotalsDataTable
        MyBase.Tables.Add(Me.tableDtTotals)
        Me.tableDtDailyTotals = New DtDailyTotalsDataTable
        MyBase.Tables.Add(Me.tableDtDailyTotals)
    End Sub

    <Global.System.Serializable()>
    Partial Public Class DtTotalsDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtTotalsRow)
        Private columnMKT As Global.System.Data.DataColumn
        Private columnCurrncy As Global.System.Data.DataColumn
        Private columnTotalBuy As Global.System.Data.DataColumn
        Private columnTotalSell As Global.System.Data.DataColumn
        Private columnNet As Global.System.Data.DataColumn
        Private columnCommission As Global.System.Data.DataColumn
        Private columnTotalValue As Global.System.Data.DataColumn
        Private columnAvgComm As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtTotals"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property MKTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMKT
            End Get
        End Property
        Public ReadOnly Property CurrncyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCurrncy
            End Get
        End Property
        Public ReadOnly Property TotalBuyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalBuy
            End Get
        End Property
        Public ReadOnly Property TotalSellColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalSell
            End Get
        End Property
        Public ReadOnly Property NetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNet
            End Get
        End Property
        Public ReadOnly Property CommissionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCommission
            End Get
        End Property
        Public ReadOnly Property TotalValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalValue
            End Get
        End Property
        Public ReadOnly Property AvgCommColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAvgComm
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtTotalsRow
            Get
                Return CType(Me.Rows(index), DtTotalsRow)
            End Get
        End Property
        Public Overloads Function AddDtTotalsRow(ByVal [MKT] As String, ByVal [Currncy] As String, ByVal [TotalBuy] As String, ByVal [TotalSell] As String, ByVal [Net] As String, ByVal [Commission] As String, ByVal [TotalValue] As String, ByVal [AvgComm] As String) As DtTotalsRow
            Dim rowDtTotalsRow As DtTotalsRow = CType(Me.NewRow, DtTotalsRow)
            rowDtTotalsRow.ItemArray = New Object() {[MKT], [Currncy], [TotalBuy], [TotalSell], [Net], [Commission], [TotalValue], [AvgComm]}
            Me.Rows.Add(rowDtTotalsRow)
            Return rowDtTotalsRow
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtTotalsDataTable = CType(MyBase.Clone, DtTotalsDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtTotalsDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnMKT = MyBase.Columns("MKT")
            Me.columnCurrncy = MyBase.Columns("Currncy")
            Me.columnTotalBuy = MyBase.Columns("TotalBuy")
            Me.columnTotalSell = MyBase.Columns("TotalSell")
            Me.columnNet = MyBase.Columns("Net")
            Me.columnCommission = MyBase.Columns("Commission")
            Me.columnTotalValue = MyBase.Columns("TotalValue")
            Me.columnAvgComm = MyBase.Columns("AvgComm")
        End Sub
        Private Sub InitClass()
            Me.columnMKT = New Global.System.Data.DataColumn("MKT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMKT)
            Me.columnCurrncy = New Global.System.Data.DataColumn("Currncy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrncy)
            Me.columnTotalBuy = New Global.System.Data.DataColumn("TotalBuy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalBuy)
            Me.columnTotalSell = New Global.System.Data.DataColumn("TotalSell", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalSell)
            Me.columnNet = New Global.System.Data.DataColumn("Net", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNet)
            Me.columnCommission = New Global.System.Data.DataColumn("Commission", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCommission)
            Me.columnTotalValue = New Global.System.Data.DataColumn("TotalValue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalValue)
            Me.columnAvgComm = New Global.System.Data.DataColumn("AvgComm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAvgComm)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtTotalsRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtTotalsRow)
        End Function
    End Class

    Partial Public Class DtTotalsRow
        Inherits Global.System.Data.DataRow
        Private tableDtTotals As DtTotalsDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtTotals = CType(Me.Table, DtTotalsDataTable)
        End Sub
        Public Property [MKT]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTotals.MKTColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MKT' in table 'DtTotals' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTotals.MKTColumn) = value
            End Set
        End Property
        Public Property [Currncy]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTotals.CurrncyColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Currncy' in table 'DtTotals' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTotals.CurrncyColumn) = value
            End Set
        End Property
        Public Property [TotalBuy]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTotals.TotalBuyColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalBuy' in table 'DtTotals' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTotals.TotalBuyColumn) = value
            End Set
        End Property
        Public Property [TotalSell]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTotals.TotalSellColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalSell' in table 'DtTotals' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTotals.TotalSellColumn) = value
            End Set
        End Property
        Public Property [Net]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTotals.NetColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Net' in table 'DtTotals' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTotals.NetColumn) = value
            End Set
        End Property
        Public Property [Commission]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTotals.CommissionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Commission' in table 'DtTotals' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTotals.CommissionColumn) = value
            End Set
        End Property
        Public Property [TotalValue]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTotals.TotalValueColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalValue' in table 'DtTotals' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTotals.TotalValueColumn) = value
            End Set
        End Property
        Public Property [AvgComm]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTotals.AvgCommColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AvgComm' in table 'DtTotals' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTotals.AvgCommColumn) = value
            End Set
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtDailyTotalsDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtDailyTotalsRow)
        Private columnMKT As Global.System.Data.DataColumn
        Private columnCurrncy As Global.System.Data.DataColumn
        Private columnTotalBuy As Global.System.Data.DataColumn
        Private columnTotalSell As Global.System.Data.DataColumn
        Private columnNet As Global.System.Data.DataColumn
        Private columnCommission As Global.System.Data.DataColumn
        Private columnTotalValue As Global.System.Data.DataColumn
        Private columnAvgComm As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtDailyTotals"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property MKTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMKT
            End Get
        End Property
        Public ReadOnly Property CurrncyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCurrncy
            End Get
        End Property
        Public ReadOnly Property TotalBuyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalBuy
            End Get
        End Property
        Public ReadOnly Property TotalSellColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalSell
            End Get
        End Property
        Public ReadOnly Property NetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNet
            End Get
        End Property
        Public ReadOnly Property CommissionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCommission
            End Get
        End Property
        Public ReadOnly Property TotalValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalValue
            End Get
        End Property
        Public ReadOnly Property AvgCommColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAvgComm
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtDailyTotalsRow
            Get
                Return CType(Me.Rows(index), DtDailyTotalsRow)
            End Get
        End Property
        Public Overloads Function AddDtDailyTotalsRow(ByVal [MKT] As String, ByVal [Currncy] As String, ByVal [TotalBuy] As String, ByVal [TotalSell] As String, ByVal [Net] As String, ByVal [Commission] As String, ByVal [TotalValue] As String, ByVal [AvgComm] As String) As DtDailyTotalsRow
            Dim rowDtDailyTotalsRow As DtDailyTotalsRow = CType(Me.NewRow, DtDailyTotalsRow)
            rowDtDailyTotalsRow.ItemArray = New Object() {[MKT], [Currncy], [TotalBuy], [TotalSell], [Net], [Commission], [TotalValue], [AvgComm]}
            Me.Rows.Add(rowDtDailyTotalsRow)
            Return rowDtDailyTotalsRow
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtDailyTotalsDataTable = CType(MyBase.Clone, DtDailyTotalsDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtDailyTotalsDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnMKT = MyBase.Columns("MKT")
            Me.columnCurrncy = MyBase.Columns("Currncy")
            Me.columnTotalBuy = MyBase.Columns("TotalBuy")
            Me.columnTotalSell = MyBase.Columns("TotalSell")
            Me.columnNet = MyBase.Columns("Net")
            Me.columnCommission = MyBase.Columns("Commission")
            Me.columnTotalValue = MyBase.Columns("TotalValue")
            Me.columnAvgComm = MyBase.Columns("AvgComm")
        End Sub
        Private Sub InitClass()
            Me.columnMKT = New Global.System.Data.DataColumn("MKT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMKT)
            Me.columnCurrncy = New Global.System.Data.DataColumn("Currncy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrncy)
            Me.columnTotalBuy = New Global.System.Data.DataColumn("TotalBuy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalBuy)
            Me.columnTotalSell = New Global.System.Data.DataColumn("TotalSell", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalSell)
            Me.columnNet = New Global.System.Data.DataColumn("Net", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNet)
            Me.columnCommission = New Global.System.Data.DataColumn("Commission", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCommission)
            Me.columnTotalValue = New Global.System.Data.DataColumn("TotalValue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalValue)
            Me.columnAvgComm = New Global.System.Data.DataColumn("AvgComm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAvgComm)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtDailyTotalsRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtDailyTotalsRow)
        End Function
    End Class

    Partial Public Class DtDailyTotalsRow
        Inherits Global.System.Data.DataRow
        Private tableDtDailyTotals As DtDailyTotalsDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtDailyTotals = CType(Me.Table, DtDailyTotalsDataTable)
        End Sub
        Public Property [MKT]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtDailyTotals.MKTColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MKT' in table 'DtDailyTotals' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtDailyTotals.MKTColumn) = value
            End Set
        End Property
        Public Property [Currncy]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtDailyTotals.CurrncyColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Currncy' in table 'DtDailyTotals' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtDailyTotals.CurrncyColumn) = value
            End Set
        End Property
        Public Property [TotalBuy]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtDailyTotals.TotalBuyColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalBuy' in table 'DtDailyTotals' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtDailyTotals.TotalBuyColumn) = value
            End Set
        End Property
        Public Property [TotalSell]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtDailyTotals.TotalSellColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalSell' in table 'DtDailyTotals' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtDailyTotals.TotalSellColumn) = value
            End Set
        End Property
        Public Property [Net]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtDailyTotals.NetColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Net' in table 'DtDailyTotals' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtDailyTotals.NetColumn) = value
            End Set
        End Property
        Public Property [Commission]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtDailyTotals.CommissionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Commission' in table 'DtDailyTotals' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtDailyTotals.CommissionColumn) = value
            End Set
        End Property
        Public Property [TotalValue]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtDailyTotals.TotalValueColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalValue' in table 'DtDailyTotals' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtDailyTotals.TotalValueColumn) = value
            End Set
        End Property
        Public Property [AvgComm]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtDailyTotals.AvgCommColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AvgComm' in table 'DtDailyTotals' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtDailyTotals.AvgCommColumn) = value
            End Set
        End Property
    End Class

End Class

End Namespace
