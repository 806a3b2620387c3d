' Switches the order-entry console between an English left-to-right layout and an Arabic
' right-to-left layout, and handles the console's smaller UI events: buy/sell side switching,
' select-all on entry boxes, sort arrows on the orders grid, keyboard shortcuts, sub-user
' validation and order-type-driven stop price visibility. ChangeLanguage sets captions in code
' first, then applies resource entries for the chosen culture, then mirrors the grids. Most
' handlers return at once when the shared isclosed flag is set. Option Compare Text makes every
' string comparison here case-insensitive, including the user type and sub-user name checks.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid
Imports log4net
Imports System.Threading
Imports Infragistics.Shared
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports Newtonsoft.Json


Namespace CYBENIX
Partial Public Class frmConsol
    Inherits System.Windows.Forms.Form






#Region "Change Language and set defaults and RTL"

    ''' <summary>
    ''' The English or Arabic branch is chosen by Master.Lang, not by lang; lang only names the
    ''' culture used for the resource lookups and thread culture below, so the two must agree. Any
    ''' nonzero Master.Lang takes the Arabic branch.
    ''' </summary>
    Private Sub ChangeLanguage(ByVal lang As String)

        If isclosed Then Exit Sub

        ' Only the form and the tab control are set back to left-to-right here; RightToLeftLayout
        ' and the grids' RightToLeft are left as they are.
        If Master.Lang = 0 Then 'english
            Me.RightToLeft = Windows.Forms.RightToLeft.No
            UltraTabControl1.RightToLeft = RightToLeft.No

            ' Captions set by numeric index depend on the column order of band 0; reordering the
            ' grid's columns would put a caption on the wrong column.
            UltraGrid2.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Amount"

            Holding.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Symbol"
            Holding.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Quantity"
            Holding.DisplayLayout.Bands(0).Columns(10).Header.Caption = "CustodianID"

            ' Spaces and tabs pad each shortcut so the five lines, split by vbCrLf, line up in a
            ' column inside the label.
            Label2.Text = "Shortcuts:               Buy : Ctrl+B" + vbCrLf + "              " + vbTab + "                  Sell : Ctrl+S" + vbCrLf + "Price Shortcuts:       Limit Vs Market : (M)" + vbCrLf + vbTab + vbTab + "                                Limit Up : (U)" + vbCrLf + vbTab + vbTab + "                                Limit Down : (D)"
            Label2.RightToLeft = RightToLeft.No
            RdQty.RightToLeft = RightToLeft.No
            RDsh.RightToLeft = RightToLeft.No

            UltraTabControl1.Tabs(0).Text = "Buying Power"
            UltraTabControl1.Tabs(1).Text = "Positions"
            UltraTabControl1.Tabs(2).Text = "Msg"

            UltraTabControl1.Tabs(3).Text = "Help"

            UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Description"
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Symbol"
            ' Captions are mapped by column key. Keep the keys unchanged when editing captions.
            UltraGrid1.DisplayLayout.Bands(0).Columns("offer").Header.Caption = "Ask"
            UltraGrid1.DisplayLayout.Bands(0).Columns("offervol").Header.Caption = "Ask Vol"
            UltraGrid1.DisplayLayout.Bands(0).Columns("bid").Header.Caption = "Bid"
            UltraGrid1.DisplayLayout.Bands(0).Columns("bidvol").Header.Caption = "Bid Vol"
            UltraGrid1.DisplayLayout.Bands(0).Columns("cprice").Header.Caption = "Last"

            UltraGrid1.DisplayLayout.Bands(0).Columns("limitup").Header.Caption = "Limit Up"
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitdown").Header.Caption = "Limit Down"

            ' Header text of the nine captioned columns is centred; the Arabic branch sets font
            ' instead and leaves alignment as it is.
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns("offer").Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns("offervol").Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns("bid").Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns("bidvol").Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns("cprice").Header.Appearance.TextHAlign = HAlign.Center

            UltraGrid1.DisplayLayout.Bands(0).Columns("limitup").Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitdown").Header.Appearance.TextHAlign = HAlign.Center


        Else 'arabic
            ' RightToLeftLayout mirrors the placement of child controls on the form, while
            ' RightToLeft alone only flips text direction.
            Me.RightToLeft = Windows.Forms.RightToLeft.Yes
            RightToLeftLayout = True
            UltraTabControl1.RightToLeft = RightToLeft.Yes
            UltraGrid1.RightToLeft = RightToLeft.Yes
            UltraGrid2.RightToLeft = RightToLeft.Yes



            Holding.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الرمز"
            Holding.DisplayLayout.Bands(0).Columns(4).Header.Caption = "الكمية"

            ' Holding columns are captioned here by a mix of key and index, so both the column
            ' keys and the positions 1, 4 and 11 must stay stable.
            Holding.DisplayLayout.Bands(0).Columns("custodianName").Header.Caption = "أمين الحفظ"

            Holding.DisplayLayout.Bands(0).Columns(11).Header.Caption = "المستخدم الفرعي"
            Holding.DisplayLayout.Bands(0).Columns("BEP").Header.Caption = "نقطة التعادل"
            Holding.DisplayLayout.Bands(0).Columns("available").Header.Caption = "الكميه المتاحه"
            Holding.DisplayLayout.Bands(0).Columns("reserved").Header.Caption = "الكميه المحجوزه"
            Holding.DisplayLayout.Bands(0).Columns("curr").Header.Caption = "العمله"

            Holding.DisplayLayout.Bands(0).Columns("Market").Header.Caption = "السوق"

            Holding.DisplayLayout.Bands(0).Columns("AvgCost").Header.Caption = "معدل الكلفه"

            ' Only column 11's cell text is right-aligned in the Arabic layout.
            Holding.DisplayLayout.Bands(0).Columns(11).CellAppearance.TextHAlign = HAlign.Right
            Label2.Text = "إختصارات:" + vbTab + "                  شراء : Ctrl+B" + vbCrLf + "                  " + vbTab + "                  بيع : Ctrl+S" + vbCrLf + "اختصارات الأسعار:       Limit Vs Market : (M)" + vbCrLf + vbTab + vbTab + "                                الحد الأعلى : (U)" + vbCrLf + vbTab + vbTab + "                                الحد الأدنى  : (D)"
            Label2.RightToLeft = RightToLeft.Yes
            RdQty.RightToLeft = RightToLeft.Yes
            RDsh.RightToLeft = RightToLeft.Yes

            UltraTabControl1.Tabs(0).Text = "الميزانية"
            UltraTabControl1.Tabs(1).Text = "الموجودات"
            UltraTabControl1.Tabs(2).Text = "رسائل"
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "الوصف"
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الرمز"
            UltraGrid1.DisplayLayout.Bands(0).Columns("offer").Header.Caption = "العرض"
            UltraGrid1.DisplayLayout.Bands(0).Columns("offervol").Header.Caption = "حجم العرض"
            UltraGrid1.DisplayLayout.Bands(0).Columns("bid").Header.Caption = "الطلب"
            UltraGrid1.DisplayLayout.Bands(0).Columns("bidvol").Header.Caption = "حجم الطلب"
            UltraGrid1.DisplayLayout.Bands(0).Columns("cprice").Header.Caption = "السعر"
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitup").Header.Caption = "الحد الأعلى"
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitdown").Header.Caption = "الحد الأدنى"

            ' Column 24 is captioned and styled only in the Arabic branch.
            UltraGrid1.DisplayLayout.Bands(0).Columns(24).Header.Caption = "السوق"
            UltraTabControl1.Tabs("help").Text = "مساعدة"

            ' The same ten header columns captioned above get Times New Roman at 10 points in the
            ' Arabic layout.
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

        ' Each direct child of the panel gets the properties stored for its name in frmConsol's
        ' resources for culture lang; nested controls are not reached. Because this runs after the
        ' captions above, any property that also has a resource entry ends up with the resource
        ' value. A culture name .NET does not recognise makes the CultureInfo constructor throw.
        For Each ctrl As Control In Panel3.Controls

            Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frmConsol))
            resources.ApplyResources(ctrl, ctrl.Name, New System.Globalization.CultureInfo(lang))
        Next ctrl


        For Each ctrl As Control In Panel1.Controls

            Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frmConsol))
            resources.ApplyResources(ctrl, ctrl.Name, New System.Globalization.CultureInfo(lang))
        Next ctrl


        For Each ctrl As Control In Panel2.Controls

            Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frmConsol))
            resources.ApplyResources(ctrl, ctrl.Name, New System.Globalization.CultureInfo(lang))
        Next ctrl


        'Change Text In the Form.

        Dim ci As New System.Globalization.CultureInfo(lang)
        'Depending on your local machine or application, the CurrentCulture may not
        'be set to the CultureInfo that your application expects. You may want to
        'explicitly set it based on user preferences or custom setings
        'This can be explicitly set as shown below
        Dim formResources As New ComponentModel.ComponentResourceManager(Me.GetType)
        ' From here on, numbers and dates formatted or parsed on this UI thread follow the lang
        ' culture, not the machine's.
        Threading.Thread.CurrentThread.CurrentUICulture = ci
        Threading.Thread.CurrentThread.CurrentCulture = ci
        ' "$this" is the resource key the forms designer uses for the form's own properties, such
        ' as its caption.
        formResources.ApplyResources(Me, "$this", ci)

        ' Any exception from mirroring the grids is discarded, so the broker check below still
        ' runs.
        Try

            ' The grids are mirrored for the Arabic layout, chosen by Master.Lang like the layout
            ' above.
            If Master.Lang <> 0 Then
                ' The order grid, the quote grid and the holdings grid are mirrored only for the
                ' Arabic layout; nothing here mirrors them back for English.
                Master.ToggelGridToAr(UltraGrid2)
                Master.ToggelGridToAr(UltraGrid1)
                Master.ToggelGridToAr(Holding)

            End If
        Catch ex As Exception
        End Try


        ' Because of Option Compare Text, "Broker" or "BROKER" also shows the picture; nothing
        ' here hides it for other user types.
        If Master.UserType = "broker" Then
            PictureBox1.Visible = True
        End If


    End Sub

#End Region

#Region "This Mode Appers When Click On Buy from TOol bar"

    ''' <summary>
    ''' While an order is being modified, the menu cannot flip the side; the Switch buttons below do
    ''' not check isModifying.
    ''' </summary>
    Private Sub BUYToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles BUYToolStripMenuItem1.Click
        If isclosed Then Exit Sub
        If isModifying Then Exit Sub
        setBuyMode()

    End Sub

#End Region

#Region "This Mode Appers When Click On Sell from TOol bar"

    ''' <summary>
    ''' Although named for the sell item, this handler is wired to ToolStripMenuItem2's Click.
    ''' </summary>
    Private Sub SELLToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        If isclosed Then Exit Sub
        If isModifying Then Exit Sub
        setSellMode()

    End Sub

