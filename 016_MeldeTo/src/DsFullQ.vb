' Typed DataSet of the full-quote windows: depth bars per price level (BarCol) and the intraday price line (Intera).
Namespace Global.CYBENIX
    <System.ComponentModel.DesignerCategory("code")>
    Partial Public Class DsFullQ
        Inherits DataSet

        Private ReadOnly _barCol As New BarColDataTable
        Private ReadOnly _intera As New InteraDataTable

        Public Sub New()
            DataSetName = "DSFullQ"
            Tables.Add(_barCol)
            Tables.Add(_intera)
        End Sub

        Public ReadOnly Property BarCol As BarColDataTable
            Get
                Return _barCol
            End Get
        End Property

        Public ReadOnly Property Intera As InteraDataTable
            Get
                Return _intera
            End Get
        End Property

        ''' <summary>One bar: a bid price and volume, or an offer price and volume (the other pair 0).</summary>
        Public Class BarColDataTable
            Inherits DataTable

            Public Sub New()
                TableName = "BarCol"
                Columns.Add("BidPrice", GetType(Double))
                Columns.Add("BidVolume", GetType(Double))
                Columns.Add("OfferPrice", GetType(Double))
                Columns.Add("OfferVolume", GetType(Double))
            End Sub

            Public Function AddBarColRow(BidPrice As Double, BidVolume As Double, OfferPrice As Double, OfferVolume As Double) As DataRow
                Return Rows.Add(BidPrice, BidVolume, OfferPrice, OfferVolume)
            End Function
        End Class

        Public Class InteraDataTable
            Inherits DataTable

            Public Sub New()
                TableName = "Intera"
                Columns.Add("Time", GetType(DateTime))
                Columns.Add("Price", GetType(Double))
            End Sub

            Public Function AddInteraRow(Time As DateTime, Price As Double) As DataRow
                Return Rows.Add(Time, Price)
            End Function
        End Class
    End Class
End Namespace
