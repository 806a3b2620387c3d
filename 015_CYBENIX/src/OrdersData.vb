' Keeps an in-memory, grid-bindable list of grouped orders, each with child extension rows, and
' keeps it in step with order events raised by the master API connection. addHandlers subscribes
' OrderRowEventHandler. That handler checks a per-order record of extensions already seen and
' routes each event to AddRow, InsertNewRow or UpdateExisting. Those methods either copy master
' data-source rows into GroupedOrders through CloneRows or patch quantities, status and the
' partial-fill flag in place, while a per-order pair of filled quantity and average price is kept
' to recompute a volume-weighted average on later fills. All list changes run under a lock on
' zGroupedOrders. The remaining methods bind grids and restore a saved layout, bracket bulk
' updates with StartUpdate and StopUpdate, and colour the Type and Status columns by value.
Option Compare Text

Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinGrid
Imports System.IO

Namespace CYBENIX
Public Class OrdersData
    ''' <summary>
    ''' Receives a separate copy of the master grouped data source, built by AttachNewDataGrid
    ''' through a save-and-reload of an XML file, so a grid bound to it does not share the master's
    ''' instance.
    ''' </summary>
    Public WithEvents NewUltraDataGrouped As UltraDataSource
    ''' <summary>
    ''' Group rows that grids bind to through AttachGroupedDataGrid; the list object also serves as
    ''' the lock for every add, insert and update, so handlers running on other threads do not
    ''' change it at the same time.
    ''' </summary>
    Public zGroupedOrders As New BindingList(Of GroupedOrders)
    Public OrderIDsNExtentions As New Dictionary(Of Integer, Integer)
    ''' <summary>
    ''' Per order ID, the cumulative filled quantity (Key) and its volume-weighted average price
    ''' (Value); UpdateExisting reads and replaces this pair on each further non-zero extension
    ''' fill.
    ''' </summary>
    Dim VWAP_Dictionary As New Dictionary(Of String, KeyValuePair(Of Double, Double))
    ''' <summary>
    ''' Per order ID, the extension numbers already handled, kept as strings; OrderRowEventHandler
    ''' consults it to drop repeated extensions and to choose between adding a group and updating
    ''' one.
    ''' </summary>
    Dim AllOrderIDsExtentions As New Dictionary(Of String, List(Of String))

    Public IsBound As Boolean = False

    ' attach a new ultragridBand Grid 
    Public Sub AttachNewDataGrid(ByRef UltraGrid1 As UltraGrid)

        ' Binds the grid to a fresh copy of the master's grouped data and, when the saved layout
        ' file exists, applies that layout; any failure is swallowed by the empty Catch, leaving
        ' the grid in whatever state it reached.
        Try
            ' Writing the master source to a file and loading that file into a new UltraDataSource
            ' gives this grid its own data source instead of the master instance.
            Master.objMasterAPIConnection.UltraDataGrouped.SaveAsXml("C:\\MKH\NewUltraDataGroupedSet.xml", True)
            NewUltraDataGrouped = New Infragistics.Win.UltraWinDataSource.UltraDataSource
            NewUltraDataGrouped.LoadFromXml("C:\\MKH\NewUltraDataGroupedSet.xml")
            UltraGrid1.DataSource = NewUltraDataGrouped
            Dim stream As New MemoryStream()

            ' The layout file is optional: without it the grid keeps its default layout and no
            ' resizing is done.
            If (File.Exists(Master.MyDataPath & "GMOLOEX.21.norvarelIgroupMasterEn") = True) Then
                ' We open a stream to read in the data
                Using f_stream As FileStream = File.OpenRead(Master.MyDataPath & "GMOLOEX.21.norvarelIgroupMasterEn")
                    ' And we set the length of the memory stream upfront to the size 
                    ' of the file stream as this increases performance by avoiding
                    ' the need to repeatedly auto-increment the MemoryStream's size
                    stream.SetLength(f_stream.Length)

                    ' Copy the stream data into the memory stream
                    f_stream.Read(stream.GetBuffer(), 0, CInt(Fix(f_stream.Length)))
                End Using

                ' The bytes were written straight into the buffer rather than through Write, so
                ' the stream's Position is still 0 and Load reads from the start; this first pass
                ' takes only the appearance collection.
                UltraGrid1.DisplayLayout.Load(stream, Infragistics.Win.UltraWinGrid.PropertyCategories.AppearanceCollection)

                ' Columns are sized to their content here, before the full saved layout is read
                ' from the file on the following lines.
                UltraGrid1.DisplayLayout.PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.None, Infragistics.Win.UltraWinGrid.AutoResizeColumnWidthOptions.All)
                UltraGrid1.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows, True)
                ' This second Load reads the whole saved layout from the file path itself, after
                ' the appearance load and the auto-resize.
                UltraGrid1.DisplayLayout.Load(Master.MyDataPath & "GMOLOEX.21.norvarelIgroupMasterEn")
                UltraGrid1.Refresh()
            End If

        Catch ex As Exception

        End Try
    End Sub


    ' attach a ultragridBand Grid To OrdersData zGroupedOrders 
    Public Sub AttachGroupedDataGrid(ByRef UltraGrid1 As UltraGrid)

        ' Binds the grid directly to zGroupedOrders, so groups added by AddRow and InsertNewRow
        ' reach the grid through BindingList notifications; layout handling matches
        ' AttachNewDataGrid, but here errors are shown to the user.
        Try

            UltraGrid1.DataSource = zGroupedOrders
            Dim stream As New MemoryStream()
            If (File.Exists(Master.MyDataPath & "GMOLOEX.21.norvarelIgroupMasterEn") = True) Then

                ' We open a stream to read in the data
                Using f_stream As FileStream = File.OpenRead(Master.MyDataPath & "GMOLOEX.21.norvarelIgroupMasterEn")
                    ' And we set the length of the memory stream upfront to the size 
                    ' of the file stream as this increases performance by avoiding
                    ' the need to repeatedly auto-increment the MemoryStream's size
                    stream.SetLength(f_stream.Length)

                    ' Copy the stream data into the memory stream
                    f_stream.Read(stream.GetBuffer(), 0, CInt(Fix(f_stream.Length)))
                End Using

                UltraGrid1.DisplayLayout.Load(stream, Infragistics.Win.UltraWinGrid.PropertyCategories.AppearanceCollection)

                UltraGrid1.DisplayLayout.PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.None, Infragistics.Win.UltraWinGrid.AutoResizeColumnWidthOptions.All)
                UltraGrid1.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows, True)
                UltraGrid1.DisplayLayout.Load(Master.MyDataPath & "GMOLOEX.21.norvarelIgroupMasterEn")
                UltraGrid1.Refresh()
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Copies a master data-source row into a new group and appends it. The group is added only
    ''' when CloneRows returns True, and the average-price seed is written only for an order ID not
    ''' yet in the dictionary, so a repeated order keeps its existing pair.
    ''' </summary>
    Public Sub AddRow(ByVal row As Infragistics.Win.UltraWinDataSource.UltraDataRow, ByVal Owners As clsOwners)
        Try
            ' Monitor locks are re-entrant, so UpdateExisting can reach this method through
            ' AddFill while it already holds the same lock on the same thread.
            SyncLock Me.zGroupedOrders
                Dim row1 As New GroupedOrders
                If CloneRows(row, row1, Owners) Then
                    Me.zGroupedOrders.Add(row1)

                    If Not VWAP_Dictionary.ContainsKey(Owners.OrderID) Then
                        Dim VWAP As KeyValuePair(Of Double, Double)
                        ' For a non-zero extension the first child row's quantity and price seed
                        ' the running average, for example quantity 100 at price 10 gives (100,
                        ' 10); extension 0 starts at (0, 0). With no child rows the index throws
                        ' after the group was already appended, and the Catch shows the message.
                        If Val(Owners.OrderExtention) <> 0 Then
                            VWAP = New KeyValuePair(Of Double, Double)(Val(Master.NoCommas(row1.OrderExtentions(0).Quantity)), Val(Master.NoCommas(row1.OrderExtentions(0).Price)))
                        Else
                            VWAP = New KeyValuePair(Of Double, Double)(0, 0)
                        End If

                        VWAP_Dictionary.Add(Owners.OrderID, VWAP)
                    End If

                End If
            End SyncLock
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts or overwrites the pair for the order, so callers outside this class can set the
    ''' running quantity and average directly.
    ''' </summary>
    Public Sub AddToVWAP_Dictionary(ByVal orderID As String, ByVal VWAP As KeyValuePair(Of Double, Double))
        If Not VWAP_Dictionary.ContainsKey(orderID) Then
            VWAP_Dictionary.Add(orderID, VWAP)
        Else
            VWAP_Dictionary(orderID) = VWAP
        End If
    End Sub

    ''' <summary>
    ''' Applies an order event to an existing group: it updates a known extension in place, or adds
    ''' a new extension and adjusts Remaining, Filled, Avg and PFill; an order ID with no group is
    ''' passed to AddFill instead. OrderID and OrderExtention must convert with CInt, otherwise the
    ''' Catch reports the error and nothing after the failing step runs.
    ''' </summary>
    Public Sub UpdateExisting(ByVal row As Infragistics.Win.UltraWinDataSource.UltraDataRow, ByVal Owners As clsOwners, ByVal fillRow As ExtentionValues)
        Try
            SyncLock Me.zGroupedOrders
                ' FirstOrDefault yields Nothing when no group has this order ID, which sends
                ' control to the AddFill branch at the end.
                Dim parentToUpdate = (From r In zGroupedOrders Where r.OrderId = CInt(Owners.OrderID)).FirstOrDefault
                If Not parentToUpdate Is Nothing Then
                    Dim Extentions = parentToUpdate.OrderExtentions
                    If Not Extentions Is Nothing Then
                        ' Looks for a child row with the same extension number; when there is
                        ' none, the Else branch further down creates one.
                        Dim ExtToUpdate = (From r In Extentions Where r.OrderExt = CInt(Owners.OrderExtention)).FirstOrDefault
                        If Not ExtToUpdate Is Nothing Then
                            ExtToUpdate.Quantity = fillRow.Quantity
                            ExtToUpdate.Price = fillRow.Price
                            ExtToUpdate.Status = fillRow.Status
                            ExtToUpdate.Filled = fillRow.Filled
                            ExtToUpdate.Date = fillRow.Date
                            ' A DBNull market order ID becomes an empty string before conversion.
                            parentToUpdate.MktOrdID = IIf(IsDBNull(Owners.MktOrdID), "", Owners.MktOrdID).ToString
                            ' Extension 0 carries the order's open quantity, so its quantity
                            ' becomes the group's Remaining.
                            If ExtToUpdate.OrderExt = 0 Then parentToUpdate.Remaining = fillRow.Quantity
                            ' Under Option Compare Text this comparison ignores letter case, so a
                            ' status that differs only in case is not copied to the group.
                            If Not fillRow.Status = parentToUpdate.Status Then parentToUpdate.Status = fillRow.Status
                            ' Because Remaining was just set from this same quantity, the inner
                            ' comparison holds whenever it is reached, so an extension 0 that
                            ' reports zero quantity is removed from the child list.
                            If ExtToUpdate.OrderExt = 0 And Val(Master.NoCommas(fillRow.Quantity)) = 0 Then
                                If Val(Master.NoCommas(parentToUpdate.Remaining)) = Val(Master.NoCommas(fillRow.Quantity)) Then
                                    parentToUpdate.OrderExtentions.Remove(ExtToUpdate)
                                End If
                            End If
                            ' PFill marks a partly filled group. For example, FullQty 1000 with
                            ' Remaining 400 sets PF. Remaining 0 with FullQty 1000 also sets PF
                            ' here, but the next test clears it when Filled equals 1000. Both
                            ' tests run in turn, so the clearing test wins when both hold.
                            If Val(Master.NoCommas(parentToUpdate.Remaining)) <> Val(Master.NoCommas(parentToUpdate.FullQty)) Then
                                parentToUpdate.PFill = "PF"
                            End If
                            If Val(Master.NoCommas(parentToUpdate.Remaining)) = 0.0 And Val(Master.NoCommas(parentToUpdate.Filled)) = Val(Master.NoCommas(parentToUpdate.FullQty)) Then
                                parentToUpdate.PFill = ""
                            End If
                        Else
                            ' New extension for this group; the pair (Filled, Price) becomes the
                            ' running-average seed if the order has no pair yet.
                            Dim keyValue As New KeyValuePair(Of Double, Double)(Val(Master.NoCommas(fillRow.Filled)), Val(Master.NoCommas(fillRow.Price)))
                            ' First fill recorded for this order: store the seed and add the child
                            ' row, with no average computed yet.
                            If Not VWAP_Dictionary.ContainsKey(Owners.OrderID) Then
                                VWAP_Dictionary.Add(Owners.OrderID, keyValue)

                                Dim newRow As New OrdersBand1

                                newRow.OrderExt = CInt(fillRow.OrderExt)
                                newRow.Quantity = fillRow.Quantity
                                newRow.Price = fillRow.Price
                                newRow.Status = fillRow.Status
                                newRow.Cancellable = fillRow.Cancellable
                                newRow.Resumittable = fillRow.Resubmittable
                                newRow.EditHistory = fillRow.EditHistory
                                newRow.Rejected = fillRow.Rejected
                                newRow.Suspendable = fillRow.Suspendable
                                newRow.Filled = fillRow.Filled
                                newRow.Date = fillRow.Date
                                newRow.MktTicket = fillRow.MktTicket
                                newRow.Limit = fillRow.Limit

                                parentToUpdate.OrderExtentions.Add(newRow)


                                ' 20200527 
                                If Val(Owners.OrderExtention) <> 0 Then
                                    ' For a non-zero extension the fill quantity moves from
                                    ' Remaining to Filled. For example, Remaining 1000 and Filled
                                    ' 0 with quantity 300 become 700 and 300. Extension 0 leaves
                                    ' both unchanged on this path.
                                    parentToUpdate.Remaining = Val(Master.NoCommas(parentToUpdate.Remaining)) - Val(Master.NoCommas(fillRow.Quantity))
                                    parentToUpdate.Filled = Val(Master.NoCommas(parentToUpdate.Filled)) + Val(Master.NoCommas(fillRow.Quantity))
                                End If

                                ' Any difference between Remaining and FullQty flags the group as
                                ' partly filled; unlike the other branches, this path has no step
                                ' that clears the flag.
                                If Val(Master.NoCommas(parentToUpdate.Remaining)) <> Val(Master.NoCommas(parentToUpdate.FullQty)) Then
                                    parentToUpdate.PFill = "PF"
                                End If
                            Else

                                ' 20200527
                                If Val(Owners.OrderExtention) <> 0 Then

                                    ' Volume-weighted average: the stored pair is turned back into
                                    ' a total value, this fill's value is added, and the sum is
                                    ' divided by the new quantity. For example, (100, 10) plus 50
                                    ' filled at 12 gives 1000 + 600 = 1600 over 150, an average of
                                    ' about 10.67.
                                    keyValue = VWAP_Dictionary(Owners.OrderID)

                                    Dim originValue As Double = keyValue.Key * keyValue.Value

                                    originValue = originValue + (Val(Master.NoCommas(fillRow.Filled)) * Val(Master.NoCommas(fillRow.Price)))
                                    Dim qty As Double = keyValue.Key + Val(Master.NoCommas(fillRow.Filled))
                                    keyValue = New KeyValuePair(Of Double, Double)(qty, originValue / qty)

                                    parentToUpdate.Avg = originValue / qty
                                    ' Filled becomes the cumulative quantity held in the pair,
                                    ' replacing the group's previous value rather than adding to
                                    ' it.
                                    parentToUpdate.Filled = qty

                                    VWAP_Dictionary(Owners.OrderID) = keyValue

                                Else
                                    ' For extension 0 with a positive quantity, the group takes
                                    ' its price, status and Remaining from the event, and Filled
                                    ' is derived as FullQty minus that quantity, for example 1000
                                    ' - 600 = 400. A zero or negative quantity only updates the
                                    ' market ticket.
                                    If Val(Master.NoCommas(fillRow.Quantity)) > 0 Then
                                        parentToUpdate.Price = fillRow.Price
                                        parentToUpdate.Remaining = fillRow.Quantity
                                        parentToUpdate.Status = fillRow.Status
                                        parentToUpdate.Filled = Val(Master.NoCommas(parentToUpdate.FullQty)) - Val(Master.NoCommas(fillRow.Quantity))


                                    Else
                                        parentToUpdate.MktTicket = fillRow.MktTicket
                                    End If
                                End If

                                ' A positive quantity also adds a child row for this extension; a
                                ' zero-quantity event updates only the parent.
                                If Val(Master.NoCommas(fillRow.Quantity)) > 0 Then

                                    Dim newRow As New OrdersBand1

                                    newRow.OrderExt = CInt(fillRow.OrderExt)
                                    newRow.Quantity = fillRow.Quantity
                                    newRow.Price = fillRow.Price
                                    newRow.Status = fillRow.Status
                                    newRow.Cancellable = fillRow.Cancellable
                                    newRow.Resumittable = fillRow.Resubmittable
                                    newRow.EditHistory = fillRow.EditHistory
                                    newRow.Rejected = fillRow.Rejected
                                    newRow.Suspendable = fillRow.Suspendable
                                    newRow.Filled = fillRow.Filled
                                    newRow.Date = fillRow.Date
                                    newRow.MktTicket = fillRow.MktTicket
                                    newRow.Limit = fillRow.Limit

                                    parentToUpdate.OrderExtentions.Add(newRow)
                                End If

                                ' Same partial-fill rule as in the first branch, applied after
                                ' this branch's changes.
                                If Val(Master.NoCommas(parentToUpdate.Remaining)) <> Val(Master.NoCommas(parentToUpdate.FullQty)) Then
                                    parentToUpdate.PFill = "PF"
                                End If
                                If Val(Master.NoCommas(parentToUpdate.Remaining)) = 0.0 And Val(Master.NoCommas(parentToUpdate.Filled)) = Val(Master.NoCommas(parentToUpdate.FullQty)) Then
                                    parentToUpdate.PFill = ""
                                End If

                            End If

                        End If
                    End If
                Else
                    ' Unknown order ID: treated as a new group through AddFill, which reaches
                    ' AddRow while this lock is still held.
                    AddFill(row, Owners)
                End If
            End SyncLock
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Same as AddRow, except the new group goes to index 0, so it appears at the top of a grid
    ''' bound to the list.
    ''' </summary>
    Public Sub InsertNewRow(ByVal row As Infragistics.Win.UltraWinDataSource.UltraDataRow, ByVal Owners As clsOwners)
        Try
            SyncLock Me.zGroupedOrders
                Dim row1 As New GroupedOrders
                If CloneRows(row, row1, Owners) Then
                    Me.zGroupedOrders.Insert(0, row1)

                    If Not VWAP_Dictionary.ContainsKey(Owners.OrderID) Then
                        Dim VWAP As KeyValuePair(Of Double, Double)
                        If Val(Owners.OrderExtention) <> 0 Then
                            VWAP = New KeyValuePair(Of Double, Double)(Val(Master.NoCommas(row1.OrderExtentions(0).Quantity)), Val(Master.NoCommas(row1.OrderExtentions(0).Price)))
                        Else
                            VWAP = New KeyValuePair(Of Double, Double)(0, 0)
                        End If

                        VWAP_Dictionary.Add(Owners.OrderID, VWAP)
                    End If

                End If
            End SyncLock
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    Public Sub UpdateRowExt0(ByVal row As Infragistics.Win.UltraWinDataSource.UltraDataRow, ByVal currentRow As GroupedOrders, ByVal owners As clsOwners)

    End Sub

    ''' <summary>
    ''' Copies a master row into Dest by column position: parent columns 0 to 44, and columns 0 to
    ''' 12 of each row in child band 0. These indexes must match the master source's column order,
    ''' because nothing here checks column names. DBNull becomes an empty string or 0, and a missing
    ''' SubmitDate becomes the current time as text. A conversion failure is shown, returns False
    ''' and leaves Dest partly filled; AddRow and InsertNewRow then discard it.
    ''' </summary>
    Public Function CloneRows(ByRef Source As Infragistics.Win.UltraWinDataSource.UltraDataRow, ByRef Dest As GroupedOrders, ByVal Owners As clsOwners) As Boolean
        Dim row As OrdersBand1
        Try
            ' Chk is converted without a DBNull check, so a null first column throws and makes the
            ' whole copy return False.
            Dest.Chk = CBool(Source(0))
            Dest.Date = IIf(IsDBNull(Source(1)), "", Source.Item(1))
            Dest.InvNo = CInt(IIf(IsDBNull(Source(2)), 0, Source.Item(2)))
            Dest.OrderId = CInt(IIf(IsDBNull(Source(3)), 0, Source.Item(3)))
            Dest.Type = IIf(IsDBNull(Source(4)), "", Source.Item(4))
            Dest.Symbol = IIf(IsDBNull(Source(5)), "", Source.Item(5))
            Dest.MKT = IIf(IsDBNull(Source(6)), "", Source.Item(6))
            Dest.Orign = IIf(IsDBNull(Source(7)), "", Source.Item(7))
            Dest.MktOrdID = IIf(IsDBNull(Source(8)), "", Source.Item(8))
            Dest.MktTicket = IIf(IsDBNull(Source(9)), "", Source.Item(9))
            Dest.OrdType = IIf(IsDBNull(Source(10)), "", Source.Item(10))
            Dest.TickerID = CInt(IIf(IsDBNull(Source(11)), 0, Source.Item(11)))
            Dest.TickerSerial = IIf(IsDBNull(Source(12)), "", Source.Item(12))
            Dest.BuySell = IIf(IsDBNull(Source(13)), "", Source.Item(13))
            Dest.FullName = IIf(IsDBNull(Source(14)), "", Source.Item(14))
            Dest.SubUserID = IIf(IsDBNull(Source(15)), 0, Source.Item(15)) 'New 20191207
            Dest.Wait = IIf(IsDBNull(Source(16)), "", Source.Item(16))
            Dest.Status = IIf(IsDBNull(Source(17)), "", Source.Item(17))
            Dest.Avg = IIf(IsDBNull(Source(18)), 0, Source.Item(18))
            Dest.Qty = IIf(IsDBNull(Source(19)), 0, Source.Item(19))
            Dest.Custodian = IIf(IsDBNull(Source(20)), 0, Source.Item(20))
            Dest.Price = IIf(IsDBNull(Source(21)), 0, Source.Item(21))
            Dest.Remaining = IIf(IsDBNull(Source(22)), 0, Source.Item(22))
            Dest.FullQty = IIf(IsDBNull(Source(23)), 0, Source.Item(23))
            Dest.Filled = IIf(IsDBNull(Source(24)), 0, Source.Item(24))
            Dest.PFill = IIf(IsDBNull(Source(25)), "", Source.Item(25))
            Dest.Expiry = IIf(IsDBNull(Source(26)), 0, Source.Item(26))
            Dest.OrderSize = IIf(IsDBNull(Source(27)), "", Source.Item(27))
            Dest.Description = IIf(IsDBNull(Source(28)), "", Source.Item(28))
            Dest.ISIN = IIf(IsDBNull(Source(29)), "", Source.Item(29))
            Dest.BloomBerg = IIf(IsDBNull(Source(30)), "", Source.Item(30))
            Dest.CustodianName = IIf(IsDBNull(Source(31)), "", Source.Item(31))
            Dest.IsClose = IIf(IsDBNull(Source(32)), "", Source.Item(32))
            Dest.ExpiryDate = IIf(IsDBNull(Source(33)), "", Source.Item(33))
            Dest.StopPX = IIf(IsDBNull(Source(34)), "", Source.Item(34))
            Dest.IsBasket = IIf(IsDBNull(Source(35)), "", Source.Item(35))
            Dest.IsModified = IIf(IsDBNull(Source(36)), "", Source.Item(36))
            Dest.Batch = IIf(IsDBNull(Source(37)), "", Source.Item(37))
            Dest.CustodianName2 = IIf(IsDBNull(Source(38)), "", Source.Item(38))
            Dest.MktTraderNum = IIf(IsDBNull(Source(39)), "", Source.Item(39))
            Dest.IDMA = IIf(IsDBNull(Source(40)), "", Source.Item(40))
            Dest.Action = IIf(IsDBNull(Source(41)), "", Source.Item(41))
            Dest.SubmitDate = IIf(IsDBNull(Source(42)), Now().ToString, Source.Item(42))   'NEw 20200110
            Dest.BasketName = IIf(IsDBNull(Source(43)), "", Source.Item(43)) 'NEw 20200110   
            Dest.BrokerFullName = IIf(IsDBNull(Source(44)), "", Source.Item(44)) 'NEw 20200307   
            ' Each child row becomes one OrdersBand1, appended to Dest.OrderExtentions in source
            ' order, so index 0 is the row that AddRow and InsertNewRow use for their seed.
            Dim rows As UltraDataRowsCollection = Source.GetChildRows(0)
            For i As Integer = 0 To rows.Count - 1
                row = New OrdersBand1
                row.OrderExt = CInt(IIf(IsDBNull(rows(i).Item(0)), 0, rows(i).Item(0)))
                row.Quantity = IIf(IsDBNull(rows(i).Item(1)), 0, rows(i).Item(1))
                row.Price = IIf(IsDBNull(rows(i).Item(2)), 0, rows(i).Item(2))
                row.Status = IIf(IsDBNull(rows(i).Item(3)), "", rows(i).Item(3))
                row.Cancellable = IIf(IsDBNull(rows(i).Item(4)), "", rows(i).Item(4))
                row.Resumittable = IIf(IsDBNull(rows(i).Item(5)), "", rows(i).Item(5))
                row.EditHistory = IIf(IsDBNull(rows(i).Item(6)), "", rows(i).Item(6))
                row.Rejected = IIf(IsDBNull(rows(i).Item(7)), "", rows(i).Item(7))
                row.Suspendable = IIf(IsDBNull(rows(i).Item(8)), "", rows(i).Item(8))
                row.Filled = IIf(IsDBNull(rows(i).Item(9)), 0, rows(i).Item(9))
                row.Date = IIf(IsDBNull(rows(i).Item(10)), "", rows(i).Item(10))
                row.MktTicket = IIf(IsDBNull(rows(i).Item(11)), "", rows(i).Item(11))
                row.Limit = IIf(IsDBNull(rows(i).Item(12)), "", rows(i).Item(12))
                Dest.OrderExtentions.Add(row)
            Next
            Return True
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adding a fill for an order with no group is handled the same way as adding a new group.
    ''' </summary>
    Friend Sub AddFill(ByVal row As Infragistics.Win.UltraWinDataSource.UltraDataRow, ByVal owners As clsOwners)
        AddRow(row, owners)

    End Sub

    ''' <summary>
    ''' Routes one order event by its flags, tested in the order AddNewRow, UpdateExisting,
    ''' InserRow, so only the first flag that is set is acted on.
    ''' </summary>
    Public Sub OrderRowEventHandler(ByVal Owners As clsOwners, ByVal FillRow As ExtentionValues, ByVal ParentRow As Infragistics.Win.UltraWinDataSource.UltraDataRow)
        If Owners.AddNewRow Then
            ' A group is added only for an order ID not seen before, and its extension is recorded
            ' as the first entry in the seen list; a repeated add for the same ID is dropped.
            If Not AllOrderIDsExtentions.ContainsKey(Owners.OrderID) Then
                Dim A As New List(Of String)
                A.Add(Owners.OrderExtention)
                AllOrderIDsExtentions.Add(Owners.OrderID, A)
                AddRow(ParentRow, Owners)
            End If

        ElseIf Owners.UpdateExisting Then

            ' Updates are ignored for an order that was never added or inserted through this
            ' handler.
            If AllOrderIDsExtentions.ContainsKey(Owners.OrderID) Then

                Dim A As List(Of String) = AllOrderIDsExtentions(Owners.OrderID)
                If Not IsNothing(A) Then

                    ' Each non-zero extension is applied once per order, while extension 0 passes
                    ' every time. For example, with seen list {0}, extension 2 is recorded and
                    ' applied, a second 2 is dropped, and a later 0 is applied again. Extensions
                    ' are matched as exact strings, but zero is detected numerically with Val.
                    If Not A.Contains(Owners.OrderExtention) Or Val(Owners.OrderExtention) = 0 Then

                        If Val(Owners.OrderExtention) <> 0 Then
                            A.Add(Owners.OrderExtention)
                        End If

                        UpdateExisting(ParentRow, Owners, FillRow)

                    End If

                End If
            End If
        ElseIf Owners.InserRow Then

            ' Same as the add path, but InsertNewRow puts the new group at the top of the list.
            If Not AllOrderIDsExtentions.ContainsKey(Owners.OrderID) Then
                Dim A As New List(Of String)
                A.Add(Owners.OrderExtention)
                AllOrderIDsExtentions.Add(Owners.OrderID, A)
                InsertNewRow(ParentRow, Owners)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Removing before adding keeps a single subscription however many times this runs, because
    ''' RemoveHandler does nothing when the handler is not attached.
    ''' </summary>
    Friend Sub addHandlers()
        Try

            RemoveHandler Master.objMasterAPIConnection.OrderRowEvent, AddressOf OrderRowEventHandler
            AddHandler Master.objMasterAPIConnection.OrderRowEvent, AddressOf OrderRowEventHandler
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub




    ''' <summary>
    ''' Ends a batch started by StartUpdate by resuming row synchronization and layout on the grid's
    ''' UI thread. It returns early when the master connection or its grouped data is absent, and
    ''' errors are ignored.
    ''' </summary>
    Public Sub StopUpdate(ByVal zOrdersGrid As UltraGrid)
        Try
            If IsNothing(Master.objMasterAPIConnection) Or Master.objMasterAPIConnection.IsDisposed Then
                Exit Sub
            End If
            If IsNothing(Master.objMasterAPIConnection.UltraDataGrouped) Then
                Exit Sub
            End If
            ' Called from another thread, it re-invokes itself on the grid's thread and returns;
            ' the re-entered call then passes this test and does the work.
            If zOrdersGrid.InvokeRequired Then
                zOrdersGrid.Invoke(New Action(Of UltraGrid)(AddressOf StopUpdate), zOrdersGrid)
                Exit Sub
            End If
            SyncLock Me
                zOrdersGrid.ResumeRowSynchronization()
                zOrdersGrid.ResumeLayout()
                zOrdersGrid.SyncWithCurrencyManager = False
            End SyncLock
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Suspends layout and row synchronization before a burst of row changes; each call should be
    ''' paired with a later StopUpdate, which resumes both.
    ''' </summary>
    Public Sub StartUpdate(ByVal zOrdersGrid As UltraGrid)

        Try
            If zOrdersGrid.InvokeRequired Then
                zOrdersGrid.Invoke(New Action(Of UltraGrid)(AddressOf StartUpdate), zOrdersGrid)
                Exit Sub
            End If
            zOrdersGrid.SuspendLayout()
            zOrdersGrid.SuspendRowSynchronization()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Colours the Type and Status columns by cell value. Each ConditionValueAppearance pairs its
    ''' conditions and appearances by array position, so both arrays must keep the same length and
    ''' order.
    ''' </summary>
    Public Sub ApplyConditionalAppearnce(ByRef myUltraGrid As UltraGrid)

        ' Buy values show green and sell values red, bold with a vertical gradient. Each English
        ' text and the text beside it in the condition array get their own appearance with
        ' identical settings.
        Dim GreenAPp As New Infragistics.Win.Appearance
        GreenAPp.BackColor = Color.Green
        GreenAPp.BackColor2 = Color.Transparent
        GreenAPp.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        GreenAPp.FontData.Bold = DefaultableBoolean.True

        Dim LightGreenApp As New Infragistics.Win.Appearance
        LightGreenApp.BackColor = Color.Green
        LightGreenApp.BackColor2 = Color.Transparent
        LightGreenApp.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        LightGreenApp.FontData.Bold = DefaultableBoolean.True

        Dim RedAPp As New Infragistics.Win.Appearance
        RedAPp.BackColor = Color.Red
        RedAPp.BackColor2 = Color.Transparent
        RedAPp.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        RedAPp.FontData.Bold = DefaultableBoolean.True

        Dim LightRedApp As New Infragistics.Win.Appearance
        LightRedApp.BackColor = Color.Red
        LightRedApp.BackColor2 = Color.Transparent
        LightRedApp.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        LightRedApp.FontData.Bold = DefaultableBoolean.True

        Dim ValueBasedGreenRedApp As Infragistics.Win.ConditionValueAppearance

        ValueBasedGreenRedApp = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {
                                        New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.EqualTo, "Buy", False, GetType(String)),
                                        New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.EqualTo, "شراء", False, GetType(String)),
                                        New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.EqualTo, "Sell", False, GetType(String)),
                                        New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.EqualTo, "بيع", False, GetType(String))},
                                        New Infragistics.Win.Appearance() {
                                        GreenAPp, LightGreenApp, RedAPp, LightRedApp})

        ' Set the column value based appearance.
        myUltraGrid.DisplayLayout.Bands(0).Columns("Type").ValueBasedAppearance = ValueBasedGreenRedApp

        'apply conditional appearance for column Status

        Dim ActiveApp As New Infragistics.Win.Appearance
        Dim ActiveLightGBApp As New Infragistics.Win.Appearance
        Dim RejectedApp As New Infragistics.Win.Appearance
        Dim RejectedLightRedApp As New Infragistics.Win.Appearance
        Dim CompletedApp As New Infragistics.Win.Appearance
        Dim CompletedLightGreenApp As New Infragistics.Win.Appearance
        Dim PendingApp As New Infragistics.Win.Appearance
        Dim PendingLightGreenApp As New Infragistics.Win.Appearance
        Dim CancelledApp As New Infragistics.Win.Appearance
        Dim CancelledLightRedApp As New Infragistics.Win.Appearance
        Dim ExpiredApp As New Infragistics.Win.Appearance
        Dim ExpiredLightRedApp As New Infragistics.Win.Appearance
        Dim PartiallyFilled As New Infragistics.Win.Appearance
        Dim PartiallyFilledBORed As New Infragistics.Win.Appearance
        Dim SuspendedApp As New Infragistics.Win.Appearance
        Dim SuspendedLightRedApp As New Infragistics.Win.Appearance


        ' Sixteen conditions map to sixteen appearances, one English status and one companion text
        ' per pair. Several companion texts and Expired use BeginsWith, so a status with extra
        ' trailing text still matches.
        Dim ValueBasedGreenRedApp1 As Infragistics.Win.ConditionValueAppearance

        ValueBasedGreenRedApp1 = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {
                                        New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.BeginsWith, "فعّال", False, GetType(String)),
                                        New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.EqualTo, "Active", False, GetType(String)),
                                        New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.BeginsWith, "مرفوض", False, GetType(String)),
                                        New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.EqualTo, "Rejected", False, GetType(String)),
                                        New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.EqualTo, "Completed", False, GetType(String)),
                                        New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.EqualTo, "منجز", False, GetType(String)),
                                        New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.BeginsWith, "قيد التنفيذ", False, GetType(String)),
                                        New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.EqualTo, "Pending", False, GetType(String)),
                                        New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.BeginsWith, "ملغى", False, GetType(String)),
                                        New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.EqualTo, "Cancelled", False, GetType(String)),
                                        New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.BeginsWith, "انتهت مدته", False, GetType(String)),
                                        New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.BeginsWith, "Expired", False, GetType(String)),
                                        New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.EqualTo, "Partially Filled", False, GetType(String)),
                                        New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.EqualTo, "منجز جزئيا", False, GetType(String)),
                                        New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.EqualTo, "Suspended", False, GetType(String)),
                                        New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.EqualTo, "موقوف", False, GetType(String))},
                                        New Infragistics.Win.Appearance() {
                                        ActiveApp, ActiveLightGBApp, RejectedApp, RejectedLightRedApp, CompletedApp, CompletedLightGreenApp, PendingApp, PendingLightGreenApp, CancelledApp, CancelledLightRedApp, ExpiredApp, ExpiredLightRedApp, PartiallyFilled, PartiallyFilledBORed, SuspendedApp, SuspendedLightRedApp})

        ' Colours per pair: active and pending blue, rejected and cancelled red, completed green,
        ' expired orange, partially filled violet and suspended purple, all bold with the same
        ' gradient.
        ActiveApp.BackColor = Color.Blue
        ActiveApp.BackColor2 = Color.Transparent
        ActiveApp.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        ActiveApp.FontData.Bold = DefaultableBoolean.True

        ActiveLightGBApp.BackColor = Color.Blue
        ActiveLightGBApp.BackColor2 = Color.Transparent
        ActiveLightGBApp.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        ActiveLightGBApp.FontData.Bold = DefaultableBoolean.True

        RejectedApp.BackColor = Color.Red
        RejectedApp.BackColor2 = Color.Transparent
        RejectedApp.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        RejectedApp.FontData.Bold = DefaultableBoolean.True

        RejectedLightRedApp.BackColor = Color.Red
        RejectedLightRedApp.BackColor2 = Color.Transparent
        RejectedLightRedApp.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        RejectedLightRedApp.FontData.Bold = DefaultableBoolean.True

        CompletedApp.BackColor = Color.Green
        CompletedApp.BackColor2 = Color.Transparent
        CompletedApp.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        CompletedApp.FontData.Bold = DefaultableBoolean.True

        CompletedLightGreenApp.BackColor = Color.Green
        CompletedLightGreenApp.BackColor2 = Color.Transparent
        CompletedLightGreenApp.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        CompletedLightGreenApp.FontData.Bold = DefaultableBoolean.True


        PendingApp.BackColor = Color.Blue
        PendingApp.BackColor2 = Color.Transparent
        PendingApp.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        PendingApp.FontData.Bold = DefaultableBoolean.True


        PendingLightGreenApp.BackColor = Color.Blue
        PendingLightGreenApp.BackColor2 = Color.Transparent
        PendingLightGreenApp.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        PendingLightGreenApp.FontData.Bold = DefaultableBoolean.True

        CancelledApp.BackColor = Color.Red
        CancelledApp.BackColor2 = Color.Transparent
        CancelledApp.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        CancelledApp.FontData.Bold = DefaultableBoolean.True

        CancelledLightRedApp.BackColor = Color.Red
        CancelledLightRedApp.BackColor2 = Color.Transparent
        CancelledLightRedApp.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        CancelledLightRedApp.FontData.Bold = DefaultableBoolean.True


        ExpiredApp.BackColor = Color.Orange
        ExpiredApp.BackColor2 = Color.Transparent
        ExpiredApp.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        ExpiredApp.FontData.Bold = DefaultableBoolean.True


        ExpiredLightRedApp.BackColor = Color.Orange
        ExpiredLightRedApp.BackColor2 = Color.Transparent
        ExpiredLightRedApp.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        ExpiredLightRedApp.FontData.Bold = DefaultableBoolean.True

        PartiallyFilled.BackColor = Color.Violet
        PartiallyFilled.BackColor2 = Color.Transparent
        PartiallyFilled.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        PartiallyFilled.FontData.Bold = DefaultableBoolean.True

        PartiallyFilledBORed.BackColor = Color.Violet
        PartiallyFilledBORed.BackColor2 = Color.Transparent
        PartiallyFilledBORed.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        PartiallyFilledBORed.FontData.Bold = DefaultableBoolean.True


        SuspendedApp.BackColor = Color.Purple
        SuspendedApp.BackColor2 = Color.Transparent
        SuspendedApp.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        SuspendedApp.FontData.Bold = DefaultableBoolean.True


        SuspendedLightRedApp.BackColor = Color.Purple
        SuspendedLightRedApp.BackColor2 = Color.Transparent
        SuspendedLightRedApp.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        SuspendedLightRedApp.FontData.Bold = DefaultableBoolean.True


        ' Band 0 (groups) and band 1 (extension rows) share one ConditionValueAppearance, so a
        ' status gets the same colour at both levels; both bands need a column named Status.
        myUltraGrid.DisplayLayout.Bands(0).Columns("Status").ValueBasedAppearance = ValueBasedGreenRedApp1
        myUltraGrid.DisplayLayout.Bands(1).Columns("Status").ValueBasedAppearance = ValueBasedGreenRedApp1

    End Sub

End Class
End Namespace