#End Region

#Region "Select All Text When MouseDown On txtqty Text Box"

    ''' <summary>
    ''' Selecting the whole text on mouse down lets the next keystroke replace the old quantity; an
    ''' empty box is left alone.
    ''' </summary>
    Private Sub txtqty_MouseDown(sender As Object, e As MouseEventArgs) Handles txtqty.MouseDown
        If isclosed Then Exit Sub
        If txtqty.Text.Length > 0 Then
            txtqty.SelectAll()
        End If
    End Sub

#End Region

#Region "Select All Text When MouseDown On txtPrice Text Box"

    Private Sub txtPrice_MouseDown(sender As Object, e As MouseEventArgs) Handles txtPrice.MouseDown
        If isclosed Then Exit Sub
        If txtPrice.Text.Length > 0 Then
            txtPrice.SelectAll()
        End If


    End Sub

#End Region

#Region "This Mode Appers When Click On Switch Button in Toolbar , Change The Panels Color AND Names "

    ''' <summary>
    ''' Mode is set first and value and commission are recalculated after it, so the figures shown
    ''' reflect the new side.
    ''' </summary>
    Private Sub SwitchToBuy_Click(sender As Object, e As EventArgs) Handles SwitchToBuy.Click
        If isclosed Then Exit Sub
        setBuyMode()
        CalculateValue()
        calcCom()
    End Sub

    Private Sub SwitchToSell_Click(sender As Object, e As EventArgs) Handles SwitchToSell.Click
        If isclosed Then Exit Sub
        setSellMode()
        CalculateValue()
        calcCom()

    End Sub

