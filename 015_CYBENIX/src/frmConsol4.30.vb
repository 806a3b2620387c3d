Option Compare Text

Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks the connection manager for the ticker's current data (",tickerId"), as frmConsol5
    ''' does after filling a symbol.
    ''' </summary>
    Private Sub Update_Exchange_Security_Data_Async(ByVal strTID As String)
        Try
            Master.objfrmConnectionManager.GetTickerWatchlist("," & CInt(strTID))
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
