''' <summary>
''' Typed DataSet behind frmCompareChart's chart: table DTCompare holds the date label (id) and
''' the relative change of the first two series (Series1, series2), the members Chart1 binds to.
''' </summary>
<System.ComponentModel.DesignerCategory("code")>
Partial Public Class dscompare
    Inherits DataSet

    Private ReadOnly _DTCompare As DataTable

    Public Sub New()
        DataSetName = "dscompare"
        _DTCompare = New DataTable("DTCompare")
        _DTCompare.Columns.Add("id", GetType(String))
        _DTCompare.Columns.Add("Series1", GetType(Double))
        _DTCompare.Columns.Add("series2", GetType(Double))
        Tables.Add(_DTCompare)
    End Sub

    Public ReadOnly Property DTCompare As DataTable
        Get
            Return _DTCompare
        End Get
    End Property
End Class
