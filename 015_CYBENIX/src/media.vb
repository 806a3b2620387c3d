Namespace CYBENIX
''' <summary>
''' used in graphics type format. this a graphic bitmap check for con/discon and display
''' </summary>
''' <remarks></remarks>
Public Class media

    ''' <summary>
    ''' Clicks do nothing; the Con and DisCon appearances differ only in back colour, green or red.
    ''' </summary>
    Private Sub IDCCIndecator_Click(sender As Object, e As EventArgs) Handles IDCCIndecator.Click

    End Sub

    Private Sub UltraLabel1_Click(sender As Object, e As EventArgs) Handles UltraLabel1.Click

    End Sub
End Class
End Namespace
