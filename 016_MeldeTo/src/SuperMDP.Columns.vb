' Arranges the columns of two grids for different display modes and the interface language, and
' handles related grid, socket and order-lookup tasks. With Option Compare Text, every string "="
' in this class ignores letter case, including the Mode and StreamServer tests. The ColumnsBy*
' methods reorder headers, hide the "calc" column, and, for the price layouts, shade columns 4 and
' 5. The unsuffixed methods do both grids, the "1" variants only UltraGrid1, and the "2" variants
' only UltraGrid2. BSmode and EXmode hide or show columns and attach row handlers; the
' AfterCellUpdate handlers swap cell editors fetched from a lazily created EditorCache.
Option Compare Text
Imports Dart.Sockets
Imports Infragistics
Imports Infragistics.Win
Imports System.Windows.Forms
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinGrid
Imports System.Drawing
Imports Infragistics.Win.UltraWinStatusBar
Imports ZalriVio

Partial Public Class SuperMDP
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Sets the order-mode layout for both grids, repeating the assignments of ColumnsByOrder1 and
    ''' ColumnsByOrder2 in one call. In Hebrew, UltraGrid1 shows columns 5,4,3,0,1 at positions 0 to
    ''' 4. Nothing here traps errors, so an index beyond the band's columns throws to the caller.
    ''' </summary>
    Public Overloads Sub ColumnsByOrder()
        If lang = eLangue.eHebrew Then
            UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
            UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 1
            UltraGrid1.DisplayLayout.Bands(0).Columns(5).Header.VisiblePosition = 0
            UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.VisiblePosition = 1
            UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 2
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 3
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 4
        Else
            UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 0
            UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 1
            UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 0
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 1
            UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 0
        End If

        ' Hiding cell tips and the "calc" column happens after the reorder, whichever language
        ' branch ran.
        UltraGrid1.DisplayLayout.Override.TipStyleCell = TipStyle.Hide
        UltraGrid2.DisplayLayout.Override.TipStyleCell = TipStyle.Hide
        UltraGrid2.DisplayLayout.Bands(0).Columns("calc").Hidden = True
        UltraGrid1.DisplayLayout.Bands(0).Columns("calc").Hidden = True
    End Sub
    ''' <summary>
    ''' UltraGrid1 part of ColumnsByOrder; it leaves UltraGrid2 untouched.
    ''' </summary>
    Public Overloads Sub ColumnsByOrder1()


        If lang = eLangue.eHebrew Then
            UltraGrid1.DisplayLayout.Bands(0).Columns(5).Header.VisiblePosition = 0
            UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.VisiblePosition = 1
            UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 2
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 3
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 4

        Else
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 0
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 1
            UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 0
        End If

        UltraGrid1.DisplayLayout.Override.TipStyleCell = TipStyle.Hide
        UltraGrid1.DisplayLayout.Bands(0).Columns("calc").Hidden = True

    End Sub
    ''' <summary>
    ''' UltraGrid2 part of ColumnsByOrder. In Hebrew, columns 3 and 2 go to positions 1 and 2.
    ''' </summary>
    Public Overloads Sub ColumnsByOrder2()
        If lang = eLangue.eHebrew Then
            UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
            UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 1
        Else
            UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 0
            UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 1
            UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
        End If

        UltraGrid2.DisplayLayout.Override.TipStyleCell = TipStyle.Hide
        UltraGrid2.DisplayLayout.Bands(0).Columns("calc").Hidden = True
    End Sub
    ''' <summary>
    ''' Hides the extra columns of UltraGrid1 and reduces UltraGrid2 to two visible columns.
    ''' </summary>
    Public Sub BSmode()
        ' When called from a non-UI thread, the call is marshalled to the control's thread through
        ' Invoke, where it runs again and takes the Else branch.
        If Me.InvokeRequired Then
            Me.Invoke(New GeneralDelegate(AddressOf BSmode))
        Else
            ' Pending window messages are processed before the layout changes.
            Application.DoEvents()
            ' The two Try blocks are separate, so a failure on UltraGrid1 still lets UltraGrid2 be
            ' changed. Each failure is swallowed silently.
            Try
                UltraGrid1.DisplayLayout.Bands(0).Columns(4).Hidden = True
                UltraGrid1.DisplayLayout.Bands(0).Columns(5).Hidden = True
            Catch ex As Exception

            End Try
            Try
                ' Every column is hidden first, then only columns 0 and 3 are shown again. If the
                ' band has fewer than four columns, the exception skips the re-show.
                For i = 0 To UltraGrid2.DisplayLayout.Bands(0).Columns.Count - 1
                    UltraGrid2.DisplayLayout.Bands(0).Columns(i).Hidden = True

                Next
                UltraGrid2.DisplayLayout.Bands(0).Columns(0).Hidden = False
                UltraGrid2.DisplayLayout.Bands(0).Columns(3).Hidden = False
            Catch ex As Exception

            End Try

        End If
    End Sub
    ''' <summary>
    ''' Shows columns 4 and 5 on both grids, clears myorder, makes sure each grid's InitializeRow
    ''' handler is attached, and then calls RunTimerex. Every step is wrapped so errors are ignored.
    ''' </summary>
    Public Sub EXmode()
        Try

            Try
                ' Removing before adding keeps at most one subscription per grid, because
                ' RemoveHandler on a handler that is not attached does nothing. This matters since
                ' UltraGrid2_InitializeRow detaches itself after one call.
                RemoveHandler UltraGrid1.InitializeRow, AddressOf UltraGrid1_InitializeRow
                AddHandler UltraGrid1.InitializeRow, AddressOf UltraGrid1_InitializeRow
                RemoveHandler UltraGrid2.InitializeRow, AddressOf UltraGrid2_InitializeRow
                AddHandler UltraGrid2.InitializeRow, AddressOf UltraGrid2_InitializeRow
                UltraGrid1.DisplayLayout.Bands(0).Columns(4).Hidden = False
                UltraGrid1.DisplayLayout.Bands(0).Columns(5).Hidden = False
                UltraGrid2.DisplayLayout.Bands(0).Columns(4).Hidden = False
                UltraGrid2.DisplayLayout.Bands(0).Columns(5).Hidden = False
                ' Emptying myorder means GetMyOrderData finds no matches until orders are added
                ' again.
                myorder.Clear()
            Catch ex As Exception

            End Try
            ' Repeats the attach sequence, so the handlers are still attached even if the block
            ' above failed before reaching them.
            Try
                RemoveHandler UltraGrid1.InitializeRow, AddressOf UltraGrid1_InitializeRow
                AddHandler UltraGrid1.InitializeRow, AddressOf UltraGrid1_InitializeRow
                RemoveHandler UltraGrid2.InitializeRow, AddressOf UltraGrid2_InitializeRow
                AddHandler UltraGrid2.InitializeRow, AddressOf UltraGrid2_InitializeRow
            Catch ex As Exception

            End Try
            Try
                RunTimerex()
            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Sets the price-mode layout for both grids, shades columns 4 and 5 light gray, and then
    ''' raises ChangeMe. The event fires only if every preceding step succeeded; an exception skips
    ''' it silently.
    ''' </summary>
    Public Overloads Sub ColumnsByPrice()
        Try
            If lang = eLangue.eHebrew Then
                UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 1
                UltraGrid1.DisplayLayout.Bands(0).Columns(5).Header.VisiblePosition = 0
                UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.VisiblePosition = 1
                UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 2
                UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 3
                UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 4
            Else
                ' Outside Hebrew, UltraGrid2 columns 1 and 2 swap places compared with
                ' ColumnsByOrder (1 goes to position 2, 2 goes to position 1).
                UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 0
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 2
                UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 1
                UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 0
                UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
                UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 1
            End If
            UltraGrid2.DisplayLayout.Bands(0).Columns("calc").Hidden = True
            UltraGrid1.DisplayLayout.Bands(0).Columns("calc").Hidden = True
            UltraGrid1.DisplayLayout.Bands(0).Columns(4).CellAppearance.BackColor = Color.LightGray
            UltraGrid1.DisplayLayout.Bands(0).Columns(5).CellAppearance.BackColor = Color.LightGray
            UltraGrid2.DisplayLayout.Bands(0).Columns(4).CellAppearance.BackColor = Color.LightGray
            UltraGrid2.DisplayLayout.Bands(0).Columns(5).CellAppearance.BackColor = Color.LightGray

            ' ChangeMe is raised only by the two-grid price layout, not by ColumnsByPrice1 or
            ' ColumnsByPrice2.
            RaiseEvent ChangeMe()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' UltraGrid1 part of ColumnsByPrice, without raising ChangeMe.
    ''' </summary>
    Public Overloads Sub ColumnsByPrice1()
        Try
            If lang = eLangue.eHebrew Then
                UltraGrid1.DisplayLayout.Bands(0).Columns(5).Header.VisiblePosition = 0
                UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.VisiblePosition = 1
                UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 2
                UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 3
                UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 4
            Else
                UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 0
                UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
                UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 1
            End If
            UltraGrid1.DisplayLayout.Bands(0).Columns("calc").Hidden = True
            UltraGrid1.DisplayLayout.Bands(0).Columns(4).CellAppearance.BackColor = Color.LightGray
            UltraGrid1.DisplayLayout.Bands(0).Columns(5).CellAppearance.BackColor = Color.LightGray
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' UltraGrid2 part of ColumnsByPrice, without raising ChangeMe.
    ''' </summary>
    Public Overloads Sub ColumnsByPrice2()
        Try
            If lang = eLangue.eHebrew Then
                UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 1
            Else
                UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 0
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 2
                UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 1
            End If
            UltraGrid2.DisplayLayout.Bands(0).Columns("calc").Hidden = True
            UltraGrid2.DisplayLayout.Bands(0).Columns(4).CellAppearance.BackColor = Color.LightGray
            UltraGrid2.DisplayLayout.Bands(0).Columns(5).CellAppearance.BackColor = Color.LightGray
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Writes strMessage with a CRLF appended to Tcp1 while the socket is connected or connecting.
    ''' Otherwise, or when writing throws, it clears isStream, turns UltraLabel1 red and queues Tcp1
    ''' on quDis2.
    ''' </summary>
    Public Sub SendData(ByVal strMessage As String)
        Try
            ' For one hard-coded StreamServer value, nothing is sent; isStream is cleared and the
            ' method returns at once.
            If StreamServer = "192.168.1.126" Then
                isStream = False
                Exit Sub
            End If
            If Tcp1.State = Dart.Sockets.ConnectionState.Connected Or Tcp1.State = Dart.Sockets.ConnectionState.Connecting Then
                Tcp1.Write(strMessage & vbCrLf)

            Else
                isStream = False
                UltraLabel1.Appearance.BackColor = Color.Red
                ' The enqueue is done under a lock on quDis2, so it is serialized with any other
                ' code that locks the same queue.
                SyncLock quDis2
                    quDis2.Enqueue(Tcp1)
                End SyncLock
            End If
        Catch ex As Exception
            isStream = False
            UltraLabel1.Appearance.BackColor = Color.Red
            SyncLock quDis2
                quDis2.Enqueue(Tcp1)
            End SyncLock
        End Try

    End Sub
    ''' <summary>
    ''' Sums the quantities of myorder entries at a given price and mode and returns
    ''' "total@id|id|...". It returns "" when nothing matches or an error occurs. Example: two
    ''' matches with quantity 500 (ID 7) and 1200 (ID 9) give "1,700@7|9|".
    ''' </summary>
    Public Function GetMyOrderData(ByVal price As String, ByVal Mode As String) As String
        GetMyOrderData = ""
        Try
            Dim count As Integer = 0
            Dim OrderList As String = ""
            Dim imyorder As Boolean = False
            ' A Nothing list returns "" without resetting usingOrders, unlike the other exits.
            If IsNothing(myorder) Then Return ""
            Dim otorder As Object
            ' Hebrew matches Mode against TraderType; other languages match it against mode1. Val
            ' reads the leading number of price, so "abc" compares as 0.
            If lang = eLangue.eHebrew Then
                otorder = myorder.Where(Function(item) item.Price = Val(price) AndAlso
                                         item.TraderType = Mode).Select(Function(itemx) itemx)
            Else
                otorder = myorder.Where(Function(item) item.Price = Val(price) AndAlso
                                         item.mode1 = Mode).Select(Function(itemx) itemx)
            End If
            For Each order As Orders In otorder
                count += order.Quantity
                OrderList = OrderList & order.OrderID & "|"
                imyorder = True
            Next
            Dim myorder1 As String = ""
            ' When matches exist but their quantities sum to 0 or less, myorder1 is a single
            ' space. Because imyorder is True, " " is returned instead of "".
            If count > 0 Then myorder1 = Format(count, "###,###,###") & "@" & OrderList Else myorder1 = " "
            usingOrders = False

            If imyorder = True Then
                Return myorder1
            Else
                Return ""
            End If

        Catch ex As Exception
            usingOrders = False
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Creates the EditorCache on first access and returns that same instance afterwards, so the
    ''' grid handlers share one cache.
    ''' </summary>
    Private ReadOnly Property EditorCache() As EditorCache
        Get
            If MyeditorCache Is Nothing Then
                MyeditorCache = New EditorCache()
            End If

            Return MyeditorCache
        End Get
    End Property

    ''' <summary>
    ''' After a column-0 cell of UltraGrid1 changes, gives it the "MKT" editor when its value is
    ''' exactly 99999, otherwise the editor keyed by BidAskFormatString. Changes to other columns
    ''' are ignored.
    ''' </summary>
    Private Sub UltraGrid1_AfterCellUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles UltraGrid1.AfterCellUpdate
        Try


            If e.Cell.Column.Index = 0 Then
                If Val(e.Cell.Value) = 99999 Then
                    Dim FormatStringKey As String = "MKT"
                    Dim FE As EmbeddableEditorBase = EditorCache.GetEditor(FormatStringKey)

                    ' We set the Cell.Editor to point at the Embeddable Editor.
                    e.Cell.Editor = FE
                    Exit Sub
                Else

                    Dim FormatStringKey As String = BidAskFormatString

                    ' We finally get the Embeddable Editor by calling GetEditor on our
                    ' EditorCache Class.
                    Dim FE As EmbeddableEditorBase = EditorCache.GetEditor(FormatStringKey)

                    ' We set the Cell.Editor to point at the Embeddable Editor.
                    e.Cell.Editor = FE
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub UltraGrid2_AfterCellUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles UltraGrid2.AfterCellUpdate
        Try


            ' UltraGrid2 selects "MKT" for any negative value rather than the sentinel 99999 used
            ' in UltraGrid1. Val returns 0 for non-numeric text, which takes the
            ' BidAskFormatString editor.
            If e.Cell.Column.Index = 0 Then
                If Val(e.Cell.Value) < 0 Then
                    Dim FormatStringKey As String = "MKT"
                    Dim FE As EmbeddableEditorBase = EditorCache.GetEditor(FormatStringKey)

                    ' We set the Cell.Editor to point at the Embeddable Editor.
                    e.Cell.Editor = FE
                    Exit Sub
                Else

                    Dim FormatStringKey As String = BidAskFormatString

                    ' We finally get the Embeddable Editor by calling GetEditor on our
                    ' EditorCache Class.
                    Dim FE As EmbeddableEditorBase = EditorCache.GetEditor(FormatStringKey)

                    ' We set the Cell.Editor to point at the Embeddable Editor.
                    e.Cell.Editor = FE
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Makes a click select whole rows of UltraGrid1, allows extended multi-row selection, and
    ''' disables column selection.
    ''' </summary>
    Private Sub Fix4MultiSelect1()
        Try
            UltraGrid1.DisplayLayout.Override.CellClickAction = CellClickAction.RowSelect
            UltraGrid1.DisplayLayout.Override.SelectTypeCol = SelectType.None
            UltraGrid1.DisplayLayout.Override.SelectTypeRow = SelectType.Extended
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Same selection setup as Fix4MultiSelect1, applied to UltraGrid2.
    ''' </summary>
    Private Sub Fix4MultiSelect2()
        Try
            UltraGrid2.DisplayLayout.Override.CellClickAction = CellClickAction.RowSelect
            UltraGrid2.DisplayLayout.Override.SelectTypeCol = SelectType.None
            UltraGrid2.DisplayLayout.Override.SelectTypeRow = SelectType.Extended
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Detaches itself on the first row it sees, so it does work only once per attachment. EXmode
    ''' attaches it again.
    ''' </summary>
    Private Sub UltraGrid2_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs)
        Try
            RemoveHandler UltraGrid2.InitializeRow, AddressOf UltraGrid2_InitializeRow
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Disposes the tooltip and clears the reference, so repeated calls do nothing.
    ''' </summary>
    Private Sub CloseToolTip()
        If tooltip IsNot Nothing Then
            tooltip.Dispose()
            tooltip = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Loads the arrow and cancel images from resources into fields, and assigns images to the
    ''' canAPP, downApp and UpApp buttons.
    ''' </summary>
    Public Sub initBtns()
        imgup = My.Resources.Up
        imgdown = My.Resources.Down
        imgcan = My.Resources.can1
        imgRight = My.Resources.ImgRight
        imgLeft = My.Resources.ImgLeft


        canAPP.Image = My.Resources.vista_197
        downApp.Image = My.Resources.Down
        UpApp.Image = My.Resources.Up
    End Sub
End Class
