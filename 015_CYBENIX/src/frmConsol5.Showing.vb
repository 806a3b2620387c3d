' Handles the order console's socket handshake, its first-show setup and its language switch. When
' the socket connects, the user's credentials are sent, and the authenticated handler sends a
' watch-list stream request for the selected symbol; every outgoing message goes through SendData.
' On Shown, the form wires event handlers, binds lookup combos, starts a one-shot order-status
' timer and a token task, and then starts a thread for showinDiffrentThread, which marshals itself
' onto the UI thread to fill the user, day and order-source controls and to restore a symbol or
' customer. Most handlers return at once when isclosed is set. Option Compare Text makes the
' string tests on user type and Tag case-insensitive.
Option Compare Text
Imports System.Threading
Imports System.Globalization
Imports Infragistics.Win.UltraWinGrid
Imports ZallaRex
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinToolTip
Imports Infragistics.Win
Namespace CYBENIX
Partial Public Class frmConsol5
    Inherits System.Windows.Forms.Form

#Region "VarDif"
#End Region

#Region " Colors"
    ''' <summary>
    ''' Sends the request whichever value state carries. Any failure, such as having no selected
    ''' row, is swallowed, so no request goes out and nothing is logged.
    ''' </summary>
    Private Sub sock_Authnticated(ByVal sender As SocketTCP, ByVal state As Boolean) Handles sock.Authnticated

        If isclosed Then Exit Sub

        Try
            ' Builds a single XML element with LangID "1". The symbol is cell 1 of the selected
            ' row, with each dash turned into a dot and then trimmed, so a cell "AB-C" gives
            ' Symbol="AB.C"; Chr(34) supplies the quote marks.
            Dim msg As Object = "<WatchListStreamRequest LangID=" & Chr(34) & "1" & Chr(34) & " Symbol=" & Chr(34) & Trim(cbSymbols.Selected_Row.Cells(1).Value.Replace("-", ".")) & Chr(34) & " />"

            SendData(msg)
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Every outgoing message is sent through here.
    ''' </summary>
    Public Sub SendData(ByVal strMessage As String)

        If isclosed Then Exit Sub

        Try

            ' Every underscore in the whole message becomes a dot, including any in the
            ' credentials sent on connect, and a carriage return is appended as the message
            ' terminator. For example, "<A_B />" is sent as "<A.B />" followed by CR.
            sock.SendData(strMessage.Replace("_", ".") + vbCr)

        Catch ex As Exception
            ' Send failures are logged with the current time and are not rethrown, so callers
            ' never learn that a send failed.
            Master.Logger("TradeStation : send data  ", Now, ex.ToString)
        End Try


    End Sub


    ''' <summary>
    ''' Sends only the credentials. The watch-list request follows separately from
    ''' sock_Authnticated, so the order is connect, then authenticate, then stream request.
    ''' </summary>
    Private Sub sock_OnConnect(ByVal sender As SocketTCP) Handles sock.OnConnect

        If isclosed Then Exit Sub
        ' With an empty user name, nothing is sent on connect.
        If Master.UserName <> "" Then

            SendData("<Authentication UserName=" + Chr(34) + Master.UserName + Chr(34) + " Password=" + Chr(34) + pass + Chr(34) + " UserType=" + Chr(34) & Master.UserType & Chr(34) + " />")

        End If


    End Sub
    Private Sub ClearCustomPartFilter()

        If isclosed Then Exit Sub

        HideFilterIcon()
    End Sub
    Private Sub HideFilterIcon()

        If isclosed Then Exit Sub
        Return

    End Sub
    Private Sub DoPartDropDownFilter(ByVal id As String)

        If isclosed Then Exit Sub
        Return

    End Sub

#End Region
    ''' <summary>
    ''' When called off the UI thread, it re-invokes itself through cbSymbols.Invoke. That call
    ''' waits until the UI thread has run it, and the Catch below applies only to the UI-thread
    ''' pass.
    ''' </summary>
    Public Sub doattachsymbolsTocontrol()
        If isclosed Then Exit Sub


        If cbSymbols.InvokeRequired Then
            cbSymbols.Invoke(New GeneralDelegate(AddressOf doattachsymbolsTocontrol))
        Else
            Try
                ' The empty SyncLock blocks until no other thread holds the cbSymbols lock, which
                ' showinDiffrentThread holds for its whole setup. A lock already held by the same
                ' thread does not block, since Monitor locks are reentrant.
                SyncLock cbSymbols

                End SyncLock


                cbSymbols.Enabled = True


            Catch ex As Exception
                Master.Logger("TradeStation : attache  symbols  ", Now, ex.ToString)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Started on a new thread by frmConsol_Shown. The first pass sees InvokeRequired and runs the
    ''' whole body on the UI thread through Me.Invoke. The outer Finally clears isLoading on both
    ''' passes, even after an exception.
    ''' </summary>
    Public Sub showinDiffrentThread()

        If isclosed Then Exit Sub

        Try
            If Me.InvokeRequired Then

                Me.Invoke(New GeneralDelegate(AddressOf showinDiffrentThread))

            Else

                ' Checked again because the form may have closed while the marshalled call was
                ' waiting for the UI thread.
                If isclosed Then Exit Sub
                ' The lock is held for the whole setup so that doattachsymbolsTocontrol, called
                ' from another thread, enables cbSymbols only after this block finishes.
                SyncLock cbSymbols
                    Try
                        ' Template errors are ignored so that the remaining setup still runs.
                        UczPositions1.ReflictTemplateView()
                    Catch ex As Exception

                    End Try
                    Try
                        ' DoEvents can run other queued handlers here, before isLoading is set.
                        Application.DoEvents()
                        isLoading = True

                        If Master.UserType = "client" Then


                            If Not isModifying Then
                                If Master.ObjDsAll.DtUserGroup.Rows.Count > 0 Then

                                    For I As Integer = 0 To Master.ObjDsAll.DtUserGroup.Rows.Count - 1
                                        ' Each row's first two columns are passed to Items.Add.
                                        cboUsers.Items.Add(Master.ObjDsAll.DtUserGroup.Rows(I)(0), Master.ObjDsAll.DtUserGroup.Rows(I)(1))
                                    Next
                                    For I As Integer = 0 To Master.ObjDsAll.DtUserGroup.Rows.Count - 1
                                        Dim UID As String = Master.ObjDsAll.DtUserGroup.Rows(I)(0).ToString
                                        ' If the first character gives Val 0, one leading
                                        ' character is dropped. For example, "0123" becomes "123"
                                        ' and "00123" becomes "0123"; a leading letter is also
                                        ' dropped, since Val of a letter is 0.
                                        If Val(Mid(UID, 1, 1)) = 0 Then UID = Microsoft.VisualBasic.Right(UID, Len(UID) - 1)

                                        ' The loop does not stop at a match, so if several rows
                                        ' match, the last one sets the combo text.
                                        If Master.mappedUserId = UID Then
                                            cboUsers.Text = Master.ObjDsAll.DtUserGroup.Rows(I)(1)
                                            txtUName.Text = Master.mappedUserId
                                            ' Calls the Leave handler directly with Nothing
                                            ' arguments to run its customer lookup without any
                                            ' focus change.
                                            txtUName_Leave(Nothing, Nothing)
                                        End If

                                    Next

                                End If
                            End If

                        End If

                        If Not isModifying Then
                            ' Data binding, like the day range below, is done only when
                            ' isModifying is not set.
                            DsObjectsBindingSource.DataSource = Master.ObjDsAll
                        End If

                        Dim DsObj As New DsObjects
                        Dim Cr As DateTime = Now

                        If Not isModifying Then
                            Try
                                ' The day picker accepts values from ten minutes before now to 31
                                ' December of the current year. For example, when opened at 10:00
                                ' the minimum is 09:50. Any range error is ignored.
                                cboDays.MinDate = Now.AddMinutes(-10)
                                cboDays.MaxDate = New DateTime(Now.Year, 12, 31)
                                cboDays.Value = Now

                            Catch ex As Exception

                            End Try
                        End If

                        For Each r As DataRow In Master.ObjDsAll.Dtordersource.Rows
                            cboOrders.Items.Add(r.Item(1))
                        Next
                        ' With no order-source rows, index 0 is rejected, and the Catch absorbs
                        ' the error as the block's last step.
                        cboOrders.SelectedIndex = 0
                    Catch ex As Exception

                    End Try
                    If Master.CurrentSelectedSymbol <> "" Then
                        ' Appends "~" and the symbol to the form caption.
                        Text = Text & "~" & Master.CurrentSelectedSymbol

                        cbSymbols.disablechange()
                        ' The editor text is set between disablechange and enablechange, the same
                        ' pairing used on the "Called" path below.
                        cbSymbols.UltraTextEditor1.Text = Master.CurrentSelectedSymbol
                        cbSymbols.enablechange()
                    End If
                    Application.DoEvents()
                    Thread.Yield()
                    If Master.UserType = "broker" Then
                        If Master.SelectLastCustomerinConsole Then
                            ' Val gives 0 for an empty or non-numeric id, which skips this. An id
                            ' such as "0045" gives 45 and passes. The text box then receives
                            ' mappedOrignalId, not mappedUserId.
                            If Val(Master.mappedUserId) > 0 Then
                                If Not isModifying Then
                                    txtUName.Text = Master.mappedOrignalId
                                    txtUName_Leave(Nothing, Nothing)
                                    cbSymbols.Focus()
                                End If

                            End If
                        End If
                    End If
                    ' RunWorkerAsync throws if the worker is already busy. That error would reach
                    ' only the outer Catch and skip all of the setup after this line.
                    BackgroundWorker1.RunWorkerAsync()
                    Try

                    Catch ex As Exception
                    End Try


                    If Master.UserType = "client" And Me.Tag <> "Called" Then
                        cbSymbols.Focus()

                    End If
                    Try

                        ' The "Called" path puts the symbol for CalledSymid into the editor,
                        ' filters the list, stops its timer, closes the popup and searches by id.
                        ' It then runs the RowSelected and Leave handlers directly, as a user
                        ' selection would.
                        If Me.Tag = "Called" Then
                            If txtqty.Text = "" Then
                            Else

                            End If
                            ' Val reads leading digits only, so "123abc" gives 123.
                            Dim sd As Double = Val(CalledSymid)
                            SelectedTID = sd

                            ' If this lookup fails, the outer Catch logs "Show TradeStation 2" and
                            ' skips the rest of this path and the focus step.
                            Dim derobj As String = Master.TIDVSSymbol.Item(CalledSymid)
                            cbSymbols.disablechange()
                            cbSymbols.UltraTextEditor1.Text = derobj

                            cbSymbols.DoFilter()


                            cbSymbols.enablechange()
                            cbSymbols.StopTimer()
                            cbSymbols.ClosePopup()
                            cbSymbols.SearchForID(sd)
                            Application.DoEvents()

                            Try
                                cbSymbols_RowSelected(Nothing, Nothing)

                            Catch ex As Exception
                                Master.Logger("Show TradeStation  ", Now, ex.ToString)
                            End Try

                            ' Both branches run cbSymbols_Leave. Only when no symbol was found is
                            ' "~" and myselectedS appended to the caption.
                            If IsNothing(derobj) Then
                                Dim myslectedS As String = myselectedS
                                Text = Text & "~" & myslectedS
                                Try
                                    cbSymbols_Leave(Nothing, Nothing)
                                Catch ex As Exception

                                End Try
                            Else

                                Try
                                    cbSymbols_Leave(Nothing, Nothing)
                                Catch ex As Exception

                                End Try

                            End If
                        Else
                            ' gf is set only when the form was not opened with Tag "Called".
                            gf = True
                        End If

                        If Trim(txtUName.Text) = "" Then
                            txtUName.Focus()

                        Else
                            cbSymbols.UltraTextEditor1.Focus()
                            cbSymbols.UltraTextEditor1.SelectAll()
                        End If
                    Catch ex As Exception
                        Master.Logger("Show TradeStation 2  ", Now, ex.ToString)
                    End Try


                    Try

                        Dim index As Integer
                        ' Every column of the holdings grid's first band gets RowSelect, so a
                        ' click selects the whole row instead of entering a cell.
                        For index = 0 To Holding.DisplayLayout.Bands(0).Columns.Count - 1

                            Holding.DisplayLayout.Bands(0).Columns(index).CellClickAction = CellClickAction.RowSelect

                        Next index

                        ' Column 4 is the one that ChangeLanguage captions "Amount" in English.
                        UltraGrid2.DisplayLayout.Bands(0).Columns(4).CellAppearance.TextHAlign = HAlign.Right
                    Catch ex As Exception

                    End Try
                    ' Val gives 0 for an empty or non-numeric customer entry, so focus returns to
                    ' that box. Otherwise, the symbol text is selected for overwriting.
                    If Val(txtUName.Text) = 0 Then
                        txtUName.Focus()
                    Else
                        cbSymbols.UltraTextEditor1.SelectAll()
                    End If
                    If CalledFromPos Then
                        callFromPos()
                        ' After callFromPos runs, the quantity and customer passed from the
                        ' positions tab are applied.
                        CalledFromClosingPostionTab(qtyFromPos, CustFromPos)
                    End If

                    Try
                        UczPositions1.loadSettingForConsole()
                    Catch ex As Exception

                    End Try
                    Try
                        UczCashCntrl1.loadSettingForConsole("1")
                    Catch ex As Exception

                    End Try

                    isLoading = False
                End SyncLock
            End If
        Catch ex As Exception
        Finally
            isLoading = False
        End Try

    End Sub

    ''' <summary>
    ''' Handlers are added here, so they are attached once per Shown event.
    ''' </summary>
    Private Sub frmConsol_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If isclosed Then Exit Sub

        AddHandler Master.objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
        AddHandler Master.ReflictTemplateToTabs, AddressOf IgroupConsole5.ReflictTemplateView
        IgroupConsole5.GetLayOut()
        IgroupConsole5.ReflictTemplateView()
        cbSymbols.Tag = "TWS"
        SymbolTextBox2.Tag = "TWS1"

        Try
            ' Watch-list setup errors are ignored so that the rest of Shown still runs.
            LineWatchlist2.IntilizeForOnce()
            LineWatchlist2.isCustomeWatchlist = True
        Catch ex As Exception
        End Try


        Try
            ' The due time is 3000 ms and the period is Infinite, so RefreshOrderStatus runs once. The timer is
            ' kept in a field so it stays referenced until it fires.
            OneMinuteTimer = New System.Threading.Timer(AddressOf RefreshOrderStatus, Nothing, 3000, System.Threading.Timeout.Infinite)
        Catch
        End Try
        Try
            ' Fails harmlessly when the price-type list is empty.
            cbopricetype.SelectedIndex = 0
        Catch ex As Exception

        End Try
        Try
            Dim Derot As New UltraToolTipInfo()
            Derot.ToolTipTitle = "Search Tip"
            Derot.ToolTipText = "Enter Customer Number, Name, Mobile, or NIN"
            Derot.ToolTipImage = ToolTipImage.Info
            UltraToolTipManager1.SetUltraToolTip(txtUName, Derot)

        Catch ex As Exception

        End Try

        ' getToken is started through TokenTasksForCalling and is not awaited, so Shown continues
        ' at once.
        TokenTasksForCalling.StartNew(Sub() getToken())
        Try
            ' The grouped grid shares Master.frm.Igroup2's UltraDataGrouped as its data source.
            Me.IgroupConsole5.iGridgrouped.DataSource = Master.frm.Igroup2.UltraDataGrouped
            IgroupConsole5.ismangeorder = True
        Catch ex As Exception

        End Try


        ' Each combo is bound in its own Try, so one failed binding does not stop the others.
        Try
            Me.cboNIN.DataSource = MyNins._DsNins
        Catch ex As Exception

        End Try
        Try
            Me.cboCnum.DataSource = MyNins.DsCnumber
        Catch ex As Exception

        End Try
        Try

            Me.cboAvForTrading.DataSource = crMain
        Catch ex As Exception

        End Try
        Try
            Me.cboPhone.DataSource = MyNins.DsPhone
        Catch ex As Exception

        End Try
        Try
            Me.cboGroupG.DataSource = MyNins.DsGroups
        Catch ex As Exception

        End Try
        ' This handler occupies the UI thread, so the new thread's Invoke cannot run until Shown
        ' returns. The tab styling below is therefore applied before that setup.
        Dim trd As New System.Threading.Thread(AddressOf showinDiffrentThread)
        trd.Start()
        Try


            UltraTabControl2.UseAppStyling = False
        Catch ex As Exception

        End Try

    End Sub
    Private Sub ScrollOrderRow(ByVal user As String)

        Try

        Catch ex As Exception
        End Try

    End Sub

