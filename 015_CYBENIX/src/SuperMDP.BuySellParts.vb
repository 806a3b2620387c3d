' Builds per-row order controls on the bid grid (UltraGrid1) and ask grid (UltraGrid2) from the
' user's own orders. getAllordersShares drives a refresh: it runs GetSellPart, then getBuyPart,
' then Calculate. Each part moves itself onto the UI thread and locks its grid. It then walks
' BidDT or OfferDT by index, on the premise that item i is shown in grid row i. For each price it
' looks up the user's own order, and where the quantity is positive it attaches a cell editor with
' Up, Down and Cancel buttons. Afterwards it drops entries that have neither an own quantity nor a
' market quantity.
Option Compare Text
Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinEditors
Namespace CYBENIX
Partial Public Class SuperMDP
    Inherits UserControl

    ''' <summary>
    ''' Resizes the Ask column to its content once, then detaches this handler so later rows do not
    ''' repeat the resize; any failure, such as the column not existing yet, is ignored.
    ''' </summary>
    Private Sub UltraGrid2_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles UltraGrid2.InitializeRow
        Try
            UltraGrid2.DisplayLayout.Bands(0).Columns("Ask").PerformAutoResize()
            RemoveHandler UltraGrid2.InitializeRow, AddressOf UltraGrid2_InitializeRow

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ultraGrid1_MouseLeaveElement(ByVal sender As Object, ByVal e As Infragistics.Win.UIElementEventArgs) Handles UltraGrid2.MouseLeaveElement, UltraGrid1.MouseLeaveElement
    End Sub
    ''' <summary>
    ''' Disposes the tooltip and clears the field, so a second call finds Nothing and does nothing.
    ''' </summary>
    Private Sub CloseToolTip()
        If tooltip IsNot Nothing Then

            tooltip.Dispose()
            tooltip = Nothing
        End If
    End Sub



    ''' <summary>
    ''' Loads the button images used by getBuyPart from files resolved against the current working
    ''' directory; Image.FromFile throws if a file is absent, and getBuyPart would set Nothing
    ''' images if this had not run first.
    ''' </summary>
    Public Sub initBtns()
        imgup = Image.FromFile("up.png")
        imgdown = Image.FromFile("down.png")
        imgcan = Image.FromFile("can.png")
        canAPP.Image = My.Resources.vista_197
        downApp.Image = My.Resources.down
        UpApp.Image = My.Resources.Up
    End Sub

 
    Public Sub getBuyPart()
        ' Invoke runs this same method synchronously on the grid's UI thread and returns, so the
        ' Else branch only ever executes on that thread.
        If Me.UltraGrid1.InvokeRequired Then
            Me.UltraGrid1.Invoke(New Definitions.GeneralDelegate(AddressOf getBuyPart))
        Else
            ' Serialises concurrent refreshes of the bid grid so two passes cannot rebuild the
            ' same cell editors at once.
            SyncLock UltraGrid1
                Try
                    UltraGrid1.SuspendLayout()
                    UltraGrid1.SuspendRowSynchronization()

                    For i = 0 To BidDT.Count - 1
                        Dim myorder As String
                        ' The direction label passed to GetMyOrderData follows the UI language:
                        ' the English label when Lang is 0, otherwise the Arabic one.
                        If CYBENIX.Master.Lang = 0 Then
                            myorder = GetMyOrderData(BidDT.Item(i).Bid, "Buy")
                        Else
                            myorder = GetMyOrderData(BidDT.Item(i).Bid, "شراء")
                        End If

                        If myorder <> "" Then
                            Dim myorderQTY = ""
                            Dim myordersite As String = ""
                            ' The reply is expected as quantity@site, for example "1,000@2" gives
                            ' quantity "1,000" and site "2"; Val("1000") is 1000, so MyQTY is
                            ' stored, while a zero quantity or any reply not split into exactly
                            ' two parts skips the row and leaves its existing editor as it was.
                            Dim myorderA() As String = myorder.Split("@")
                            If myorderA.Length = 2 Then
                                myorderQTY = myorderA(0)
                                myordersite = myorderA(1)
                                If Val(myorderQTY.Replace(",", "")) > 0 Then
                                    BidDT.Item(i).MyQTY = myorderQTY
                                Else
                                    Continue For
                                End If
                            Else
                                Continue For
                            End If
                            If IsDBNull(myorderQTY) Then
                                Continue For
                            End If
                            ' Unnamed spacer buttons sit between the real buttons; they are made
                            ' transparent, disabled and 10 pixels wide below.
                            Dim space As New Infragistics.Win.UltraWinEditors.EditorButton("space1")
                            Dim spacee2 As New Infragistics.Win.UltraWinEditors.EditorButton("space2")

                            If Val(BidDT.Item(i).MyQTY) > 0 Then
                                Dim newtext As New Infragistics.Win.EditorWithText
                                Dim btnCancel = New Infragistics.Win.UltraWinEditors.EditorButton("Cancel")
                                Dim btnDown = New Infragistics.Win.UltraWinEditors.EditorButton("Down")
                                Dim ButtonUp = New Infragistics.Win.UltraWinEditors.EditorButton("Up")
                                btnCancel.Appearance.Image = imgcan
                                newtext.ButtonsRight.Add(btnCancel)
                                newtext.ButtonsRight.Add(space)
                                ButtonUp.Appearance.Image = imgup
                                btnDown.Appearance.Image = imgdown
                                newtext.ButtonsRight.Add(btnDown)
                                ' Every button's Tag holds the row index and site in the form
                                ' i@site, so a click handler can recover which order it acts on.
                                btnDown.Tag = i & "@" & myordersite
                                newtext.ButtonsRight.Add(spacee2)
                                newtext.ButtonsRight.Add(ButtonUp)
                                ButtonUp.Tag = i & "@" & myordersite
                                btnCancel.Tag = i & "@" & myordersite
                                ' ButtonDisplayStyle is set on the column, so it affects every
                                ' row's cell 5, not just this one.
                                UltraGrid1.Rows(i).Cells(5).Column.ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always
                                Try
                                    ' The same transparent appearance object is shared by all
                                    ' spacers and disabled edge buttons across rows.
                                    transparent.BackColor = Color.Transparent
                                    newtext.ButtonsRight("space1").Appearance = transparent
                                    newtext.ButtonsRight("space1").Enabled = False
                                    newtext.ButtonsRight("space1").Width = 10
                                    newtext.ButtonsRight("space2").Appearance = transparent
                                    newtext.ButtonsRight("space2").Enabled = False
                                    newtext.ButtonsRight("space2").Width = 10
                                Catch ex As Exception

                                End Try
                                Try
                                    ' The last row cannot move down and the first cannot move up,
                                    ' so those buttons lose their image and are disabled; width 21
                                    ' keeps the cell layout the same as on other rows. A
                                    ' single-row grid gets both disabled.
                                    If i = UltraGrid1.Rows.Count - 1 Then
                                        newtext.ButtonsRight("Down").Enabled = False
                                        btnDown.Appearance.Image = Nothing
                                        newtext.ButtonsRight("Down").Appearance = transparent
                                        newtext.ButtonsRight("Down").Width = 21
                                    End If
                                    If i = 0 Then
                                        newtext.ButtonsRight("Up").Enabled = False
                                        ButtonUp.Appearance.Image = Nothing
                                        newtext.ButtonsRight("Up").Appearance = transparent
                                        newtext.ButtonsRight("Up").Width = 21
                                    End If
                                Catch ex As Exception

                                End Try
                                ' Assigning a fresh editor replaces whatever editor the cell had
                                ' from a previous refresh.
                                UltraGrid1.Rows(i).Cells(5).Editor = newtext
                            End If

                        Else
                            ' With no own order at this price, a cell that still has an editor has
                            ' MyQTY cleared and its buttons removed, so stale controls vanish.
                            If Not IsNothing(UltraGrid1.Rows(i).Cells(5).Editor) Then
                                BidDT.Item(i).MyQTY = ""
                                Dim newtext As Infragistics.Win.EditorWithText = UltraGrid1.Rows(i).Cells(5).Editor
                                newtext.ButtonsRight.Clear()
                            End If
                        End If
                    Next
                    ' Pruning runs only after the loop, so the indices used above still line up
                    ' with grid rows; an entry goes when it has no own quantity and its market QTY
                    ' evaluates to 0. ToList takes a snapshot, because removing items while still
                    ' enumerating the query would fail.
                    SyncLock (BidDT)
                        Try
                            Dim selected = BidDT.Where(Function(x) x.MyQTY = "" And Val(x.QTY) = 0).Select(Function(x) x).ToList()

                            If Not IsNothing(selected) Then

                                For Each removedItem In selected
                                    Try
                                        Console.WriteLine("Removing line :" & removedItem.Bid)
                                        BidDT.Remove(removedItem)
                                    Catch ex As Exception

                                    End Try
                                Next
                            End If
                        Catch ex As Exception
                            Console.WriteLine(ex.ToString)
                        End Try
                    End SyncLock
                Catch ex As Exception
                    Console.WriteLine(ex.ToString)
                Finally
                    ' Runs even when the loop threw, so the grid never stays with layout and row
                    ' synchronisation suspended.
                    UltraGrid1.ResumeLayout()
                    UltraGrid1.ResumeRowSynchronization()
                    UltraGrid1.Update()
                End Try
            End SyncLock
        End If
    End Sub


    ''' <summary>
    ''' Mirrors getBuyPart for the ask side, but puts the buttons on the left and styles them
    ''' through the shared appearance objects cancelapp, findapp and treeapp rather than images.
    ''' </summary>
    Public Sub GetSellPart()
        If Me.UltraGrid2.InvokeRequired Then
            Me.UltraGrid2.Invoke(New Definitions.GeneralDelegate(AddressOf GetSellPart))
        Else
            SyncLock UltraGrid2
                UltraGrid2.SuspendLayout()
                UltraGrid2.SuspendRowSynchronization()

                For i = 0 To OfferDT.Count - 1
                    Dim myorder As String
                    If CYBENIX.Master.Lang = 0 Then
                        myorder = GetMyOrderData(OfferDT.Item(i).Ask, "Sell")
                    Else
                        myorder = GetMyOrderData(OfferDT.Item(i).Ask, "بيع")
                    End If

                    If myorder <> "" Then
                        Dim myorderQTY = ""
                        Dim myordersite As String = ""
                        Dim myorderA() As String = myorder.Split("@")
                        ' Unlike the buy side, a reply that does not split into two parts still
                        ' falls through with an empty quantity, which is written to MyQTY and
                        ' makes the row eligible for pruning if its QTY is zero.
                        If myorderA.Length = 2 Then
                            myorderQTY = myorderA(0)
                            myordersite = myorderA(1)
                        End If

                        If IsDBNull(myorderQTY) Then
                            Continue For
                        End If
                        OfferDT.Item(i).MyQTY = myorderQTY
                        If Val(OfferDT.Item(i).MyQTY) > 0 Then
                            Dim newtext As New Infragistics.Win.EditorWithText
                            Dim space As New Infragistics.Win.UltraWinEditors.EditorButton("space1")
                            Dim spacee2 As New Infragistics.Win.UltraWinEditors.EditorButton("space2")
                            Dim BtnCancel = New Infragistics.Win.UltraWinEditors.EditorButton("Cancel")
                            BtnCancel.Appearance = cancelapp
                            BtnCancel.Tag = i & "@" & myordersite
                            Dim UpButton = New Infragistics.Win.UltraWinEditors.EditorButton("Up")
                            UpButton.Appearance = findapp
                            UpButton.Tag = i & "@" & myordersite
                            ' Left-side order is Up, spacer, Down, spacer, Cancel; the spacers are
                            ' found again below by their keys space1 and space2.
                            newtext.ButtonsLeft.Add(UpButton)
                            newtext.ButtonsLeft.Add(space)
                            Dim DownButton = New Infragistics.Win.UltraWinEditors.EditorButton("Down")
                            DownButton.Appearance = treeapp
                            newtext.ButtonsLeft.Add(DownButton)
                            newtext.ButtonsLeft.Add(spacee2)
                            DownButton.Tag = i & "@" & myordersite
                            newtext.ButtonsLeft.Add(BtnCancel)
                            ' The editor is attached before the edge buttons are adjusted; this
                            ' still works because the cell holds the same editor object that is
                            ' changed afterwards.
                            UltraGrid2.Rows(i).Cells(5).Editor = newtext
                            UltraGrid2.Rows(i).Cells(5).Column.ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always
                            Try
                                transparent.BackColor = Color.Transparent
                                newtext.ButtonsLeft("space1").Appearance = transparent
                                newtext.ButtonsLeft("space1").Enabled = False
                                newtext.ButtonsLeft("space1").Width = 10
                                newtext.ButtonsLeft("space2").Appearance = transparent
                                newtext.ButtonsLeft("space2").Enabled = False
                                newtext.ButtonsLeft("space2").Width = 10
                            Catch ex As Exception

                            End Try
                            Try
                                ' The first and last rows get their Up or Down button disabled,
                                ' made transparent and fixed at width 21, as on the buy side.
                                If i = UltraGrid2.Rows.Count - 1 Then
                                    newtext.ButtonsLeft("Down").Appearance = transparent
                                    newtext.ButtonsLeft("Down").Enabled = False
                                    newtext.ButtonsLeft("Down").Width = 21
                                End If
                                If i = 0 Then
                                    newtext.ButtonsLeft("Up").Appearance = transparent
                                    newtext.ButtonsLeft("Up").Enabled = False
                                    newtext.ButtonsLeft("Up").Width = 21
                                End If
                            Catch ex As Exception

                            End Try


                        End If
                    Else
                        ' Clears a stale editor's buttons and own quantity when the user no longer
                        ' has an order at this price.
                        If Not IsNothing(UltraGrid2.Rows(i).Cells(5).Editor) Then
                            OfferDT.Item(i).MyQTY = ""
                            Dim newtext As Infragistics.Win.EditorWithText = UltraGrid2.Rows(i).Cells(5).Editor
                            newtext.ButtonsLeft.Clear()
                        End If
                    End If
                Next
                ' Same pruning as the buy side: entries with no own quantity and zero QTY are
                ' removed after the row loop, from a snapshot list.
                SyncLock (OfferDT)
                    Try
                        Dim selected = OfferDT.Where(Function(x) x.MyQTY = "" And Val(x.QTY) = 0).Select(Function(x) x).ToList()


                        For Each removedItem In selected
                            Try
                                OfferDT.Remove(removedItem)
                            Catch ex As Exception

                            End Try
                        Next
                    Catch ex As Exception
                        Console.WriteLine(ex.ToString)
                    End Try
                End SyncLock

                ' Layout is resumed only when the steps above complete; there is no Finally here.
                UltraGrid2.ResumeLayout()
                UltraGrid2.ResumeRowSynchronization()
                UltraGrid2.Update()
            End SyncLock
        End If
    End Sub


    Public Sub getAllordersShares()
        ' Skips the refresh entirely in grouping mode 1 or when there are no own orders loaded.
        If GrpByOpt = 1 Then
            Exit Sub
        End If
        If IsNothing(Master.myorder) Then
            Exit Sub
        Else


            ' isWorking is set here and not reset in this method.
            isWorking = True

            Try
                ' A hidden column 4 on the bid grid stops the refresh; this Exit Sub, like the two
                ' above, returns before inprocess is reset.
                If UltraGrid1.DisplayLayout.Bands(0).Columns(4).Hidden Then
                    Exit Sub
                End If
                ' Both sides are refreshed and pruned before Calculate runs.
                GetSellPart()
                getBuyPart()
                Calculate()

            Catch ex As Exception
                Console.WriteLine(ex.ToString)
            End Try
        End If

        inprocess = False
    End Sub


    ''' <summary>
    ''' Shows a fixed "ok" message box each time it is called and ignores the button event
    ''' arguments.
    ''' </summary>
    Public Sub uphandler(sender As Object, e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs)
        MsgBox("ok")
    End Sub
    Public Sub downhandler(sender As Object, e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs)

    End Sub
    Public Sub cancelhandler(sender As Object, e As Infragistics.Win.UltraWinEditors.EditorButtonEventArgs)

    End Sub
End Class
End Namespace
