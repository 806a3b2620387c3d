' Values of Master.lang: 0 is English, any other value the right-to-left language.
Public Enum eLangue
    eHebrew = 1
End Enum

Namespace Global.CYBENIX
    Public Enum enumLanguage
        English = 0
        arabic = 1
    End Enum
End Namespace
