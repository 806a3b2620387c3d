' Marks the current user's own orders on the buy and sell depth grids of the SuperMDP control,
' then removes empty price levels. getAllordersShares is the entry point: it checks a few flags,
' then runs GetSellPart, getBuyPart and Calculate in that order. Each side walks its price list by
' position (BidDT with UltraGrid1, OfferDT with UltraGrid2). For each price it asks GetMyOrderData
' for a "quantity@MOR" string; when the quantity is positive, it stores it in MyQTY and puts a
' button editor in cell 5 of the matching grid row. Rows whose string comes back empty lose their
' buttons, and any level left with no own quantity and zero market QTY is removed from the list.
' Option Compare Text makes the string comparisons here, such as the empty-string checks,
' case-insensitive.
Option Compare Text

#Region "Imports"

Imports System.ComponentModel
Imports System.IO.IsolatedStorage
Imports System.Threading
Imports Dart.Sockets
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports log4net
Imports Microsoft.Win32
Imports RemotingEvents.Client
Imports Timer = System.Timers.Timer

#End Region

Partial Public Class SuperMDP
    Inherits UserControl

#Region "Fields"

#End Region

    ''' <summary>
    ''' Rebuilds the own-order buttons for the bid side. Row i of UltraGrid1 is taken to show
    ''' BidDT(i), because both lists are indexed with the same i. The list is only pruned after the
    ''' loop, so rows and entries stay aligned while buttons are built.
    ''' </summary>
    Sub getBuyPart()
        ' Grid objects may only be touched on their UI thread, so a call from another thread
        ' re-enters this method through Invoke, and the original call returns without doing any
        ' work.
        If UltraGrid1.InvokeRequired Then
            UltraGrid1.Invoke(New GeneralDelegate(AddressOf getBuyPart))
            Exit Sub
        End If
        ' The lock stops two callers from rebuilding editors at the same time. Layout and row
        ' synchronization are suspended so the grid redraws once, in Finally, instead of after
        ' every change.
        SyncLock UltraGrid1
            Try
                UltraGrid1.SuspendLayout()
                UltraGrid1.SuspendRowSynchronization()
                ' Count is read once. An empty BidDT gives -1, so the loop does not run.
                Dim cntB As Integer = BidDT.Count - 1

                For i As Integer = 0 To cntB
                    Dim arr As String
                    ' The side word passed to GetMyOrderData follows the display language: English
                    ' when lang is 0, Arabic otherwise.
                    If lang = 0 Then
                        arr = GetMyOrderData(BidDT(i).Bid, "Buy")
                    Else
                        arr = GetMyOrderData(BidDT(i).Bid, "شراء")
                    End If

                    If arr <> "" Then
                        Dim QTY As String = ""
                        Dim MOR As String = ""
                        ' Expects exactly "quantity@MOR". Example: "1,500@3" splits into QTY
                        ' "1,500" and MOR "3", and commas are stripped before Val, so the test
                        ' sees 1500. Any other shape, or a quantity of zero or less, skips the row
                        ' and leaves MyQTY and the editor unchanged.
                        Dim arrv() = arr.Split(CChar("@"))
                        If arrv.Length = 2 Then
                            QTY = arrv(0)
                            MOR = arrv(1)
                            If Val(QTY.Replace(",", "")) > 0 Then
                                BidDT(i).MyQTY = QTY
                            Else
                                Continue For
                            End If
                        Else
                            Continue For
                        End If


                        If IsDBNull(QTY) Then Continue For


                        ' The three spacer buttons only separate the real buttons on screen.
                        ' Further down they are made transparent, disabled and 8 wide, looked up
                        ' by these keys.
                        Dim space1 As New EditorButton("space1")
                        Dim space2 As New EditorButton("space2")
                        Dim space3 As New EditorButton("space3")
                        ' Val stops at the first comma, so "1,500" reads as 1 here; the test only
                        ' needs a positive value.
                        If Val(BidDT(i).MyQTY) > 0 Then
                            Dim fm As New EditorWithText

                            Dim cancel As New EditorButton("Cancel")
                            Dim down As New EditorButton("Down")
                            Dim up As New EditorButton("Up")
                            Dim btnRight As New EditorButton("Right")


                            cancel.Appearance.Image = imgcan

                            fm.ButtonsRight.Add(cancel)
                            fm.ButtonsRight.Add(space1)

                            up.Appearance.Image = imgup
                            down.Appearance.Image = imgdown
                            btnRight.Appearance.Image = imgRight
                            fm.ButtonsRight.Add(down)
                            down.Tag = i & "@" & MOR ' Order no@ MOR index

                            fm.ButtonsRight.Add(space2)

                            fm.ButtonsRight.Add(up)
                            fm.ButtonsRight.Add(space3)
                            fm.ButtonsRight.Add(btnRight)
                            ' Every action button carries the same tag of row index and MOR, e.g.
                            ' "2@3" for row 2, so a click handler can split it on "@" to find the
                            ' row.
                            up.Tag = i & "@" & MOR
                            btnRight.Tag = i & "@" & MOR
                            cancel.Tag = i & "@" & MOR
                            ' ButtonDisplayStyle is set on the column, so it applies to every row
                            ' of column 5, not only row i.
                            UltraGrid1.Rows(i).Cells(5).Column.ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always
                            Try

                                ' One shared appearance object serves all spacers and disabled
                                ' arrow slots on both grids.
                                transparent.BackColor = Color.Transparent
                                fm.ButtonsRight("space1").Appearance = transparent
                                fm.ButtonsRight("space1").Enabled = False
                                fm.ButtonsRight("space1").Width = 8

                                fm.ButtonsRight("space2").Appearance = transparent
                                fm.ButtonsRight("space2").Enabled = False
                                fm.ButtonsRight("space2").Width = 8

                                fm.ButtonsRight("space3").Appearance = transparent
                                fm.ButtonsRight("space3").Enabled = False
                                fm.ButtonsRight("space3").Width = 8

                            Catch ex As Exception

                            End Try
                            Try

                                ' The bottom row cannot move down and the top row cannot move up,
                                ' so those arrows are disabled and blanked. They keep width 21 so
                                ' the other buttons stay in the same place on every row. A grid
                                ' with a single row gets both changes.
                                If i = UltraGrid1.Rows.Count - 1 Then
                                    fm.ButtonsRight("Down").Enabled = False
                                    down.Appearance.Image = Nothing
                                    fm.ButtonsRight("Down").Appearance = transparent
                                    fm.ButtonsRight("Down").Width = 21
                                End If
                                If i = 0 Then
                                    fm.ButtonsRight("Up").Enabled = False
                                    up.Appearance.Image = Nothing
                                    fm.ButtonsRight("Up").Appearance = transparent
                                    fm.ButtonsRight("Up").Width = 21
                                End If
                            Catch ex As Exception

                            End Try
                            ' The editor is attached only after all its buttons are styled.
                            UltraGrid1.Rows(i).Cells(5).Editor = fm
                        End If

                    Else
                        ' There is no own order at this price any more. MyQTY is cleared so the
                        ' level can be pruned below, and the buttons left from an earlier pass are
                        ' removed.
                        If Not IsNothing(UltraGrid1.Rows(i).Cells(5).Editor) Then
                            BidDT(i).MyQTY = ""
                            Dim fm As EditorWithText = UltraGrid1.Rows(i).Cells(5).Editor
                            fm.ButtonsRight.Clear()
                        End If

                    End If


                Next

                SyncLock BidDT
                    Try

                        ' A level is removed only when it has neither an own quantity nor a market
                        ' QTY. Because Val is used, an empty or non-numeric QTY also counts as
                        ' zero.
                        Dim removed = (From x In BidDT Where x.MyQTY = "" And Val(x.QTY) = 0 Select x).ToList
                        If Not IsNothing(removed) Then
                            For Each rm In removed
                                Try
                                    BidDT.Remove(rm)
                                Catch ex As Exception

                                End Try

                            Next
                        End If

                    Catch ex As Exception
                    End Try
                End SyncLock
            Catch ex As Exception
                ' Errors go only to the console. Finally still resumes the grid, so it is never
                ' left suspended.
                Console.WriteLine(ex.ToString)
            Finally
                UltraGrid1.ResumeLayout()
                UltraGrid1.ResumeRowSynchronization()
                UltraGrid1.Update()
            End Try

        End SyncLock
    End Sub

    ''' <summary>
    ''' Sell-side version of getBuyPart for OfferDT and UltraGrid2, with the buttons mirrored onto
    ''' the left side of cell 5.
    ''' </summary>
    Sub GetSellPart()
        If UltraGrid2.InvokeRequired Then
            UltraGrid2.Invoke(New GeneralDelegate(AddressOf GetSellPart))
            Exit Sub
        End If
        SyncLock UltraGrid2
            Try
                UltraGrid2.SuspendLayout()
                UltraGrid2.SuspendRowSynchronization()
                Dim cntA As Integer = OfferDT.Count - 1
                For i As Integer = 0 To cntA
                    Dim arr As String
                    If lang = 0 Then
                        arr = GetMyOrderData(OfferDT(i).Ask, "Sell")
                    Else
                        arr = GetMyOrderData(OfferDT(i).Ask, "بيع")
                    End If

                    If arr <> "" Then
                        Dim QTY As String = ""
                        Dim MOR As String = ""
                        Dim arrv() = arr.Split(CChar("@"))
                        ' Unlike the buy side, a string that does not split into two parts leaves
                        ' QTY empty, and QTY is stored in MyQTY before the positive test. A zero
                        ' or malformed quantity therefore clears MyQTY and builds no editor.
                        If arrv.Length = 2 Then
                            QTY = arrv(0)
                            MOR = arrv(1)
                        End If
                        If IsDBNull(QTY) Then Continue For

                        OfferDT(i).MyQTY = QTY

                        If Val(OfferDT(i).MyQTY) > 0 Then

                            Dim fm As New EditorWithText
                            Dim space1 As New EditorButton("space1")
                            Dim space2 As New EditorButton("space2")
                            Dim space3 As New EditorButton("space3")
                            Dim cancel As New EditorButton("Cancel")
                            Dim btnLeft As New EditorButton("Left")


                            ' The cancel, up and down buttons take whole appearance objects
                            ' (cancelapp, findapp, treeapp) rather than only an image.
                            cancel.Appearance = cancelapp
                            btnLeft.Appearance.Image = imgLeft

                            cancel.Tag = i & "@" & MOR
                            btnLeft.Tag = i & "@" & MOR

                            Dim up As New EditorButton("Up")
                            up.Appearance = findapp
                            up.Tag = i & "@" & MOR
                            ' Buttons go left to right as Left, spacer, Up, spacer, Down, spacer,
                            ' Cancel, which mirrors the buy side's right-hand order.
                            fm.ButtonsLeft.Add(btnLeft)

                            fm.ButtonsLeft.Add(space3)

                            fm.ButtonsLeft.Add(up)
                            fm.ButtonsLeft.Add(space1)

                            Dim down As New EditorButton("Down")
                            down.Appearance = treeapp
                            down.Tag = i & "@" & MOR
                            fm.ButtonsLeft.Add(down)

                            fm.ButtonsLeft.Add(space2)

                            fm.ButtonsLeft.Add(cancel)
                            ' Here the editor is attached before the spacers and end-row arrows
                            ' are styled, so those later changes act on the instance already in
                            ' the cell.
                            UltraGrid2.Rows(i).Cells(5).Editor = fm
                            UltraGrid2.Rows(i).Cells(5).Column.ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always
                            Try

                                transparent.BackColor = Color.Transparent
                                fm.ButtonsLeft("space1").Appearance = transparent
                                fm.ButtonsLeft("space1").Enabled = False
                                fm.ButtonsLeft("space1").Width = 8

                                fm.ButtonsLeft("space2").Appearance = transparent
                                fm.ButtonsLeft("space2").Enabled = False
                                fm.ButtonsLeft("space2").Width = 8

                                fm.ButtonsLeft("space3").Appearance = transparent
                                fm.ButtonsLeft("space3").Enabled = False
                                fm.ButtonsLeft("space3").Width = 8

                            Catch ex As Exception

                            End Try
                            Try
                                ' Replacing the whole appearance with transparent removes the
                                ' treeapp or findapp look from the disabled arrow on the last and
                                ' first rows.
                                If i = UltraGrid2.Rows.Count - 1 Then

                                    fm.ButtonsLeft("Down").Appearance = transparent

                                    fm.ButtonsLeft("Down").Enabled = False
                                    fm.ButtonsLeft("Down").Width = 21
                                End If
                                If i = 0 Then
                                    fm.ButtonsLeft("Up").Appearance = transparent
                                    fm.ButtonsLeft("Up").Enabled = False
                                    fm.ButtonsLeft("Up").Width = 21
                                End If
                            Catch ex As Exception

                            End Try

                        End If
                    Else
                        If Not IsNothing(UltraGrid2.Rows(i).Cells(5).Editor) Then
                            OfferDT(i).MyQTY = ""
                            Dim fm As EditorWithText = UltraGrid2.Rows(i).Cells(5).Editor
                            fm.ButtonsLeft.Clear()
                        End If
                    End If
                Next
                SyncLock OfferDT
                    Try
                        ' Uses the same pruning rule as the bid side.
                        Dim removed = (From x In OfferDT Where x.MyQTY = "" And Val(x.QTY) = 0 Select x).ToList

                        For Each rm In removed
                            Try
                                OfferDT.Remove(rm)
                            Catch ex As Exception

                            End Try

                        Next
                    Catch ex As Exception

                    End Try
                End SyncLock
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
            Finally
                UltraGrid2.ResumeLayout()
                UltraGrid2.ResumeRowSynchronization()
                UltraGrid2.Update()
            End Try
        End SyncLock
    End Sub

    ''' <summary>
    ''' Refreshes both sides and then runs Calculate. It returns at once when GrpByOpt is 1 or
    ''' myorder is Nothing.
    ''' </summary>
    Sub getAllordersShares()
        If GrpByOpt = 1 Then Exit Sub
        If IsNothing(myorder) Then Exit Sub

        ' isWorking is set here and is not reset anywhere in this method.
        isWorking = True
        Try
            ' When column 4 of the bid grid is hidden, this Exit Sub leaves before the inprocess
            ' reset, because that reset sits after the Try and there is no Finally.
            If UltraGrid1.DisplayLayout.Bands(0).Columns(4).Hidden Then Exit Sub

            ' The sell side is marked before the buy side. Each side logs its own exceptions, so
            ' a failure in either side does not skip Calculate.
            GetSellPart()
            getBuyPart()
            Calculate()
        Catch ex As Exception

        End Try
        ' Reached after Calculate, or after an exception swallowed by the empty Catch.
        inprocess = False
    End Sub

    Sub uphandler(sender As Object, e As EditorButtonEventArgs)

    End Sub

    Sub downhandler(sender As Object, e As EditorButtonEventArgs)

    End Sub

    Sub cancelhandler(sender As Object, e As EditorButtonEventArgs)

    End Sub

End Class
