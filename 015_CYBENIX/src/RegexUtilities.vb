Option Compare Text

Imports System.Text.RegularExpressions

Namespace CYBENIX
''' <summary>
''' Text checks for the trigger forms: AddTrigger asks whether the e-mail for the alert is well
''' formed.
''' </summary>
Public Class RegexUtilities
    Public Function IsValidEmail(ByVal strIn As String) As Boolean
        If String.IsNullOrEmpty(strIn) Then Return False
        Return Regex.IsMatch(strIn.Trim, "^[^@\s]+@[^@\s]+\.[^@\s]+$")
    End Function
End Class
End Namespace
