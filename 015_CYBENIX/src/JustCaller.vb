' Each button handler passes fixed file names to objMasterAPIConnection.LoadOrdersFromFile, so
' every click loads orders from disk.
Namespace CYBENIX
Public Class JustCaller

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Loads testorder.txt only, resolved against the current working directory.
        objMasterAPIConnection.LoadOrdersFromFile("testorder.txt")
    End Sub

    ''' <summary>
    ''' Loads orders2.txt, then orders1.txt. Relative names resolve against the current working
    ''' directory.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        objMasterAPIConnection.LoadOrdersFromFile("orders2.txt")
        objMasterAPIConnection.LoadOrdersFromFile("orders1.txt")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Button2 also loads orders1.txt, so clicking both buttons passes this file to
        ' LoadOrdersFromFile twice.
        objMasterAPIConnection.LoadOrdersFromFile("orders1.txt")
    End Sub
End Class
End Namespace
