' Sets up the streaming market-data connection for this control and turns mouse gestures on its
' two depth grids into sell and buy requests. SetData copies the server, credential and symbol
' settings into the shared Definitions. Connect then opens Tcp1 from StreamServer and StreamPort,
' and its worker loop hands each received block back to the control's thread. UltraGrid1 is read
' as the bid side and raises DepthToSell; UltraGrid2 is read as the ask side and raises
' DepthToBuy. A left press arms GMouseDown1 or GMouseDown2 so that selection changes produce a
' running summary, and a release or double-click turns rows from the top down to the chosen row
' into a price and a total volume. Option Compare Text makes the string comparisons below, such as
' the form name and element type names, ignore case.
Option Compare Text

Imports ZalriVio

Partial Public Class SuperMDP
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Must run before Connect, which reads StreamServer and StreamPort from Definitions; the port
    ''' is stored as text here and turned back into an integer there. The connection manager form is
    ''' created only on the first call and reused after that, while GrpByOpt goes back to 0 on every
    ''' call.
    ''' </summary>
    Public Sub SetData(stServer As String, stPort As Integer, spath As String, php As String, uname As String, pwd As String, utype As String, ticks As List(Of Tickers), mk As List(Of Markets))
        Definitions.StreamServer = stServer
        Definitions.StreamPort = CStr(stPort)
        Definitions.ServerPath = spath
        Definitions.PHPSK = php
        Definitions.UserName = uname
        Definitions.Pass = pwd
        Definitions.usertype = utype
        Definitions.MyTickers = ticks
        GrpByOpt = 0
        Definitions.MyMarkets = mk
        If Definitions.objfrmConnectionManager Is Nothing Then Definitions.objfrmConnectionManager = New frmConnectionManager()
        Master.BulidHashAtRunTime()
        UltraLabel1.Visible = False
    End Sub

    Public Sub Connect()
        ' DontTryToConnect lets the host suppress connecting entirely. Errors from connecting or
        ' starting the reader are swallowed, so callers get no error if the server can't be
        ' reached.
        If DontTryToConnect Then Exit Sub
        Try
            ' One connection and its reader (as MDP.ConnectTASK starts) serve every symbol shown here;
            ' Initlize2 asks for another symbol on it.
            If Tcp1.State = Dart.Sockets.ConnectionState.Connected Then Exit Sub
            Tcp1.Connect(New Dart.Sockets.TcpSession(New Dart.Sockets.IPEndPoint(Definitions.StreamServer, CInt(Definitions.StreamPort))))
            ' The reader is started only after Connect has returned, so connectWriteRead always
            ' reads from an opened session.
            Tcp1.Start(AddressOf connectWriteRead, Nothing)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>Reads the feed until the connection ends; each block is raised as Tcp1.Data on the control's thread.</summary>
    Private Sub connectWriteRead(state As Object)
        Try
            ' New Byte(102300) has an upper bound of 102300, so each read offers a 102,301-byte
            ' buffer, and a fresh buffer is made for every read.
            Dim tdata As Dart.Sockets.Data = Tcp1.Read(New Byte(102300) {})
            While tdata IsNot Nothing
                ' Marshal passes the block to the control's thread so the Data handler may touch
                ' the grids; a read error ends the loop silently through the empty Catch.
                Tcp1.Marshal(tdata, Nothing, Nothing)
                tdata = Tcp1.Read(New Byte(102300) {})
            End While
        Catch ex As Exception

        End Try
    End Sub

    Public Sub FixSizeOfWidth()
        Dim grid1Width, grid1Col0Width, grid1Col3Width, grid2Width, grid2Col0Width, grid2Col3Width As Integer
        Try
            Try
                ' In normal mode only columns 0 and 3 are sized, each taking half the grid's width
                ' rounded down; a 301-pixel grid gives 150 and 150.
                If IsInExtendedMode = False Then
                    Dim width1 As Integer = UltraGrid1.Width
                    Dim width2 As Integer = UltraGrid2.Width
                    Dim leftWidth As Integer = CInt(Math.Floor(width1 / 2))
                    Dim rightWidth As Integer = CInt(Math.Floor(width1 / 2))
                    UltraGrid1.DisplayLayout.Bands(0).Columns(0).Width = leftWidth
                    UltraGrid1.DisplayLayout.Bands(0).Columns(3).Width = rightWidth
                    leftWidth = CInt(Math.Floor(width2 / 2))
                    rightWidth = CInt(Math.Floor(width2 / 2))
                    UltraGrid2.DisplayLayout.Bands(0).Columns(0).Width = leftWidth
                    UltraGrid2.DisplayLayout.Bands(0).Columns(3).Width = rightWidth
                    ' Inside frmConsol4 the ask grid moves 15 pixels from column 3 to column 0, so
                    ' 150 and 150 become 165 and 135.
                    If Me.ParentForm.Name = "frmConsol4" Then
                        UltraGrid2.DisplayLayout.Bands(0).Columns(0).Width = leftWidth + 15
                        UltraGrid2.DisplayLayout.Bands(0).Columns(3).Width = rightWidth - 15
                    End If
                Else
                    ' Extended mode reserves 85 pixels, splits the rest evenly over columns 0, 3
                    ' and 4 by integer division, then moves 15 from column 4 to column 3, while
                    ' column 5 is held at 109. For a 400-pixel grid, 315 \ 3 = 105, giving 105,
                    ' 120 and 90.
                    Dim usableWidth1 As Integer = UltraGrid1.Width - 85
                    Dim col0Width As Integer = usableWidth1 \ 3
                    Dim col3Width As Integer = usableWidth1 \ 3
                    Dim col4Width As Integer = usableWidth1 \ 3
                    UltraGrid1.DisplayLayout.Bands(0).Columns(0).Width = col0Width
                    UltraGrid1.DisplayLayout.Bands(0).Columns(3).Width = col3Width + 15
                    UltraGrid1.DisplayLayout.Bands(0).Columns(4).Width = col4Width - 15
                    UltraGrid1.DisplayLayout.Bands(0).Columns(5).MinWidth = 109
                    UltraGrid1.DisplayLayout.Bands(0).Columns(5).Width = 109
                    Dim usableWidth2 As Integer = UltraGrid2.Width - 85
                    col0Width = usableWidth2 \ 3
                    col3Width = usableWidth2 \ 3
                    col4Width = usableWidth2 \ 3
                    UltraGrid2.DisplayLayout.Bands(0).Columns(0).Width = col0Width
                    UltraGrid2.DisplayLayout.Bands(0).Columns(3).Width = col3Width + 15
                    UltraGrid2.DisplayLayout.Bands(0).Columns(4).Width = col4Width - 15
                    UltraGrid2.DisplayLayout.Bands(0).Columns(5).MinWidth = 109
                    UltraGrid2.DisplayLayout.Bands(0).Columns(5).Width = 109
                End If
            Catch innerEx As Exception

            End Try
        Catch ex As Exception

        End Try
        ' Both grids are redrawn whatever happened above, because both Try blocks swallow any
        ' sizing error.
        UltraGrid1.Update()
        UltraGrid1.Refresh()
        UltraGrid2.Update()
        UltraGrid2.Refresh()
        grid1Width = UltraGrid1.Width
        grid1Col0Width = UltraGrid1.DisplayLayout.Bands(0).Columns(0).Width
        grid1Col3Width = UltraGrid1.DisplayLayout.Bands(0).Columns(3).Width
        grid2Width = UltraGrid2.Width
        grid2Col0Width = UltraGrid2.DisplayLayout.Bands(0).Columns(0).Width
        grid2Col3Width = UltraGrid2.DisplayLayout.Bands(0).Columns(3).Width
    End Sub


