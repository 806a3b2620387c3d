' Plain container for a numeric total and three lists, with no behavior.
Namespace CYBENIX
Public Class RootObject
    Public total As Double
    ''' <summary>
    ''' The lists start as Nothing until assigned, and data entries are untyped Object.
    ''' </summary>
    Public data As List(Of Object)
    Public labels As List(Of String)
    Public percent As List(Of String)
End Class
End Namespace
