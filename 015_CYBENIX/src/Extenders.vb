' Converts any typed sequence into a DataTable by reflection: one column for each public property
' of T, one row for each item. The named overload builds the table through the unnamed one and
' then sets its name.
Imports System.Reflection

Namespace CYBENIX
Public NotInheritable Class Extenders
    Public Shared Function ToDataTable(Of T)(ByVal collection As IEnumerable(Of T), ByVal tableName As String) As DataTable
        Dim tbl As DataTable = ToDataTable(collection)
        tbl.TableName = tableName
        Return tbl
    End Function

    Public Shared Function ToDataTable(Of T)(ByVal collection As IEnumerable(Of T)) As DataTable
        Dim tbl As New DataTable()
        'Get the type of the object
        Dim itemType As Type = GetType(T)
        'Get all the properties
        Dim pis As PropertyInfo() = itemType.GetProperties()
        For Each pi As PropertyInfo In pis
            'Add the columns
            tbl.Columns.Add(pi.Name, If(Nullable.GetUnderlyingType(pi.PropertyType), pi.PropertyType))
        Next
        ' An empty collection still returns a table with every column but no rows.
        For Each item As T In collection
            Dim row As DataRow = tbl.NewRow()
            row.BeginEdit()
            For Each pi As PropertyInfo In pis
                'Set the values
                row(pi.Name) = If(pi.GetValue(item, Nothing), DBNull.Value)
            Next
            row.EndEdit()
            tbl.Rows.Add(row)
        Next
        Return tbl
    End Function
End Class
End Namespace