#Region "changeLanguage"

    ''' <summary>
    ''' Each click opens a separate modeless frmConsol4 in buy mode.
    ''' </summary>
    Private Sub NewBuyWindowToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        If isclosed Then Exit Sub

        Dim frmC4 As New frmConsol4
        frmC4.setBuyMode()
        frmC4.Show()

    End Sub

    ''' <summary>
    ''' Each click opens a separate modeless frmConsol4 in sell mode.
    ''' </summary>
    Private Sub NewSellWindowToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        If isclosed Then Exit Sub

        Dim frmC4 As New frmConsol4
        frmC4.setSellMode()
        frmC4.Show()
    End Sub
    ''' <summary>
    ''' Master.Lang picks the hard-coded captions and layout direction: 0 gives left-to-right
    ''' English, and any other value gives right-to-left Arabic. The lang argument picks the culture
    ''' for the resources applied afterwards. The CultureInfo constructor throws for an unknown
    ''' culture name, and nothing here catches that.
    ''' </summary>
    Private Sub ChangeLanguage(ByVal lang As String)

        If isclosed Then Exit Sub

        If Master.Lang = 0 Then
            Me.RightToLeft = Windows.Forms.RightToLeft.No
            UltraTabControl1.RightToLeft = Windows.Forms.RightToLeft.No
            UltraGrid2.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Amount"

            Holding.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Symbol"

            Holding.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Quantity"
            Holding.DisplayLayout.Bands(0).Columns(10).Header.Caption = "CustodianID"
            Label2.Text = "Shortcuts:               Buy : Ctrl+B" & vbNewLine & "              " & vbTab & "                  Sell : Ctrl+S" & vbNewLine & "Price Shortcuts:       Limit Vs Market : (M)" & vbNewLine & vbTab & vbTab & "                                Limit Up : (U)" & vbNewLine & vbTab & vbTab & "                                Limit Down : (D)"
            Label2.RightToLeft = Windows.Forms.RightToLeft.No

            RdQty.RightToLeft = Windows.Forms.RightToLeft.No
            RDsh.RightToLeft = Windows.Forms.RightToLeft.No

            UltraTabControl1.Tabs(0).Text = "Buying Power"
            UltraTabControl1.Tabs(1).Text = "Positions"
            UltraTabControl1.Tabs(2).Text = "Msg"
            UltraTabControl1.Tabs(3).Text = "Help"

        Else
            Me.RightToLeft = Windows.Forms.RightToLeft.Yes
            Me.RightToLeftLayout = True
            UltraTabControl1.RightToLeft = Windows.Forms.RightToLeft.Yes

            UltraGrid2.RightToLeft = Windows.Forms.RightToLeft.Yes

            Holding.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الرمز"

            Holding.DisplayLayout.Bands(0).Columns(4).Header.Caption = "الكمية"
            ' This branch finds some columns by key and others by index.
            Holding.DisplayLayout.Bands(0).Columns("custodianName").Header.Caption = "أمين الحفظ"
            Holding.DisplayLayout.Bands(0).Columns(11).Header.Caption = "المستخدم الفرعي"

            Holding.DisplayLayout.Bands(0).Columns("BEP").Header.Caption = "نقطة التعادل"
            Holding.DisplayLayout.Bands(0).Columns("available").Header.Caption = "الكميه المتاحه"
            Holding.DisplayLayout.Bands(0).Columns("reserved").Header.Caption = "الكميه المحجوزه"

            Holding.DisplayLayout.Bands(0).Columns("curr").Header.Caption = "العمله"
            Holding.DisplayLayout.Bands(0).Columns("Market").Header.Caption = "السوق"
            Holding.DisplayLayout.Bands(0).Columns("AvgCost").Header.Caption = "معدل الكلفه"


            Holding.DisplayLayout.Bands(0).Columns(11).CellAppearance.TextHAlign = HAlign.Right

            Label2.Text = "إختصارات:" & vbTab & "                  شراء : Ctrl+B" & vbNewLine & "                  " & vbTab & "                  بيع : Ctrl+S" & vbNewLine & "اختصارات الأسعار:       Limit Vs Market : (M)" & vbNewLine & vbTab & vbTab & "                                الحد الأعلى : (U)" & vbNewLine & vbTab & vbTab & "                                الحد الأدنى  : (D)"
            Label2.RightToLeft = Windows.Forms.RightToLeft.Yes

            RdQty.RightToLeft = Windows.Forms.RightToLeft.Yes
            RDsh.RightToLeft = Windows.Forms.RightToLeft.Yes

            UltraTabControl1.Tabs(0).Text = "الميزانية"
            UltraTabControl1.Tabs(1).Text = "الموجودات"
            UltraTabControl1.Tabs(2).Text = "رسائل"
            UltraTabControl1.Tabs("help").Text = "مساعدة"

        End If

        Dim ctl As Control
        For Each ctl In Panel2.Controls
            ' Panel2's controls take their resources from frmConsol4, not from this form. A new
            ' resource manager is created for each control.
            Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(frmConsol4))

            resources.ApplyResources(ctl, ctl.Name, New System.Globalization.CultureInfo(lang))
        Next

        Dim myCulture As New System.Globalization.CultureInfo(lang)
        Dim resources2 As New System.ComponentModel.ComponentResourceManager(Me.GetType)

        ' Both the UI and formatting cultures of the calling thread change, so later number and
        ' date formatting on that thread follows lang.
        System.Threading.Thread.CurrentThread.CurrentUICulture = myCulture
        System.Threading.Thread.CurrentThread.CurrentCulture = myCulture
        ' "$this" applies the form-level resources for the new culture after the Panel2 controls
        ' have been updated.
        resources2.ApplyResources(Me, "$this", myCulture)

        Try
            ' Grid mirroring is applied only for a right-to-left culture. Switching back does not undo it here.
            If myCulture.TextInfo.IsRightToLeft Then
                Master.ToggelGridToAr(Me.UltraGrid2)
                Master.ToggelGridToAr(Me.Holding)
            End If
        Catch ex As Exception

        End Try

        ' Only broker users have the picture shown; it is not hidden here for other user types.
        If Master.UserType = "broker" Then
            PictureBox1.Visible = True
        End If


    End Sub

