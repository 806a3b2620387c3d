' Keeps one custom list at a time in objTbl, shown in the grid through its DefaultView, with
' CurrentName naming the list it came from. Loading fills the box from all.WL and selects the
' first name, whose SelectedIndexChanged reads that list through ShowList and loadfrmText. Adding
' and removing change only the table in memory until savwWL writes it, so choosing or deleting
' another list drops unsaved edits. CreateList and DeleteList are shared: they change all.WL and
' the list files directly and tell Master by name.
Imports System.IO
Imports ZalriVio

Namespace CYBENIX
''' <summary>
''' The custom watchlists kept on this machine. Each list is SetFolder\WLCustome\&lt;name&gt;.xml, a
''' DsNorvaRel.DtTickers table in SortOrder order, and the names are listed one a line in
''' SetFolder\WLCustome\all.WL. The watchlists edit a list through loadfrmText, AddRowbyId,
''' removeTid and savwWL; Watchlists > Manage opens the window to create, delete and edit lists.
''' </summary>
Public Class frmCustomeWatchlist
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reused for every list and never replaced, so the bound grid shows each change at once.
    ''' </summary>
    Private objTbl As New DsNorvaRel.DtTickersDataTable
    ''' <summary>
    ''' Empty means no list is loaded; adding and saving then do nothing.
    ''' </summary>
    Private CurrentName As String = ""

    Friend WithEvents lstLists As New ListBox
    Friend WithEvents txtNewName As New TextBox
    Friend WithEvents cmdNew As New Button
    Friend WithEvents cmdDelete As New Button
    Friend WithEvents grdSymbols As New DataGridView
    Friend WithEvents txtSymbol As New TextBox
    Friend WithEvents cmdAdd As New Button
    Friend WithEvents cmdRemove As New Button
    Friend WithEvents cmdSave As New Button
    Friend WithEvents cmdClose As New Button

    Public Sub New()
        Text = "Custom Watchlists"
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(620, 400)
        txtNewName.SetBounds(12, 12, 130, 20)
        cmdNew.Text = "New"
        cmdNew.SetBounds(148, 10, 60, 24)
        lstLists.SetBounds(12, 42, 196, 310)
        cmdDelete.Text = "Delete"
        cmdDelete.SetBounds(12, 360, 80, 28)
        txtSymbol.SetBounds(220, 12, 150, 20)
        txtSymbol.CharacterCasing = CharacterCasing.Upper
        cmdAdd.Text = "Add symbol"
        cmdAdd.SetBounds(376, 10, 100, 24)
        grdSymbols.SetBounds(220, 42, 388, 310)
        grdSymbols.ReadOnly = True
        grdSymbols.AllowUserToAddRows = False
        grdSymbols.AllowUserToDeleteRows = False
        grdSymbols.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        grdSymbols.AutoGenerateColumns = False
        For Each c As String In {"SymbolAlias", "MktSym", "Description"}
            ' AutoGenerateColumns is off, so only these three show: SymbolAlias is headed Symbol
            ' and MktSym is headed Market, and Description is 180 wide against 90 for the others.
            grdSymbols.Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = c, .HeaderText = If(c = "SymbolAlias", "Symbol", If(c = "MktSym", "Market", c)), .Name = c, .Width = If(c = "Description", 180, 90)})
        Next
        cmdRemove.Text = "Remove symbol"
        cmdRemove.SetBounds(220, 360, 110, 28)
        cmdSave.Text = "Save"
        cmdSave.SetBounds(440, 360, 80, 28)
        cmdClose.Text = "Close"
        cmdClose.DialogResult = DialogResult.Cancel
        cmdClose.SetBounds(528, 360, 80, 28)
        Controls.AddRange(New Control() {txtNewName, cmdNew, lstLists, cmdDelete, txtSymbol, cmdAdd, grdSymbols, cmdRemove, cmdSave, cmdClose})
        CancelButton = cmdClose
    End Sub

