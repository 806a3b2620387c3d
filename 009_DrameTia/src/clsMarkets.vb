''' <summary>
''' Holds one market's fields. The two Add methods build comma-separated lists: adding "A" and then
''' "B" to an empty or Nothing field gives "A,B".
''' </summary>
Public Class clsMarkets

    Public MarketID As Integer
    Public MarketSymbol As String
    Public ExpiryID As String
    Public InstructionID As String
    Public IsIntegradted As Boolean
    Public FullName As String

    Public Sub AddExpiryType(ByVal strExpiry As String)
        If Me.ExpiryID = "" Then
            Me.ExpiryID = strExpiry
        Else
            Me.ExpiryID &= "," & strExpiry
        End If
    End Sub
    Public Sub AddInstructionType(ByVal strInstruction As String)
        If Me.InstructionID = "" Then
            Me.InstructionID = strInstruction
        Else
            Me.InstructionID &= "," & strInstruction
        End If
    End Sub
End Class
