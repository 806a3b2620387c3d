' Typed DataSet of the market trades windows: the trade tape (MkP) and the last trades/volume seen per symbol (Mtrades).
Namespace Global.CYBENIX
    <System.ComponentModel.DesignerCategory("code")>
    Partial Public Class MpTrades
        Inherits DataSet

        ''' <summary>
        ''' Both tables are created with the DataSet and added to Tables in the constructor, so MkP
        ''' and Mtrades always return the same instances the DataSet holds.
        ''' </summary>
        Private ReadOnly _mkP As New MkPDataTable
        Private ReadOnly _mtrades As New MtradesDataTable

        Public Sub New()
            DataSetName = "MpTrades"
            Tables.Add(_mkP)
            Tables.Add(_mtrades)
        End Sub

        Public ReadOnly Property MkP As MkPDataTable
            Get
                Return _mkP
            End Get
        End Property

        Public ReadOnly Property Mtrades As MtradesDataTable
            Get
                Return _mtrades
            End Get
        End Property

        Public Class MkPDataTable
            Inherits DataTable

            Public Sub New()
                TableName = "MkP"
                Columns.Add("Time", GetType(String))
                Columns.Add("Price", GetType(String))
                Columns.Add("Symbol", GetType(String))
                Columns.Add("Desc", GetType(String))
                Columns.Add("Qty", GetType(String))
                ' Seq is the only numeric column of MkP; Time, Price and Qty are stored as text,
                ' so sorting or summing them needs a conversion first.
                Columns.Add("Seq", GetType(Integer))
            End Sub

            Public Function AddMkPRow(Time As String, Price As String, Symbol As String, Desc As String, Qty As String, Seq As Integer) As DataRow
                ' Rows.Add takes values by position, so the argument order must match the order in
                ' which the constructor adds the columns.
                Return Rows.Add(Time, Price, Symbol, Desc, Qty, Seq)
            End Function
        End Class

        Public Class MtradesDataTable
            Inherits DataTable

            Public Sub New()
                TableName = "Mtrades"
                Columns.Add("Sym", GetType(String))
                Columns.Add("Trades", GetType(Double))
                Columns.Add("Volume", GetType(Double))
            End Sub

            Public Function AddMtradesRow(Sym As String, Trades As Double, Volume As Double) As DataRow
                ' Each call appends a new row; a symbol already present is not merged, so Sym can
                ' repeat.
                Return Rows.Add(Sym, Trades, Volume)
            End Function
        End Class
    End Class
End Namespace
