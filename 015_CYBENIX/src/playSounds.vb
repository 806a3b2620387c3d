Namespace CYBENIX
''' <summary>
''' Plays the program's .wav alerts (order success, attention, new order). PlaySound2 takes the
''' arguments of the Windows PlaySound call: the file, a module handle (unused) and the flags, of
''' which 1 (SND_ASYNC) returns at once while the sound plays; without flags it plays asynchronously.
''' Like PlaySound it returns False when the file cannot be played.
''' </summary>
Public Module playSounds
    Public Function PlaySound2(ByVal fileName As String) As Boolean
        Return PlaySound2(fileName, 0L, 1L)
    End Function

    Public Function PlaySound2(ByVal fileName As String, ByVal hmod As Long, ByVal flags As Long) As Boolean
        Try
            If Not IO.File.Exists(fileName) Then Return False
            Using player As New System.Media.SoundPlayer(fileName)
                If (flags And 1L) = 1L Then
                    player.Play()
                Else
                    player.PlaySync()
                End If
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Module
End Namespace
