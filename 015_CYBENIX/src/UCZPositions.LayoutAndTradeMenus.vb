' Saves, restores and resets the layout of the positions grid, and handles the grid's context-menu
' commands for opening trade, depth, chart, quote and news windows for the selected row. Each
' layout save writes a working XML file and, only if no default copy exists yet, seeds the default
' from it, so the first saved layout becomes what the reset command restores. Separate file pairs
' exist for the general view and the console view, and within each for Lang 0 and the "Ar" set.
' The trade handlers look up a ticker id from the row's symbol and market. They then open either
' the order console or, for negative ids, a web order window. Option Compare Text makes string
' comparisons here, such as the user-type and parent-form-name checks, ignore case.
Option Compare Text
Imports System.IO
Namespace CYBENIX
Partial Public Class UCZPositions
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Writes the grid layout for the general view. Example with Lang 0: the first call writes
    ''' Pos.17.xml and copies it to PosDEFN.17.xml, later calls overwrite only Pos.17.xml, so the
    ''' default stays the first layout ever saved.
    ''' </summary>
    Sub SaveLayOut()
        Try

            If Master.Lang = 0 Then

                UltraGrid2.DisplayLayout.Save(Master.MyDataPath & "Pos.17.xml")
                If System.IO.File.Exists(Master.MyDataPath & "PosDEFN.17.xml") = False Then
                    System.IO.File.Copy(Master.MyDataPath & "Pos.17.xml", Master.MyDataPath & "PosDEFN.17.xml", True)
                End If
            Else


                UltraGrid2.DisplayLayout.Save(Master.MyDataPath & "posAr.17.xml")
                If System.IO.File.Exists(Master.MyDataPath & "posArDEFN.17.xml") = False Then
                    System.IO.File.Copy(Master.MyDataPath & "posAr.17.xml", Master.MyDataPath & "posArDEFN.17.xml", True)
                End If
            End If



        Catch ex As Exception
            ' Any I/O or layout error is only logged under the control's name, so callers never
            ' see an exception and the files may be left unchanged.
            Master.Logger(Me.Name, Now, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Raising the event routes the save through SaveLayOutForConsole, which handles it below, so
    ''' any other handler of the same event also runs on each call.
    ''' </summary>
    Public Sub CallSaveLayout4ConsoleEvent()
        RaiseEvent SaveLayout4ConsoleEvent()
    End Sub

    ''' <summary>
    ''' Same pattern as SaveLayOut but on the console file pair, so console and general layouts
    ''' never overwrite each other.
    ''' </summary>
    Public Sub SaveLayOutForConsole() Handles Me.SaveLayout4ConsoleEvent
        Try

            If Master.Lang = 0 Then

                UltraGrid2.DisplayLayout.Save(Master.MyDataPath & "posConsole.17.xml")
                If System.IO.File.Exists(Master.MyDataPath & "posDEFNConsole.17.xml") = False Then
                    System.IO.File.Copy(Master.MyDataPath & "posConsole.17.xml", Master.MyDataPath & "posDEFNConsole.17.xml", True)
                End If
            Else


                UltraGrid2.DisplayLayout.Save(Master.MyDataPath & "posConsoleAR.17.xml")
                If System.IO.File.Exists(Master.MyDataPath & "posDEFNConsoleAR.17.xml") = False Then
                    System.IO.File.Copy(Master.MyDataPath & "posConsoleAR.17.xml", Master.MyDataPath & "posDEFNConsoleAR.17.xml", True)
                End If
            End If



        Catch ex As Exception
            Master.Logger(Me.Name, Now, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the console layout and console-only UI state; callable from any thread.
    ''' </summary>
    Sub loadSettingForConsole()
      ' When called off the UI thread, the method re-runs itself synchronously on the grid's
      ' thread through Invoke and the background call exits, so all grid and control access below
      ' happens on the UI thread.
      If UltraGrid2.InvokeRequired Then UltraGrid2.Invoke(New Definitions.GeneralDelegate(AddressOf loadSettingForConsole)) : Exit Sub

      Try
            If Master.Lang = 0 Then


                ' Load expects the working file to exist; if it is missing the exception is logged
                ' and the default is not seeded, but the UI changes after the Try still run.
                UltraGrid2.DisplayLayout.Load(Master.MyDataPath & "posConsole.17.xml")
                ' Seeds the default on load as well as on save, so a console layout that reached
                ' disk by another route still gets a reset point.
                If System.IO.File.Exists(Master.MyDataPath & "posDEFNConsole.17.xml") = False Then
                    System.IO.File.Copy(Master.MyDataPath & "posConsole.17.xml", Master.MyDataPath & "posDEFNConsole.17.xml", True)
                End If
            Else

                UltraGrid2.DisplayLayout.Load(Master.MyDataPath & "posConsoleAR.17.xml")
                If System.IO.File.Exists(Master.MyDataPath & "posDEFNConsoleAR.17.xml") = False Then
                    System.IO.File.Copy(Master.MyDataPath & "posConsoleAR.17.xml", Master.MyDataPath & "posDEFNConsoleAR.17.xml", True)
                End If
            End If

        Catch ex As Exception
            Master.Logger(Me.Name, Now, ex.ToString)
        End Try
        ' Shows the console reset command and hides the general one and the summary labels, so the
        ' menu matches whichever file pair is in use.
        ResetForConsole.Visible = True
        ResetGenral.Visible = False
        lblSummary4.Visible = False
        lbl4.Visible = False
        Me.UltraGridBagLayoutPanel1.ExpandToFitWidth = True
        Me.UltraGridBagLayoutPanel1.ExpandToFitHeight = True
        ReflictTemplateView()

        ' Set after Load so they override whatever the loaded file contains: columns cannot be
        ' dragged, the band has one row level and row-layout mode is off.
        UltraGrid2.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        UltraGrid2.DisplayLayout.Override.AllowRowLayoutColMoving = Infragistics.Win.Layout.GridBagLayoutAllowMoving.None
        UltraGrid2.DisplayLayout.Bands(0).LevelCount = 1
        UltraGrid2.DisplayLayout.Bands(0).RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.None
    End Sub





    ''' <summary>
    ''' Restores the general layout by copying the default file over the working file and loading
    ''' it; the copy overwrites, so the user's saved layout is lost.
    ''' </summary>
    Sub ResetLayoutFullColumnsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetLayoutFullColumnsToolStripMenuItem.Click
        Try

            If Master.Lang = 0 Then
                ' If no default exists yet (nothing was ever saved), Copy throws, the error is
                ' logged and the grid keeps its current layout.
                System.IO.File.Copy(Master.MyDataPath & "PosDEFN.17.xml", Master.MyDataPath & "Pos.17.xml", True)
                UltraGrid2.DisplayLayout.Load(Master.MyDataPath & "Pos.17.xml")
            Else

                System.IO.File.Copy(Master.MyDataPath & "posArDEFN.17.xml", Master.MyDataPath & "PosAr.17.xml", True)
                UltraGrid2.DisplayLayout.Load(Master.MyDataPath & "PosAr.17.xml")
            End If
        Catch ex As Exception
            Master.Logger(Me.Name, Now, ex.ToString)
        End Try
        ' Errors from ReflictTemplateView are swallowed without logging, so the grid restrictions
        ' below are still applied.
        Try

            ReflictTemplateView()
        Catch ex As Exception
        End Try
        UltraGrid2.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        UltraGrid2.DisplayLayout.Override.AllowRowLayoutColMoving = Infragistics.Win.Layout.GridBagLayoutAllowMoving.None
        UltraGrid2.DisplayLayout.Bands(0).LevelCount = 1
        UltraGrid2.DisplayLayout.Bands(0).RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.None
    End Sub

    ''' <summary>
    ''' Opens a trade for the selected row. The ticker id comes from the row's symbol (cell 1) and
    ''' market (from cell 2). A positive id opens the order console in buy mode, a negative id opens
    ''' a web order window, and zero does nothing.
    ''' </summary>
    Private Sub BuyOpt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BuyOpt.Click
        Try
            Dim desc As String = Selected_Row.Cells(1).Value.ToString
            Dim stock As String = Selected_Row.Cells(2).Value.ToString.Trim
            Dim marketid As String = GetMarketID(stock).ToString
            Dim SelectedSymbol As String = desc

            Dim Sub_ID As String = Selected_Row.Cells("sub_user_id").Value.ToString
            ' The available quantity is shown with thousands separators, which are removed before
            ' conversion; for example "1,250" becomes 1250. A blank or text value throws and is
            ' caught below.
            Dim MaxQty As Integer = CInt(Selected_Row.Cells("available").Value.ToString.Replace(",", ""))

            desc = GetTickerID(desc, marketid).ToString
            ' CInt of a non-numeric ticker id throws into the outer Catch, so the handler only
            ' logs and no window opens.
            Dim y As Integer = CInt(desc)
            If Val(desc) > 0 Then


                ' Both branches open the same buy console; this one also sets SelectedTID and
                ' calls setBuyMode after the user name is entered, while the other branch calls it
                ' before.
                If MaxQty >= 0 Then

                    Dim CP As New frmConsol3

                    If Lang = 0 Then
                        CP.Text = "BUY"

                    Else
                        CP.Text = "شراء"
                    End If
                    desc = SelectedSymbol
                    CP.Tag = "Called"
                    CP.CalledFromPos = True
                    CP.CalledSymid = CStr(y)

                    CP.myselectedS = SelectedSymbol
                    CP.SelectedTID = y
                    CP.SwitchToBuy.Checked = True
                    ' Cell 10 supplies the customer for the order; it is kept in both CalledCust
                    ' and CustFromPos.
                    CP.CalledCust = Selected_Row.Cells(10).Value.ToString
                    CP.CustFromPos = CP.CalledCust
                    CP.SwitchToSell.Checked = False

                    CP.SwitchToBuy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
                    CP.SwitchToSell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
                    ' The form is shown before the user name is filled in, and txtUName_Leave is
                    ' called directly to run the same logic a real focus change would; DoEvents
                    ' then processes pending window messages before the sub-account is set.
                    CP.Show()
                    CP.Switch.Image = My.Resources.Resources.Buy_Switch2Ex

                    CP.txtUName.Text = SelectedUserID
                    CP.txtUName_Leave(Nothing, Nothing)
                    Application.DoEvents()

                    CP.setBuyMode()
                    ' Val returns 0 for a non-numeric id, so in that case the sub-account combo
                    ' keeps its default.
                    If Val(Sub_ID) <> 0 Then
                        CP.cbosub.Value = Sub_ID
                    End If
                    CP.txtqty.Focus()


                Else

                    Dim CP As New frmConsol3

                    If Lang = 0 Then
                        CP.Text = "BUY"

                    Else
                        CP.Text = "شراء"
                    End If
                    desc = SelectedSymbol
                    CP.Tag = "Called"
                    CP.CalledSymid = CStr(y)
                    CP.myselectedS = SelectedSymbol
                    CP.CalledFromPos = True
                    CP.SwitchToBuy.Checked = True
                    CP.SwitchToBuy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
                    CP.SwitchToSell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
                    CP.SwitchToSell.Checked = False
                    CP.CalledCust = Selected_Row.Cells(10).Value.ToString
                    CP.CustFromPos = CP.CalledCust
                    CP.Show()
                    CP.Switch.Image = My.Resources.Resources.Buy_Switch2Ex
                    CP.setBuyMode()

                    CP.txtUName.Text = SelectedUserID
                    CP.txtUName_Leave(Nothing, Nothing)
                    Application.DoEvents()
                    If Val(Sub_ID) <> 0 Then
                        CP.cbosub.Value = Sub_ID
                    End If
                    CP.txtqty.Focus()

                End If
            Else
                ' Broker users never get the web order window; for others it opens only when the
                ' symbol table entry has a positive PerlID.
                If Val(desc) < 0 Then
                    If UserType = "broker" Then
                        Exit Sub
                    End If

                    Dim frm As New FrmOutofMDI
                    frm.Size = New System.Drawing.Size(580, 473)
                    frm.MaximizeBox = False
                    frm.webBrowser1.ScrollBarsEnabled = False

                    ' Looks up the symbol table entry for this ticker id; a zero PerlID becomes 0
                    ' and fails the test below, so no window is shown.
                    Dim iarr As Integer = GetTickerArraySerialFromTickerID(desc)
                    Dim Perlid As String
                    If arrSymbols(iarr).PerlID <> 0 Then
                        Perlid = arrSymbols(iarr).PerlID
                    Else
                        Perlid = 0
                    End If
                    If Perlid > 0 Then
                        frm.Text = "New Trade Order" & " (" & TickerSymbol(desc) & ")"
                        ' The order page address is built from FX_Home and order_command, with the
                        ' PerlID as symbol_id and type=1.
                        frm.webBrowser1.Navigate(FX_Home & "/run/client?command=" & order_command & "&symbol_id=" & Val(Perlid) & "&type=1 ")
                        frm.Show()
                    End If

                End If

            End If




        Catch ex As Exception
            ' Errors are logged under a fixed label rather than the control name, unlike the
            ' layout methods.
            Logger("MasterForm: BuyOpt ", Now, ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Opens a sell for the selected row when cell 3 is above zero, with the quantity box prefilled
    ''' from the available column. When cell 3 is zero or negative it opens a buy console instead.
    ''' Negative ticker ids follow the same web-order path as BuyOpt_Click.
    ''' </summary>
    Private Sub SellOpt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SellOpt.Click
        Try

            Dim desc As String = Selected_Row.Cells(1).Value.ToString
            Dim AvailabelQtyToSell As String = Selected_Row.Cells("available").Value.ToString.Replace(",", "")
            Dim stock As String = Selected_Row.Cells(2).Value.ToString.Trim
            Dim marketid As String = CStr(GetMarketID(stock))
            Dim SelectedSymbol As String = desc
            Dim Sub_ID As String = Selected_Row.Cells("sub_user_id").Value.ToString
            SelectedSymbol = CStr(GetTickerID(desc, marketid))
            ' Assigning the ticker id string to an Integer converts it implicitly; a non-numeric
            ' id throws and only the stack trace is logged.
            Dim x As Integer = SelectedSymbol.ToString
            Dim xx As Decimal = CType(Selected_Row.Cells(3).Value, Decimal)

            If (Val(SelectedSymbol) > 0) Then
                ' Example: cell 3 = 150 opens Sell with txtqty set to the available quantity,
                ' while cell 3 = 0 falls to the Buy branch below.
                If xx > 0 Then

                    Dim CP As New frmConsol3

                    If Lang = 0 Then
                        CP.Text = "Sell"
                        CP.txtqty.Text = AvailabelQtyToSell
                    Else
                        CP.Text = "بيع"
                        CP.txtqty.Text = AvailabelQtyToSell
                    End If


                    SelectedSymbol = desc
                    CP.Tag = "Called"

                    CP.CalledSymid = CStr(x)
                    CP.myselectedS = SelectedSymbol
                    CP.SelectedTID = CStr(x)
                    CP.CalledFromPos = True
                    CP.SwitchToSell.Checked = True
                    CP.SwitchToSell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
                    CP.SwitchToBuy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
                    CP.SwitchToBuy.Checked = False
                    CP.CalledCust = CType(Selected_Row.Cells(10).Value, String)
                    ' qtyFromPos carries the same separator-free available quantity as txtqty, for
                    ' use by the console form.
                    CP.qtyFromPos = Selected_Row.Cells("available").Value.ToString.Replace(",", "")

                    CP.CustFromPos = CP.CalledCust
                    CP.Show()
                    ' setSellMode runs after Show, so it acts on a form that is already displayed.
                    CP.setSellMode()
                    CP.txtUName.Text = SelectedUserID
                    CP.txtUName_Leave(Nothing, Nothing)
                    Application.DoEvents()
                    If Val(Sub_ID) <> 0 Then
                        CP.cbosub.Value = Sub_ID
                    End If

                Else


                    Dim CP As New frmConsol3
                    If Lang = 0 Then CP.Text = "Buy" Else CP.Text = "شراء"
                    ' setBuyMode is called both before and after Show in this branch.
                    CP.setBuyMode()
                    SelectedSymbol = desc
                    CP.Tag = "Called"
                    CP.CalledSymid = CStr(x)
                    CP.myselectedS = SelectedSymbol
                    CP.CalledCust = CType(Selected_Row.Cells(10).Value, String)
                    CP.CalledFromPos = True
                    CP.CalledCust = CType(Selected_Row.Cells(10).Value, String)

                    CP.qtyFromPos = Selected_Row.Cells("available").Value.ToString.Replace(",", "")

                    CP.CustFromPos = CP.CalledCust


                    CP.Show()
                    CP.setBuyMode()

                    CP.txtUName.Text = SelectedUserID
                    CP.txtUName_Leave(Nothing, Nothing)
                    Application.DoEvents()
                    If Val(Sub_ID) <> 0 Then
                        CP.cbosub.Value = Sub_ID
                    End If


                End If
            Else
                ' Identical to the negative-id path in BuyOpt_Click, including the broker
                ' exclusion and the PerlID test.
                If Val(SelectedSymbol) < 0 Then
                    If UserType = "broker" Then
                        Exit Sub
                    End If

                    Dim frm As New FrmOutofMDI
                    frm.Size = New System.Drawing.Size(580, 473)
                    frm.MaximizeBox = False
                    frm.webBrowser1.ScrollBarsEnabled = False

                    Dim iarr As Integer = GetTickerArraySerialFromTickerID(SelectedSymbol)
                    Dim Perlid As String
                    If arrSymbols(iarr).PerlID <> 0 Then
                        Perlid = arrSymbols(iarr).PerlID
                    Else
                        Perlid = 0
                    End If
                    If (Perlid > 0) Then
                        frm.Text = "New Trade Order" & " (" & TickerSymbol(SelectedSymbol) & ")"
                        frm.webBrowser1.Navigate(FX_Home & "/run/client?command=" & order_command & "&symbol_id=" & Val(Perlid) & "&type=1 ")
                        frm.Show()
                    End If


                End If

            End If
        Catch ex As Exception
            ' Only the stack trace is logged here, not the exception message.
            Logger("Postion grid ", Now, ex.StackTrace)
        End Try
    End Sub

    Private Sub StopLossToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopLossToolStripMenuItem.Click

        ' Passes the row currently held in Selected_Row, not the grid's Selected collection used
        ' by the other handlers.
        PosDoStopLossPositions(Selected_Row)

    End Sub
    Private Sub TakeProfitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TakeProfitToolStripMenuItem.Click

        PosDoTakeProfitPositions(Selected_Row)

    End Sub



    ''' <summary>
    ''' Opens the market-depth window for the first selected grid row, after storing "1" under the
    ''' Depth/State setting in the per-user VB settings store.
    ''' </summary>
    Private Sub MktOpt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MktOpt.Click
        Try
            SaveSetting("CybenixTrader", "Depth", "State", "1")
            ' The ticker id is looked up with market "1" fixed and the exchange text from cell 2;
            ' with no selected row Rows(0) throws and the handler only logs.
            Dim ID As String = CStr(GetTickerID(UltraGrid2.Selected.Rows(0).Cells(1).Value.ToString.Trim, "1", UltraGrid2.Selected.Rows(0).Cells(2).Value.ToString.Trim))
            ' Start_MDP mode 1 is shared with ToolStripMenuItem8; 2 is used for previous trades
            ' and 3 for full quotes.
            Start_MDP(ID, UltraGrid2.Selected.Rows(0).Cells(1).Value.ToString.Trim, UltraGrid2.Selected.Rows(0).Cells(2).Value.ToString.Trim, 1)
        Catch ex As Exception

            Logger("Market Depth  From  portfolio Cntrl", Now, ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Same as MktOpt_Click but leaves the Depth/State setting untouched.
    ''' </summary>
    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        Try
            Dim ID As String = CStr(GetTickerID(UltraGrid2.Selected.Rows(0).Cells(1).Value.ToString.Trim, "1", UltraGrid2.Selected.Rows(0).Cells(2).Value.ToString.Trim))
            Start_MDP(ID, UltraGrid2.Selected.Rows(0).Cells(1).Value.ToString.Trim, UltraGrid2.Selected.Rows(0).Cells(2).Value.ToString.Trim, 1)
        Catch ex As Exception

            Logger("Market Depth  From  portfolio cntrl", Now, ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Has no error handling, so an empty cell or failed lookup raises to the caller; the ticker id
    ''' is passed on as an Object together with the symbol text.
    ''' </summary>
    Private Sub ChartOpt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChartOpt.Click

        Dim desc As String = Selected_Row.Cells(1).Value.ToString.Trim
        Dim stock As String = Selected_Row.Cells(2).Value.ToString.Trim
        Dim marketid As String = CStr(GetMarketID(stock))
        Dim SelectedSymbol As Object = GetTickerID(desc, marketid)
        frm.CallChart(SelectedSymbol, desc)

    End Sub

    ''' <summary>
    ''' Mode 2 of Start_MDP, with the same lookup as the depth handlers.
    ''' </summary>
    Private Sub PreviousTradesOpt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreviousTradesOpt.Click
        Try
            Dim ID As String = CStr(GetTickerID(UltraGrid2.Selected.Rows(0).Cells(1).Value.ToString.Trim, "1", UltraGrid2.Selected.Rows(0).Cells(2).Value.ToString.Trim))
            Start_MDP(ID, UltraGrid2.Selected.Rows(0).Cells(1).Value.ToString.Trim, UltraGrid2.Selected.Rows(0).Cells(2).Value.ToString.Trim, 2)
        Catch ex As Exception
            Logger("Time And Sales  From  portfolio Cntrl", Now, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the contract specification for the looked-up ticker id and symbol.
    ''' </summary>
    Private Sub tlcontract_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlcontract.Click
        Try


            Dim ID As String = CStr(GetTickerID(UltraGrid2.Selected.Rows(0).Cells(1).Value.ToString.Trim, "1", UltraGrid2.Selected.Rows(0).Cells(2).Value.ToString.Trim))
            ' Errors are logged.
            openContractSpecs(ID, UltraGrid2.Selected.Rows(0).Cells(1).Value.ToString.Trim)

        Catch ex As Exception
            Logger("Contract Specs  From  portfolio Cntrl", Now, ex.ToString)
        End Try

    End Sub


    ''' <summary>
    ''' Mode 3 of Start_MDP, with the same lookup as the other handlers.
    ''' </summary>
    Private Sub ToolStripMenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem29.Click
        Try


            Dim ID As String = CStr(GetTickerID(UltraGrid2.Selected.Rows(0).Cells(1).Value.ToString.Trim, "1", UltraGrid2.Selected.Rows(0).Cells(2).Value.ToString.Trim))
            Start_MDP(ID, UltraGrid2.Selected.Rows(0).Cells(1).Value.ToString.Trim, UltraGrid2.Selected.Rows(0).Cells(2).Value.ToString.Trim, 3)
        Catch ex As Exception

            Logger("Full Qoutes  From  portfolio Cntrl", Now, ex.ToString)
        End Try

    End Sub

    Private Sub RemoveOpt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveOpt.Click
    End Sub

    Private Sub HighLowOption_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HighLowOption.Click
    End Sub

    ''' <summary>
    ''' Lets the user choose visible columns, then saves the layout to the file pair that matches
    ''' the hosting form.
    ''' </summary>
    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        ' Desc is removed from the chooser so the user cannot hide it.
        UltraGrid2.DisplayLayout.Bands(0).Columns("Desc").ExcludeFromColumnChooser =
          Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
        ' BroadCastBackRequest and BroadCastFrontRequiest bracket the modal dialog; the second
        ' runs only after the dialog is closed and the layout is saved.
        BroadCastBackRequest()
        Dim chdlg As New dlgColumnCh
        chdlg.colCh.SourceGrid = UltraGrid2
        chdlg.ShowDialog()
        chdlg.Dispose()

        ' The console forms get the console file pair, any other parent the general one; the name
        ' test ignores case under Option Compare Text.
        If Me.ParentForm.Name = "frmConsol4" Or Me.ParentForm.Name = "frmConsol5" Then
            SaveLayOutForConsole()
        Else
            SaveLayOut()
        End If
        BroadCastFrontRequiest()
    End Sub

    ''' <summary>
    ''' Opens a right-to-left news window for the selected row; the symbol cell is used only in the
    ''' window title, not in the address.
    ''' </summary>
    Private Sub NewsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewsToolStripMenuItem.Click
        Try
            Dim frm As New FrmOutofMDI
            frm.StartPosition = FormStartPosition.CenterScreen
            Dim symbol As String = CStr(Me.UltraGrid2.Selected.Rows(0).Cells("symbol").Value)
            frm.Text = "News - " & symbol

            frm.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            frm.RightToLeftLayout = True
            frm.myurl = "http://www.webrss.com/get_mysite.php?mysiteId=YOUR_SITE_ID"
            frm.webBrowser1.ScrollBarsEnabled = True
            ' The form's timer is started before Show, and the same address is given to both myurl
            ' and Navigate.
            frm.Timer1.Enabled = True
            frm.Size = New System.Drawing.Size(610, 650)

            frm.Show()
            frm.webBrowser1.Navigate("http://www.webrss.com/get_mysite.php?mysiteId=YOUR_SITE_ID")

        Catch ex As Exception
            Logger("News  From  portfolio Cntrl", Now, ex.ToString)
        End Try


    End Sub
End Class
End Namespace
