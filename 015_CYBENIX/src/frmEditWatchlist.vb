Namespace CYBENIX
''' <summary>
''' Watchlists > Manage Watchlist: edits the symbols of the web watchlist (Master.MyWebSymbols).
''' OK raises newSymbols1 with the whole edited list, comma separated, for the main window to
''' diff against the old list and send to the server.
''' </summary>
Public Class frmEditWatchlist
    Inherits System.Windows.Forms.Form

    Public Event newSymbols1(ByVal symb As String)

    Friend WithEvents lstSymbols As New ListBox
    Friend WithEvents txtSymbol As New TextBox
    Friend WithEvents cmdAdd As New Button
    Friend WithEvents cmdRemove As New Button
    Friend WithEvents cmdOK As New Button
    Friend WithEvents cmdCancel As New Button

    Public Sub New()
        Text = "My Web Watchlist"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(300, 330)
        txtSymbol.SetBounds(12, 12, 180, 20)
        cmdAdd.Text = "Add"
        cmdAdd.SetBounds(200, 10, 88, 24)
        lstSymbols.SetBounds(12, 42, 180, 240)
        lstSymbols.SelectionMode = SelectionMode.MultiExtended
        cmdRemove.Text = "Remove"
        cmdRemove.SetBounds(200, 42, 88, 24)
        cmdOK.Text = "OK"
        cmdOK.SetBounds(120, 292, 80, 28)
        cmdCancel.Text = "Cancel"
        cmdCancel.DialogResult = DialogResult.Cancel
        cmdCancel.SetBounds(208, 292, 80, 28)
        Controls.AddRange(New Control() {txtSymbol, cmdAdd, lstSymbols, cmdRemove, cmdOK, cmdCancel})
        CancelButton = cmdCancel
    End Sub

    Private Sub frmEditWatchlist_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Master.MyWebSymbols Is Nothing Then Exit Sub
        For Each s As String In Master.MyWebSymbols.Split(","c)
            If s.Trim <> "" AndAlso Not lstSymbols.Items.Contains(s.Trim) Then lstSymbols.Items.Add(s.Trim)
        Next
    End Sub

    Private Async Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        ' The add and remove paths know a ticker by its alias (GetTickerID, the grid rows), with its market where two
        ' markets share it.
        If txtSymbol.Text.Trim.Split("@"c)(0) = "" Then Exit Sub
        Dim found As ZalriVio.Tickers = Await FindTicker(txtSymbol.Text)
        If found Is Nothing Then
            MessageBox.Show(If(Master.Lang = 0, "Symbol not found.", "الرمز غير موجود."), Text)
            Exit Sub
        End If
        Dim s As String = found.SymbolAlias
        If Master.MyTickers.Where(Function(x) x.SymbolAlias = found.SymbolAlias).Count > 1 Then s &= "@" & found.MarketSymbol
        If Not lstSymbols.Items.Contains(s) Then lstSymbols.Items.Add(s)
        txtSymbol.Clear()
        txtSymbol.Focus()
    End Sub

    Private Sub txtSymbol_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSymbol.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            cmdAdd.PerformClick()
        End If
    End Sub

    Private Sub cmdRemove_Click(sender As Object, e As EventArgs) Handles cmdRemove.Click
        For i As Integer = lstSymbols.SelectedIndices.Count - 1 To 0 Step -1
            lstSymbols.Items.RemoveAt(lstSymbols.SelectedIndices(i))
        Next
    End Sub

    ''' <summary>The list as the main window expects it: the symbols joined by commas.</summary>
    Public Function SymbolsText() As String
        Return String.Join(",", lstSymbols.Items.Cast(Of Object).Select(Function(o) o.ToString))
    End Function

    ''' <summary>The ticker of "SYMBOL" or "SYMBOL@MARKET", as this form and the custom-list form take it; one that no
    ''' list has loaded yet is asked of the server first. Nothing when the server does not know it either.</summary>
    Public Shared Async Function FindTicker(ByVal text As String) As Task(Of ZalriVio.Tickers)
        Dim parts() As String = text.Trim.Split("@"c)
        Dim find = Function() Master.MyTickers.FirstOrDefault(Function(x) String.Equals(x.SymbolAlias, parts(0), StringComparison.OrdinalIgnoreCase) AndAlso
                                                                   (parts.Length = 1 OrElse String.Equals(x.MarketSymbol, parts(1), StringComparison.OrdinalIgnoreCase)))
        If find() Is Nothing Then Await DataManager.GetTickersInfoFromServerBYSymbols(If(parts.Length > 1, text.Trim, String.Join(",", Master.MyMarkets.Select(Function(m) parts(0) & "@" & m.MarketSymbol))))
        Return find()
    End Function

    ''' <summary>The ticker id of a list entry, "ALIAS" or "ALIAS@MARKET": GetTickerID takes the market as its own parameters.</summary>
    Public Shared Function TickerIdOf(ByVal entry As String) As Integer
        Dim parts() As String = entry.Trim.Split("@"c)
        If parts.Length = 1 Then Return GetTickerID(parts(0), "0", "")
        Return GetTickerID(parts(0), CStr(GetMarketID(parts(1))), parts(1))
    End Function

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Close() ' the editor is shown modeless, where a DialogResult does not close it
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        RaiseEvent newSymbols1(SymbolsText())
        Close()
    End Sub
End Class
End Namespace
