''' <summary>
''' Interface languages, as ChartMaster.lang holds them: 0 for English, any other value for
''' Arabic.
''' </summary>
Public Enum Language As Integer
    en_US = 0
    ar_JO = 1
End Enum
