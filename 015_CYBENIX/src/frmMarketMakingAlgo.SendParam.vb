Namespace CYBENIX
Partial Public Class frmMarketMakingAlgo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Posts the market-making request built by BtnSubmit_Click (ticker, user, five bid and five
    ''' ask levels) and keeps the server's reply in msg, which the caller then reads.
    ''' </summary>
    Private Sub SendParam(ByVal lst As Dictionary(Of String, String))
        msg = PostSKPage(ServerPath.ToString & "/API/MarketMakingOrderAPI.php", lst)
    End Sub
End Class
End Namespace
