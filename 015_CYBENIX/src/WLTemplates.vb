Namespace CYBENIX
''' <summary>
''' One watchlist colour and font scheme: the built-in ones (Master.CreateWL...Template) and the
''' saved .WLX templates read back through Master.HashToWLTemplate.
''' </summary>
Public Class WLTemplates
    Public PTemplateName As String
    Public PRowBackground As Color
    Public PRowForeColor As Color
    Public PRowAlternativeBackground As Color
    Public PBlinkingUpBackColor As Color
    Public PBlinkingDownBackColor As Color
    Public PBlinkingUpForeColor As Color
    Public PBlinkingDownForeColor As Color
    Public PRowNoChangeForeColor As Color
    Public PBidBackColor As Color
    Public PBidVolBackColor As Color
    Public PAskBackColor As Color
    Public PAskVolBackColor As Color
    Public PHighLowBackColor As Color
    Public PValueBackColor As Color
    Public PVolumeBackColor As Color
    Public AreaBehindGrid As Color
    Public AreaBehindGrid2 As Color
    Public PWLFontName As String
    Public PWLFontSize As Single
    Public BorderStyle As Integer
    Public SystemStyle As String
    Public ImageName As String
    Public MenuTheme As String
    Public IsBidAskHaveDiffrentColor As Boolean
    Public IsSwitchBlinkingModeON As Boolean

    ''' <summary>A separate copy, so editing it leaves the built-in scheme as it was.</summary>
    Public Function Clone() As WLTemplates
        Return DirectCast(MemberwiseClone(), WLTemplates)
    End Function
End Class
End Namespace
