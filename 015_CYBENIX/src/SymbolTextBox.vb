' Provides a symbol-entry box that filters the shared ticker list as the user types and shows the
' matches in a grid inside a popup. Each edit refilters locally and opens the popup right away. It
' also arms a server search that a one-shot threading timer starts after the typing has paused.
' Server rows are merged into Master.MyTickers and the list is filtered again. Picking a row
' (Enter, Tab, double-click or a grid key) writes its SymbolAlias into the editor and stores it in
' Selected_Row, with TextChanged detached so the filter does not run again. Leaving the control
' checks the text against Selected_Row and raises SetError or Leave2. Option Compare Text makes
' every = and <> on strings in this file case-insensitive.
Option Compare Text

Imports System.Runtime.InteropServices


Imports System.Text
Imports System.Threading.Tasks


Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports System.Threading
Imports ZalriVio

Namespace CYBENIX
Public Class SymbolTextBox
    ''' <summary>
    ''' Host-facing notifications: GotFocued when the editor gains focus, RowSelected after each
    ''' refilter, Leave2 when a valid selection is confirmed, SetError when leave validation fails,
    ''' ClearWL on every editor key press, and closeme when Escape is pressed with no popup open.
    ''' </summary>
    Public Event GotFocued(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event RowSelected(sender As Object, e As RowSelectedEventArgs)
    Public Event Leave2(sender As Object, e As System.EventArgs)
    Public Event SetError()
    Public Event ClearWL()
    Public Event closeme()

    Public Shared Function CurrentStackDefaultLog() As String
        Dim st As New StackTrace(True)
        Return st.ToString
    End Function
    ''' <summary>
    ''' Detaches the Leave and TextChanged handlers that the Handles clauses attached, so the
    ''' control stops validating and filtering; only the Disposed handler stops the timer.
    ''' </summary>
    Public Sub Finialize()


        RemoveHandler Me.Leave, AddressOf SymbolTextBox_Leave
        RemoveHandler UltraTextEditor1.TextChanged, AddressOf UltraTextEditor1_ValueChanged

    End Sub
    ''' <summary>
    ''' One-shot flag: after SetError is raised for a missing row, the next Leave returns early and
    ''' clears it instead of validating again.
    ''' </summary>
    Public errorRaised As Boolean = False
    ''' <summary>
    ''' Also called directly from the popup Closed handler and from ProcessCmdKey, so sender and e
    ''' may be Nothing. Empty text is accepted without validation.
    ''' </summary>
    Private Sub SymbolTextBox_Leave(sender As Object, e As System.EventArgs) Handles Me.Leave
        Try
            If UltraTextEditor1.Text = "" Then Return

            If errorRaised Then
                errorRaised = False
                Return
            End If

            ' Selected_Row is Nothing when the last refilter bound no rows or the text was never
            ' matched, so the entry counts as invalid.
            If IsNothing(Selected_Row) Then
                UltraPopupControlContainer1.Close()
                Console.WriteLine("out me leave ")
                RaiseEvent SetError()
                errorRaised = True
                Return
            End If

            Dim txtString As String
            Dim txtString2 As String

            txtString = Me.UltraTextEditor1.Text
            txtString2 = Selected_Row.Cells("SymbolAlias").Value.ToString()
            ' Case-insensitive because of Option Compare Text: typed "abc" passes against alias
            ' "ABC". Any other text raises SetError but does not set errorRaised.
            If Me.UltraTextEditor1.Text <> Selected_Row.Cells("SymbolAlias").Value.ToString() Then
                UltraPopupControlContainer1.Close()

                Console.WriteLine("out me leave2 ")
                RaiseEvent SetError()

                Return
            End If
            RaiseEvent Leave2(sender, e)

            Return
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Switches the keyboard input language to the first installed one whose English culture name
    ''' starts with "eng", so symbols are typed in Latin letters; it does nothing if none is
    ''' installed.
    ''' </summary>
    Public Sub SetLang()
        Dim l As System.Windows.Forms.InputLanguage
        For Each l In InputLanguage.InstalledInputLanguages
            If l.Culture.EnglishName.ToLower.StartsWith("eng") = True Then
                System.Windows.Forms.InputLanguage.CurrentInputLanguage = l
                Return
            End If
        Next


    End Sub
    ''' <summary>
    ''' Keeps the control at a fixed 22 pixels high, whatever the designer or the parent sets.
    ''' </summary>
    Private Sub SymbolTextBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Height = 22

    End Sub
    ''' <summary>
    ''' Binds the grid to the full ticker list, hosts Panel1 in the popup, hides some columns and
    ''' starts the polling timer 200 ms later. Each optional step has its own Try, so a missing
    ''' column does not skip the steps after it.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.UltraGrid1.DataSource = Master.MyTickers
            Me.UltraGrid1.DataBind()
            Me.UltraPopupControlContainer1.PopupControl = Me.Panel1
            Me.UltraGrid1.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns

            ' The first column is hidden by position, not by name.
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(0).Hidden = True
            Try
                UltraGrid1.DisplayLayout.Bands(0).Columns("HasFutures").Hidden = True
            Catch ex As Exception

            End Try
            ' Hiding ISIN or Bloomberg frees space, so SymbolAlias is widened to at least 100
            ' pixels.
            Try
                If Master.HideISINFromSymbolSerach = True Then

                    UltraGrid1.DisplayLayout.Bands(0).Columns("ISIN").Hidden = True
                    If UltraGrid1.DisplayLayout.Bands(0).Columns("SymbolAlias").Width < 100 Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns("SymbolAlias").Width = 100
                    End If
                End If
                If Master.HideBloombergFromSymbolSerach = True Then

                    UltraGrid1.DisplayLayout.Bands(0).Columns("Bloomberg").Hidden = True
                    If UltraGrid1.DisplayLayout.Bands(0).Columns("SymbolAlias").Width < 100 Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns("SymbolAlias").Width = 100
                    End If

                End If
            Catch ex As Exception

            End Try

            ' One-shot callback on a thread-pool thread: it disarms itself, runs TimerTask2, then
            ' re-arms for 1000 ms. Runs therefore never overlap and start about a second after the
            ' previous one ends. It returns without re-arming once the control is disposed.
            RunEverySecTimer = New Threading.Timer(Sub()
                                                       If Me.IsDisposed Then Return
                                                       If RunEverySecTimer IsNot Nothing Then RunEverySecTimer.Change(Timeout.Infinite, Timeout.Infinite)
                                                       TimerTask2()
                                                       Try
                                                           If RunEverySecTimer IsNot Nothing Then RunEverySecTimer.Change(1000, Timeout.Infinite)
                                                       Catch ex As Exception

                                                       End Try
                                                   End Sub, Nothing, 200, Timeout.Infinite)

        Catch ex As Exception

        End Try
        Try
            ' Walks the mappings backwards so that removing one does not shift the indexes still
            ' to be visited.
            For n = UltraGrid1.KeyActionMappings.Count - 1 To 0 Step -1

                Dim mapp As KeyActionMappingBase
                mapp = UltraGrid1.KeyActionMappings(n)

                If CInt(mapp.ActionCode) = 42 Then
                    UltraGrid1.KeyActionMappings.Remove(mapp)

                End If
            Next
        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>
    ''' Stops and disposes the polling timer. Each call has its own Try because the timer is Nothing
    ''' if Load failed before creating it.
    ''' </summary>
    Private Sub SymbolTextBox_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            RunEverySecTimer.Change(Timeout.Infinite, Timeout.Infinite)
        Catch ex As Exception

        End Try
        Try
            RunEverySecTimer.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Polling timer created in Load; its callback reaches the UI only through the Invoke wrappers
    ''' below.
    ''' </summary>
    Dim RunEverySecTimer As Threading.Timer = Nothing

    ''' <summary>
    ''' Time of the last keystroke (set in the TextChanged handler) or of the last completed
    ''' loadExtra2. The debounce in TimerTask2 is measured from it.
    ''' </summary>
    Dim lastcheck As DateTime

    ''' <summary>
    ''' Debounce step called by the polling timer. Nothing happens until the first edit sets
    ''' startTimer.
    ''' </summary>
    Public Sub TimerTask2()
        If startTimer = True Then
            ' Example: 3 seconds after the last edit the difference is 3, so a queued server
            ' search starts. Half a second after it the difference is 0, so only the local filter
            ' runs again and the progress animation is stopped.
            If DateDiff(DateInterval.Second, lastcheck, Now) > 1 Then
                ' ISqued is cleared after queuing, so one burst of typing leads to at most one
                ' server search.
                If ISqued Then
                    Console.WriteLine("Entering the thread ")
                    ManageOrderTasks2.StartNew(Sub()
                                                   loadExtra2()
                                               End Sub
                                               )
                    ISqued = False
                End If

            Else

                ' Queued on the same exclusive scheduler as loadExtra2, so a refilter never runs
                ' at the same time as a queued search.
                Console.WriteLine("out of thread ")
                ManageOrderTasks2.StartNew(Sub()
                                               DoFilter()
                                               StopTimer()
                                           End Sub
                                               )
                StopTimer()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The exclusive scheduler runs the tasks of ManageOrderTasks2 one at a time, in the order they
    ''' are queued.
    ''' </summary>
    Dim pair2 As ConcurrentExclusiveSchedulerPair = New ConcurrentExclusiveSchedulerPair()
    Dim ManageOrderTasks2 As TaskFactory = New TaskFactory(pair2.ExclusiveScheduler)
    ''' <summary>
    ''' Runs on a scheduler thread, so it re-invokes itself on Panel1's UI thread first. isWorking
    ''' is True during the call, so TextChanged events raised meanwhile do not arm another search.
    ''' </summary>
    Public Sub loadExtra2()

        If Panel1.InvokeRequired Then
            Panel1.Invoke(New GeneralDelegate(AddressOf loadExtra2))
        Else

            Removehand()
            isWorking = True




            Search(UltraTextEditor1.Text)
            DoFilter()

            timerAutoRun.Stop()

            ultraProgressBarHorizontal.Value = 0


            ' Resetting lastcheck restarts the debounce window from the end of this search.
            lastcheck = Now


            isWorking = False
        End If



    End Sub
    ''' <summary>
    ''' Stops the progress animation timer, marshalling to the UI thread when called from a
    ''' scheduler thread; errors (for example a disposed panel) are ignored.
    ''' </summary>
    Public Sub StopTimer()
        Try
            If Panel1.InvokeRequired Then
                Panel1.Invoke(New GeneralDelegate(AddressOf StopTimer))
            Else
                timerAutoRun.Stop()
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Thread-safe entry point for DoFilter2: a call from a non-UI thread is re-invoked on the
    ''' grid's thread.
    ''' </summary>
    Public Sub DoFilter()
        If UltraGrid1.InvokeRequired Then
            UltraGrid1.Invoke(New Definitions.GeneralDelegate1(AddressOf DoFilter))
        Else
            DoFilter2()
        End If
    End Sub
    Public Sub addhand()

    End Sub
    Public Sub Removehand()

    End Sub
    ''' <summary>
    ''' Binds an empty list and clears Selected_Row and the text. If TextChanged is attached,
    ''' clearing the text runs the normal filter with an empty prefix.
    ''' </summary>
    Public Sub ClearData()
        Dim Filteredtickers As New List(Of Tickers)
        Me.UltraGrid1.DataSource = Filteredtickers
        Me.UltraGrid1.DataBind()
        Selected_Row = Nothing
        Me.UltraTextEditor1.Text = ""


    End Sub
    ''' <summary>
    ''' Rebuilds the grid rows from Master.MyTickers for the current text, tries to keep the
    ''' selected index and scroll position, then publishes the active row as Selected_Row through
    ''' RowSelected.
    ''' </summary>
    Public Sub DoFilter2()

        Dim srctxt As String

        UltraProgressBarHorizontal.Visible = True

        ' Starts the bouncing progress animation; StopTimer or loadExtra2 stops it.
        timerAutoRun.Start()


        ' StartsWith is not affected by Option Compare Text, so both sides are lowercased to make
        ' prefix matching case-insensitive. An empty text matches every ticker that is not an
        ' index.
        srctxt = Me.UltraTextEditor1.Text.ToLower


        Try
            Dim Filteredtickers As New List(Of Tickers)
            ' Primary matches: alias, ISIN or Bloomberg code starting with the text. Index tickers
            ' are left out, and the order is alias, market, description, ISIN, Bloomberg.
            Filteredtickers = (From x In Master.MyTickers
                               Where (((x.SymbolAlias.ToLower.StartsWith(srctxt)) _
                               Or (x.ISIN.ToLower.StartsWith(srctxt)) _
                               Or (x.Bloomberg.ToLower.StartsWith(srctxt))) _
                               And x.IsIndex = False)
                               ).OrderBy(Function(x) x.SymbolAlias).ThenBy(Function(x) x.MarketID).ThenBy(Function(x) x.Description).ThenBy(Function(x) x.ISIN).ThenBy(Function(x) x.Bloomberg).ToList

            ' With fewer than 10 primary matches, tickers whose description starts with the text
            ' are appended. The check runs before each add, so the list stops at 21. Example: 3
            ' primary matches plus 50 description matches give 21 rows.
            If Filteredtickers.Count < 10 Then
                Dim Filteredtickerss As New List(Of Tickers)
                Dim Filteredtickerstemps As New List(Of Tickers)

                Filteredtickerstemps = Master.MyTickers.ToList()

                Filteredtickerss = (From x In Filteredtickerstemps
                                    Where ((x.Description.ToLower.StartsWith(srctxt)) _
                                    And Filteredtickers.Contains(x) = False And x.IsIndex = False)
                                    ).OrderBy(Function(item) item.SymbolAlias).ThenBy(Function(item) item.Description).ToList



                For Each i In Filteredtickerss
                    If Filteredtickers.Count > 20 Then Exit For
                    Filteredtickers.Add(i)

                Next


            End If


            ' Remembers the selected index in the field so it can be restored after rebinding; the
            ' old row object is no longer valid once DataSource changes.
            Try
                If UltraGrid1.Selected.Rows.Count > 0 Then
                    selected = UltraGrid1.Selected.Rows(0).Index
                End If

            Catch ex As Exception

            End Try
            Dim oldpos As Object

            ' Scroll position is saved before rebinding and restored afterwards, so the list does
            ' not jump back to the top on each keystroke.
            oldpos = UltraGrid1.ActiveRowScrollRegion.ScrollPosition

            Me.UltraGrid1.DataSource = Filteredtickers
            Me.UltraGrid1.DataBind()

            Try
                ' Example: index 5 is restored only if the new list has at least 6 rows; otherwise
                ' no row is reselected.
                If UltraGrid1.Rows.Count > 0 And selected < UltraGrid1.Rows.Count Then
                    UltraGrid1.Rows(selected).Selected = True
                    UltraGrid1.Rows(selected).Activated = True
                End If

                UltraGrid1.ActiveRowScrollRegion.ScrollPosition = oldpos
            Catch ex As Exception

            End Try

            Dim RowArgs As RowSelectedEventArgs


            ' ActiveRow can be Nothing after rebinding, which leaves Selected_Row Nothing and
            ' makes leave validation fail.
            RowArgs = New RowSelectedEventArgs(Me, UltraGrid1.ActiveRow)
            Selected_Row = RowArgs.Row

            RaiseEvent RowSelected(Me, RowArgs)
            addhand()


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens the popup under the control unless it is already shown, and returns focus to the
    ''' editor so typing continues.
    ''' </summary>
    Public Sub DoPopUp()
        Dim defpoint As Point
        If Me.UltraPopupControlContainer1.IsDisplayed Then

        Else

            defpoint = New Point(Me.Location)
            ' Case-insensitive under Option Compare Text. Controls tagged TWS or TWS1 are assumed
            ' to sit on a frmConsol5 and are offset by that form's group box or tab control
            ' position; the cast fails on any other parent form.
            If Me.Tag <> "TWS" And Me.Tag <> "TWS1" Then
                defpoint = Me.FindForm().PointToScreen(defpoint)
                defpoint.Y = defpoint.Y + Me.Height
            Else
                If Me.Tag = "TWS" Then
                    defpoint = Me.FindForm().PointToScreen(defpoint)
                    defpoint.Y = defpoint.Y + CType(CType(Me.ParentForm, frmConsol5).UltraGroupBox2.Location.Y, Integer) + (Me.Height * 2)
                Else
                    defpoint = Me.FindForm().PointToScreen(defpoint)
                    defpoint.Y = defpoint.Y + CType(CType(Me.ParentForm, frmConsol5).UltraTabControl2.Location.Y, Integer) + Me.Height + 15
                End If
            End If


            UltraPopupControlContainer1.Show(Me.Parent, defpoint)
            Me.UltraTextEditor1.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Row index carried from one DoFilter2 call to the next.
    ''' </summary>
    Dim selected As Integer = 0
    Private Sub UltraTextEditor1_Click(sender As Object, e As EventArgs) Handles UltraTextEditor1.Click
        UltraTextEditor1.SelectAll()
    End Sub

    Private Sub UltraTextEditor1_AfterEnterEditMode(sender As Object, e As EventArgs) Handles UltraTextEditor1.GotFocus

    End Sub

    ''' <summary>
    ''' Switches the input language on every focus so the typed symbol uses the chosen layout, then
    ''' selects all text so typing replaces it.
    ''' </summary>
    Private Sub UltraTextEditor1_GotFocus(sender As Object, e As EventArgs) Handles UltraTextEditor1.GotFocus
        SetLang()
        RaiseEvent GotFocued(sender, e)
        UltraTextEditor1.SelectAll()

    End Sub

    ''' <summary>
    ''' Handles Return, Tab and Escape before the focused child sees them; every other key goes to
    ''' the base class.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' The key code comes from the message rather than keyData, so modifiers are ignored:
        ' Shift+Tab takes the same branch as Tab.
        Select Case msg.WParam.ToInt32

            ' Commits the active row's alias with TextChanged detached, so writing it does not
            ' refilter and reopen the popup. Returning True consumes the key, so Tab does not move
            ' focus.
            Case Keys.Return, Keys.Tab
                If Me.UltraTextEditor1.Focused = True Or Me.UltraGrid1.Focused = True Or Me.UltraPopupControlContainer1.IsDisplayed Then
                    If Not IsNothing(Me.UltraGrid1.ActiveRow) Then

                        Dim NewVal As String = CType(Me.UltraGrid1.ActiveRow.Cells("SymbolAlias").Value, String)
                        Dim wasShown As Boolean = UltraPopupControlContainer1.IsDisplayed
                        RemoveHandler Me.UltraTextEditor1.TextChanged, AddressOf UltraTextEditor1_ValueChanged

                        Me.UltraTextEditor1.Text = NewVal
                        Selected_Row = Me.UltraGrid1.ActiveRow
                        Console.WriteLine("tab ")
                        UltraPopupControlContainer1.Close()
                        Me.UltraTextEditor1.SelectionStart = NewVal.Length

                        AddHandler Me.UltraTextEditor1.TextChanged, AddressOf UltraTextEditor1_ValueChanged
                        ' When the popup was open, closing it raises Closed and that handler runs
                        ' the leave validation; otherwise the validation runs here.
                        If Not wasShown Then SymbolTextBox_Leave(Nothing, Nothing)
                        Return True

                    Else

                    End If

                Else

                End If

            ' Escape closes an open popup; with no popup it asks the host to close through
            ' closeme.
            Case Keys.Escape

                If UltraPopupControlContainer1.IsDisplayed Then
                    UltraPopupControlContainer1.Close()
                    Console.WriteLine("out me escap ")
                Else
                    RaiseEvent closeme()
                End If

            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)

        End Select
    End Function

    Dim IsClearing As Boolean = False
    ''' <summary>
    ''' Raises ClearWL on every key; a failing handler in the host is ignored.
    ''' </summary>
    Private Sub UltraTextEditor1_KeyDown(sender As Object, e As KeyEventArgs) Handles UltraTextEditor1.KeyDown

        Try

            RaiseEvent ClearWL()
        Catch ex As Exception

        End Try


        ' Up and Down move the grid's active row and hand focus to the grid. DoEvents lets the
        ' grid process the move before it takes focus.
        If e.KeyCode = Keys.Down Then

            UltraGrid1.PerformAction(UltraGridAction.NextRow)
            System.Windows.Forms.Application.DoEvents()

            UltraGrid1.Focus()

        End If
        If e.KeyCode = Keys.Up Then

            UltraGrid1.PerformAction(UltraGridAction.PrevRow)
            System.Windows.Forms.Application.DoEvents()

            UltraGrid1.Focus()

        End If
        ' Same commit as in ProcessCmdKey, reached when that method did not consume the key; here
        ' it only applies while the popup is shown.
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Tab Then
            If UltraPopupControlContainer1.IsDisplayed Then
                If Not IsNothing(Me.UltraGrid1.ActiveRow) Then
                    Dim NewVal As String
                    NewVal = Me.UltraGrid1.ActiveRow.Cells("SymbolAlias").Value.ToString()
                    RemoveHandler Me.UltraTextEditor1.TextChanged, AddressOf UltraTextEditor1_ValueChanged
                    Me.UltraTextEditor1.Text = NewVal

                    Selected_Row = Me.UltraGrid1.ActiveRow
                    UltraPopupControlContainer1.Close()
                    Me.UltraTextEditor1.SelectionStart = NewVal.Length

                    AddHandler Me.UltraTextEditor1.TextChanged, AddressOf UltraTextEditor1_ValueChanged
                    e.Handled = True
                    Return
                End If
            End If
        End If


    End Sub

    Private Sub UltraTextEditor1_Leave(sender As Object, e As EventArgs) Handles UltraTextEditor1.Leave
    End Sub
    Public Sub ClosePopup()
        Console.WriteLine("out close poup ")
        UltraPopupControlContainer1.Close()

    End Sub
    ''' <summary>
    ''' Searches only the rows currently bound to the grid, that is the last filtered list, not all
    ''' tickers. On a match it makes that row Selected_Row and raises Leave2 with no event args.
    ''' </summary>
    Public Sub SearchForID(ByVal id As String)
        If Me.UltraGrid1 Is Nothing Then Return

        Try

            For i = 0 To UltraGrid1.Rows.Count - 1

                ' The TickerID cell is compared as a string, case-insensitively under Option
                ' Compare Text; a row with an empty cell throws and ends the loop.
                If UltraGrid1.Rows(i).Cells("TickerID").Value.ToString() = id Then
                    UltraGrid1.Rows(i).Activate()
                    Dim RowArgs As RowSelectedEventArgs

                    RowArgs = New RowSelectedEventArgs(Me, UltraGrid1.ActiveRow)
                    Selected_Row = RowArgs.Row


                    RaiseEvent Leave2(Me, Nothing)
                    Exit For
                End If
            Next

        Catch ex As Exception

        End Try




    End Sub
    ''' <summary>
    ''' True while loadExtra2 runs on the UI thread.
    ''' </summary>
    Public isWorking As Boolean = False
    Dim isTimerWorking As Boolean = False
    Dim tmptickers As New List(Of Tickers)
    Dim pair As ConcurrentExclusiveSchedulerPair = New ConcurrentExclusiveSchedulerPair()
    Dim ManageOrderTasks As TaskFactory = New TaskFactory(pair.ExclusiveScheduler)
    ''' <summary>
    ''' Set by a text change and cleared when TimerTask2 queues the server search.
    ''' </summary>
    Public ISqued As Boolean = False
    ''' <summary>
    ''' Each edit refilters locally and shows the popup at once. The server search is only armed
    ''' when no search is running; lastcheck restarts the debounce window.
    ''' </summary>
    Private Sub UltraTextEditor1_ValueChanged(sender As Object, e As System.EventArgs) Handles UltraTextEditor1.TextChanged

        DoFilter()
        DoPopUp()
        If Not isWorking Then
            ISqued = True
            startTimer = True
            lastcheck = Now

        End If

    End Sub

    ''' <summary>
    ''' Detaches filtering so text can be set from code without opening the popup.
    ''' </summary>
    Public Sub disablechange()

        RemoveHandler UltraTextEditor1.TextChanged, AddressOf UltraTextEditor1_ValueChanged


    End Sub
    ''' <summary>
    ''' Removing first keeps the handler from being attached twice (RemoveHandler is a no-op when it
    ''' is not attached), so one edit never filters twice.
    ''' </summary>
    Public Sub enablechange()

        RemoveHandler UltraTextEditor1.TextChanged, AddressOf UltraTextEditor1_ValueChanged


        AddHandler UltraTextEditor1.TextChanged, AddressOf UltraTextEditor1_ValueChanged


    End Sub

    Private Sub UltraGrid1_AfterRowActivate(sender As Object, e As EventArgs) Handles UltraGrid1.AfterRowActivate

    End Sub

    ''' <summary>
    ''' Escape also commits here when a row is selected. Leave is detached too, so the commit does
    ''' not run the leave validation.
    ''' </summary>
    Private Sub UltraGrid1_KeyDown(sender As Object, e As KeyEventArgs) Handles UltraGrid1.KeyDown

        If (e.KeyCode = Keys.Return Or e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Escape) AndAlso Me.UltraGrid1.Selected.Rows.Count > 0 Then
            Dim NewVal As String
            NewVal = CType(Me.UltraGrid1.Selected.Rows(0).Cells("SymbolAlias").Value, String)
            RemoveHandler Me.UltraTextEditor1.TextChanged, AddressOf UltraTextEditor1_ValueChanged
            RemoveHandler Me.Leave, AddressOf SymbolTextBox_Leave
            Me.UltraTextEditor1.Text = NewVal
            Selected_Row = Me.UltraGrid1.ActiveRow
            Console.WriteLine("out from grid key down ")
            UltraPopupControlContainer1.Close()

            AddHandler Me.UltraTextEditor1.TextChanged, AddressOf UltraTextEditor1_ValueChanged
            AddHandler Me.Leave, AddressOf SymbolTextBox_Leave
            e.Handled = True

        End If

    End Sub


    Public Selected_Row As UltraGridRow
    Public myencod As System.Text.Encoding

    Private Sub Form1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        If UltraPopupControlContainer1.IsDisplayed Then
            System.Console.WriteLine("out from lost focues")
            UltraPopupControlContainer1.Close()

        End If

    End Sub
    ''' <summary>
    ''' Set by the first edit; until then TimerTask2 does nothing.
    ''' </summary>
    Private startTimer As Boolean = False

    Private Sub UltraGrid1_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles UltraGrid1.InitializeLayout

    End Sub

    ''' <summary>
    ''' Progress bar that bounces back and forth: the step is reversed at either end. Example:
    ''' Minimum 0, Maximum 100, Step 10 at value 100 becomes Step -10, and the bar moves to 90.
    ''' </summary>
    Private Sub timerAutoRun_Tick(sender As Object, e As EventArgs) Handles timerAutoRun.Tick
        Dim step2int As Integer
        Dim counter As Integer
        Dim max1 As Integer
        Dim min1 As Integer
        ' Ignores a tick that arrives while the previous one is still running.
        If isTimerWorking Then Return
        isTimerWorking = True

        With ultraProgressBarHorizontal
            counter = .Value
            step2int = .Step
            max1 = .Maximum
            min1 = .Minimum

            If (counter = max1 And step2int > 0) Or
               (counter = min1 And step2int < 0) Then


                .Step *= -1

            End If


            .PerformStep()
        End With
        isTimerWorking = False

    End Sub

    ''' <summary>
    ''' Must be paired with EnableSearch; calling EnableSearch twice without this in between
    ''' attaches the handler twice.
    ''' </summary>
    Public Sub disableSearch()
        RemoveHandler UltraTextEditor1.TextChanged, AddressOf UltraTextEditor1_ValueChanged

    End Sub
    Public Sub EnableSearch()
        AddHandler UltraTextEditor1.TextChanged, AddressOf UltraTextEditor1_ValueChanged


    End Sub

    ''' <summary>
    ''' Commits the selected row's alias the same way as the grid key handler. It assumes at least
    ''' one selected row; otherwise Rows(0) throws.
    ''' </summary>
    Private Sub UltraGrid1_DoubleClickRow(sender As Object, e As DoubleClickRowEventArgs) Handles UltraGrid1.DoubleClickRow
        Dim NewVal As String
        NewVal = CType(Me.UltraGrid1.Selected.Rows(0).Cells("SymbolAlias").Value, String)
        RemoveHandler Me.UltraTextEditor1.TextChanged, AddressOf UltraTextEditor1_ValueChanged
        RemoveHandler Me.Leave, AddressOf SymbolTextBox_Leave
        Me.UltraTextEditor1.Text = NewVal
        Selected_Row = Me.UltraGrid1.ActiveRow
        System.Console.WriteLine("out from lost double click on row ")
        UltraPopupControlContainer1.Close()


        AddHandler Me.UltraTextEditor1.TextChanged, AddressOf UltraTextEditor1_ValueChanged
        AddHandler Me.Leave, AddressOf SymbolTextBox_Leave

    End Sub

    ''' <summary>
    ''' Each popup close, whether by code or by the user, runs the same validation as leaving the
    ''' control.
    ''' </summary>
    Private Sub UltraPopupControlContainer1_Closed(sender As Object, e As EventArgs) Handles UltraPopupControlContainer1.Closed
        SymbolTextBox_Leave(sender, e)

    End Sub

    Private Sub ultraProgressBarHorizontal_DragOver(sender As Object, e As DragEventArgs) Handles ultraProgressBarHorizontal.DragOver

    End Sub

    Private Sub UltraGrid1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles UltraGrid1.KeyPress
        Dim txt As Object

        txt = e.KeyChar
    End Sub


    Public Delegate Sub GeneralDelegate()

    ''' <summary>
    ''' Async Sub, so a caller such as loadExtra2 resumes at the first Await and runs its DoFilter
    ''' before any server rows are merged. Once new tickers are merged, it refilters itself. Exceptions end
    ''' here, swallowed by the Catch.
    ''' </summary>
    Public Async Sub Search(ByVal txt As String)
        Dim restext As String

        Dim Sections() As String

        Try
            ' Skips the server call for empty text, for text already answered
            ' (Master.HshSearched), and when the popup is closed because the user has committed or
            ' left.
            If txt = "" Then GoTo EndO
            If Master.HshSearched.ContainsKey(txt) Then GoTo EndO
            If Me.UltraPopupControlContainer1.IsDisplayed = False Then GoTo EndO

            restext = Await Master.GetSKPageForText(Master.ServerPath.ToString & "/api/SearchTickerAPI2.php?st=" & Uri.EscapeDataString(txt) & "&outputType=csv", False, "", 0, "", "", "", 10000)
            ' "-10" is the value this code treats as a timed-out request: it closes the popup and
            ' shows an error between the two broadcast calls. The short string then ends the
            ' method at the length check below.
            If restext = "-10" Then
                Master.BroadCastBackRequest()
                UltraPopupControlContainer1.Close()
                Application.DoEvents()
                MessageBox.Show("The symbol search api took very long to respond and the request has been canceled.  If you experience this regularly, please contact your IT administrator.", "CybenixTrader", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Master.BroadCastFrontRequiest()


            End If
            If IsNothing(restext) Then
                Console.WriteLine("NO Data")
                GoTo EndO

            End If

            ' Responses under 100 characters are treated as empty, because a header line with no
            ' data rows is shorter than that.
            If restext.Length < 100 Then
                Console.WriteLine("NO Data")
                GoTo EndO

            End If
            ' Splits the CSV on line feeds. The first line is a header and is skipped through the
            ' first flag.
            Sections = restext.Split(vbLf)
            Dim first As Boolean = True
            Dim newadded As Boolean = False
            ' Locked so that no other thread changes the shared ticker list while server rows are
            ' merged into it.
            SyncLock Master.MyTickers

                For Each s In Sections
                    s = s.Replace(vbLf, "")
                    If first = False Then

                        Dim Taps() As String
                        Taps = s.Split(",")
                        ' Only rows with more than 5 fields count. The first such row marks the
                        ' text as searched, so later calls for the same text return early.
                        If Taps.Length > 5 Then
                            If Not Master.HshSearched.ContainsKey(txt) Then
                                Master.HshSearched.Add(txt, 1)
                            End If
                            ' Tickers already present in Master.hshTickers are left as they are;
                            ' the server copy never overwrites them.
                            If Not Master.hshTickers.ContainsKey(CInt(Taps(0))) Then
                                Try
                                    Dim NewTicker As New Tickers
                                    NewTicker.TickerID = CInt(Taps(0))
                                    NewTicker.Symbol = Taps(1)
                                    NewTicker.SymbolAlias = Taps(2)

                                    ' Field 3 is the market id. When it is blank, the id is
                                    ' derived from the market symbol in field 15; a blank
                                    ' precision becomes 0 and a blank contract size becomes 1.
                                    NewTicker.MarketID = CInt(IIf(Taps(3) = "", ModAll.GetMarketID(Taps(15)), Taps(3)))

                                    NewTicker.Prescion = CInt(IIf(Taps(4) = "", 0, Taps(4)))
                                    NewTicker.ContractSize = Val(IIf(Taps(5) = "", 1, Taps(5)))

                                    NewTicker.Price = Taps(6)
                                    NewTicker.LimitDown = Taps(7)
                                    NewTicker.LimitUP = Taps(8)

                                    NewTicker.Bid = Taps(9)
                                    NewTicker.Ask = Taps(10)
                                    NewTicker.ISIN = Taps(11)
                                    NewTicker.Bloomberg = Taps(12)
                                    NewTicker.Description = Taps(13)
                                    NewTicker.ArabicDescription = Taps(14)
                                    NewTicker.MarketSymbol = Taps(15)
                                    NewTicker.RALMETECSymbol = Taps(19)
                                    Try
                                        NewTicker.IDCMKT = Taps(20)

                                    Catch ex As Exception

                                    End Try

                                    Try
                                        NewTicker.initialMargin = Taps(21)

                                    Catch ex As Exception

                                    End Try


                                    Try
                                        NewTicker.HasFutures = Taps(22)

                                    Catch ex As Exception

                                    End Try
                                    Try
                                        NewTicker.SecurityID = CInt(Val(Taps(24)))

                                    Catch ex As Exception

                                    End Try

                                    ' Fields 20 to 24 are optional: a missing or bad value only
                                    ' leaves that property unset, while failure on fields 0 to 19
                                    ' drops the whole ticker.
                                    DataManager.UpdateTicker(NewTicker)
                                Catch ex As Exception

                                End Try


                                ' Set whenever the id was unknown, even if building or updating
                                ' that ticker threw.
                                newadded = True
                            End If

                        End If

                    End If
                    first = False
                Next
            End SyncLock
            ' New tickers were merged, so the list is filtered again and the progress animation is
            ' stopped.
            If newadded Then
                DoFilter()
                StopTimer()
            End If

EndO:

        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
