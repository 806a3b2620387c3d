' Handles the positions grid's menu commands, keyboard shortcuts and quick symbol search. Menu
' items reset or regroup the UltraGrid2 layout, open web pages for a position, or send delete
' requests to the trigger API and then reload triggers on a background thread. Handlers that act
' on a row read Selected_Row and do nothing when it is Nothing. Keys typed on the grid build up
' text in txtSearch, and its TextChanged handler turns that text into a Symbol filter; Escape or
' the close picture clears it. Option Compare Text makes the = string comparisons here
' case-insensitive, including the parent-form name checks.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid
Imports ZalriVio
Imports System.Threading
Imports System.IO
Imports Microsoft.Office.Interop
Imports System.ServiceModel.Description
Imports System.ComponentModel
Imports Newtonsoft.Json

Namespace CYBENIX
Partial Public Class UCZPositions
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Every field is a String, so prices, volumes and counts are kept as their text rather than as
    ''' numbers.
    ''' </summary>
    Structure RowData
        Dim symbol As String
        Dim SymbolAlias As String
        Dim desc As String
        Dim pClose As String
        Dim High As String
        Dim Low As String
        Dim Bid As String
        Dim BidVol As String
        Dim Offer As String
        Dim OfferVol As String
        Dim cPrice As String
        Dim Trades As String
        Dim Percent As String
        Dim mVolume As String
        Dim mValue As String
        Dim vChange As String
        Dim TickerId As String
        Dim AvgPrice As String
        Dim Shares As String
        Dim avgCost As String
    End Structure
 
    ''' <summary>
    ''' Copies the default console layout over the working console file for the current language
    ''' (Lang 0 uses the non-AR names), loads it, reapplies the template view and then forces the
    ''' column-moving settings. Each stage sits in its own Try, so a missing file does not stop the
    ''' later stages.
    ''' </summary>
    Private Sub ResetForConsole_Click(sender As Object, e As EventArgs) Handles ResetForConsole.Click
        Try
            If (Master.Lang = 0) Then
                ' The overwrite flag replaces any existing working file, while the default file
                ' itself is left unchanged and can be copied again later.
                File.Copy(Master.MyDataPath & "posDEFNConsole.17.xml", Master.MyDataPath & "posConsole.17.xml", True)
                UltraGrid2.DisplayLayout.Load(Master.MyDataPath & "posConsole.17.xml", PropertyCategories.All)

            Else
                File.Copy(Master.MyDataPath & "posDEFNConsoleAR.17.xml", Master.MyDataPath & "posConsoleAR.17.xml", True)
                UltraGrid2.DisplayLayout.Load(Master.MyDataPath & "posConsoleAR.17.xml", PropertyCategories.All)
            End If
        Catch ex As Exception

        End Try
        ' Runs even when the copy or load above failed, because those errors are swallowed.
        Try
            ReflictTemplateView()
        Catch ex As Exception

        End Try
        ' Set after the load because DisplayLayout.Load with PropertyCategories.All restores
        ' whatever values the file held; these lines then override them.
        UltraGrid2.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.WithinBand
        UltraGrid2.DisplayLayout.Override.AllowRowLayoutColMoving = Infragistics.Win.Layout.GridBagLayoutAllowMoving.AllowAll
        UltraGrid2.DisplayLayout.Bands(0).LevelCount = 1
        UltraGrid2.DisplayLayout.Bands(0).RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.None
    End Sub
    ''' <summary>
    ''' Resolves the selected row's Symbol and MKT to a ticker id and shows that ticker's futures
    ''' contracts page in a separate browser form, with the page's header, menu, breadcrumbs and
    ''' footer switched off by query flags.
    ''' </summary>
    Private Sub ShowFuturesContractsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowFuturesContractsToolStripMenuItem.Click
        If Not IsNothing(Selected_Row) Then
            Try
                Dim objFrm As New FrmOutofMDI
                Dim strSMB As String = Selected_Row.Cells("Symbol").Value
                Dim strMKT As String = Selected_Row.Cells("MKT").Value
                Dim intTickerID As Integer = GetTickerID(strSMB, "0", strMKT)
                objFrm.Text = "Show Futures Contracts" & " - " & strSMB
                objFrm.webBrowser1.ScrollBarsEnabled = False
                objFrm.StartPosition = FormStartPosition.CenterParent
                objFrm.Show()
                objFrm.Size = New Size(950, 350)
                objFrm.webBrowser1.Navigate(Master.ServerPath & "/component/futures_contracts.php?tickerId=" & intTickerID & "&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&displayFooter=0&tradeLinkOnly=1")
            Catch ex As Exception

            End Try
        End If

    End Sub
    ''' <summary>
    ''' Uses the menu item's Checked state as the toggle and keeps IsGroup in step with it. Turning
    ''' grouping on groups rows by market and expands every group. Turning it off clears the sort
    ''' columns.
    ''' </summary>
    Private Sub GroupByMarketToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GroupByMarketToolStripMenuItem.Click
        Try
            If GroupByMarketToolStripMenuItem.Checked = False Then
                IsGroup = True
                GroupByMarketToolStripMenuItem.Checked = True
                UltraGrid2.DisplayLayout.ViewStyleBand = ViewStyleBand.OutlookGroupBy
                UltraGrid2.DisplayLayout.GroupByBox.Hidden = True
                UltraGrid2.DisplayLayout.Bands(0).RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.GroupLayout
                ' The arguments are (column, descending, groupBy), so False, True groups by MKT in
                ' ascending order rather than only sorting.
                UltraGrid2.DisplayLayout.Bands(0).SortedColumns.Add(UltraGrid2.DisplayLayout.Bands(0).Columns("MKT"), False, True)
                UltraGrid2.Rows.ExpandAll(True)
                ' Group rows show only the market value followed by a period, with no column name
                ' or row count.
                UltraGrid2.DisplayLayout.Override.GroupByRowDescriptionMask = "[value]."
            Else
                IsGroup = False
                GroupByMarketToolStripMenuItem.Checked = False
                UltraGrid2.DisplayLayout.ViewStyleBand = ViewStyleBand.OutlookGroupBy
                UltraGrid2.DisplayLayout.GroupByBox.Hidden = True
                ' Clearing SortedColumns removes both the MKT grouping and any sort. The
                ' OutlookGroupBy view style stays set, but with no group-by column no group rows
                ' remain.
                UltraGrid2.DisplayLayout.Bands(0).SortedColumns.Clear()
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Saves the layout every time a column is moved. Console parents (frmConsol4 or frmConsol5)
    ''' use the console save routine and all other parents use the normal one.
    ''' </summary>
    Private Sub UltraGrid2_AfterColPosChanged(sender As Object, e As AfterColPosChangedEventArgs) Handles UltraGrid2.AfterColPosChanged
        If Me.ParentForm.Name = "frmConsol4" Or Me.ParentForm.Name = "frmConsol5" Then

            SaveLayOutForConsole()
        Else

            SaveLayOut()
        End If
    End Sub
    ''' <summary>
    ''' Sends a single delete request to the trigger API for the selected position's take-profit
    ''' trigger, using TPQty as the quantity. Operator and trade mode come from the sign of Shares.
    ''' Success is judged only by whether the reply contains the word "successfully".
    ''' </summary>
    Private Sub DeleteTakeProfitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteTakeProfitToolStripMenuItem.Click
        Try
            ' Exit Try leaves the whole handler without any message when no row is selected.
            If IsNothing(Selected_Row) Then
                Exit Try
            End If
            If MessageBox.Show(Me, "Are you sure you want to delete this Take Profit tigger", "Sure", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                Dim uid As String = Master.mappedUserId
                Dim type As String = "ORDR"
                Dim smb As String = Selected_Row.Cells("Symbol").Value.ToString
                Dim mkt As String = Selected_Row.Cells("MKT").Value.ToString
                Dim tickerID As String = Master.GetTickerIDFromMyTickers(smb, mkt).ToString
                ' Commas are removed before Val because Val stops at the first non-numeric
                ' character, so Val("1,200") gives 1 while Val("1200") gives 1200.
                Dim qty As String = StripCommas(Selected_Row.Cells("Shares").Value.ToString())
                Dim out As String = "csv"
                Dim op As String
                Dim cond As String = "LAST"
                Dim mode As String 'tmBuyLong = 1, tmSellShort = -1
                Dim tpqty As String = StripCommas(Selected_Row.Cells("TPQty").Value.ToString())
                Dim exp As String = "0"
                Dim expire = "0"
                Dim opamount As String = "1"
                Dim custodianId = Selected_Row.Cells("Custodian").Value.ToString
                Dim ta = "delete"
                Dim e2 = "1"
                Dim em = Master.MappedEmail

                ' A positive holding is treated as long and sends LTE with mode -1. Zero or a
                ' negative holding sends GTE with mode 1. For example, Shares "-500" gives Val
                ' -500, which is not greater than 0, so GTE and 1 are used.
                If Val(qty) > 0 Then
                    op = "LTE"
                    mode = "-1"
                Else
                    op = "GTE"
                    mode = "1"
                End If

                ' limitAmount and expiration are always "0" and expire is "1"; only ticker,
                ' operator, mode, quantity, custodian, user and email vary from row to row.
                Dim setStr = Master.ServerPath.ToString() & "/api/triggeractionapi.php?userId=" & uid & "&triggerType=" & type & "&tickerId=" & tickerID & "&operator=" & op & "&condition=" & cond & "&tradeMode=" & mode & "&quantity=" & tpqty & "&limitAmount=" & exp & "&expiration=" & expire & "&opamount=" & opamount & "&custodianId=" & custodianId & "&triggerAction=" & ta & "&email=" & em & "&expire=" & e2 & "&outputType=" & out
                Dim x As String = Master.GetSKPage(setStr, False, "", 0, "", "", "", 10000, False, False)

                ' InStr returns a 1-based position or 0 when the text is absent. With
                ' CompareMethod.Text, "Successfully" in any letter case counts as success.
                Dim x1 = InStr(1, x, "successfully", CompareMethod.Text)
                If x1 > 0 Then

                    MessageBox.Show("Trigger Deleted Successfully", "Success", MessageBoxButtons.OK)
                Else
                    MessageBox.Show("Process Failed, Please try again .", "Failed", MessageBoxButtons.OK)
                End If
                ' Runs after the message box is closed, whether or not the delete succeeded.
                ' GetTriggers runs on a new thread so the UI thread is not held while triggers
                ' reload.
                Try
                    Dim newThread As System.Threading.Thread = New System.Threading.Thread(AddressOf Master.objMasterAPIConnection.GetTriggers)
                    newThread.Start()
                Catch ex As Exception

                End Try

            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Builds the same delete request as the take-profit handler but takes the quantity from SLQty.
    ''' It shows the server's raw reply instead of testing it for success.
    ''' </summary>
    Private Sub DeleteStopLossToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteStopLossToolStripMenuItem.Click
        Try
            If IsNothing(Selected_Row) Then
                Exit Try
            End If
            If MessageBox.Show(Me, "Are you sure you want to delete this Stop Loss tigger", "Sure", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                Dim uid As String = Master.mappedUserId
                Dim type As String = "ORDR"
                Dim smb As String = Selected_Row.Cells("Symbol").Value.ToString
                Dim mkt As String = Selected_Row.Cells("MKT").Value.ToString
                Dim tickerID As String = Master.GetTickerIDFromMyTickers(smb, mkt).ToString
                Dim qty As String = StripCommas(Selected_Row.Cells("Shares").Value.ToString())
                Dim out As String = "csv"
                Dim op As String
                Dim cond As String = "LAST"
                Dim mode As String 'tmBuyLong = 1, tmSellShort = -1
                Dim slqty As String = StripCommas(Selected_Row.Cells("SLQty").Value.ToString())
                Dim exp As String = "0"
                Dim expire = "0"
                Dim opamount As String = "1"
                Dim custodianId = Selected_Row.Cells("Custodian").Value.ToString
                Dim ta = "delete"
                Dim e2 = "1"
                Dim em = Master.MappedEmail

                If Val(qty) > 0 Then
                    op = "LTE"
                    mode = "-1"
                Else
                    op = "GTE"
                    mode = "1"
                End If

                Dim setStr = Master.ServerPath.ToString() & "/api/triggeractionapi.php?userId=" & uid & "&triggerType=" & type & "&tickerId=" & tickerID & "&operator=" & op & "&condition=" & cond & "&tradeMode=" & mode & "&quantity=" & slqty & "&limitAmount=" & exp & "&expiration=" & expire & "&opamount=" & opamount & "&custodianId=" & custodianId & "&triggerAction=" & ta & "&email=" & em & "&expire=" & e2 & "&outputType=" & out
                Dim x As String = Master.GetSKPage(setStr, False, "", 0, "", "", "", 10000, False, False)
                ' The reply text is shown exactly as returned, so the user must read success or
                ' failure from it.
                MessageBox.Show(x, "Result", MessageBoxButtons.OK)
                Try
                    Dim newThread As System.Threading.Thread = New System.Threading.Thread(AddressOf Master.objMasterAPIConnection.GetTriggers)
                    newThread.Start()
                Catch ex As Exception

                End Try

            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Sends one request that matches the stop-loss delete field for field, with SLQty as the
    ''' quantity. Only the confirmation prompt, which adds a question icon, is different.
    ''' </summary>
    Private Sub ClearSLTPTriggersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearSLTPTriggersToolStripMenuItem.Click
        Try
            If IsNothing(Selected_Row) Then
                Exit Try
            End If
            If MessageBox.Show(Me, "Are you sure you want to delete these trade triggers?", "Sure", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                Dim uid As String = Master.mappedUserId
                Dim type As String = "ORDR"
                Dim smb As String = Selected_Row.Cells("Symbol").Value.ToString
                Dim mkt As String = Selected_Row.Cells("MKT").Value.ToString
                Dim tickerID As String = Master.GetTickerIDFromMyTickers(smb, mkt).ToString
                Dim qty As String = StripCommas(Selected_Row.Cells("Shares").Value.ToString())
                Dim out As String = "csv"
                Dim op As String
                Dim cond As String = "LAST"
                Dim mode As String 'tmBuyLong = 1, tmSellShort = -1
                Dim slqty As String = StripCommas(Selected_Row.Cells("SLQty").Value.ToString())
                Dim exp As String = "0"
                Dim expire = "0"
                Dim opamount As String = "1"
                Dim custodianId = Selected_Row.Cells("Custodian").Value.ToString
                Dim ta = "delete"
                Dim e2 = "1"
                Dim em = Master.MappedEmail

                If Val(qty) > 0 Then
                    op = "LTE"
                    mode = "-1"
                Else
                    op = "GTE"
                    mode = "1"
                End If

                Dim setStr = Master.ServerPath.ToString() & "/api/triggeractionapi.php?userId=" & uid & "&triggerType=" & type & "&tickerId=" & tickerID & "&operator=" & op & "&condition=" & cond & "&tradeMode=" & mode & "&quantity=" & slqty & "&limitAmount=" & exp & "&expiration=" & expire & "&opamount=" & opamount & "&custodianId=" & custodianId & "&triggerAction=" & ta & "&email=" & em & "&expire=" & e2 & "&outputType=" & out
                Dim x As String = Master.GetSKPage(setStr, False, "", 0, "", "", "", 10000, False, False)
                ' As in the stop-loss handler, the raw reply is shown and a trigger reload follows
                ' whatever the reply says.
                MessageBox.Show(x, "Result", MessageBoxButtons.OK)
                Try
                    Dim newThread As System.Threading.Thread = New System.Threading.Thread(AddressOf Master.objMasterAPIConnection.GetTriggers)
                    newThread.Start()
                Catch ex As Exception

                End Try

            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Attaches the formatted link label as the editor of PendingQuantity and OnBuyOnSell, so those
    ''' cells draw as links that raise UltraFormattedLinkLabel1_LinkClicked. All three link states
    ''' use the template row color, so a link never changes color after it is clicked.
    ''' </summary>
    Private Sub UltraGrid2_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles UltraGrid2.InitializeLayout
        Try
            UltraFormattedLinkLabel1.ActiveLinkAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            UltraFormattedLinkLabel1.LinkAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            UltraFormattedLinkLabel1.VisitedLinkAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor

            UltraGrid2.DisplayLayout.Bands(0).Columns("PendingQuantity").EditorComponent = UltraFormattedLinkLabel1
            UltraGrid2.DisplayLayout.Bands(0).Columns("OnBuyOnSell").EditorComponent = UltraFormattedLinkLabel1
            UltraGrid2.DisplayLayout.Override.AllowRowLayoutColMoving = Infragistics.Win.Layout.GridBagLayoutAllowMoving.AllowAll
            UltraGrid2.DisplayLayout.Bands(0).LevelCount = 1
            UltraGrid2.DisplayLayout.Bands(0).RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.None
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Opens the console orders page for the clicked cell's symbol and market. LinkRef must have
    ''' the form "symbol@market". Without an "@", spl(1) throws and the catch leaves nothing opened.
    ''' </summary>
    Private Sub UltraFormattedLinkLabel1_LinkClicked(sender As Object, e As Infragistics.Win.FormattedLinkLabel.LinkClickedEventArgs) Handles UltraFormattedLinkLabel1.LinkClicked
        Try
            Dim strNum As String = e.LinkText
            ' Stops the label from opening the link itself; this handler opens the page instead.
            e.OpenLink = False
            ' This passes only for a non-zero quantity: the pending quantity, or either side of the
            ' "buy / sell" pair (for example "0 / 100"). Otherwise nothing happens.
            If Val(strNum.Replace(",", "")) <> 0 Or Val(strNum.Substring(strNum.IndexOf("/") + 1).Replace(",", "")) <> 0 Then
                ' Console parents show orders for the user selected in the console; any other
                ' parent uses the mapped user id.
                Dim uid As String = ""
                If Me.ParentForm.Name = "frmConsol4" Or Me.ParentForm.Name = "frmConsol5" Then
                    uid = SelectedUserID

                Else
                    uid = Master.mappedUserId
                End If
                Dim spl() As String = e.LinkRef.Split("@"c)
                Dim tickerID As String = Master.GetTickerIDFromMyTickers(spl(0), spl(1)).ToString
                ' The tab title replaces "@" with "~", so a LinkRef of "ABC@MKT" gives "ABC~MKT
                ' Pending Quantity".
                Dim DisplayName As String = e.LinkRef.Replace("@", "~") & " Pending Quantity"

                Dim browserUrl As String = Master.ServerPath.ToString() & "/Component/consoleorders.php?SymbolStr=" & spl(0) & "|" & spl(1) & "&userId=" & uid
                ' The page is opened between BroadCastBackRequest and BroadCastFrontRequiest, and
                ' that order is kept here.
                Master.BroadCastBackRequest()
                Master.OpenSimpleWebPageInFullQ(browserUrl, DisplayName, 450, 1050)
                Master.BroadCastFrontRequiest()
            End If


        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Clears only the MKT and Symbol filter conditions; filters on any other column stay in place.
    ''' </summary>
    Private Sub ResetFiltersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetFiltersToolStripMenuItem.Click
        UltraGrid2.DisplayLayout.Bands(0).ColumnFilters("MKT").FilterConditions.Clear()
        UltraGrid2.DisplayLayout.Bands(0).ColumnFilters("Symbol").FilterConditions.Clear()
    End Sub
    ''' <summary>
    ''' Applies header and column-moving settings and then calls the optional RunAfterLoading
    ''' delegate. DynamicInvoke passes no arguments, so that delegate must take none. Any failure in
    ''' either stage is swallowed.
    ''' </summary>
    Private Sub UCZPositions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            UltraGrid2.DisplayLayout.Bands(0).ColHeaderLines = 1
            UltraGrid2.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.WithinBand
            UltraGrid2.DisplayLayout.Override.AllowRowLayoutColMoving = Infragistics.Win.Layout.GridBagLayoutAllowMoving.AllowAll
        Catch ex As Exception
        End Try

        Try
            If RunAfterLoading IsNot Nothing Then RunAfterLoading.DynamicInvoke()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Ctrl+P arrives as character 16 and Ctrl+Q as character 17, so those combinations trigger buy
    ''' and sell. IsControlPressed is the Ctrl state recorded by the most recent KeyDown.
    ''' </summary>
    Private Sub UltraGrid2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles UltraGrid2.KeyPress
        If (IsControlPressed And e.KeyChar = ChrW(16)) Then
            If (Selected_Row Is Nothing) Then Exit Sub
            BuyOpt_Click(Nothing, Nothing)
        End If
        If (IsControlPressed And e.KeyChar = ChrW(17)) Then
            If (Selected_Row Is Nothing) Then Exit Sub
            SellOpt_Click(Nothing, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Records the Ctrl state for KeyPress and maps Ctrl+F1 to buy and Ctrl+F2 to sell. Escape
    ''' clears the search. Backspace (8) trims the search text, and the letter keys A to Z (65 to
    ''' 90) append to it. Digit keys fall outside that range and are not added.
    ''' </summary>
    Private Sub UltraGrid2_KeyDown(sender As Object, e As KeyEventArgs) Handles UltraGrid2.KeyDown
        IsControlPressed = e.Control
        If (e.Control And e.KeyCode = Keys.F1) Then
            If (Selected_Row Is Nothing) Then Exit Sub
            BuyOpt_Click(Nothing, Nothing)
        End If
        If (e.Control And e.KeyCode = Keys.F2) Then
            If (Selected_Row Is Nothing) Then Exit Sub
            SellOpt_Click(Nothing, Nothing)
        End If

        If (e.KeyCode = Keys.Escape) Then
            txtSearch.Text = ""
            UltraStatusBar1.Visible = False
        End If
        Select Case CInt(e.KeyCode)
            Case 8
                ' Backspace on empty search text does nothing.
                If txtSearch.Text.Length > 0 Then txtSearch.Text = txtSearch.Text.Remove(txtSearch.Text.Length - 1, 1)

            Case 65 To 90
                If e.KeyCode = Keys.Escape Then
                    txtSearch.Clear()
                    UltraStatusBar1.Visible = False
                    Exit Sub
                End If
                ' Chr of a Keys value in 65 to 90 is an uppercase letter, so pressing S then A
                ' builds "SA" whatever the Shift state.
                If Char.IsLetterOrDigit(Chr(e.KeyCode)) Then
                    UltraStatusBar1.Visible = True
                    ' Focus moves to txtSearch, so later keys go to the text box rather than to
                    ' this grid handler. The caret is placed after the appended letter.
                    txtSearch.Focus()
                    txtSearch.Text = txtSearch.Text & Chr(e.KeyCode)
                    txtSearch.SelectionStart = txtSearch.TextLength
                    txtSearch.SelectionLength = 0
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Rebuilds the filter on every text change. It clears all column filters first, including any
    ''' MKT filter, then leaves the grid unfiltered for an empty or single-space text. Otherwise it
    ''' adds one StartsWith condition on Symbol, so "AB" keeps rows whose symbol begins with AB.
    ''' </summary>
    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        Try

            With Me.UltraGrid2.DisplayLayout.Bands(0)
                .ColumnFilters.LogicalOperator = FilterLogicalOperator.Or
                .ColumnFilters.ClearAllFilters()
                ' AllRowsInBand applies the filter to every row of the band, including rows inside
                ' market groups when grouping is on.
                .Override.RowFilterMode = RowFilterMode.AllRowsInBand
                If txtSearch.Text = "" Or txtSearch.Text = " " Then Exit Sub
                .Columns("Symbol").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                .Columns("Symbol").FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.False
                .ColumnFilters("Symbol").FilterConditions.Clear()

                .ColumnFilters("Symbol").FilterConditions.Add(FilterComparisionOperator.StartsWith, txtSearch.Text)
            End With
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reuses the close-picture handler so Escape clears the text and hides the search bar in the
    ''' same way.
    ''' </summary>
    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        If (e.KeyCode = Keys.Escape) Then
            Me.PictureBox1_Click(Nothing, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Setting the text to empty raises txtSearch_TextChanged, which removes the Symbol filter. The
    ''' normal icon is restored in case the press image is still showing.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        txtSearch.Text = ""
        UltraStatusBar1.Visible = False
        Me.PictureBox1.Image = My.Resources.closeIcon8
    End Sub
    ''' <summary>
    ''' The three mouse handlers swap between hover, pressed and normal icons. MouseLeave and
    ''' MouseUp both restore the normal icon.
    ''' </summary>
    Private Sub PictureBox1_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox1.MouseEnter
        Me.PictureBox1.Image = My.Resources.CloseMusOver
    End Sub
    Private Sub PictureBox1_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox1.MouseLeave
        Me.PictureBox1.Image = My.Resources.closeIcon8
    End Sub
    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        Me.PictureBox1.Image = My.Resources.CloseMusDown
    End Sub
    Private Sub PictureBox1_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseUp
        Me.PictureBox1.Image = My.Resources.closeIcon8
    End Sub
    ''' <summary>
    ''' Only shows the search bar and focuses the box; any existing search text and filter are kept.
    ''' </summary>
    Private Sub FindASymbolToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FindASymbolToolStripMenuItem.Click
        UltraStatusBar1.Visible = True
        txtSearch.Focus()
    End Sub
    Private Sub AutoFitColumnsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutoFitColumnsToolStripMenuItem.Click
        ' Widths are computed from the rows currently visible, so rows scrolled out of view do not
        ' affect them.
        UltraGrid2.DisplayLayout.PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows)
    End Sub
  
    Public Delegate Sub SaveLayout4ConsoleEventEventHandler()
    ''' <summary>
    ''' Takes the grid count as an Integer; the delegate on the line above takes no arguments.
    ''' </summary>
    Public Delegate Sub SetGridCountEventHandler(ByVal GridCount As Integer)
End Class
End Namespace
