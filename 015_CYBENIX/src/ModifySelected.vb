' Dialog that changes the price of several orders at once. The grid iGridOrders holds the orders.
' The radio buttons RBPrices and RBUserID choose whether cboPrices or cboUsers drives doFilter,
' which narrows the grid on column 3 or column 1, and the rows left visible are the ones
' submitted. BtnSubmit_Click joins their OrderId values into a comma list, posts it with the price
' from txtPrice to modifymultiorderapi.php under ServerPath, and writes each returned status into
' grid column 4. The caller sets PricesList, UsersList, MySymbol and MyTid before showing the
' form, since Shown binds the lists and hands the symbol and id to SuperMDP1.
Option Compare Text

Imports CYBENIX.Master
Imports System.IO

Namespace CYBENIX
Public Class ModifySelected
    Public SelectedSymbol As String = ""
    ''' <summary>
    ''' Passed with MyTid to SuperMDP1.Initlize by IntiDepth once the form is shown.
    ''' </summary>
    Public MySymbol As String = ""
    Public MyTid As String = ""
    Public SelectedDirection As String = ""
    ''' <summary>
    ''' Bound to cboPrices in Shown, whose first row is then selected; doFilter treats that first
    ''' row as no filter, so an empty list makes Shown stop at Rows(0) before isLoading is cleared,
    ''' and filtering never runs.
    ''' </summary>
    Public PricesList As List(Of String)
    Public UsersList As List(Of String)
    Dim loadingCircle1 As New MRG.Controls.UI.LoadingCircle()

    ''' <summary>
    ''' Stays True until Shown has bound both combos and checked RBPrices; doFilter returns at once
    ''' while it is set, so combo and radio events raised during setup do not filter the grid.
    ''' </summary>
    Dim isLoading As Boolean = True
    Private Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Private Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    ''' <summary>
    ''' Pairs the cell text "success" with Appearance2 and "Failed" with Appearance3, condition and
    ''' appearance matched by position in the two arrays.
    ''' </summary>
    Private ConditionValueAppearance1 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "success", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Failed", False, GetType(String))}, New Infragistics.Win.Appearance() {Appearance2, Appearance3})

    ''' <summary>
    ''' Set when closing starts; BtnSubmit_Click checks it after the post returns so it does not
    ''' parse the reply into a form that is going away.
    ''' </summary>
    Private FormIsClosing As Boolean = False

    Private Sub ModifySelected_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        FormIsClosing = True
        Try

            ' Any error from Closeme is swallowed so the form still closes.
            SuperMDP1.Closeme()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Sets the spinner's fixed look once; Load adds it to the form's controls right after, and
    ''' ShowWaiting sets its size, spokes and position each time it is shown.
    ''' </summary>
    Private Sub SetUpWaitingCercle()
        loadingCircle1.BackColor = System.Drawing.Color.Transparent
        loadingCircle1.Color = System.Drawing.Color.LimeGreen
        loadingCircle1.ForeColor = System.Drawing.SystemColors.HotTrack
        loadingCircle1.Name = "loadingCircle1"
        loadingCircle1.Size = New System.Drawing.Size(25, 25)
        loadingCircle1.StylePreset = MRG.Controls.UI.LoadingCircle.StylePresets.MacOSX
        loadingCircle1.TabIndex = 14
        loadingCircle1.Text = "loadingCircle"
        Application.DoEvents()
    End Sub

    Private Sub ShowWaiting()
        Try

            ' BeforeTheCall runs this on the UI thread; from any other thread it re-posts itself
            ' to the UI thread.
            If loadingCircle1.InvokeRequired Then
                loadingCircle1.BeginInvoke(New Action(AddressOf ShowWaiting))
            Else

                loadingCircle1.Active = True
                loadingCircle1.BringToFront()
                loadingCircle1.Show()
                ' Converts BtnSubmit's position inside PnlButtons to form coordinates by adding
                ' the panel's location, then moves 30 pixels left: a panel at (10,400) and a
                ' button at (200,8) put the spinner at (180,408).
                Dim xx As Integer = PnlButtons.Location.X + BtnSubmit.Location.X - 30
                Dim yy As Integer = PnlButtons.Location.Y + BtnSubmit.Location.Y
                loadingCircle1.BackColor = System.Drawing.Color.Transparent
                loadingCircle1.InnerCircleRadius = 4
                loadingCircle1.Location = New System.Drawing.Point(xx, yy)
                loadingCircle1.NumberSpoke = 10
                loadingCircle1.OuterCircleRadius = 9
                loadingCircle1.RotationSpeed = 95
                loadingCircle1.SpokeThickness = 3

                ' Lets the spinner paint before the post in BtnSubmit_Click, which runs without an
                ' Await and holds the UI thread until it returns.
                Application.DoEvents()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Called from the Finally block of BtnSubmit_Click, so the spinner is hidden on every exit,
    ''' including a declined confirmation or a failed post.
    ''' </summary>
    Private Sub HideWaiting()
        Try

            If loadingCircle1.InvokeRequired Then
                loadingCircle1.BeginInvoke(New Action(AddressOf HideWaiting))
            Else

                loadingCircle1.Active = False
                loadingCircle1.SendToBack()
                loadingCircle1.Hide()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ModifySelected_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Text = "Modify multi orders"

            ' Alternate rows of the orders grid get a lavender background.
            iGridOrders.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor = Color.Lavender
        Catch ex As Exception

        End Try

        SetUpWaitingCercle()
        ' Added to the form itself, not PnlButtons, which is why ShowWaiting adds the panel offset
        ' to the button position.
        Me.Controls.Add(loadingCircle1)
        Try
            Try
                SuperMDP1.BSmode()

            Catch ex As Exception
            End Try
        Catch ex2 As Exception

        End Try

    End Sub

    Private Sub ModifySelected_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Try

            ' Both combos get a single unlabeled column just under the combo width, and their
            ' drop-down lists are as wide as the combos.
            cboPrices.DataSource = PricesList
            cboPrices.DropDownWidth = cboPrices.Width
            ' Row 0 is selected by default; doFilter reads index 0 as show all rows.
            cboPrices.SelectedRow = cboPrices.Rows(0)
            cboPrices.DisplayLayout.Bands(0).Columns(0).Width = cboPrices.Width - 3
            cboPrices.DisplayLayout.Bands(0).ColHeadersVisible = False

            cboUsers.DataSource = UsersList
            cboUsers.DropDownWidth = cboUsers.Width
            cboUsers.SelectedRow = cboUsers.Rows(0)
            cboUsers.DisplayLayout.Bands(0).Columns(0).Width = cboUsers.Width - 3
            cboUsers.DisplayLayout.Bands(0).ColHeadersVisible = False
            ' This raises RBPrices_CheckedChanged while isLoading is still True, so its doFilter
            ' call does nothing; filtering starts only with later selections.
            RBPrices.Checked = True
            isLoading = False


        Catch ex As Exception

        End Try
        ' Kept in its own Try so SuperMDP1 is initialised even when list binding above failed.
        Try
            IntiDepth()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Re-runs itself synchronously on SuperMDP1's thread when needed, then calls BSmode before
    ''' Initlize with the symbol and id the caller set.
    ''' </summary>
    Public Sub IntiDepth()

        If SuperMDP1.InvokeRequired Then
            SuperMDP1.Invoke(New GeneralDelegate(AddressOf IntiDepth))
        Else
            SuperMDP1.BSmode()
            SuperMDP1.Initlize(Me.MySymbol, Me.MyTid)
        End If


    End Sub

    Private Sub UltraGrid1_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles iGridOrders.InitializeLayout
        ' Columns are stretched or shrunk to fill the grid width.
        e.Layout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
    End Sub

    Private Sub RBPrices_CheckedChanged(sender As Object, e As EventArgs) Handles RBPrices.CheckedChanged
        ' Both radio buttons raise this event on a switch; only the one becoming checked acts.
        If RBPrices.Checked = False Then Return

        cboPrices.Enabled = True
        ' The other combo is reset to its show-all row and disabled, so only one filter source is
        ' active at a time.
        cboUsers.SelectedRow = cboUsers.Rows(0)
        cboUsers.Enabled = False
        doFilter()

    End Sub

    Private Sub RBUserID_CheckedChanged(sender As Object, e As EventArgs) Handles RBUserID.CheckedChanged
        If RBUserID.Checked = False Then Return

        cboUsers.Enabled = True
        cboPrices.SelectedRow = cboPrices.Rows(0)
        cboPrices.Enabled = False
        doFilter()
    End Sub
    Private Sub txtPrice_AfterEnterEditMode(sender As Object, e As EventArgs) Handles txtPrice.AfterEnterEditMode
        If isClosed = True Then Return

        If Me.txtPrice.Text.Length > 0 Then Me.txtPrice.SelectAll()

    End Sub

    Private Sub txtPrice_Enter(sender As Object, e As EventArgs) Handles txtPrice.Enter
        If isClosed = True Then Return
        If Me.txtPrice.Text.Length > 0 Then Me.txtPrice.SelectAll()

        ' Forces left-to-right entry and switches the keyboard to the first installed layout whose
        ' name contains "English", or, failing that, one containing "US".
        Me.txtPrice.RightToLeft = Windows.Forms.RightToLeft.No
        Me.txtPrice.ImeMode = Windows.Forms.ImeMode.[On]
        Dim TryFirst() As String = New String() {"English", "US"}

        Dim success As Boolean = False
        For i As Integer = 0 To TryFirst.Length - 1
            For Each lang As InputLanguage In InputLanguage.InstalledInputLanguages
                If lang.LayoutName.IndexOf(TryFirst(i)) >= 0 Then
                    InputLanguage.CurrentInputLanguage = lang
                    success = True
                    Exit For
                End If
            Next
            ' Once a layout is found the search ends, so "US" is tried only when no layout name
            ' contains "English".
            If success Then Exit Sub
        Next
    End Sub

    Private Sub txtPrice_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPrice.KeyDown
        If isClosed = True Then Return
        Try
            ' Escape clears the price.
            If e.KeyCode = Keys.Escape Then
                txtPrice.Text = ""
                Exit Sub
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtPrice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrice.KeyPress
        If isClosed = True Then Return
        ' Backspace (code 8) is always let through before the checks below.
        Dim Key As Integer = Asc(e.KeyChar)

        ' Back
        If Key = 8 Then Exit Sub

        ' Dot
        If Not Chr(Key) = "." And (UCase(Chr(Key)) > "9" Or UCase(Chr(Key)) < "0") Then
            ' A key is blocked unless it is a dot or lies between "0" and "9" under the text
            ' comparison set by Option Compare Text.
            e.Handled = True
        End If

        ' Only once dot
        If InStr(1, txtPrice.Text, ".", CompareMethod.Text) > 0 And Chr(Key) = "." Then
            ' A second dot is always refused; if the existing text evaluates to zero, as "." or
            ' "0." does under Val, the box is also rewritten to "0." with the caret at the end.
            If Not Val(txtPrice.Text) = 0 Then
                e.Handled = True
            Else
                e.Handled = True
                txtPrice.Text = "0."
                txtPrice.Select(txtPrice.Text.Length, 0)
            End If
        End If

    End Sub


    Private Sub txtPrice_MouseDown(sender As Object, e As MouseEventArgs) Handles txtPrice.MouseDown
        If isClosed = True Then Return
        If Me.txtPrice.Text.Length > 0 Then Me.txtPrice.SelectAll()
    End Sub


    ''' <summary>
    ''' Rebuilds the grid's row filter from the active radio button and its combo; an index-0
    ''' selection leaves every row visible.
    ''' </summary>
    Sub doFilter()
        If iGridOrders.InvokeRequired Then
            ' Re-runs itself synchronously on the grid's thread when called from another one.
            iGridOrders.Invoke(New GeneralDelegate(AddressOf doFilter))
            Exit Sub
        End If

        If isLoading = True Then Exit Sub


        ' The lock serialises filter rebuilds, and layout and row synchronisation stay suspended
        ' until both filter paths below have finished.
        SyncLock Me.iGridOrders

            Me.iGridOrders.SuspendLayout()
            Me.iGridOrders.SuspendRowSynchronization()

            Try

                With Me.iGridOrders.DisplayLayout.Bands(0)
                    Me.iGridOrders.DisplayLayout.FilterDropDownButtonImage = My.Resources.head
                    Me.iGridOrders.DisplayLayout.FilterDropDownButtonImageActive = My.Resources.head

                    ' Clearing every filter first means switching between price and user filtering
                    ' never leaves the old condition in place.
                    .ColumnFilters.ClearAllFilters()
                    Try


                        If RBPrices.Checked = True Then

                            If cboPrices.SelectedRow.Index <> 0 Then
                                .Columns(3).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                                .Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
                                .Columns(3).FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.False
                                .ColumnFilters(3).FilterConditions.Clear()
                                ' Keeps rows whose column 3 equals the selected price; with "10.5"
                                ' chosen, only those orders stay visible and will be submitted.
                                .ColumnFilters(3).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Equals, cboPrices.SelectedRow.Cells(0).Value)
                            End If


                        ElseIf RBUserID.Checked = True Then
                            If cboUsers.SelectedRow.Index <> 0 Then
                                .Columns(1).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                                .Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
                                .Columns(1).FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.False
                                .ColumnFilters(1).FilterConditions.Clear()
                                ' Same as the price path, but on column 1 with the selected user
                                ' value.
                                .ColumnFilters(1).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Equals, cboUsers.SelectedRow.Cells(0).Value)
                            End If
                        End If

                    Catch ex As Exception

                    End Try

                End With
            Catch ex As Exception

                ' On failure the error is logged and all filters cleared, so the grid falls back
                ' to showing every order.
                Logger("Modify Multi Orders :Filter ", Now, ex.ToString)
                With Me.iGridOrders.DisplayLayout.Bands(0)
                    Me.iGridOrders.DisplayLayout.FilterDropDownButtonImage = My.Resources.head
                    Me.iGridOrders.DisplayLayout.FilterDropDownButtonImageActive = My.Resources.head

                    .ColumnFilters.ClearAllFilters()
                End With
            End Try

            Me.iGridOrders.ResumeLayout()
            Me.iGridOrders.ResumeRowSynchronization()

        End SyncLock


    End Sub

    ''' <summary>
    ''' Gives both status appearances the same red-to-transparent vertical gradient with bold black
    ''' text.
    ''' </summary>
    Private Sub SetAppearance()

        Me.Appearance3.BackColor = System.Drawing.Color.Red
        Me.Appearance3.BackColor2 = System.Drawing.Color.Transparent
        Me.Appearance3.ForeColor = System.Drawing.Color.Black
        Me.Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalHag
        Me.Appearance3.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

        Me.Appearance2.BackColor = System.Drawing.Color.Red
        Me.Appearance2.BackColor2 = System.Drawing.Color.Transparent
        Me.Appearance2.ForeColor = System.Drawing.Color.Black
        Me.Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalHag
        Me.Appearance2.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
    End Sub


    Private Sub cboPrices_TextChanged(sender As Object, e As EventArgs) Handles cboPrices.TextChanged
        ' Any change of selection or typed text in either combo re-filters the grid.
        doFilter()
    End Sub

    Private Sub cboUsers_TextChanged(sender As Object, e As EventArgs) Handles cboUsers.TextChanged
        doFilter()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()


    End Sub

    Private Async Sub BtnSubmit_Click(sender As Object, e As EventArgs) Handles BtnSubmit.Click
        Try
            ' Val returns 0 for empty or non-numeric text, so those values and zero fall to the
            ' "valid price" message below.
            If Val(txtPrice.Text) > 0 Then

                Dim t As String = ""
                Dim ids As String
                ' Joins the OrderId of every visible row with commas; visible orders 101 and 105
                ' give "101,105".
                For i As Integer = 0 To iGridOrders.Rows.Count - 1
                    If iGridOrders.Rows(i).IsFilteredOut = False Then
                        ids += t & iGridOrders.Rows(i).Cells("OrderId").Value
                        t = ","
                    End If
                Next

                Dim URL As String = ServerPath.ToString & "/api/modifymultiorderapi.php?"

                ' Declining returns through Finally, which re-enables the button and hides the
                ' spinner.
                If MessageBox.Show(Me, "Are you sure you want to modify the selected orders?", "CybenixTrader", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub

                BeforeTheCall()


                Dim n As New Dictionary(Of String, String)
                n.Add("orderCSV", ids)
                ' Thousands separators are stripped, so "1,250.5" is sent as "1250.5".
                n.Add("newPrice", Me.txtPrice.Text.Trim.Replace(",", ""))

                Dim m As String = PostSKPage(URL, n)
                Dim Result As String = m
                If Me.FormIsClosing = True Then Exit Sub

                If Result.Length > 0 Then
                    Dim data2 As DataSet = New DataSet()

                    Dim r As StringReader = New StringReader(Result)
                    ' The reply is read as XML into a DataSet; its "result" table holds an order
                    ' id in column 0 and a status in column 2.
                    data2.ReadXml(r)
                    Dim dtResult As DataTable = data2.Tables("result")

                    For i As Integer = 0 To iGridOrders.Rows.Count - 1

                        Dim ii As Integer = i
                        ' Each grid row is matched by its first cell against column 0 of the
                        ' result rows; the copy ii is what the query captures.
                        Dim query = From data In dtResult Where data(0) = iGridOrders.Rows(ii).Cells(0).Value Select data

                        For Each row In query
                            ' Writes the returned status into grid column 4; rows with no match
                            ' keep the "Waiting..." set by BeforeTheCall.
                            iGridOrders.Rows(ii).Cells(4).Value = ((row(2)))
                        Next

                    Next

                End If
            Else

                MessageBox.Show("Please enter a valid price to modify.", "Wrong Price", MessageBoxButtons.OK)
                txtPrice.Focus()

            End If
        Catch ex As Exception
            ' Logs the error, then turns every status still "Waiting..." into "Failed" before
            ' telling the user.
            Logger("Modify Multi Orders :Submit ", Now, ex.ToString)
            For i As Integer = 0 To iGridOrders.Rows.Count - 1
                If Convert.ToString(iGridOrders.Rows(i).Cells(4).Value) = "Waiting..." Then iGridOrders.Rows(i).Cells(4).SetValue("Failed", False)
            Next
            MessageBox.Show(Me, "Could not modify the orders: " & ex.Message, "CybenixTrader", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            Me.BtnSubmit.Enabled = True
            HideWaiting()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the spinner, disables BtnSubmit and sets column 4 of each visible row to "Waiting...";
    ''' BtnSubmit_Click later replaces that text with the server status, or with "Failed" on error.
    ''' </summary>
    Private Sub BeforeTheCall()
        Try

            ShowWaiting()

            Me.BtnSubmit.Enabled = False

            For i As Integer = 0 To iGridOrders.Rows.Count - 1
                If iGridOrders.Rows(i).IsFilteredOut = False Then

                    iGridOrders.Rows(i).Cells(4).SetValue("Waiting...", False)
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try

            ' After the designer builds the controls, server, port, path and user settings from
            ' Master are handed to SuperMDP1; a failure here is ignored and the form still opens.
            SuperMDP1.SetData(Master.StreamServer, Master.StreamPort, Master.ServerPath, NORVARELExtream.PHPSK, Master.UserName, PublicDiff.pass, Master.UserType, Master.MyTickers.ToList, Master.MyMarkets)
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
