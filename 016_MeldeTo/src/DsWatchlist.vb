' Typed DataSet of one quote row (the ticker row and the order consoles read it by column name or index).
Namespace Global.CYBENIX
    <System.ComponentModel.DesignerCategory("code")>
    Partial Public Class DsWatchlist
        Inherits DataSet

        Private ReadOnly _dtWatchlistDs As New DtWatchlistDsDataTable

        Public Sub New()
            DataSetName = "DsWatchlist"
            Tables.Add(_dtWatchlistDs)
        End Sub

        Public ReadOnly Property DtWatchlistDs As DtWatchlistDsDataTable
            Get
                Return _dtWatchlistDs
            End Get
        End Property

        Public Class DtWatchlistDsDataTable
            Inherits DataTable

            Public Sub New()
                TableName = "DtWatchlistDs"
                For Each c As String In ("Symbol,SymbolAlias,Description,pClose,high,low,bid,bidvol,offer,offervol,cprice,trades,percent," &
                                         "mvolume,mvalue,vchange,ticker_id,avgPrice,LimitUp,LimitDown,arbcds,High52,Low52,Open").Split(","c)
                    Columns.Add(c, GetType(String))
                Next
            End Sub

            Public Function AddDtWatchlistDsRow(ParamArray values() As Object) As DataRow
                Return Rows.Add(values)
            End Function
        End Class
    End Class
End Namespace
