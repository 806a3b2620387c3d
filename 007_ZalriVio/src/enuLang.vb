''' <summary>
''' Interface language; Master.Lang holds 0 for English.
''' </summary>
Public Enum enuLang
    Eng = 0
End Enum
