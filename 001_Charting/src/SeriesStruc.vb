''' <summary>
''' Pairs two string values as public fields, with no logic of its own.
''' </summary>
Friend Structure SeriesStruc
    Public SeriesValue1 As String
    Public SeriesValue2 As String
End Structure