#End Region

    Private Sub BUYToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs)
        If isclosed Then Exit Sub

        ' Buy-mode switching is ignored while isModifying is set.
        If isModifying Then Exit Sub
        setBuyMode()

    End Sub

    Private Sub SELLToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs)
        If isclosed Then Exit Sub

        ' Sell-mode switching is ignored while isModifying is set.
        If isModifying Then Exit Sub
        setSellMode()

    End Sub


    Private Sub txtqty_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtqty.MouseDown
        If isclosed Then Exit Sub

        ' A click selects all of the quantity text, but only when there is text to select.
        If txtqty.Text.Length > 0 Then
            txtqty.SelectAll()
        End If
    End Sub


    Private Sub txtPrice_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtPrice.MouseDown
        If isclosed Then Exit Sub

        ' A click selects all of the price text, but only when there is text to select.
        If txtPrice.Text.Length > 0 Then

            txtPrice.SelectAll()
        End If
    End Sub

    Private Sub SwitchToBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If isclosed Then Exit Sub

        ' After the mode changes, the value is recalculated first and then the commission.
        setBuyMode()
        CalculateValue()
        calcCom()
    End Sub

    Private Sub SwitchToSell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If isclosed Then Exit Sub

        ' After the mode changes, the value is recalculated first and then the commission.
        setSellMode()
        CalculateValue()
        calcCom()
    End Sub

    Private Sub UltraGrid2_AfterRowInsert(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs) Handles UltraGrid2.AfterRowInsert
    End Sub

#Region "WL"
#End Region


End Class
End Namespace
