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
    ''' <summary>
    ''' After a symbol is filled (off the UI thread): the console's colours and tab follow its
    ''' buy or sell state again.
    ''' </summary>
    Private Sub SetDataBasedOnState()
        If InvokeRequired Then
            BeginInvoke(New Action(AddressOf SetDataBasedOnState))
        ElseIf BuySell = "1" Then
            setBuyMode()
        ElseIf BuySell = "-1" Then
            setSellMode()
        End If
    End Sub
End Class
End Namespace
