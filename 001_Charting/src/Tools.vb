Namespace Global.Tools
    ''' <summary>
    ''' Turns lists of objects into DataTables for binding, e.g. the symbol lists that the symbol
    ''' combos show.
    ''' </summary>
    Public Class ToDb
        ''' <summary>
        ''' One column for each public property of the items (named and typed like it, a Nullable
        ''' type as its underlying type) and one row for each item, in order; Nothing becomes DBNull.
        ''' </summary>
        Public Function ConvertToDataTable(Of T)(ByVal data As IEnumerable(Of T)) As DataTable
            Dim table As New DataTable(GetType(T).Name)
            Dim props = GetType(T).GetProperties(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Where(Function(p) p.GetIndexParameters().Length = 0).ToArray()
            For Each p In props
                table.Columns.Add(p.Name, If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType))
            Next
            If data Is Nothing Then Return table
            For Each item As T In data
                Dim values(props.Length - 1) As Object
                For i As Integer = 0 To props.Length - 1
                    values(i) = If(props(i).GetValue(item, Nothing), DBNull.Value)
                Next
                table.Rows.Add(values)
            Next
            Return table
        End Function
    End Class
End Namespace
