Namespace CYBENIX
    ''' <summary>
    ''' The consoles' symbol search over Master.DtSymbols (frmConsol4, frmConsol5): SearchText is the typed
    ''' text, IsMatch keeps the rows whose symbol begins with it.
    ''' </summary>
    Friend Class SymbolMatcher
        Public SearchText As String = ""

        Public Function IsMatch(ByVal dr As DataRow) As Boolean
            Return CStr(If(dr("symbol"), "")).StartsWith(SearchText, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class
End Namespace
