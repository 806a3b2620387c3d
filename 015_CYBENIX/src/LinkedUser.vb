' Keeps a duplicate-free list of string keys plus a marker string, where the one-argument
' constructor stores its argument as the marker and adds it as the first key.
Namespace CYBENIX
Public Class LinkedUser
    Public KeyList As List(Of String)
    Public IsMain As String
    Sub AddNew(ByVal Key As String)
        ' Contains uses ordinal, case-sensitive string equality, so "A" and "a" are both kept.
        If Not KeyList.Contains(Key) Then KeyList.Add(Key)
    End Sub
    Sub Clear()
        KeyList.Clear()
        IsMain = ""
    End Sub
    Function KeyExists(ByVal SearchString As String) As Boolean
        Return KeyList.Contains(SearchString)
    End Function
    Function GetList() As List(Of String)
        ' Returns the live internal list, so adds made through it skip the duplicate check above.
        Return KeyList
    End Function
    Sub New()
        MyBase.New()
        KeyList = New List(Of String)()
        IsMain = ""
    End Sub
    Sub New(ByVal MainUser As String)
        MyBase.New()
        KeyList = New List(Of String)()
        IsMain = MainUser
        AddNew(MainUser)
    End Sub
End Class
End Namespace