#End Region

#Region "Event When After A Row Insert In grid"

    ''' <summary>
    ''' No action is taken after a row insert.
    ''' </summary>
    Private Sub UltraGrid2_AfterRowInsert(sender As Object, e As RowEventArgs) Handles UltraGrid2.AfterRowInsert

    End Sub

#End Region

#Region "Event After Sort In Grid"

    ''' <summary>
    ''' SortIndex is a form-level field holding the first sorted column's index. This assumes at
    ''' least one sorted column; with none, SortedColumns(0) throws.
    ''' </summary>
    Private Sub UltraGrid2_AfterSortChange(sender As Object, e As BandEventArgs) Handles UltraGrid2.AfterSortChange

        If isclosed Then Exit Sub
        SortIndex = UltraGrid2.DisplayLayout.Bands(0).SortedColumns(0).Index


        ' Only columns 0 and 4 have their header appearance cleared, so an arrow drawn on any
        ' other column stays until that column is re-sorted. For example, sorting by column 4 and
        ' then column 0 clears column 4's arrow and draws one on column 0.
        UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Appearance.Reset()
        UltraGrid2.DisplayLayout.Bands(0).Columns(4).Header.Appearance.Reset()

        ' A SortIndicator of None shows the up image; ascending or descending shows the down
        ' image.
        If UltraGrid2.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator = SortIndicator.None Then

            UltraGrid2.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.ImageHAlign = HAlign.Right
            UltraGrid2.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.Image = Definitions.ImageUp

        Else

            UltraGrid2.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.ImageHAlign = HAlign.Right
            UltraGrid2.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.Image = Definitions.ImageDown
        End If

    End Sub

#End Region

#Region "To Declare Shift And Penn NameAs when Take The txt Price As "

    ''' <summary>
    ''' Escape clears price and quantity, returns focus to the symbol box with its text selected,
    ''' and exits before the Down and Shift checks. Any exception in that block is discarded.
    ''' </summary>
    Private Sub txtqty_KeyDown(sender As Object, e As KeyEventArgs) Handles txtqty.KeyDown
        If isclosed Then Exit Sub
        Try
            If e.KeyCode = Keys.Escape Then
                txtPrice.Text = ""
                txtqty.Text = ""
                cbSymbols.Focus()
                cbSymbols.Textbox.SelectAll()
                Exit Sub
            End If
        Catch ce As Exception
        End Try
        ' Down arrow switches to value entry.
        If e.KeyCode = Keys.Down Then
            ' Down arrow checks the value option and moves the cursor to the value box, so entry
            ' continues by amount instead of quantity.
            Me.RDsh.Checked = True
            Me.txtValue.Focus()
        End If
        ' isshiftas is set when Shift is held but is not cleared anywhere in this file.
        If e.Shift = True Then
            isshiftas = True
        End If
    End Sub

#End Region

#Region "Remember The Last Symbol When Leaving The Custodian Dropdown"

    Private Sub CboCustodian_Leave(sender As Object, e As EventArgs) Handles CboCustodian.Leave

        If isclosed Then Exit Sub
        ' The symbol text is recorded at the moment focus leaves the custodian dropdown, whatever
        ' custodian was chosen.
        lastSymbolSelectedForCus = cbSymbols.Text
    End Sub

#End Region

#Region "You can never type into a dropdown"

    ''' <summary>
    ''' Backspace always passes. Other keys pass while the combo is visible and are swallowed only
    ''' while it is hidden. Asc(e.KeyChar) is compared with Keys.Back, whose value is 8.
    ''' </summary>
    Private Sub cboDays_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboDays.KeyPress
        If isclosed Then Exit Sub
        Dim nKeyAscii As Integer = Asc(e.KeyChar)

        If nKeyAscii = System.Windows.Forms.Keys.Back Then
            Return
        Else
            If cboDays.Visible = True Then
                Return
            Else
                ' Kill the keystroke if the combo box is not visible.
                e.Handled = True
            End If
        End If


    End Sub

#End Region

#Region "SubUser Changes: Make The User Can Find The User Before Selection"

    ''' <summary>
    ''' Typed text counts as valid only if it equals, after trimming and ignoring case, one of the
    ''' names stored as values in SubUserIDvsName; the entry is looked up by each trimmed key. For
    ''' example, "abc " matches a stored "ABC". With no match, the combo falls back to its first
    ''' item. test is reset to False on every leave.
    ''' </summary>
    Private Sub cbosub_Leave(sender As Object, e As EventArgs) Handles cbosub.Leave
        If isclosed Then Exit Sub
        Dim finduser As Boolean
        finduser = False
        test = False
        For Each key As String In SubUserIDvsName.Keys

            If SubUserIDvsName(key.Trim) = cbosub.Text.Trim Then
                finduser = True
                Exit For
            End If
        Next
        If finduser = False Then
            cbosub.SelectedIndex = 0
        End If

    End Sub

#End Region

#Region "BackgroundWorker For Attaching Symbols To Controls "

    ''' <summary>
    ''' DoWork runs on a thread-pool thread, not on the UI thread, so doattachsymbolsTocontrol
    ''' executes off the UI thread.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        If isclosed Then Exit Sub
        'Attach symbols to controls
        doattachsymbolsTocontrol()
    End Sub

