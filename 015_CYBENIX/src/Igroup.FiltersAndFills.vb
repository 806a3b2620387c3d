' Filters the grouped order grid on one column at a time and handles the order data behind it.
' Each filter method re-invokes itself on the grid's UI thread, stops if ismyorder is set, and
' replaces that column's conditions with one Like match on the trimmed value. The other members
' post raw results to the gh delegate, log each completed fill once, play sounds for flags set
' elsewhere, look up expiry descriptions and copy fill counts into the shared order list. Option
' Compare Text makes every string comparison below case-insensitive.
Option Compare Text

Imports CYBENIX.Definitions
Imports ZalriVio
Imports System.Threading
Imports RegistryUtils
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinDataSource

Namespace CYBENIX


Partial Public Class Igroup
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Filters column index 2 by the mappedUserId field rather than by an argument, so the field
    ''' must be set before this runs.
    ''' </summary>
    Public Sub DoFiltier()
        ' Invoke needs a window handle, so the method returns before any call can fail for lack of
        ' one; Or evaluates both checks every time.
        If Not IsHandleCreated Or iGridgrouped.IsDisposed Then Exit Sub
        If iGridgrouped.InvokeRequired Then
            iGridgrouped.Invoke(New GeneralDelegate(AddressOf DoFiltier))
        Else
            ' ismyorder is read only after marshalling, so the check runs on the UI thread.
            If ismyorder Then Exit Sub

            Console.WriteLine(Name & " In do filter All")
            Dim band As UltraGridBand = iGridgrouped.DisplayLayout.Bands(0)

            ' A field that is Nothing would make the Replace below throw, so nothing is filtered.
            If IsNothing(mappedUserId) Then Exit Sub
            SyncLock iGridgrouped


                Try
                    iGridgrouped.SuspendRowSynchronization()
                    iGridgrouped.SuspendLayout()
                    band.Columns(2).AllowRowFiltering = DefaultableBoolean.True
                    band.Override.RowFilterMode = RowFilterMode.AllRowsInBand
                    band.ColumnFilters(2).FilterConditions.Clear()
                    ' Line feeds are removed and the cleaned value is written back into the field,
                    ' so later calls see it without them; for example "u12" plus a line feed
                    ' becomes "u12".
                    mappedUserId = mappedUserId.Replace(vbLf, "")
                    ' An empty or single-space value does not clear the filter; it matches against
                    ' 0, which usually shows few or no rows.
                    If mappedUserId = "" Or mappedUserId = " " Then
                        band.ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, 0)
                    Else
                        band.ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, Trim(mappedUserId))
                    End If
                Catch ex As Exception
                    Master.Logger(Me.Name, Now, ex.ToString)
                End Try
                    ' These calls sit after the Catch, so layout and row sync resume even when
                    ' setting up the filter failed.
                    iGridgrouped.ResumeLayout()

                iGridgrouped.ResumeRowSynchronization()
                iGridgrouped.Refresh()
            End SyncLock
        End If

    End Sub
    ''' <summary>
    ''' This overload works on the "Inv#" column and takes the value as a parameter that hides the
    ''' field. ClearAllFilters removes every other column filter first, so only this one applies.
    ''' </summary>
    Public Sub DoFiltier(mappedUserId As String)
        If isMaino Then Exit Sub
        If Not IsHandleCreated Or iGridgrouped.IsDisposed Then Exit Sub

        If iGridgrouped.InvokeRequired Then

            iGridgrouped.Invoke(New GeneralDelegate2(AddressOf DoFiltier), mappedUserId)
        Else
            Try
                Try
                    If ismyorder Then Exit Sub

                    Console.WriteLine(Name & " In do filter Mapped User")

                    Dim band As UltraGridBand = iGridgrouped.DisplayLayout.Bands(0)

                    ' Null or whitespace becomes "", so Replace cannot fail on Nothing and the
                    ' Like 0 branch handles the blank case.
                    If (String.IsNullOrWhiteSpace(mappedUserId)) Then
                        mappedUserId = ""
                    End If

                    SyncLock iGridgrouped
                        Try
                            iGridgrouped.SuspendRowSynchronization()
                            iGridgrouped.SuspendLayout()
                            band.ColumnFilters.ClearAllFilters()
                            band.Columns("Inv#").AllowRowFiltering = DefaultableBoolean.True
                            band.Override.RowFilterMode = RowFilterMode.AllRowsInBand
                            band.ColumnFilters("Inv#").FilterConditions.Clear()
                            mappedUserId = mappedUserId.Replace(vbLf, "")
                            If mappedUserId = "" Or mappedUserId = " " Then
                                band.ColumnFilters("Inv#").FilterConditions.Add(FilterComparisionOperator.Like, 0)
                            Else
                                band.ColumnFilters("Inv#").FilterConditions.Add(FilterComparisionOperator.Like, Trim(mappedUserId))
                            End If
                        Catch ex As Exception
                            ' The error is rethrown so the outer handler logs it after the
                            ' SyncLock is released.
                            Throw
                        End Try

                    End SyncLock
                Catch ex As Exception

                    Master.Logger(Me.Name, Now, ex.ToString)
                End Try
            Finally
                ' Finally also runs when ismyorder ends the method early, so resume and refresh
                ' happen on that path too.
                iGridgrouped.ResumeRowSynchronization()
                iGridgrouped.ResumeLayout()
                iGridgrouped.Refresh()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Filters the "symbol" column but leaves filters on other columns in place, and it takes no
    ''' SyncLock on the grid.
    ''' </summary>
    Public Sub DoFiltierSymbol(Symbol As String)
        If isMaino Then Exit Sub
        If Not IsHandleCreated Or iGridgrouped.IsDisposed Then Exit Sub

        If iGridgrouped.InvokeRequired Then

            iGridgrouped.Invoke(New GeneralDelegate2(AddressOf DoFiltierSymbol), Symbol)
        Else
            Try
                If ismyorder Then Exit Sub

                Console.WriteLine(Name & " In do filter Symbol")
                Dim band As UltraGridBand = iGridgrouped.DisplayLayout.Bands(0)

                ' Leaving here on Nothing happens before any suspend call, so no resume is owed.
                If IsNothing(Symbol) Then Exit Sub
                iGridgrouped.SuspendRowSynchronization()
                iGridgrouped.SuspendLayout()
                band.Columns("symbol").AllowRowFiltering = DefaultableBoolean.True
                band.Override.RowFilterMode = RowFilterMode.AllRowsInBand
                band.ColumnFilters("symbol").FilterConditions.Clear()
                Symbol = Symbol.Replace(vbLf, "")
                If Symbol = "" Or Symbol = " " Then
                    band.ColumnFilters("symbol").FilterConditions.Add(FilterComparisionOperator.Like, 0)
                Else
                    band.ColumnFilters("symbol").FilterConditions.Add(FilterComparisionOperator.Like, Trim(Symbol))
                End If
                ' The resume calls are inside the Try, so they run only when filter setup
                ' succeeds; any exception is swallowed, and Refresh runs either way.
                iGridgrouped.ResumeRowSynchronization()
                iGridgrouped.ResumeLayout()
            Catch ex As Exception

            End Try

            iGridgrouped.Refresh()

        End If
    End Sub

    Public Sub AnalyzeResults2(ByVal strResult As Object, Optional ByVal sort As Boolean = False, Optional ByVal curentTimeStamp As String = "0")
        ' Returns at once; the task only calls AnalyzeResults, which itself only queues work on
        ' the UI thread.
        Dim t = Task.Factory.StartNew(Sub()


                                          AnalyzeResults(strResult, sort, curentTimeStamp)

                                      End Sub)
    End Sub

    Public Sub AnalyzeResults(ByVal strResult As Object, Optional ByVal sort As Boolean = False, Optional ByVal curentTimeStamp As String = "0")
        ' BeginInvoke queues gh on the control's thread with the three arguments and does not wait
        ' for it to finish.
        Me.BeginInvoke(gh, strResult, sort, curentTimeStamp)
    End Sub

    'After Connection with Spro get all orders completed with in this Users PSA Account
    Public Sub getAllCompletedOrders()
        Dim ParentRow As UltraDataRow

        ' Walks each parent row of the data source and its first child band; a child row counts as
        ' completed when its status matches "Completed" in any letter case.
        For Each ParentRow In UltraDataGrouped.Rows
            Dim ChildRows As UltraDataRowsCollection = ParentRow.GetChildRows(0)
            Dim ChildRow As UltraDataRow
            For Each ChildRow In ChildRows
                If (ChildRow("status") = "Completed") Then
                    PlacePartialOrderInPropspero(CStr(ParentRow("orderID")), CStr(ChildRow("OrderExt")), "", CStr(ParentRow("Symbol")), "", CStr(ParentRow("Type")), CStr(ChildRow("Date")), CStr(ChildRow("Filled")), CStr(ChildRow("Price")), CStr(ParentRow("Remaining")), CStr(ParentRow("FullQty")), CStr(ParentRow("Avg")))

                End If
            Next
        Next

    End Sub

    Public Sub PlacePartialOrderInPropspero(id As String, partialid As String, orderstatus As String, symbol As String, mkt As String, side As String, tradedate As String, lastqty As String, lastpx As String, remainingqty As String, cumqty As String, avgprice As String)

        ' The key joins the order id and partial id with a colon, so id "A1" with partial "3"
        ' gives "A1:3". Once a key is in htSendedOrders, a repeat call logs nothing, so each fill
        ' prints once.
        If Not htSendedOrders.ContainsKey(id & ":" & partialid) Then
            Dim txt As String = "Place Order: " & id & ":" & partialid & " For : " & symbol & " type : " & side & " Qty :" & lastqty & " of : " & cumqty & " at : " & lastpx & " Remaining  : " & remainingqty & " Avg : " & avgprice
            Console.WriteLine(txt)
            htSendedOrders.Add(id & ":" & partialid, 1)
        End If


    End Sub
    ''' <summary>
    ''' Adds every value in the table after removing commas, so "1,200" and "300" give 1500. A value
    ''' that is not numeric makes CInt throw. There is no As clause, so the Integer comes back as
    ''' Object.
    ''' </summary>
    Public Function getSumofFilles(x As Collections.Hashtable)
        Dim res As Integer

        For Each r As String In x.Keys
            res += CInt(x(r).ToString.Replace(",", ""))
        Next
        Return res
    End Function

    Public Sub checkDings()

        Try

            ' Each flag plays its sound once and is then cleared; a setting of "0" means the
            ' default file is used instead of the configured path.
            If NeedToDingComplted Then
                If CompletedOrderSound = "0" Then
                    Dim MyNewSong As String = "Completed.wav"
                    sndPlaySound(MyNewSong, 1)
                Else
                    sndPlaySound(CompletedOrderSound, 1)
                End If
                NeedToDingComplted = False
            End If



            If NeedToDingCanceled Then
                If CanceledOrderSound = "0" Then
                    Dim MyNewSong As String = "Cancel.wav"
                    sndPlaySound(MyNewSong, 1)
                Else
                    sndPlaySound(CanceledOrderSound, 1)
                End If
                NeedToDingCanceled = False
            End If

            If NeedToDingRejected Then
                If RejectedOrderSound = "0" Then
                    Dim MyNewSong As String = "Rejected.wav"
                    sndPlaySound(MyNewSong, 1)
                Else
                    sndPlaySound(RejectedOrderSound, 1)
                End If
                NeedToDingRejected = False
            End If

            If NeedToDingActive Then
                If ActivatedOrderSound = "0" Then
                    ' Unlike the other defaults, this default file is looked up in a Sounds
                    ' subfolder.
                    Dim MyNewSong As String = "Sounds\AlertLimit.wav"
                    sndPlaySound(MyNewSong, 1)
                Else
                    sndPlaySound(ActivatedOrderSound, 1)
                End If
                NeedToDingActive = False
            End If
        Catch ex As Exception

        End Try

    End Sub

    Public Function GetExpiryDesc(ByVal mktid As String, ByVal expiryid As String) As String

        ' Single quotes are doubled so the values stay inside the quoted literals of the Select
        ' expression; for example "O'X" becomes "O''X". Using like lets wildcards in expiryid
        ' match.
        Dim ExpiryRows() As System.Data.DataRow = Master.ObjDsAll.DtExp.Select("MarketID = '" & Replace(mktid, "'", "''") & "' and ExpiryID like '" & Replace(expiryid, "'", "''") & "'")
        If ExpiryRows.Length > 0 Then
            ' Returns the third column of the first matching row, or "" when no row matches.
            Return ExpiryRows(0).Item(2)
        Else
            Return ""
        End If
    End Function

    Public Sub GetUpdatesOfFillednRemain(OrderID As String, Filled As String, Remaining As String)

        ' The lock is held for the whole query and loop; the LINQ query is deferred, so it runs
        ' inside the lock when the For Each enumerates it.
        SyncLock Master.objMasterAPIConnection.OrderList
            Dim lst = From item In Master.objMasterAPIConnection.OrderList Where item.ParentRemoteOrderID = OrderID Select item

            For Each it As Orders In lst

                Dim Decimals As Integer = 0

                ' If GetQtyDecimal fails, the error is ignored and Decimals stays 0.
                Try
                    Decimals = GetQtyDecimal(it.TickerID)
                Catch ex As Exception

                End Try

                ' Every child order whose ParentRemoteOrderID matches gets the same Filled and
                ' Remaining values, stored as they were passed in.
                it.Filled = Filled
                it.Remaining = Remaining

            Next

        End SyncLock
    End Sub

End Class
End Namespace
