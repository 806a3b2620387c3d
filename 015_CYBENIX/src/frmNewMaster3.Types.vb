Namespace CYBENIX
Partial Public Class frmNewMaster3
    ''' <summary>
    ''' One user's portfolio as the positions controls pass it around: the user id and the rows
    ''' that MasterAPIConnection read for that user.
    ''' </summary>
    Public Structure portfolio
        Public id As String
        Public dt As DsObjects.DtNewPortfDataTable
    End Structure

    ''' <summary>
    ''' One quote row from the price stream, as the watchlist-fed controls queue it to their UI
    ''' thread.
    ''' </summary>
    Public Structure RowData
        Public symbol As String
        Public SymbolAlias As String
        Public desc As String
        Public pClose As String
        Public High As String
        Public Low As String
        Public Bid As String
        Public BidVol As String
        Public Offer As String
        Public OfferVol As String
        Public cPrice As String
        Public Trades As String
        Public Percent As String
        Public mVolume As String
        Public mValue As String
        Public vChange As String
        Public TickerId As String
        Public AvgPrice As String
        Public Shares As String
        Public avgCost As String
        Public l52 As String
        Public h52 As String
        Public open As String
        Public limitup As String
        Public limitdown As String
    End Structure
End Class
End Namespace
