' Shows a set of orders in a grid and then either re-prices or cancels them one at a time through
' the server API, depending on the mode passed to the constructor. Before showing the form, the
' caller sets myaccount, myorders (a "|"-separated ID list) and mynprice. Load parses the IDs into
' lstorders, and Shown looks each one up in Master.myorder, adding a grid row for every order
' still active or pending. Button1 walks the grid rows in order, sends one request per row and
' writes the server reply into the last column, while Button2 raises stopnow to end that walk. The
' price box steps through the bid or ask list, which the Master.UpdateBidAskDT event replaces
' while the form is open; with Option Compare Text, string equality tests such as the status and
' Type checks ignore letter case.
Option Compare Text
Imports System.ComponentModel

Namespace Global.CYBENIX
Public Class frmModifyAllOrders
    Public myaccount As String
    ''' <summary>
    ''' Arrives as IDs separated by "|" and is rewritten by Load into a comma-separated form for
    ''' lblorder; the parsed IDs themselves live in lstorders.
    ''' </summary>
    Public myorders As String
    ''' <summary>
    ''' Starting text for txtprice; in modify mode this one price is sent for every row.
    ''' </summary>
    Public mynprice As String
    Private lstorders As New List(Of String)
    ''' <summary>
    ''' 1 sends modify requests and any other value sends cancels, though Load switches the captions
    ''' to cancel wording only when the value is 2.
    ''' </summary>
    Public mymode As Integer
    ''' <summary>
    ''' Read by the price-stepping handlers through each entry's Bid or Ask value; UpdatePrices
    ''' swaps in a whole new list rather than editing the current one.
    ''' </summary>
    Public BidDT As BindingList(Of MD)
    Public AskDT As BindingList(Of MO)
    ''' <summary>
    ''' Type and symbol of the last order row added in Shown, displayed in lbltype and lblsymbol.
    ''' </summary>
    Private mytype As String
    Private mysymbol As String
    ''' <summary>
    ''' First row the user selected; once it is set, BeforeSelectChange refuses every other
    ''' selection for the life of the form.
    ''' </summary>
    Private rowSelected As Infragistics.Win.UltraWinGrid.UltraGridRow
    ''' <summary>
    ''' Set by Button2 and checked before each row request, so a running batch stops at the next
    ''' row.
    ''' </summary>
    Private stopnow As Boolean = False
    ''' <summary>
    ''' Up and wheel-up do nothing while the matching index is 0; this file only reads these two
    ''' values.
    ''' </summary>
    Public CurrentBidPriceIndex As Integer
    Public CurrentAskPriceIndex As Integer
    ''' <summary>
    ''' Position of the current price text in the list, recomputed on every key or wheel step; it
    ''' equals the list's Count when the text matches no entry.
    ''' </summary>
    Public MyCurrentPos As Integer
    ''' <summary>
    ''' Handler for Master.UpdateBidAskDT, attached in Load. Each SyncLock is taken on the list
    ''' object that is about to be replaced, and then the field is pointed at the new list. Any
    ''' exception is swallowed, which leaves that field as it was.
    ''' </summary>
    Public Sub UpdatePrices(BidDtx As BindingList(Of MD), AskDtx As BindingList(Of MO))
        Try
            SyncLock BidDT
                BidDT = BidDtx
            End SyncLock
            SyncLock AskDT
                AskDT = AskDtx
            End SyncLock
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Applies Arabic captions. The column indexes follow the order in which Shown adds cell
    ''' values: ID, symbol, type, remaining quantity, price, status and result. This must run after
    ''' InitializeComponent so that the controls and grid band exist.
    ''' </summary>
    Private Sub ChangLang()
        Try
            Me.Text = "تعديل الطلبات"
            Label1.Text = "الحساب:"
            Label2.Text = "السعر الجديد:"
            Label5.Text = "الرمز:"
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "رقم الطلب"
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الرمز"
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "النوع"
            UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Caption = "الكمية"
            UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.Caption = "السعر"
            UltraGrid1.DisplayLayout.Bands(0).Columns(5).Header.Caption = "الحالة"
            UltraGrid1.DisplayLayout.Bands(0).Columns(6).Header.Caption = "النتيجة"
            Button1.Text = "تعديل الكل"
            Button2.Text = "إنهاء"
        Catch ex As Exception

        End Try
    End Sub
    Private Sub frmModifyAllOrders_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Attached here, so price updates start reaching the form only once it loads.
            AddHandler Master.UpdateBidAskDT, AddressOf UpdatePrices
            lblAccount.Text = myaccount
            ' For "1205|1206|", the split gives "1205", "1206" and an empty piece. Pieces of one
            ' character or less are dropped, so lstorders holds 1205 and 1206 and myorders becomes
            ' "1205,1206".
            Dim myorder() As String = myorders.Split("|")
            myorders = ""
            If myorder.Length > 0 Then
                For I As Integer = 0 To myorder.Length - 1
                    If myorder(I).Length > 1 Then
                        lstorders.Add(myorder(I))
                        ' The first ID starts the display string, and each later kept ID is
                        ' appended after a comma.
                        If I = 0 Then
                            myorders = myorder(I)
                        Else
                            myorders = myorders & "," & myorder(I)
                        End If
                    End If

                Next


            End If
            lblorder.Text = myorders
            txtprice.Text = mynprice
        Catch ex As Exception

        End Try

        Try
            ' Resetting the active and selected appearances keeps the grid from highlighting its
            ' current row; Shown repeats this after the rows are filled.
            UltraGrid1.DisplayLayout.Override.ActiveCellAppearance.Reset()
            UltraGrid1.DisplayLayout.Override.ActiveRowAppearance.Reset()
            UltraGrid1.DisplayLayout.Override.SelectedCellAppearance.Reset()
            UltraGrid1.DisplayLayout.Override.SelectedRowAppearance.Reset()

        Catch ex As Exception
        End Try
        ' Mode 2 hides the price label and box because a cancel request carries no price.
        If mymode = 2 Then
            If Master.Lang = 0 Then
                Label2.Visible = False
                Me.Text = "Cancel Order(s)"
                txtprice.Visible = False
                Button1.Text = "Proceed in Cancelation"
                Button2.Text = "Abort Order Cancelation"
            Else
                Label2.Visible = False
                Me.Text = "إلغاء الطلبات"
                txtprice.Visible = False
                Button1.Text = "باشر بالإلغاء"
                Button2.Text = "توقف عن الإلغاء"
            End If
        End If

    End Sub
    Private Sub frmModifyAllOrders_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ' Moves the form 100 pixels down from the position it was shown at.
            Me.Top = Me.Top + 100
        Catch ex As Exception
        End Try
        Try

            For Each item As String In lstorders
                Dim result
                ' The status text in Master.myorder is localized, so the filter uses the English
                ' or Arabic words for active and pending according to Master.Lang.
                If Master.Lang = 0 Then
                    ' CInt throws on an ID that is not numeric. The outer Catch then ends the
                    ' whole fill, so later IDs get no rows.
                    result = From itemx In Master.myorder
                               Where itemx.OrderID = CInt(item) And (itemx.Status = "Active" Or itemx.Status = "Pending") _
                               Select itemx
                Else
                    result = From itemx In Master.myorder
                             Where itemx.OrderID = CInt(item) And (itemx.Status = "فعّال" Or itemx.Status = "قيد التنفيذ") _
                             Select itemx
                End If


                ' The query runs only as it is enumerated here, and an ID with no active or
                ' pending order adds no row. Values are added in grid column order, with the
                ' result cell left empty.
                For Each itemx As ZalriVio.Orders In result
                    mytype = itemx.Type
                    mysymbol = itemx.Symbol
                    UltraDataSource1.Rows.Add(itemx.OrderID, itemx.Symbol, itemx.Type, itemx.Remaining, itemx.Price, itemx.Status, "")
                Next

            Next
        Catch ex As Exception
        End Try
        Try
            ' Only the last added row's symbol and type are shown; with no rows, both fields are
            ' still Nothing and the labels show no text.
            lblsymbol.Text = mysymbol
            lbltype.Text = mytype
        Catch ex As Exception
        End Try

        Try
            UltraGrid1.DisplayLayout.Override.ActiveCellAppearance.Reset()
            UltraGrid1.DisplayLayout.Override.ActiveRowAppearance.Reset()
            UltraGrid1.DisplayLayout.Override.SelectedCellAppearance.Reset()
            UltraGrid1.DisplayLayout.Override.SelectedRowAppearance.Reset()

        Catch ex As Exception
        End Try

    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' The first non-empty selection is stored in rowSelected, and every later change to a
    ''' non-empty selection is cancelled, so the grid keeps that first row. A change to an empty
    ''' selection exits early and is let through.
    ''' </summary>
    Private Sub UltraGrid1_BeforeSelectChange(sender As Object, e As Infragistics.Win.UltraWinGrid.BeforeSelectChangeEventArgs) Handles UltraGrid1.BeforeSelectChange
        If e.NewSelections.Rows.Count = 0 Then
            Exit Sub

        End If
        If Not rowSelected Is Nothing Then
            e.Cancel = True
        Else
            rowSelected = e.NewSelections.Rows(0)
        End If
    End Sub

    ''' <summary>
    ''' Stores mymod as mymode and applies the Arabic captions right after InitializeComponent; Load
    ''' may later overwrite the title and buttons for cancel mode.
    ''' </summary>
    Public Sub New(ByVal mymod As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mymode = mymod
        If Master.Lang <> 0 Then
            ChangLang()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Runs the batch for Button1. After a Yes in the confirmation box, the button is disabled and
    ''' not re-enabled in this method, so it starts at most one batch per form.
    ''' </summary>
    Private Sub UltraButton2_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If mymode = 1 Then
            If Master.Lang = 0 Then
                If MsgBox("Are you sure ? ", MsgBoxStyle.YesNo, "Modify All Pending/ Active Orders") = vbNo Then
                    Exit Sub
                End If
            Else
                If MsgBox("هل أنت متأكد ؟ ", MsgBoxStyle.YesNo, "تعديل  جميع الطلبات الفعالة / قيد التنفيذ") = vbNo Then
                    Exit Sub
                End If
            End If
            Button1.Enabled = False
            ' Rows are sent one at a time in grid order. The loop holds the UI thread except where
            ' DoEvents yields.
            For I As Integer = 0 To UltraGrid1.Rows.Count - 1
                If stopnow = True Then
                    Exit Sub
                End If
                ' The quantity sent is the row's remaining quantity from column 3. Every row gets
                ' the same txtprice text and an empty marketValue.
                Dim myOrderID As String = UltraGrid1.Rows(I).Cells(0).Value
                Dim mynQty As String = UltraGrid1.Rows(I).Cells(3).Value
                Dim mynPrice As String = txtprice.Text
                Dim MarketValue As String = ""
                Dim url As String = Definitions.ServerPath & "/API/ModifyOrderAPI.php?orderId=" & myOrderID & "&newQuantity=" & mynQty & _
                    "&newPrice=" & mynPrice & "&marketValue=" & MarketValue
                ' Blocking call whose returned page text serves both as the success test and as
                ' what the result cell shows.
                Dim page As String = Definitions.GetSKPage(url, False, "", 0, "", "", "", 10000)
                Dim myresult As Integer
                If Master.Lang = 0 Then
                    ' InStr returns the 1-based position of the localized success word, or 0 when
                    ' it is absent. For example, a reply containing "Success" gives a positive
                    ' value and a green cell, while an error text without it gives 0 and a pink
                    ' cell.
                    myresult = InStr(page, "Success", CompareMethod.Text)
                Else
                    myresult = InStr(page, "بنجاح", CompareMethod.Text)
                End If
                ' A reply without the word counts as a failure, whatever else it says, and is
                ' still shown in full.
                If myresult <= 0 Then
                    UltraGrid1.Rows(I).Cells(6).Value = page
                    UltraGrid1.Rows(I).Cells(6).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                    UltraGrid1.Rows(I).Cells(6).Appearance.ForeColor = Color.Black
                Else
                    UltraGrid1.Rows(I).Cells(6).Value = page
                    UltraGrid1.Rows(I).Cells(6).Appearance.BackColor = Color.LightGreen
                    UltraGrid1.Rows(I).Cells(6).Appearance.ForeColor = Color.Black
                End If
                ' Lets the grid repaint the result and lets a pending Button2 click run; the
                ' stopnow it sets is seen at the next iteration.
                Application.DoEvents()
            Next

        Else
            If Master.Lang = 0 Then
                If MsgBox("Are you sure ? ", MsgBoxStyle.YesNo, "Cancel All Pending/ Active Orders") = vbNo Then
                    Exit Sub
                End If
            Else
                If MsgBox("هل أنت متأكد ؟ ", MsgBoxStyle.YesNo, "إلغاء  جميع الطلبات الفعالة / قيد التنفيذ") = vbNo Then
                    Exit Sub
                End If
            End If
            ' Cancel branch, used for any mode other than 1. Its request carries only the order ID
            ' and mode=cancel.
            Button1.Enabled = False
            For I As Integer = 0 To UltraGrid1.Rows.Count - 1
                If stopnow = True Then
                    Exit Sub
                End If
                Dim myOrderID As String = UltraGrid1.Rows(I).Cells(0).Value
                Dim mynQty As String = UltraGrid1.Rows(I).Cells(3).Value
                Dim mynPrice As String = txtprice.Text
                Dim MarketValue As String = ""
                Dim url As String = Definitions.ServerPath & "/api/ChangeOrderStatusAPI.php?orderId=" & myOrderID & "&mode=cancel"
                ' Same blocking call and success-word test as the modify branch.
                Dim page As String = Definitions.GetSKPage(url, False, "", 0, "", "", "", 10000)
                Dim myresult As Integer
                If Master.Lang = 0 Then
                    myresult = InStr(page, "Success", CompareMethod.Text)
                Else
                    myresult = InStr(page, "بنجاح", CompareMethod.Text)
                End If
                If myresult <= 0 Then
                    UltraGrid1.Rows(I).Cells(6).Value = page
                    UltraGrid1.Rows(I).Cells(6).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                    UltraGrid1.Rows(I).Cells(6).Appearance.ForeColor = Color.Black
                Else
                    UltraGrid1.Rows(I).Cells(6).Value = page
                    UltraGrid1.Rows(I).Cells(6).Appearance.BackColor = Color.LightGreen
                    UltraGrid1.Rows(I).Cells(6).Appearance.ForeColor = Color.Black
                End If
                Application.DoEvents()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Raising stopnow before Close matters when this click arrives inside the batch loop's
    ''' DoEvents. After the form closes, control returns to the loop, which then exits at its next
    ''' stopnow check instead of sending more requests.
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        stopnow = True
        Application.DoEvents()

        Me.Close()
    End Sub

    ''' <summary>
    ''' Up moves txtprice to the previous entry of the order-book list and Down to the next. The
    ''' first grid row's Type picks the list: "Sell" uses AskDT and anything else uses BidDT; with
    ''' no row in the grid the key does nothing. For example, with asks 10.1, 10.2, 10.3 and text 10.2, Up
    ''' gives 10.1 and Down gives 10.3.
    ''' </summary>
    Private Sub txtprice_KeyDown(sender As Object, e As KeyEventArgs) Handles txtprice.KeyDown
        ' Only the first grid row's Type is read, so every row is stepped against the list for
        ' that row's side.
        If UltraGrid1.Rows.Count = 0 Then Exit Sub
        If Master.Lang = 0 Then
            If e.KeyCode = Keys.Up Then
                If UltraGrid1.Rows(0).Cells(2).Value = "Sell" Then
                    ' Up is ignored while CurrentAskPriceIndex is 0.
                    If CurrentAskPriceIndex = 0 Then
                        Exit Sub
                    End If
                    ' The first pass finds the index of the first entry equal to the text. When
                    ' nothing matches, it ends at AskDT.Count.
                    MyCurrentPos = 0
                    For Each item In AskDT
                        If item.Ask = txtprice.Text Then Exit For
                        MyCurrentPos += 1

                    Next
                    Dim I As Integer = 0
                    ' The second pass takes the entry just before MyCurrentPos. With asks 10.1,
                    ' 10.2, 10.3 and text 9.9, MyCurrentPos is 3 and Up selects 10.3. With text
                    ' 10.1, the first entry matches at I = 0 and nothing changes.
                    For Each item In AskDT
                        If item.Ask = txtprice.Text And I = 0 Then Exit Sub

                        If I = MyCurrentPos - 1 Then
                            txtprice.Text = item.Ask
                            Exit Sub
                        End If
                        I += 1
                    Next
                Else
                    ' Same steps on BidDT, gated by CurrentBidPriceIndex.
                    If CurrentBidPriceIndex = 0 Then
                        Exit Sub
                    End If
                    MyCurrentPos = 0
                    For Each item In BidDT
                        If item.Bid = txtprice.Text Then Exit For
                        MyCurrentPos += 1

                    Next
                    Dim I As Integer = 0
                    For Each item In BidDT
                        If item.Bid = txtprice.Text And I = 0 Then Exit Sub

                        If I = MyCurrentPos - 1 Then
                            txtprice.Text = item.Bid
                            Exit Sub
                        End If
                        I += 1
                    Next
                End If
            ElseIf e.KeyCode = Keys.Down Then
                ' Down needs the text to be in the list; when MyCurrentPos equals Count, the key
                ' does nothing.
                If UltraGrid1.Rows(0).Cells(2).Value = "Sell" Then
                    MyCurrentPos = 0
                    For Each item In AskDT
                        If item.Ask = txtprice.Text Then Exit For
                        MyCurrentPos += 1

                    Next
                    If MyCurrentPos = AskDT.Count Then
                        Exit Sub
                    End If
                    Dim I As Integer = 0
                    For Each item In AskDT
                        If item.Ask = txtprice.Text And I = AskDT.Count Then Exit Sub

                        If I = MyCurrentPos + 1 Then
                            txtprice.Text = item.Ask
                            Exit Sub
                        End If
                        I += 1
                    Next
                Else
                    ' Bid-side Down, with the same search and end checks as the ask side.
                    MyCurrentPos = 0
                    For Each item In BidDT
                        If item.Bid = txtprice.Text Then Exit For
                        MyCurrentPos += 1

                    Next
                    If MyCurrentPos = BidDT.Count Then
                        Exit Sub
                    End If
                    Dim I As Integer = 0
                    For Each item In BidDT
                        If item.Bid = txtprice.Text And I = BidDT.Count Then Exit Sub

                        If I = MyCurrentPos + 1 Then
                            txtprice.Text = item.Bid
                            Exit Sub
                        End If
                        I += 1
                    Next
                End If
            End If
        Else
            ' Same steps as the English branch, except that the sell test compares column 2 with
            ' the Arabic Type label instead of "Sell".
            If e.KeyCode = Keys.Up Then
                If UltraGrid1.Rows(0).Cells(2).Value = "بيع" Then
                    If CurrentAskPriceIndex = 0 Then
                        Exit Sub
                    End If
                    MyCurrentPos = 0
                    For Each item In AskDT
                        If item.Ask = txtprice.Text Then Exit For
                        MyCurrentPos += 1

                    Next
                    Dim I As Integer = 0
                    For Each item In AskDT
                        If item.Ask = txtprice.Text And I = 0 Then Exit Sub

                        If I = MyCurrentPos - 1 Then
                            txtprice.Text = item.Ask
                            Exit Sub
                        End If
                        I += 1
                    Next
                Else
                    If CurrentBidPriceIndex = 0 Then
                        Exit Sub
                    End If
                    MyCurrentPos = 0
                    For Each item In BidDT
                        If item.Bid = txtprice.Text Then Exit For
                        MyCurrentPos += 1

                    Next
                    Dim I As Integer = 0
                    For Each item In BidDT
                        If item.Bid = txtprice.Text And I = 0 Then Exit Sub

                        If I = MyCurrentPos - 1 Then
                            txtprice.Text = item.Bid
                            Exit Sub
                        End If
                        I += 1
                    Next
                End If
            ElseIf e.KeyCode = Keys.Down Then
                ' Arabic-branch Down, with the same index search and end checks as above.
                If UltraGrid1.Rows(0).Cells(2).Value = "بيع" Then
                    MyCurrentPos = 0
                    For Each item In AskDT
                        If item.Ask = txtprice.Text Then Exit For
                        MyCurrentPos += 1

                    Next
                    If MyCurrentPos = AskDT.Count Then
                        Exit Sub
                    End If
                    Dim I As Integer = 0
                    For Each item In AskDT
                        If item.Ask = txtprice.Text And I = AskDT.Count Then Exit Sub

                        If I = MyCurrentPos + 1 Then
                            txtprice.Text = item.Ask
                            Exit Sub
                        End If
                        I += 1
                    Next
                Else
                    MyCurrentPos = 0
                    For Each item In BidDT
                        If item.Bid = txtprice.Text Then Exit For
                        MyCurrentPos += 1

                    Next
                    If MyCurrentPos = BidDT.Count Then
                        Exit Sub
                    End If
                    Dim I As Integer = 0
                    For Each item In BidDT
                        If item.Bid = txtprice.Text And I = BidDT.Count Then Exit Sub

                        If I = MyCurrentPos + 1 Then
                            txtprice.Text = item.Bid
                            Exit Sub
                        End If
                        I += 1
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors txtprice_KeyDown: a positive Delta acts as Up, and any other Delta, including 0,
    ''' acts as Down. The list choice, index search and end checks are the same.
    ''' </summary>
    Private Sub txtprice_MouseWheel(sender As Object, e As MouseEventArgs) Handles txtprice.MouseWheel
        If UltraGrid1.Rows.Count = 0 Then Exit Sub
        If Master.Lang = 0 Then
            If e.Delta > 0 Then
                If UltraGrid1.Rows(0).Cells(2).Value = "Sell" Then
                    ' As with the Up key, wheel-up is ignored while the ask index is 0.
                    If CurrentAskPriceIndex = 0 Then
                        Exit Sub
                    End If
                    MyCurrentPos = 0
                    For Each item In AskDT

                        If item.Ask = txtprice.Text Then Exit For
                        MyCurrentPos += 1

                    Next
                    Dim I As Integer = 0
                    For Each item In AskDT

                        If item.Ask = txtprice.Text And I = 0 Then Exit Sub

                        ' Picks the entry before the text's position; unmatched text selects the
                        ' last entry, as in the key handler.
                        If I = MyCurrentPos - 1 Then
                            txtprice.Text = item.Ask
                            Exit Sub
                        End If
                        I += 1
                    Next
                Else
                    If CurrentBidPriceIndex = 0 Then
                        Exit Sub
                    End If
                    MyCurrentPos = 0
                    For Each item In BidDT
                        If item.Bid = txtprice.Text Then Exit For
                        MyCurrentPos += 1

                    Next
                    Dim I As Integer = 0
                    For Each item In BidDT

                        If item.Bid = txtprice.Text And I = 0 Then Exit Sub

                        If I = MyCurrentPos - 1 Then
                            txtprice.Text = item.Bid
                            Exit Sub
                        End If
                        I += 1
                    Next
                End If
            Else
                ' Wheel-down branch; like Down, it leaves the text unchanged when the text is
                ' absent or already the last entry.
                If UltraGrid1.Rows(0).Cells(2).Value = "Sell" Then
                    MyCurrentPos = 0
                    For Each item In AskDT
                        If item.Ask = txtprice.Text Then Exit For
                        MyCurrentPos += 1

                    Next
                    If MyCurrentPos = AskDT.Count Then
                        Exit Sub
                    End If
                    Dim I As Integer = 0
                    For Each item In AskDT
                        If item.Ask = txtprice.Text And I = AskDT.Count Then Exit Sub

                        If I = MyCurrentPos + 1 Then
                            txtprice.Text = item.Ask
                            Exit Sub
                        End If
                        I += 1
                    Next
                Else
                    MyCurrentPos = 0
                    For Each item In BidDT
                        If item.Bid = txtprice.Text Then Exit For
                        MyCurrentPos += 1

                    Next
                    If MyCurrentPos = BidDT.Count Then
                        Exit Sub
                    End If
                    Dim I As Integer = 0
                    For Each item In BidDT
                        If item.Bid = txtprice.Text And I = BidDT.Count Then Exit Sub

                        If I = MyCurrentPos + 1 Then
                            txtprice.Text = item.Bid
                            Exit Sub
                        End If
                        I += 1
                    Next
                End If
            End If
        Else
            ' Arabic branch of the wheel handler, keyed on the Arabic Type label in column 2.
            If e.Delta > 0 Then
                If UltraGrid1.Rows(0).Cells(2).Value = "بيع" Then
                    If CurrentAskPriceIndex = 0 Then
                        Exit Sub
                    End If
                    MyCurrentPos = 0
                    For Each item In AskDT

                        If item.Ask = txtprice.Text Then Exit For
                        MyCurrentPos += 1

                    Next
                    Dim I As Integer = 0
                    For Each item In AskDT

                        If item.Ask = txtprice.Text And I = 0 Then Exit Sub

                        If I = MyCurrentPos - 1 Then
                            txtprice.Text = item.Ask
                            Exit Sub
                        End If
                        I += 1
                    Next
                Else
                    If CurrentBidPriceIndex = 0 Then
                        Exit Sub
                    End If
                    MyCurrentPos = 0
                    For Each item In BidDT
                        If item.Bid = txtprice.Text Then Exit For
                        MyCurrentPos += 1

                    Next
                    Dim I As Integer = 0
                    For Each item In BidDT

                        If item.Bid = txtprice.Text And I = 0 Then Exit Sub

                        If I = MyCurrentPos - 1 Then
                            txtprice.Text = item.Bid
                            Exit Sub
                        End If
                        I += 1
                    Next
                End If
            Else
                ' Arabic wheel-down, with the same not-found and last-entry behaviour as the
                ' English branch.
                If UltraGrid1.Rows(0).Cells(2).Value = "بيع" Then
                    MyCurrentPos = 0
                    For Each item In AskDT
                        If item.Ask = txtprice.Text Then Exit For
                        MyCurrentPos += 1

                    Next
                    If MyCurrentPos = AskDT.Count Then
                        Exit Sub
                    End If
                    Dim I As Integer = 0
                    For Each item In AskDT
                        If item.Ask = txtprice.Text And I = AskDT.Count Then Exit Sub

                        If I = MyCurrentPos + 1 Then
                            txtprice.Text = item.Ask
                            Exit Sub
                        End If
                        I += 1
                    Next
                Else
                    MyCurrentPos = 0
                    For Each item In BidDT
                        If item.Bid = txtprice.Text Then Exit For
                        MyCurrentPos += 1

                    Next
                    If MyCurrentPos = BidDT.Count Then
                        Exit Sub
                    End If
                    Dim I As Integer = 0
                    For Each item In BidDT
                        If item.Bid = txtprice.Text And I = BidDT.Count Then Exit Sub

                        If I = MyCurrentPos + 1 Then
                            txtprice.Text = item.Bid
                            Exit Sub
                        End If
                        I += 1
                    Next
                End If
            End If
        End If
    End Sub
End Class
End Namespace
