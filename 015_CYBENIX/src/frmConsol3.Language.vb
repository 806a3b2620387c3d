' Switches this trading form's display language and handles small order-entry input events.
' ChangeLanguage picks the left-to-right English layout or the right-to-left Arabic layout from
' Master.Lang. It sets captions, tab texts, alignment and header fonts directly. It then applies
' the localized resources of the culture named by its lang argument to the controls of Panel3,
' Panel1, Panel2 and the form, and sets the thread's cultures. The event handlers share the
' isclosed and isModifying flags and the BuySell, SortIndex and lastSymbolSelectedForCus fields.
' Buy/sell switches go through setBuyMode or setSellMode, then CalculateValue, then calcCom.
' Option Compare Text makes every string comparison here case-insensitive, including
' Master.UserType = "broker" and BuySell = "1".
Option Compare Text

Imports WIE2.Orders
Imports WIE2.Global
Imports WIE2
Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports System.Threading
Imports System.Globalization

Namespace CYBENIX
Partial Public Class frmConsol3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Master.Lang alone chooses the branch: 0 gives English and any other value gives
    ''' right-to-left. The lang argument is used only to build the CultureInfo for resource
    ''' application and the thread cultures. ApplyResources runs after the captions are set, so any
    ''' property the resources hold for the same panel control replaces what was set here.
    ''' </summary>
    Private Sub ChangeLanguage(ByVal lang As String)
        ' Every handler in this file starts with this guard, so nothing is touched once isclosed
        ' is set.
        If isclosed Then Exit Sub
        If Master.Lang = 0 Then
            Me.RightToLeft = Windows.Forms.RightToLeft.No
            Me.UltraTabControl1.RightToLeft = Windows.Forms.RightToLeft.No

            ' Columns addressed by number depend on the bound data's column order: a shifted order
            ' relabels a different column, and an index past the column count throws.
            UltraGrid2.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Amount"
            Holding.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Symbol"

            Holding.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Quantity"
            Holding.DisplayLayout.Bands(0).Columns(10).Header.Caption = "CustodianID"


            ' The runs of spaces and tabs line the shortcut descriptions up under each other, so
            ' their alignment depends on Label2's font and width.
            Label2.Text = "Shortcuts:               Buy : Ctrl+B" & vbNewLine & _
                  "              " & vbTab & "                  Sell : Ctrl+S" & vbNewLine & _
                  "Price Shortcuts:       Limit Vs Market : (M)" & vbNewLine & _
                  vbTab & vbTab & "                                Limit Up : (U)" & vbNewLine & _
                  vbTab & vbTab & "                                Limit Down : (D)"
            Label2.RightToLeft = Windows.Forms.RightToLeft.No
            RdQty.RightToLeft = Windows.Forms.RightToLeft.No
            RDsh.RightToLeft = Windows.Forms.RightToLeft.No
            Me.UltraTabControl1.Tabs(0).Text = "Buying Power"
            Me.UltraTabControl1.Tabs(1).Text = "Positions"
            Me.UltraTabControl1.Tabs(2).Text = "Msg"
            Me.UltraTabControl1.Tabs(3).Text = "Help"
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Description"
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Symbol"
            ' Columns looked up by key throw if the bound data has no column of that name, so
            ' these keys must match the data source.
            UltraGrid1.DisplayLayout.Bands(0).Columns("offer").Header.Caption = "Ask"
            UltraGrid1.DisplayLayout.Bands(0).Columns("offervol").Header.Caption = "Ask Vol"
            UltraGrid1.DisplayLayout.Bands(0).Columns("bid").Header.Caption = "Bid"
            UltraGrid1.DisplayLayout.Bands(0).Columns("bidvol").Header.Caption = "Bid Vol"
            UltraGrid1.DisplayLayout.Bands(0).Columns("cprice").Header.Caption = "Last"
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitup").Header.Caption = "Limit Up"
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitdown").Header.Caption = "Limit Down"

            ' Header text centering is set only in the English branch; the right-to-left branch
            ' sets header fonts instead.
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns("offer").Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns("offervol").Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns("bid").Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns("bidvol").Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns("cprice").Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitup").Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitdown").Header.Appearance.TextHAlign = HAlign.Center
            ' The limit columns get centered, vertically middled cell text in both branches.
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitdown").CellAppearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitdown").CellAppearance.TextVAlign = VAlign.Middle
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitup").CellAppearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitup").CellAppearance.TextVAlign = VAlign.Middle

            lblmsg.Appearance.TextHAlign = HAlign.Center

        Else
            Me.RightToLeft = Windows.Forms.RightToLeft.Yes
            ' RightToLeftLayout mirrors the form's layout only while the form's RightToLeft is
            ' Yes, which the previous line ensures.
            Me.RightToLeftLayout = True
            Me.UltraTabControl1.RightToLeft = Windows.Forms.RightToLeft.Yes
            UltraGrid1.RightToLeft = Windows.Forms.RightToLeft.Yes
            UltraGrid2.RightToLeft = Windows.Forms.RightToLeft.Yes
            Holding.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الرمز"

            Holding.DisplayLayout.Bands(0).Columns(4).Header.Caption = "الكمية"
            ' This branch mixes key and number lookups. It names more Holding columns than the
            ' English branch, including column 11, whose cells are right-aligned below.
            Holding.DisplayLayout.Bands(0).Columns("custodianName").Header.Caption = "أمين الحفظ"
            Holding.DisplayLayout.Bands(0).Columns(11).Header.Caption = "المستخدم الفرعي"
            Holding.DisplayLayout.Bands(0).Columns("BEP").Header.Caption = "نقطة التعادل"
            Holding.DisplayLayout.Bands(0).Columns("available").Header.Caption = "الكميه المتاحه"
            Holding.DisplayLayout.Bands(0).Columns("reserved").Header.Caption = "الكميه المحجوزه"
            Holding.DisplayLayout.Bands(0).Columns("curr").Header.Caption = "العمله"
            Holding.DisplayLayout.Bands(0).Columns("Market").Header.Caption = "السوق"
            Holding.DisplayLayout.Bands(0).Columns("AvgCost").Header.Caption = "معدل الكلفه"
            Holding.DisplayLayout.Bands(0).Columns(11).CellAppearance.TextHAlign = HAlign.Right


            ' Same key bindings as the English text (Ctrl+B, Ctrl+S, M, U, D), with Arabic
            ' descriptions and spacing.
            Label2.Text = "إختصارات:" & vbTab & "                  شراء : Ctrl+B" & vbNewLine & _
                    "                  " & vbTab & "                  بيع : Ctrl+S" & vbNewLine & _
                    "اختصارات الأسعار:       Limit Vs Market : (M)" & vbNewLine & _
                    vbTab & vbTab & "                                الحد الأعلى : (U)" & vbNewLine & _
                    vbTab & vbTab & "                                الحد الأدنى  : (D)"
            Label2.RightToLeft = Windows.Forms.RightToLeft.Yes
            RdQty.RightToLeft = Windows.Forms.RightToLeft.Yes
            RDsh.RightToLeft = Windows.Forms.RightToLeft.Yes
            ' Tab 3 is not set by number here; it is renamed by its key "help" further down.
            Me.UltraTabControl1.Tabs(0).Text = "الميزانية"
            Me.UltraTabControl1.Tabs(1).Text = "الموجودات"
            Me.UltraTabControl1.Tabs(2).Text = "رسائل"
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "الوصف"
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الرمز"
            UltraGrid1.DisplayLayout.Bands(0).Columns("offer").Header.Caption = "العرض"
            UltraGrid1.DisplayLayout.Bands(0).Columns("offervol").Header.Caption = "حجم العرض"
            UltraGrid1.DisplayLayout.Bands(0).Columns("bid").Header.Caption = "الطلب"
            UltraGrid1.DisplayLayout.Bands(0).Columns("bidvol").Header.Caption = "حجم الطلب"
            UltraGrid1.DisplayLayout.Bands(0).Columns("cprice").Header.Caption = "السعر"
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitup").Header.Caption = "الحد الأعلى"
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitdown").Header.Caption = "الحد الأدنى"
            ' Column 24 gets a caption only in this branch, and it also gets the Times New Roman
            ' 10-point header font below.
            UltraGrid1.DisplayLayout.Bands(0).Columns(24).Header.Caption = "السوق"
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitdown").CellAppearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitdown").CellAppearance.TextVAlign = VAlign.Middle

            UltraGrid1.DisplayLayout.Bands(0).Columns("limitup").CellAppearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitup").CellAppearance.TextVAlign = VAlign.Middle
            Me.UltraTabControl1.Tabs("help").Text = "مساعدة"


            ' The font name and the point size are set header by header on the same ten columns
            ' that get Arabic captions above.
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Appearance.FontData.Name = "Times New Roman"
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Appearance.FontData.Name = "Times New Roman"
            UltraGrid1.DisplayLayout.Bands(0).Columns("offer").Header.Appearance.FontData.Name = "Times New Roman"
            UltraGrid1.DisplayLayout.Bands(0).Columns("offervol").Header.Appearance.FontData.Name = "Times New Roman"
            UltraGrid1.DisplayLayout.Bands(0).Columns("bid").Header.Appearance.FontData.Name = "Times New Roman"
            UltraGrid1.DisplayLayout.Bands(0).Columns("bidvol").Header.Appearance.FontData.Name = "Times New Roman"
            UltraGrid1.DisplayLayout.Bands(0).Columns("cprice").Header.Appearance.FontData.Name = "Times New Roman"
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitup").Header.Appearance.FontData.Name = "Times New Roman"
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitdown").Header.Appearance.FontData.Name = "Times New Roman"
            UltraGrid1.DisplayLayout.Bands(0).Columns(24).Header.Appearance.FontData.Name = "Times New Roman"

            UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Appearance.FontData.SizeInPoints = 10
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Appearance.FontData.SizeInPoints = 10
            UltraGrid1.DisplayLayout.Bands(0).Columns("offer").Header.Appearance.FontData.SizeInPoints = 10
            UltraGrid1.DisplayLayout.Bands(0).Columns("offervol").Header.Appearance.FontData.SizeInPoints = 10
            UltraGrid1.DisplayLayout.Bands(0).Columns("bid").Header.Appearance.FontData.SizeInPoints = 10
            UltraGrid1.DisplayLayout.Bands(0).Columns("bidvol").Header.Appearance.FontData.SizeInPoints = 10
            UltraGrid1.DisplayLayout.Bands(0).Columns("cprice").Header.Appearance.FontData.SizeInPoints = 10
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitup").Header.Appearance.FontData.SizeInPoints = 10
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitdown").Header.Appearance.FontData.SizeInPoints = 10
            UltraGrid1.DisplayLayout.Bands(0).Columns(24).Header.Appearance.FontData.SizeInPoints = 10

        End If

        Dim c As System.Windows.Forms.Control
        For Each c In Me.Panel3.Controls
            ' A ComponentResourceManager for frmConsol3 looks up entries prefixed by the control's
            ' Name, for example "txtqty.Text". It applies them only to that control and not to its
            ' children, so nested controls are not covered.
            Dim resources As New ComponentModel.ComponentResourceManager(GetType(frmConsol3))
            ' New CultureInfo(lang) throws for a culture name it does not recognize, and nothing
            ' in this method catches that.
            resources.ApplyResources(c, c.Name, New System.Globalization.CultureInfo(lang))
        Next

        For Each c In Me.Panel1.Controls
            Dim resources As New ComponentModel.ComponentResourceManager(GetType(frmConsol3))
            resources.ApplyResources(c, c.Name, New System.Globalization.CultureInfo(lang))
        Next

        For Each c In Me.Panel2.Controls
            Dim resources As New ComponentModel.ComponentResourceManager(GetType(frmConsol3))
            resources.ApplyResources(c, c.Name, New System.Globalization.CultureInfo(lang))
        Next


        ' One culture object serves both the thread settings and the form-level resources.
        Dim myCulture = New CultureInfo(lang)
        Dim resources1 As ComponentResourceManager = New ComponentResourceManager(Me.[GetType]())
        Thread.CurrentThread.CurrentUICulture = myCulture
        ' Setting CurrentCulture as well as CurrentUICulture makes later number and date
        ' formatting and parsing on this thread follow lang, for example the decimal separator.
        Thread.CurrentThread.CurrentCulture = myCulture
        ' "$this" is the resource prefix for the form's own properties, such as its caption.
        resources1.ApplyResources(Me, "$this", myCulture)

        Try

            ' The grids are mirrored for the Arabic layout, chosen by Master.Lang like the layout
            ' above. An error here is swallowed by the empty Catch.
            If Master.Lang <> 0 Then
                Master.ToggelGridToAr(UltraGrid2)
                Master.ToggelGridToAr(UltraGrid1)
                Master.ToggelGridToAr(Holding)
            End If
        Catch ex As Exception
        End Try

        ' The picture is only ever made visible here, never hidden. The match is case-insensitive,
        ' so "Broker" also passes.
        If Master.UserType = "broker" Then
            PictureBox1.Visible = True


        End If 'broker
    End Sub

    ''' <summary>
    ''' Ignored while isModifying is set. Unlike the Switch buttons, it only changes the side and
    ''' does not recompute value or commission.
    ''' </summary>
    Private Sub BUYToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BUYToolStripMenuItem1.Click
        If isclosed Then Exit Sub
        If isModifying Then Exit Sub
        Call setBuyMode()
    End Sub

    ''' <summary>
    ''' Wired to ToolStripMenuItem2.Click. Like the buy item, it does nothing while isModifying.
    ''' </summary>
    Private Sub SELLToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        If isclosed Then Exit Sub
        If isModifying Then Exit Sub
        Call setSellMode()
    End Sub

    ''' <summary>
    ''' Selecting all on mouse down lets the next keystroke replace the whole quantity. An empty box
    ''' is left as it is.
    ''' </summary>
    Private Sub txtqty_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtqty.MouseDown
        If isclosed Then Exit Sub
        If txtqty.Text.Length > 0 Then
            txtqty.SelectAll()
        End If
    End Sub

    Private Sub txtPrice_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtPrice.MouseDown
        If isclosed Then Exit Sub
        If txtPrice.Text.Length > 0 Then
            txtPrice.SelectAll()
        End If
    End Sub


    ''' <summary>
    ''' The side is set first, so CalculateValue and then calcCom both recompute for the new side.
    ''' </summary>
    Private Sub SwitchToBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SwitchToBuy.Click
        If isclosed Then Exit Sub
        Call setBuyMode()
        Call CalculateValue()
        Call calcCom()
    End Sub

    Private Sub SwitchToSell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SwitchToSell.Click
        If isclosed Then Exit Sub
        Call setSellMode()
        Call CalculateValue()
        Call calcCom()
    End Sub

    ''' <summary>
    ''' No action is taken after a row is inserted.
    ''' </summary>
    Private Sub UltraGrid2_AfterRowInsert(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs) Handles UltraGrid2.AfterRowInsert

    End Sub

    Private Sub UltraGrid2_AfterSortChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BandEventArgs) Handles UltraGrid2.AfterSortChange
        If isclosed Then Exit Sub
        ' Reads the first sorted column, so it needs at least one sort column when the event
        ' fires. The index is kept in SortIndex.
        SortIndex = UltraGrid2.DisplayLayout.Bands(0).SortedColumns(0).Index
        ' Only the headers of columns 0 and 4 are reset, which clears any earlier arrow image from
        ' those two before one is drawn on the sorted column.
        UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Appearance.Reset()
        UltraGrid2.DisplayLayout.Bands(0).Columns(4).Header.Appearance.Reset()
        ' An ascending sort shows Definitions.ImageUp and any other indicator shows ImageDown;
        ' both are right-aligned in the header.
        If UltraGrid2.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending Then
            UltraGrid2.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Right
            UltraGrid2.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.Image = Definitions.ImageUp

        Else
            UltraGrid2.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Right
            UltraGrid2.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.Image = Definitions.ImageDown

        End If
    End Sub

    Private Sub txtqty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtqty.KeyDown
        If isclosed Then Exit Sub
        Try
            ' Escape clears price and quantity and returns to the symbol editor with its text
            ' selected for retyping. Exit Sub skips the arrow and Tab checks below.
            If e.KeyCode = Keys.Escape Then

                txtPrice.Text = ""
                txtqty.Text = ""
                cbSymbols.Focus()
                cbSymbols.UltraTextEditor1.SelectAll()
                Exit Sub
            End If
        Catch ex As Exception

        End Try
        ' Down arrow switches to value entry.
        If e.KeyCode = Keys.Down Then
            RDsh.Checked = True
            txtValue.Focus()
        End If

        ' Shift+Tab jumps straight back to the symbol editor. Handled stops the key from being
        ' processed any further.
        If (e.Shift) And (e.KeyCode = Keys.Tab) Then

            cbSymbols.UltraTextEditor1.Focus()
            e.Handled = True

        End If
    End Sub
    Private Sub CboCustodian_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboCustodian.Leave
        If isclosed Then Exit Sub
        ' Remembers which symbol was shown when focus left the custodian combo.
        lastSymbolSelectedForCus = cbSymbols.UltraTextEditor1.Text

    End Sub

    Private Sub cboDays_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboDays.KeyPress
        If isclosed Then Exit Sub
        Dim myKeyAscii As Integer
        ' Asc gives the character code, and 8 is Backspace, which is always let through.
        myKeyAscii = Asc(e.KeyChar)

        If myKeyAscii = 8 Then
            Exit Sub
        End If
        ' With cboDays visible every key passes. While it is hidden, every key except Backspace is
        ' swallowed.
        If cboDays.Visible Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub cbosub_Leave(sender As Object, e As EventArgs) Handles cbosub.Leave
        If isclosed Then Exit Sub
        Dim found As Boolean = False
        ' test is cleared on every leave, whether or not the text matches.
        test = False
        ' Compares the trimmed combo text with every name in SubUserIDvsName, case-insensitively.
        ' For example, a typed "desk a " matches a stored "Desk A".
        For Each s As String In SubUserIDvsName.Keys
            If SubUserIDvsName(s.Trim()) = cbosub.Text.Trim() Then
                found = True
                Exit For
            End If
        Next

        ' Text that matches no name is replaced by the first list entry, so the list must hold at
        ' least one item.
        If Not found Then
            cbosub.SelectedIndex = 0

        End If
    End Sub

#Region "Switch"
    Private Sub Switch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Switch.Click
        If isclosed Then Exit Sub
        ' A BuySell of "1" leads to sell mode and any other value to buy mode. Either way, value
        ' and then commission are recomputed after the side changes.
        If BuySell = "1" Then
            Call setSellMode()
            Call CalculateValue()
            Call calcCom()
        Else
            Call setBuyMode()
            Call CalculateValue()
            Call calcCom()
        End If
    End Sub
#End Region
End Class
End Namespace