#Region "DEpth from EXCEL"
    Private Sub UltraGrid1_BeforeCellUpdate1(sender As Object, e As Infragistics.Win.UltraWinGrid.BeforeCellUpdateEventArgs) Handles UltraGrid1.BeforeCellUpdate
    End Sub
    ''' <summary>
    ''' A left press arms GMouseDown1, which UltraGrid1_AfterSelectChange requires before it reports
    ''' a summary. Pressing on the top row (index 0) starts a fresh selection, so the accumulated
    ''' Volume1 is cleared; StartingWithRow1 records which case applied.
    ''' </summary>
    Private Sub UltraGrid1_MouseDown(sender As Object, e As MouseEventArgs) Handles UltraGrid1.MouseDown
        If e.Button = MouseButtons.Left Then
            GMouseDown1 = True
            If UltraGrid1 Is Nothing Then Exit Sub
            If UltraGrid1.Rows.Count = 0 Then Exit Sub
            If UltraGrid1.ActiveRow Is Nothing Then Exit Sub
            If UltraGrid1.ActiveRow.Index > 0 Then
                StartingWithRow1 = False
            Else
                StartingWithRow1 = True
                Volume1 = 0
            End If

        End If
    End Sub
    ''' <summary>
    ''' Same as UltraGrid1_MouseDown for the ask grid, without the empty-grid checks; GMouseDown2 is
    ''' set before the ActiveRow check.
    ''' </summary>
    Private Sub UltraGrid2_MouseDown(sender As Object, e As MouseEventArgs) Handles UltraGrid2.MouseDown
        If e.Button = MouseButtons.Left Then
            GMouseDown2 = True
            If UltraGrid2.ActiveRow Is Nothing Then Exit Sub
            If UltraGrid2.ActiveRow.Index > 0 Then
                StartingWith1stRow2 = False
            Else
                StartingWith1stRow2 = True
                Volume2 = 0
            End If

        End If
    End Sub

    ''' <summary>
    ''' A release over a scroll arrow or scroll thumb is ignored so that scrolling never raises an
    ''' order; the element is matched by its full type name.
    ''' </summary>
    Private Sub UltraGrid1_MouseUp(sender As Object, e As MouseEventArgs) Handles UltraGrid1.MouseUp
        Dim apt As New Point(e.X, e.Y)
        Dim uiELe As Infragistics.Win.UIElement = CType(sender, Infragistics.Win.UltraWinGrid.UltraGrid).DisplayLayout.UIElement.ElementFromPoint(apt)

        If uiELe Is Nothing OrElse (uiELe.GetType().ToString <> "Infragistics.Win.UltraWinScrollBar.ScrollArrowUIElement" And uiELe.GetType().ToString <> "Infragistics.Win.UltraWinScrollBar.ScrollThumbUIElement") Then
            If e.Button = MouseButtons.Left Then
                GMouseDown1 = False
                ' A selection that does not run unbroken from row 0 leaves the method here, before
                ' the summary is hidden and before Volume1 is reset.
                If ValidateSelection(UltraGrid1) = False Then Exit Sub
                Dim Rows2Select As Integer = 0
                ' Each selected row adds its column 1 value to Volume1 and is then deselected.
                For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In UltraGrid1.Rows
                    If row.Selected Then
                        Rows2Select = Rows2Select + 1
                        Volume1 += row.Cells(1).Value
                        row.Selected = False
                    End If
                Next
                ' Because the selection starts at row 0, Rows2Select - 1 is the index of its last
                ' row, whose Bid becomes the price with commas removed. Selecting rows 0, 1 and 2
                ' sums three volumes and sells at row 2's bid, while a single selected row raises
                ' nothing on release.
                If Rows2Select > 1 Then
                    Price4Sell = CType(UltraGrid1.Rows(Rows2Select - 1).Cells("Bid").Value.ToString, String).Replace(",", "")
                    RaiseEvent DepthToSell(Price4Sell, Volume1)
                End If
            End If
            RaiseEvent HideSelectionSummary()
            Volume1 = 0
        End If
    End Sub

    ''' <summary>
    ''' True when the selected rows are exactly indices 0, 1, 2 and so on, in order. Rows 0 to 2
    ''' pass; rows 1 and 2 fail at once because the first selected index must be 0; rows 0 and 2
    ''' fail at row 2 because 1 was expected. No selection returns True, any exception returns
    ''' False, and MyGrid is passed ByRef but only read.
    ''' </summary>
    Private Function ValidateSelection(ByRef MyGrid As Infragistics.Win.UltraWinGrid.UltraGrid) As Boolean
        Try

            ' i is an Object, so the comparison and the increment are late-bound numeric
            ' operations.
            Dim i As Object = 0
            For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In MyGrid.Rows
                If row.Selected = True Then
                    If row.Index <> i Then
                        Return False
                    End If
                    i = i + 1
                End If
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Mirror of UltraGrid1_MouseUp on the ask grid: the last selected row's Ask becomes Price4Buy
    ''' and DepthToBuy is raised. It also clears StartingWith1stRow2 on every release outside the
    ''' scroll bar.
    ''' </summary>
    Private Sub UltraGrid2_MouseUp(sender As Object, e As MouseEventArgs) Handles UltraGrid2.MouseUp
        Dim apt As New Point(e.X, e.Y)
        Dim uiELe As Infragistics.Win.UIElement = CType(sender, Infragistics.Win.UltraWinGrid.UltraGrid).DisplayLayout.UIElement.ElementFromPoint(apt)

        If uiELe Is Nothing OrElse (uiELe.GetType().ToString <> "Infragistics.Win.UltraWinScrollBar.ScrollArrowUIElement" And uiELe.GetType().ToString <> "Infragistics.Win.UltraWinScrollBar.ScrollThumbUIElement") Then
            If e.Button = MouseButtons.Left Then
                GMouseDown2 = False
                If ValidateSelection(UltraGrid2) = False Then Exit Sub
                Dim Rows2Select As Integer = 0
                For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In UltraGrid2.Rows
                    If row.Selected Then
                        Rows2Select = Rows2Select + 1
                        Volume2 += row.Cells(1).Value
                        row.Selected = False
                    End If
                Next
                If Rows2Select > 1 Then
                    Price4Buy = CType(UltraGrid2.Rows(Rows2Select - 1).Cells("Ask").Value.ToString, String).Replace(",", "")
                    RaiseEvent DepthToBuy(Price4Buy, Volume2)
                End If

            End If
            StartingWith1stRow2 = False
            RaiseEvent HideSelectionSummary()
            Volume2 = 0

        End If
    End Sub

    ''' <summary>
    ''' Double-clicking sells down to the clicked row. If the pointer is over no element,
    ''' uiELe.GetType throws and the empty Catch ends the handler.
    ''' </summary>
    Private Sub UltraGrid1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles UltraGrid1.MouseDoubleClick
        Try
            Dim apt As New Point(e.X, e.Y)
            Dim uiELe As Infragistics.Win.UIElement = CType(sender, Infragistics.Win.UltraWinGrid.UltraGrid).DisplayLayout.UIElement.ElementFromPoint(apt)

            If uiELe.GetType().ToString <> "Infragistics.Win.UltraWinScrollBar.ScrollArrowUIElement" And uiELe.GetType().ToString <> "Infragistics.Win.UltraWinScrollBar.ScrollThumbUIElement" Then
                ' On the top row, that row's column 1 value is added to Volume1, which this branch
                ' does not clear afterwards.
                If UltraGrid1.ActiveRow.Index = 0 Then
                    Volume1 += UltraGrid1.ActiveRow.Cells(1).Value
                    Price4Sell = CType(UltraGrid1.ActiveRow.Cells("Bid").Value.ToString, String).Replace(",", "")
                    RaiseEvent DepthToSell(Price4Sell, Volume1)
                Else
                    ' For a lower row, the qty of every row from 0 through the clicked one is
                    ' summed, and the price is the clicked row's bid. Clicking index 2, for
                    ' example, adds rows 0, 1 and 2. Volume1 is cleared after the event.
                    If UltraGrid1.ActiveRow.Index > 0 Then
                        Dim i As Integer
                        For i = 0 To UltraGrid1.ActiveRow.Index
                            Volume1 += UltraGrid1.Rows(i).Cells("qty").Value
                        Next
                        Price4Sell = CType(UltraGrid1.ActiveRow.Cells("Bid").Value.ToString, String).Replace(",", "")
                        RaiseEvent DepthToSell(Price4Sell, Volume1)
                        Volume1 = 0
                    End If

                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Ask-side counterpart of UltraGrid1_MouseDoubleClick, raising DepthToBuy with the clicked
    ''' row's Ask and the cumulative qty.
    ''' </summary>
    Private Sub UltraGrid2_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles UltraGrid2.MouseDoubleClick
        Try

            Dim apt As New Point(e.X, e.Y)
            Dim uiELe As Infragistics.Win.UIElement = CType(sender, Infragistics.Win.UltraWinGrid.UltraGrid).DisplayLayout.UIElement.ElementFromPoint(apt)

            If uiELe.GetType().ToString <> "Infragistics.Win.UltraWinScrollBar.ScrollArrowUIElement" And uiELe.GetType().ToString <> "Infragistics.Win.UltraWinScrollBar.ScrollThumbUIElement" Then
                If UltraGrid2.ActiveRow.Index = 0 Then
                    Volume2 += UltraGrid2.ActiveRow.Cells(1).Value
                    Price4Buy = CType(UltraGrid2.ActiveRow.Cells("Ask").Value.ToString, String).Replace(",", "")
                    RaiseEvent DepthToBuy(Price4Buy, Volume2)
                Else
                    If UltraGrid2.ActiveRow.Index > 0 Then
                        Dim i As Integer
                        For i = 0 To UltraGrid2.ActiveRow.Index
                            Volume2 += UltraGrid2.Rows(i).Cells("qty").Value
                        Next
                        Price4Buy = CType(UltraGrid2.ActiveRow.Cells("Ask").Value.ToString, String).Replace(",", "")
                        RaiseEvent DepthToBuy(Price4Buy, Volume2)
                        Volume2 = 0
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs only while a left press from UltraGrid1_MouseDown is held. It recomputes from scratch
    ''' the selected rows' count, total column 1 volume and mean bid, converting comma-stripped text
    ''' to numbers implicitly; a cell that isn't numeric throws and is swallowed.
    ''' </summary>
    Private Sub UltraGrid1_AfterSelectChange(sender As Object, e As Infragistics.Win.UltraWinGrid.AfterSelectChangeEventArgs) Handles UltraGrid1.AfterSelectChange
        Try
            If GMouseDown1 = False Then Exit Sub
            Dim TotalBidSelection As Double = 0
            CalcCount = 0
            CalcVolume = 0
            For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In UltraGrid1.Rows
                If row.Selected Then
                    CalcVolume += CType(row.Cells(1).Value.ToString, String).Replace(",", "")
                    TotalBidSelection += CType(row.Cells("bid").Value.ToString, String).Replace(",", "")
                    CalcCount += 1
                End If
            Next

            ' Two or more rows show the summary, so bids of 10.5 and 10.7 give an average of 10.6.
            ' One row hides the summary, and zero rows leave it as it was.
            If CalcCount > 1 Then
                CalcAvgPrice = TotalBidSelection / CalcCount
                RaiseEvent ShowSelectionSummary(CalcAvgPrice, CalcVolume, False)
            Else
                If CalcCount = 1 Then
                    RaiseEvent HideSelectionSummary()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same calculation over the ask grid using the ask column, reusing the shared CalcCount,
    ''' CalcVolume and CalcAvgPrice fields.
    ''' </summary>
    Private Sub UltraGrid2_AfterSelectChange(sender As Object, e As Infragistics.Win.UltraWinGrid.AfterSelectChangeEventArgs) Handles UltraGrid2.AfterSelectChange
        Try

            If GMouseDown2 = False Then Exit Sub
            Dim TotalAskSelection As Double = 0
            CalcCount = 0
            CalcVolume = 0

            For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In UltraGrid2.Rows
                If row.Selected = True Then
                    CalcVolume += CType(row.Cells(1).Value.ToString, String).Replace(",", "")
                    TotalAskSelection += CType(row.Cells("ask").Value.ToString, String).Replace(",", "")
                    CalcCount += 1
                End If
            Next
            If CalcCount > 1 Then
                CalcAvgPrice = TotalAskSelection / CalcCount
                RaiseEvent ShowSelectionSummary(CalcAvgPrice, CalcVolume, False)
            Else
                If CalcCount = 1 Then
                    RaiseEvent HideSelectionSummary()
                End If

            End If
        Catch ex As Exception

        End Try

    End Sub

#End Region

End Class