#Region "List files"
    Private Shared ReadOnly Property Folder As String
        Get
            Return Master.SetFolder & "WLCustome\"
        End Get
    End Property

    Private Shared Function ListFile(ByVal name As String) As String
        Return Folder & name & ".xml"
    End Function

    ''' <summary>Loads the saved list name into the table; a list with no file yet starts empty.</summary>
    Public Sub loadfrmText(ByVal name As String)
        ' CR and LF are stripped here and in savwWL, so a name such as "Tech" & vbCr loads and
        ' saves the same Tech.xml.
        name = name.Replace(vbLf, "").Replace(vbCr, "")
        CurrentName = name
        ' Cleared first so the previous list's rows are not kept alongside the rows read from the
        ' file.
        objTbl.Clear()
        If File.Exists(ListFile(name)) Then objTbl.ReadXml(ListFile(name))
        objTbl.DefaultView.Sort = "SortOrder ASC"
    End Sub

    ''' <summary>
    ''' Adds the ticker with this id at the end of the list, once: the ticker is taken from
    ''' Master.MyTickers, or asked from the server when it is not there.
    ''' </summary>
    Public Sub AddRowbyId(ByVal tid As String)
        ' Val takes the leading number, so a tid with no leading digits becomes 0, and a ticker
        ' with id 0 is never added.
        Dim id As Integer = CInt(Val(tid))
        ' TickerID is stored as a string, as AddTicker writes it, hence the quoted value; a
        ' duplicate stops here before any lookup or server call.
        If objTbl.Select("TickerID = '" & id & "'").Length > 0 Then Exit Sub
        Dim t As Tickers = Master.MyTickers.FirstOrDefault(Function(x) x.TickerID = id)
        If t Is Nothing Then t = DataManager.GetTickerInfoFromServer(id.ToString)
        If t Is Nothing OrElse t.TickerID = 0 Then Exit Sub
        AddTicker(t)
    End Sub

    Private Sub AddTicker(ByVal t As Tickers)
        ' MAX over no rows is DBNull, so the first row gets 1; with orders 1, 2 and 5 the new row
        ' gets 6, and gaps left by removals stay.
        Dim last As Object = objTbl.Compute("MAX(SortOrder)", "")
        Dim r As DataRow = objTbl.NewRow()
        r("TickerID") = t.TickerID.ToString
        r("MarketID") = t.MarketID.ToString
        r("SymbolAlias") = t.SymbolAlias
        r("Symbol") = t.Symbol
        r("Description") = t.Description
        r("ArabicDescription") = t.ArabicDescription
        r("MktSym") = t.MarketSymbol
        r("SortOrder") = If(IsDBNull(last), 1, CInt(last) + 1)
        objTbl.Rows.Add(r)
    End Sub

    ''' <summary>Removes the ticker with this id from the list.</summary>
    Public Sub removeTid(ByVal tid As String)
        ' Select returns an array, so deleting rows inside the loop does not disturb the
        ' enumeration.
        For Each r As DataRow In objTbl.Select("TickerID = '" & CInt(Val(tid)) & "'")
            r.Delete()
        Next
        ' Deleted rows leave the table here, so later ToTable copies and MAX(SortOrder) see only
        ' the remaining rows.
        objTbl.AcceptChanges()
    End Sub

    ''' <summary>Writes the list under name, in SortOrder order, and tells the open watchlists.</summary>
    Public Sub savwWL(ByVal name As String)
        name = name.Replace(vbLf, "").Replace(vbCr, "")
        Directory.CreateDirectory(Folder)
        objTbl.DefaultView.Sort = "SortOrder ASC"
        ' ToTable copies the rows in view order, so the file lists them by SortOrder.
        Dim sorted As DataTable = objTbl.DefaultView.ToTable()
        sorted.TableName = objTbl.TableName
        sorted.WriteXml(ListFile(name))
        Master.UpdateWl(name)
    End Sub

    ''' <summary>The names in all.WL, one a line.</summary>
    Public Shared Function ReadNames() As List(Of String)
        Dim names As New List(Of String)
        If File.Exists(Folder & "all.WL") Then
            ' The text is split on CR, then LF is removed and each name trimmed, so "A" & vbCrLf &
            ' "B" & vbCrLf gives A and B; blank lines are dropped.
            For Each l As String In File.ReadAllText(Folder & "all.WL").Split(vbCr)
                l = l.Replace(vbLf, "").Trim
                If l <> "" Then names.Add(l)
            Next
        End If
        Return names
    End Function

    Private Shared Sub WriteNames(ByVal names As List(Of String))
        Directory.CreateDirectory(Folder)
        ' A trailing CRLF follows only when there is a name; an empty list writes an empty file.
        File.WriteAllText(Folder & "all.WL", String.Join(vbCrLf, names) & If(names.Count > 0, vbCrLf, ""))
    End Sub

    ''' <summary>Adds a new empty list; False when the name is empty or already taken.</summary>
    Public Shared Function CreateList(ByVal name As String) As Boolean
        name = name.Trim
        Dim names As List(Of String) = ReadNames()
        ' Names compare ignoring case, so tech is refused while Tech exists; a name that is empty
        ' after trimming is refused too.
        If name = "" OrElse names.Exists(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase)) Then Return False
        names.Add(name)
        WriteNames(names)
        Dim empty As New DsNorvaRel.DtTickersDataTable
        empty.WriteXml(ListFile(name))
        Master.ADDWL(name)
        Return True
    End Function

    ''' <summary>Removes a list: its line in all.WL and its file.</summary>
    Public Shared Sub DeleteList(ByVal name As String)
        Dim names As List(Of String) = ReadNames()
        ' Every matching line, in any case, is removed, and all.WL is rewritten even when none
        ' matched.
        names.RemoveAll(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
        WriteNames(names)
        If File.Exists(ListFile(name)) Then File.Delete(ListFile(name))
        Master.RemoveWL(name)
    End Sub
#End Region

#Region "Window"
    Private Sub frmCustomeWatchlist_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillLists()
    End Sub

    Private Sub FillLists()
        lstLists.Items.Clear()
        For Each n As String In ReadNames()
            lstLists.Items.Add(n)
        Next
        ' Items.Clear leaves nothing selected, so setting index 0 raises SelectedIndexChanged and
        ' loads the first list.
        If lstLists.Items.Count > 0 Then lstLists.SelectedIndex = 0 Else ShowList("")
    End Sub

    Private Sub ShowList(ByVal name As String)
        If name = "" Then
            objTbl.Clear()
            CurrentName = ""
        Else
            loadfrmText(name)
        End If
        grdSymbols.DataSource = objTbl.DefaultView
    End Sub

    Private Sub lstLists_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstLists.SelectedIndexChanged
        If lstLists.SelectedItem IsNot Nothing Then ShowList(lstLists.SelectedItem.ToString)
    End Sub

    Private Sub cmdNew_Click(sender As Object, e As EventArgs) Handles cmdNew.Click
        Dim name As String = txtNewName.Text.Trim
        If Not CreateList(name) Then
            ' One message covers both refusals, an empty name and a taken one; Lang 0 picks
            ' English.
            MessageBox.Show(If(Master.Lang = 0, "Enter a new watchlist name.", "أدخل اسما جديدا للقائمة."), Text)
            Exit Sub
        End If
        txtNewName.Clear()
        FillLists()
        ' FillLists has just loaded the first list; selecting the new name loads its empty table
        ' instead.
        lstLists.SelectedItem = name
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        If lstLists.SelectedItem Is Nothing Then Exit Sub
        Dim name As String = lstLists.SelectedItem.ToString
        If MessageBox.Show(If(Master.Lang = 0, "Delete the watchlist " & name & "?", "حذف القائمة " & name & "؟"), Text, MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
        DeleteList(name)
        ' Refilling loads the first remaining list, or empties the grid when none is left.
        FillLists()
    End Sub

    Private Async Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        ' The lookup may wait on the server; the handler then resumes on the window's thread.
        If CurrentName = "" Then Exit Sub
        ' "SYMBOL" or "SYMBOL@MARKET", as the symbol boxes show them; a ticker that no list has loaded yet is asked of the server.
        Dim found As Tickers = Await frmEditWatchlist.FindTicker(txtSymbol.Text)
        If found Is Nothing Then
            MessageBox.Show(If(Master.Lang = 0, "Symbol not found.", "الرمز غير موجود."), Text)
            Exit Sub
        End If
        ' The id goes back through AddRowbyId, so a symbol already listed is left as is, while the
        ' box is still cleared.
        AddRowbyId(found.TickerID.ToString)
        txtSymbol.Clear()
    End Sub

    Private Sub cmdRemove_Click(sender As Object, e As EventArgs) Handles cmdRemove.Click
        If grdSymbols.CurrentRow Is Nothing Then Exit Sub
        Dim v As DataRowView = TryCast(grdSymbols.CurrentRow.DataBoundItem, DataRowView)
        If v IsNot Nothing Then removeTid(v("TickerID").ToString)
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' Saves under the name the list was loaded with, so the file read is the file written.
        If CurrentName <> "" Then savwWL(CurrentName)
    End Sub
#End Region
End Class
End Namespace