#End Region

#Region "Event When Click On Switch in Right Panel , Choose Between Buy and Sell"

    ''' <summary>
    ''' A BuySell value of "1" switches to sell; any other value, including empty, switches to buy.
    ''' Value and commission are recalculated after either switch.
    ''' </summary>
    Private Sub Switch_Click(sender As Object, e As EventArgs) Handles Switch.Click

        If isclosed Then Exit Sub
        If BuySell = "1" Then
            setSellMode()
            CalculateValue()
            calcCom()
        Else
            setBuyMode()
            CalculateValue()
            calcCom()

        End If
    End Sub

#End Region

#Region "Event Fired When Select Order Type Combo Value"

    ''' <summary>
    ''' Values 101 and 102 show the stop price field; every other value, including an empty
    ''' selection, hides it. Value 105 checks chkMarketValue, but no other value unchecks it. Unlike
    ''' the other handlers, this one does not check isclosed.
    ''' </summary>
    Private Sub cboInst_ValueChanged(sender As Object, e As EventArgs) Handles cboInst.ValueChanged

        'Hide or Show Stop Price According to cboInst Order Type
        If cboInst.Value = 101 Or cboInst.Value = 102 Then
            lblstop.Visible = True
            txtStopPrice.Visible = True
        Else
            lblstop.Visible = False
            txtStopPrice.Visible = False
        End If

        If (cboInst.Value = 105) Then
            Me.chkMarketValue.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' This repeats the logic of cboInst_ValueChanged and also moves focus to the stop price box
    ''' when it is shown, so the two handlers must be changed together.
    ''' </summary>
    Private Sub cboInst_AfterCloseUp(sender As Object, e As EventArgs) Handles cboInst.AfterCloseUp
        If isclosed Then Exit Sub
        If cboInst.Value = 101 Or cboInst.Value = 102 Then
            lblstop.Visible = True
            txtStopPrice.Visible = True
            txtStopPrice.Focus()
        Else
            lblstop.Visible = False
            txtStopPrice.Visible = False
        End If

        If (cboInst.Value = 105) Then
            Me.chkMarketValue.Checked = True
        End If
    End Sub

#End Region

End Class
End Namespace
