''' <summary>
''' Groups five symbol strings as public fields, with no behavior attached.
''' </summary>
Friend Structure CurrentSymbols
    Public Symbol1 As String
    Public Symbol2 As String
    Public Symbol3 As String
    Public Symbol4 As String
    Public symbol5 As String
End Structure
