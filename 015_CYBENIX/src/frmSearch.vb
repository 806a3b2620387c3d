' Provides a user lookup dialog: the user types text, picks a field and a match mode, and a search
' posts a form to the server's user lookup action, decodes the JSON reply (decompressing it by
' hand when needed) and binds the users to an Infragistics grid. A button click runs GetData and
' then HandleData on thread-pool tasks one after the other; they share SearchResult and touch
' controls only through RunOnUiThread or BeginInvoke. FillGridWithResponseData suspends grid
' layout and FixGridAppearence resumes it, so the two must run as a pair in that order. A
' BackgroundWorker pair repeats the same request and binding on its own. Picking a row by Enter or
' double-click, or getting a single result, stores the row's UserID in a shared global and closes
' with DialogResult.OK.
Option Compare Text

Imports System.Net
Imports System.Xml
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinDataSource
Imports System.IO
Imports System.Collections.Specialized
Imports System.Globalization
Imports System.Threading
Imports Newtonsoft.Json

Namespace CYBENIX
Public Class frmSearch

    ''' <summary>
    ''' Compared in the double-click handler against "WebManageOrderFilter" to choose which global
    ''' receives the picked ID; under Option Compare Text that comparison ignores case.
    ''' </summary>
    Public Caller As String

    ''' <summary>
    ''' Created with the form, but only styled and added to Controls in frmSearch_Load; ShowWaiting
    ''' and HideWaiting toggle it from any thread.
    ''' </summary>
    Private loadingCircle1 As New MRG.Controls.UI.LoadingCircle()

    ''' <summary>
    ''' The two focus flags are set by the Enter/GotFocus handlers and cleared by Leave/LostFocus;
    ''' each KeyDown handler acts on Enter only while its own flag is set.
    ''' </summary>
    Private IsTextBoxSelected As Boolean = False
    Private IsGridSelected As Boolean = False
    ''' <summary>
    ''' Ensures the Arabic-mode header captions are written only once per form instance, on the
    ''' first result binding.
    ''' </summary>
    Private Localized As Boolean = False
    ''' <summary>
    ''' When isCalled is True, DoActionAfterLoading copies this text into the search box and starts
    ''' a search as soon as the form is shown.
    ''' </summary>
    Public SearchedText As String
    ''' <summary>
    ''' Besides the auto-search on show, this makes HandleData accept a lone parsed user immediately
    ''' and close the dialog.
    ''' </summary>
    Public isCalled As Boolean = False
    ''' <summary>
    ''' Kept in step with ComboBox1 by its SelectedIndexChanged handler; the default FullName
    ''' matches the index 0 that frmSearch_Load selects.
    ''' </summary>
    Private SearchFor As SearchField = SearchField.FullName
    ''' <summary>
    ''' Raw response text written by GetData or BKGetData_DoWork and parsed afterwards by HandleData
    ''' or BKGetData_RunWorkerCompleted. GetData resets it to Nothing first, so a failed or rejected
    ''' search is never parsed from a previous reply.
    ''' </summary>
    Private SearchResult As String
    ''' <summary>
    ''' When True, the request always searches the "nin" field, whatever ComboBox1 shows.
    ''' </summary>
    Public SearchForNINID As Boolean = False

    ''' <summary>
    ''' Switches both the UI culture and the formatting culture of the current thread, then
    ''' reapplies the form's own ("$this") localized resources for that culture. The constructor
    ''' calls it after InitializeComponent, because applying resources needs the designer-built form
    ''' to exist. The culture change stays on the thread after this form closes.
    ''' </summary>
    Private Sub ApplyLocale(ByVal locale_name As String)
        Dim new_culture As New CultureInfo(locale_name)
        Dim resources As New System.ComponentModel.ComponentResourceManager(Me.GetType())

        Thread.CurrentThread.CurrentUICulture = new_culture
        Thread.CurrentThread.CurrentCulture = new_culture

        resources.ApplyResources(Me, "$this", new_culture)
        Dim resourceManager As New Resources.ResourceManager("Localized.frmSearch",
            Me.GetType().Assembly)
    End Sub
    ''' <summary>
    ''' Rewrites the tab captions and the headers of grid columns 0 through 10 and centers them. The
    ''' whole block sits in one Try, so if the grid has fewer columns at load time, the first
    ''' failing index ends the block and later assignments are skipped.
    ''' </summary>
    Private Sub ChangeOthersLang()
        Try
            TabControl1.TabPages.Item(0).Text = "���"
            TabControl1.TabPages.Item(1).Text = "��� �����"
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "��� ��������"
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "��� ������"
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "����� ������"
            UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Caption = "����� �������"
            UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.Caption = "������"
            UltraGrid1.DisplayLayout.Bands(0).Columns(5).Header.Caption = "������ ������"
            UltraGrid1.DisplayLayout.Bands(0).Columns(6).Header.Caption = "����"
            UltraGrid1.DisplayLayout.Bands(0).Columns(7).Header.Caption = "������� ������"
            UltraGrid1.DisplayLayout.Bands(0).Columns(8).Header.Caption = "�������"
            UltraGrid1.DisplayLayout.Bands(0).Columns(9).Header.Caption = "���� ������"
            UltraGrid1.DisplayLayout.Bands(0).Columns(10).Header.Caption = "����� �������"

            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(5).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(6).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(7).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(8).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(9).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(10).Header.Appearance.TextHAlign = HAlign.Center
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Escape closes the dialog when the form itself receives the key; the grid and the text box
    ''' handle Escape in their own KeyDown handlers.
    ''' </summary>
    Private Sub frmConsol_KeyDown(ByVal sender As Object,
       ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub


    ''' <summary>
    ''' Runs once before the form is first shown: localizes the fixed captions in Arabic mode, sets
    ''' up the spinner, selects the default search field and checks one match-mode radio button.
    ''' </summary>
    Private Sub frmSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Lang = 1 Then
            ChangeOthersLang()
        End If
        Me.loadingCircle1.BackColor = Color.Transparent
        Me.loadingCircle1.Color = System.Drawing.Color.LimeGreen
        Me.loadingCircle1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.loadingCircle1.InnerCircleRadius = 10
        ' Centers the 56-pixel spinner using its outer radius of 25; for a form 800 by 600 the
        ' location is (375, 275). ShowWaiting recomputes this each time, so a resized form still
        ' gets a centered spinner.
        Me.loadingCircle1.Location = New System.Drawing.Point(Me.Width \ 2 - 25, Me.Height \ 2 - 25)
        Me.loadingCircle1.Name = "loadingCircle1"
        Me.loadingCircle1.NumberSpoke = 17
        Me.loadingCircle1.OuterCircleRadius = 25
        Me.loadingCircle1.RotationSpeed = 95
        Me.loadingCircle1.Size = New System.Drawing.Size(56, 56)
        Me.loadingCircle1.SpokeThickness = 4
        Me.loadingCircle1.StylePreset = MRG.Controls.UI.LoadingCircle.StylePresets.MacOSX
        Me.loadingCircle1.TabIndex = 14
        Me.loadingCircle1.Text = "loadingCircle"
        Me.Controls.Add(Me.loadingCircle1)
        ' Selecting index 0 raises SelectedIndexChanged when the index actually changes, which
        ' sets SearchFor to FullName.
        ComboBox1.SelectedIndex = 0

        ' The DefaultSearchType codes match the filterType codes GetData sends: "2" starts with,
        ' "3" ends with, "4" exact, and any other value, including "1" or an empty string, falls
        ' to contains. Each branch sets all four buttons explicitly.
        If DefaultSearchType = "2" Then
            RBStartsWith.Checked = True
            RBContains.Checked = False
            RBEndsWith.Checked = False
            RBExactString.Checked = False
        ElseIf DefaultSearchType = "3" Then
            RBEndsWith.Checked = True
            RBStartsWith.Checked = False
            RBContains.Checked = False
            RBExactString.Checked = False
        ElseIf DefaultSearchType = "4" Then
            RBEndsWith.Checked = False
            RBStartsWith.Checked = False
            RBContains.Checked = False
            RBExactString.Checked = True
        Else
            RBContains.Checked = True
            RBStartsWith.Checked = False
            RBEndsWith.Checked = False
            RBExactString.Checked = False
        End If
    End Sub

    Private Sub ExBrowser1_Navigated(sender As Object, e As System.Windows.Forms.WebBrowserNavigatedEventArgs)
    End Sub

    Private Sub ExBrowser1_NavigatingExtended(sender As Object, e As exBrowser.WebBrowserNavigatingExtendedEventArgs)
    End Sub

    Private Sub ExBrowser1_NewWindowExtended(sender As Object, e As exBrowser.WebBrowserNewWindowExtendedEventArgs)
    End Sub


    ''' <summary>
    ''' Runs on a thread-pool task after GetData has finished. It parses SearchResult, builds a
    ''' 14-column table and queues the grid update and styling to the UI thread. On any failure it
    ''' restores the button and hides the spinner.
    ''' </summary>
    Private Sub HandleData()
        Try
            ' ClearSearchResults uses a synchronous Invoke, so the old rows are gone before
            ' parsing starts, even when parsing then fails.
            ClearSearchResults()
            Dim lst As List(Of User) = ParseSearchResponse(SearchResult)
            ' ParseSearchResponse returns Nothing whenever the reply cannot be read as the
            ' expected JSON, including when GetData left SearchResult as Nothing after a blank
            ' search or an error.
            If IsNothing(lst) Then
                HideWaiting()
                RunOnUiThread(Sub() BtnDoSearchAsync.Enabled = True)
                Exit Sub
            End If

            ' In called mode, a reply with exactly one user whose UserID is set closes the dialog
            ' at once with that ID. lastselectedUserID is assigned before the close is marshaled
            ' to the UI thread.
            If Me.isCalled Then
                Try
                    If lst IsNot Nothing AndAlso lst.Count = 1 Then
                        If lst(0).UserID IsNot Nothing Then
                            lastselectedUserID = lst(0).UserID
                            RunOnUiThread(Sub()
                                              Me.DialogResult = Windows.Forms.DialogResult.OK
                                              Me.Close()
                                          End Sub)
                        End If
                    End If
                Catch ex As Exception

                End Try
            End If

            ' This column order is relied on elsewhere: cell 0 is read as the UserID when a row is
            ' picked, FixGridAppearence styles index 11 as Trading Status, and LocalizeGrid
            ' captions indexes 0–12. ClearSearchResults and BKGetData_RunWorkerCompleted build the
            ' same 14 columns in the same order.
            Dim dt As New DataTable()
            dt.Columns.Add("UserID")
            dt.Columns.Add("LoginID")
            dt.Columns.Add("Full Name")
            dt.Columns.Add("Arabic Name")
            dt.Columns.Add("Telephone")
            dt.Columns.Add("Mobile")
            dt.Columns.Add("Fax")
            dt.Columns.Add("Email")
            dt.Columns.Add("Address")
            dt.Columns.Add("Associated Broker")
            dt.Columns.Add("ZipCode")
            dt.Columns.Add("Trading Status")
            dt.Columns.Add("Trader #")
            dt.Columns.Add("Group Name")
            SyncLock dt
                ' For an empty list the loop body never runs, and the grid is bound to a table
                ' with headers and no rows.
                For iii As Integer = 0 To lst.Count - 1
                    dt.Rows.Add(lst(iii).UserID, lst(iii).LoginID, lst(iii).FullName, lst(iii).ArabicName, lst(iii).Telephone, lst(iii).Mobile, lst(iii).Fax, lst(iii).Email, lst(iii).Address, lst(iii).AssociatedBroker, lst(iii).ZipCode, lst(iii).TradingStatus, lst(iii).TraderNum, lst(iii).GroupName)
                Next


                ' FillGridWithResponseData and HideWaiting are posted with BeginInvoke before the
                ' RunOnUiThread block below is invoked. That order puts the new rows in place
                ' before the block checks the row count.
                FillGridWithResponseData(dt)
                HideWaiting()
                RunOnUiThread(Sub()
                                  BtnDoSearchAsync.Enabled = True
                                  UltraGrid1.Focus()

                                  ' Picking a single result automatically applies even when
                                  ' isCalled is False: a one-row grid sets lastselectedUserID from
                                  ' cell 0 and closes with OK.
                                  If UltraGrid1.Rows.Count = 1 Then
                                      Try
                                          lastselectedUserID = UltraGrid1.Rows(0).Cells(0).Value
                                          Me.DialogResult = Windows.Forms.DialogResult.OK
                                          Me.Close()
                                      Catch ex As Exception

                                      End Try

                                  End If
                              End Sub)
            End SyncLock
            ' Must follow FillGridWithResponseData, because it resumes the layout and row
            ' synchronization that the fill suspended.
            FixGridAppearence()
        Catch ex As Exception
            RunOnUiThread(Sub() BtnDoSearchAsync.Enabled = True)
            HideWaiting()
        End Try
    End Sub

    ''' <summary>
    ''' Binds the result table on the UI thread, re-posting itself with BeginInvoke when called from
    ''' a worker, so a worker caller returns before the grid changes. It suspends layout and row
    ''' synchronization, and FixGridAppearence is what resumes them.
    ''' </summary>
    Private Sub FillGridWithResponseData(ByVal dt As DataTable)
        If UltraGrid1.InvokeRequired Then
            UltraGrid1.BeginInvoke(New Action(Of DataTable)(AddressOf FillGridWithResponseData), dt)
        Else
            UltraGrid1.SuspendLayout()
            UltraGrid1.SuspendRowSynchronization()
            ' Binding a new DataTable rebuilds the band's columns. Saving the layout to tmp.xml
            ' under SetFolder and reloading it after binding keeps the column widths, order and
            ' hidden columns the user chose, including those set through the column chooser. The
            ' file is overwritten on every search.
            UltraGrid1.DisplayLayout.SaveAsXml(SetFolder & "tmp.xml")
            Dim oldHid As Boolean = UltraGrid1.DisplayLayout.Bands(0).Columns("ZIPCODE").Hidden
            UltraGrid1.DataSource = dt
            UltraGrid1.DisplayLayout.LoadFromXml(SetFolder & "tmp.xml")
            ' The minimum widths are applied after the layout is restored so that a saved layout
            ' cannot shrink these two columns below 200 and 150.
            UltraGrid1.DisplayLayout.Bands(0).Columns("Full Name").MinWidth = 200
            UltraGrid1.DisplayLayout.Bands(0).Columns("Trader #").MinWidth = 150
            ' With RowSelect, a click selects the whole row, which is what the Enter and
            ' double-click handlers read through UltraGrid1.Selected.Rows.
            UltraGrid1.DisplayLayout.Bands(0).Override.CellClickAction = CellClickAction.RowSelect
            ' Because Localized becomes True here, the Arabic captions are written only on the
            ' first binding in this form instance.
            If Lang = 1 Then
                If Not Localized Then
                    LocalizeGrid()
                    Localized = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies the Trading Status coloring, auto-fits the columns and resumes the layout that
    ''' FillGridWithResponseData suspended. From a worker it re-posts itself with BeginInvoke, which
    ''' queues it behind the earlier fill.
    ''' </summary>
    Private Sub FixGridAppearence()
        If UltraGrid1.InvokeRequired Then
            UltraGrid1.BeginInvoke(New Action(AddressOf FixGridAppearence))
        Else
            Try
                Dim appGreen As New Appearance()
                Dim appRed As New Appearance()
                appGreen.BackColor2 = Color.Transparent
                appGreen.BackGradientStyle = GradientStyle.Vertical
                appGreen.FontData.Bold = DefaultableBoolean.True
                appGreen.ForeColor = Color.Green
                appRed.BackColor2 = Color.Transparent
                appRed.BackGradientStyle = GradientStyle.Vertical
                appRed.FontData.Bold = DefaultableBoolean.True
                appRed.ForeColor = Color.Red
                ' Each cell in column 11 is tested against both conditions: text containing
                ' "Active" gets bold green, and text containing "Suspend" gets bold red.
                ' ParseSearchResponse reduces the status to exactly "Active", "Suspend" or "", so
                ' an empty status gets neither style.
                Dim carco As New ConditionValueAppearance(
                    New ICondition() {New OperatorCondition(ConditionOperator.Contains, "Active", True, GetType(String)),
                                      New OperatorCondition(ConditionOperator.Contains, "Suspend", True, GetType(String))},
                    New Appearance() {appGreen, appRed})
                UltraGrid1.DisplayLayout.Bands(0).Columns(11).ValueBasedAppearance = carco
            Catch ex As Exception

            End Try
            ' The resume calls sit outside the appearance Try, so layout is resumed even when
            ' styling throws.
            UltraGrid1.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
            UltraGrid1.ResumeLayout()
            UltraGrid1.ResumeRowSynchronization()
            UltraGrid1.Refresh()

        End If
    End Sub
    ''' <summary>
    ''' Captions and centers columns 0 through 12 of the 14-column result table; column 13, Group
    ''' Name, keeps its bound name. The indexes assume the column order built in HandleData.
    ''' </summary>
    Private Sub LocalizeGrid()
        If UltraGrid1.InvokeRequired Then
            UltraGrid1.BeginInvoke(New Action(AddressOf LocalizeGrid))
        Else
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "��� ��������"
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "��� ������"
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "����� ������"
            UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Caption = "����� �������"
            UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.Caption = "������"
            UltraGrid1.DisplayLayout.Bands(0).Columns(5).Header.Caption = "������ ������"
            UltraGrid1.DisplayLayout.Bands(0).Columns(6).Header.Caption = "����"
            UltraGrid1.DisplayLayout.Bands(0).Columns(7).Header.Caption = "������� ������"
            UltraGrid1.DisplayLayout.Bands(0).Columns(8).Header.Caption = "�������"
            UltraGrid1.DisplayLayout.Bands(0).Columns(9).Header.Caption = "���� ������"
            UltraGrid1.DisplayLayout.Bands(0).Columns(10).Header.Caption = "����� �������"
            UltraGrid1.DisplayLayout.Bands(0).Columns(11).Header.Caption = "������"
            UltraGrid1.DisplayLayout.Bands(0).Columns(12).Header.Caption = "��� ������ �� �����"

            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(5).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(6).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(7).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(8).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(9).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(10).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(11).Header.Appearance.TextHAlign = HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(12).Header.Appearance.TextHAlign = HAlign.Center
        End If
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool task. It collects the search settings on the UI thread, posts them to
    ''' the server's user lookup action, decodes the reply into SearchResult, and leaves parsing to
    ''' HandleData. Errors restore the button, hide the spinner and show the exception message.
    ''' </summary>
    Private Sub GetData()
        Dim Result As String
        Dim vcol As NameValueCollection
        Dim vReturn As [Byte]()
        Try
            SearchResult = Nothing
            Dim searchText As String = Nothing
            ' RunOnUiThread uses a synchronous Invoke, so searchText already holds the box's text
            ' when the call returns, even though the read happens on the UI thread.
            RunOnUiThread(Sub() searchText = txtSearchBox.Text)
            ' Only an empty string or a single space is rejected; "  " (two spaces) is sent. On
            ' rejection SearchResult stays Nothing, and HandleData then gets Nothing from the
            ' parser and restores the UI.
            If searchText = "" Or searchText = " " Then
                RunOnUiThread(Sub() MessageBox.Show(Me, "You must fill a string to search for it!", "CybenixTrader", MessageBoxButtons.OK))
                Exit Sub
            End If
            Using sa As New WebClient()
                vcol = New NameValueCollection()
                ' All control reads and UI changes for the request happen in this one synchronous
                ' UI-thread call. Showing the spinner and disabling the button here prevents a
                ' second click from starting a parallel search while this one is in flight.
                RunOnUiThread(Sub()

                                  ' SearchForNINID takes precedence over the combo box. Otherwise
                                  ' SearchFor maps to the server field name; for example,
                                  ' SearchField.Email sends field=primaryemail.
                                  If Me.SearchForNINID = False Then
                                      Select Case SearchFor
                                          Case SearchField.FullName
                                              vcol.Item("field") = "fullname"
                                          Case SearchField.LoginID
                                              vcol.Item("field") = "username"
                                          Case SearchField.ArabicName
                                              vcol.Item("field") = "fullname_ar"
                                          Case SearchField.Email
                                              vcol.Item("field") = "primaryemail"
                                          Case SearchField.Mobile
                                              vcol.Item("field") = "mobile"
                                          Case SearchField.Telephone
                                              vcol.Item("field") = "telephone"
                                          Case SearchField.Nin
                                              vcol.Item("field") = "nin"
                                      End Select
                                  Else

                                      vcol.Item("field") = "nin"
                                  End If
                                  ' The filterType codes 1–4 are contains, starts with, ends with
                                  ' and exact. searchString is set only inside a branch, so with
                                  ' no radio button checked the form carries no searchString.
                                  If RBContains.Checked Then
                                      vcol.Item("filterType") = "1"
                                      vcol.Item("searchString") = txtSearchBox.Text
                                  ElseIf RBStartsWith.Checked Then
                                      vcol.Item("filterType") = "2"
                                      vcol.Item("searchString") = txtSearchBox.Text
                                  ElseIf RBEndsWith.Checked Then
                                      vcol.Item("filterType") = "3"
                                      vcol.Item("searchString") = txtSearchBox.Text
                                  ElseIf RBExactString.Checked Then
                                      vcol.Item("filterType") = "4"
                                      vcol.Item("searchString") = txtSearchBox.Text

                                  End If
                                  ' forceFilterType is always "1". hasGroup is added only when the
                                  ' check box is ticked.
                                  vcol("forceFilterType") = "1"
                                  If chkShowGroups.Checked Then
                                      vcol.Add("hasGroup", "1")
                                  End If
                                  ShowWaiting()
                                  BtnDoSearchAsync.Enabled = False
                              End Sub)
                vcol.Item("action") = "simpleSearchGeneralFrom"
                ' The request reuses the session held in NORVARELExtream.PHPSK, and the Referer names
                ' the lookup page that the action URL is posted from.
                sa.Headers.Add(HttpRequestHeader.Cookie, "ui-tabs-1=0; PHPSESSID=" & NORVARELExtream.PHPSK)
                ' Because Accept-Encoding offers gzip and deflate, the reply body may come back
                ' compressed. UploadValues returns the bytes as received, so the branches below
                ' decompress them by hand according to Content-Encoding.
                sa.Headers.Add(HttpRequestHeader.Accept, "application/json, text/javascript, */*")
                sa.Headers.Add(HttpRequestHeader.AcceptLanguage, "en-US,en;q=0.8,ar;q=0.6")

                sa.Headers.Add(HttpRequestHeader.AcceptEncoding, "gzip,deflate,sdch")
                sa.Headers.Add(HttpRequestHeader.Referer, ServerPath & "/brokers/user_lookup.php")
                sa.Headers.Add(HttpRequestHeader.ContentType, "application/x-www-form-urlencoded")
                sa.Headers.Add(HttpRequestHeader.UserAgent, "Mozilla/5.0 (Windows NT 6.3; WOW64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/36.0.1985.143 Safari/537.36")
                ' Sends vcol as a url-encoded POST body and blocks this worker until the whole
                ' reply arrives. An error status or a network failure raises an exception that the
                ' outer Catch turns into a message box.
                vReturn = sa.UploadValues(ServerPath & "/brokers/user_lookup_action.php", vcol)
                Dim vStream As Stream = New MemoryStream(vReturn)
                Try
                    ' Under Option Compare Text this comparison ignores case, so "GZIP" also
                    ' matches. A missing header compares as empty, so a plain reply falls through
                    ' to the final branch.
                    If sa.ResponseHeaders("Content-Encoding") = "gzip" Then
                        Dim gzStream As Stream = New System.IO.Compression.GZipStream(vStream, System.IO.Compression.CompressionMode.Decompress)
                        Dim ouStream As New MemoryStream
                        ' The buffer has 2049 bytes, because VB array bounds are inclusive, and
                        ' each Read asks for at most iSize bytes. iSize is then replaced by the
                        ' count just read, so a short read caps later ones: for example 2048, then
                        ' 700, then at most 700. The loop still drains the stream until Read
                        ' returns 0.
                        Dim iSize As Integer = 2048
                        Dim buffer As Byte() = New Byte(2048) {}
                        Do
                            iSize = gzStream.Read(buffer, 0, iSize)
                            If iSize > 0 Then
                                ouStream.Write(buffer, 0, iSize)
                                Dim buff As String = System.Text.ASCIIEncoding.ASCII.GetString(buffer)
                                If buff Is Nothing Then
                                    buff = ""
                                End If
                            Else
                                iSize = 256
                                Exit Do
                            End If
                        Loop
                        ' The decompressed bytes were written at the end of ouStream, so it is
                        ' rewound to the start before being decoded as UTF-8 text.
                        ouStream.Seek(0, SeekOrigin.Begin)
                        Dim ttt As Stream = ouStream
                        Dim Reader1 As New StreamReader(ttt, System.Text.Encoding.UTF8)
                        Result = Reader1.ReadToEnd()
                        Reader1.Close()
                    ElseIf sa.ResponseHeaders("Content-Encoding") = "deflate" Then
                        Dim gzStream As Stream = New System.IO.Compression.DeflateStream(vStream, System.IO.Compression.CompressionMode.Decompress)
                        Dim ouStream As New MemoryStream
                        Dim iSize As Integer = 2048
                        Dim buffer As Byte() = New Byte(2048) {}
                        Do
                            iSize = gzStream.Read(buffer, 0, iSize)
                            If iSize > 0 Then
                                ouStream.Write(buffer, 0, iSize)
                                Dim buff As String = System.Text.ASCIIEncoding.ASCII.GetString(buffer)
                                If buff Is Nothing Then
                                    buff = ""
                                End If
                            Else
                                iSize = 256
                                Exit Do
                            End If
                        Loop
                        ouStream.Seek(0, SeekOrigin.Begin)
                        Dim ttt As Stream = ouStream
                        Dim Reader1 As New StreamReader(ttt, System.Text.Encoding.UTF8)
                        Result = Reader1.ReadToEnd()
                        Reader1.Close()
                    Else
                        ' Without a recognized Content-Encoding, the bytes are decoded directly as
                        ' UTF-8.
                        Dim Reader1 As New StreamReader(vStream, System.Text.Encoding.UTF8)
                        Result = Reader1.ReadToEnd()
                        Reader1.Close()
                    End If
                Catch ex As Exception

                End Try
                ' If decoding threw, Result is still Nothing. The length check below then throws
                ' into the outer handler, which hides the spinner, re-enables the button and shows
                ' the error.
                SearchResult = Result
            End Using
            ' Both outcomes of this check end the method; what matters afterwards is the value
            ' left in SearchResult for HandleData.
            If SearchResult.Length > 5 Then
                Exit Sub
            End If
        Catch ex As Exception
            HideWaiting()
            RunOnUiThread(Sub() BtnDoSearchAsync.Enabled = True)
            RunOnUiThread(Sub() MessageBox.Show(Me, ex.Message, "CybenixTrader", MessageBoxButtons.OK))
        End Try
    End Sub

    ''' <summary>
    ''' Expects JSON of the form {"result": {key: {field: value, ...}, ...}} and returns one User
    ''' per inner object, in dictionary order. Any failure, including a missing required field, ends
    ''' in the Catch, and the function then returns Nothing instead of a partial list. An empty
    ''' "result" object yields an empty list.
    ''' </summary>
    Public Function ParseSearchResponse(ByVal Response As String) As List(Of User)
        Try
            Dim lst As New List(Of User)
            Dim parsed As CybenixJsonParse = CybenixJsonParse.FromJson(Response)
            Dim users As Dictionary(Of String, Dictionary(Of String, String)) = parsed.Result
            For Each entry As KeyValuePair(Of String, Dictionary(Of String, String)) In users
                ' Looking up the key again gives the same dictionary as entry.Value.
                Dim fields As Dictionary(Of String, String) = users(entry.Key)
                Dim usr As New User()
                ' Falls back to the outer key when "userID" is absent; for example, "17":
                ' {"loginId": ...} with no userID gives UserID "17".
                Try
                    usr.UserID = fields("userID")
                Catch ex As Exception
                    usr.UserID = entry.Key
                End Try
                ' These keys are required. A missing one throws KeyNotFoundException, which
                ' abandons the whole reply, so every user in that reply is dropped.
                usr.LoginID = fields("loginId")
                usr.FullName = fields("fullName")
                usr.ArabicName = fields("arabicName")
                usr.AssociatedBroker = fields("associatedBroker")
                usr.Email = fields("email")
                usr.Fax = fields("fax")
                usr.Mobile = fields("mobile")
                usr.Telephone = fields("telephone")
                usr.Address = fields("address")
                usr.ZipCode = fields("zipCode")
                usr.AccountType = fields("accountType")
                usr.TraderNum = fields("tradeNum")
                ' Normalizes the status to the two words the grid colors on, checking "Active"
                ' first. "Active (Suspend pending)" becomes "Active", "Suspended" becomes
                ' "Suspend", and any other text leaves the default "". String.Contains compares
                ' ordinally, so case matters here despite Option Compare Text.
                If fields("tradingStatus").ToString().Contains("Active") Then
                    usr.TradingStatus = "Active"
                ElseIf fields("tradingStatus").ToString().Contains("Suspend") Then
                    usr.TradingStatus = "Suspend"
                End If
                ' groupName is optional and stays "" when absent, because the server may omit it;
                ' hasGroup is only sent when the check box is ticked.
                Try
                    usr.GroupName = fields("groupName")
                Catch ex As Exception

                End Try
                lst.Add(usr)
            Next
            Return lst
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Reads SearchResult token by token with a JsonTextReader, rather than deserializing it, and
    ''' binds a 12-column table without the status and trader columns. The whole method sits in one
    ''' Try, so any failure leaves the grid as it was.
    ''' </summary>
    Private Sub FillTheGrid()
        Dim reader As JsonTextReader
        Dim lst As List(Of User)
        Dim tok As CurrentToken
        Dim usr As User
        Try
            reader = New JsonTextReader(New StringReader(SearchResult))
            lst = New List(Of User)
            While reader.Read()
                If reader.Value IsNot Nothing Then
                    If reader.TokenType = JsonToken.PropertyName Then
                        ' Upper-casing the property name makes the match ignore case. "RESULT"
                        ' switches to Skip, while an unlisted property name leaves tok at its
                        ' previous value.
                        Dim key As String = reader.Value.ToString().ToUpper()
                        Select Case key
                            Case "RESULT"
                                tok = CurrentToken.Skip
                            Case "LOGINID"
                                tok = CurrentToken.LoginID
                            Case "FULLNAME"
                                tok = CurrentToken.FullName
                            Case "ARABICNAME"
                                tok = CurrentToken.ArabicName
                            Case "TELEPHONE"
                                tok = CurrentToken.Telephone
                            Case "FAX"
                                tok = CurrentToken.Fax
                            Case "EMAIL"
                                tok = CurrentToken.Email
                            Case "ADDRESS"
                                tok = CurrentToken.Address
                            Case "MOBILE"
                                tok = CurrentToken.Mobile
                            Case "ASSOCIATEDBROKER"
                                tok = CurrentToken.AssociatedBroker
                            Case "ZIPCODE"
                                tok = CurrentToken.ZipCode
                            Case "GROUPNAME"
                                tok = CurrentToken.groupName
                            Case "USERID"
                                tok = CurrentToken.UserID
                        End Select
                    ElseIf reader.TokenType = JsonToken.String Then
                        Select Case tok
                            Case CurrentToken.Skip
                            Case CurrentToken.LoginID
                                usr.LoginID = reader.Value.ToString()
                            Case CurrentToken.FullName
                                usr.FullName = reader.Value.ToString()
                            Case CurrentToken.ArabicName
                                usr.ArabicName = reader.Value.ToString()
                            Case CurrentToken.Telephone
                                usr.Telephone = reader.Value.ToString()
                            Case CurrentToken.Fax
                                usr.Fax = reader.Value.ToString()
                            Case CurrentToken.Email
                                usr.Email = reader.Value.ToString()
                            Case CurrentToken.Mobile
                                usr.Mobile = reader.Value.ToString()
                            Case CurrentToken.AssociatedBroker
                                usr.AssociatedBroker = reader.Value.ToString()
                            Case CurrentToken.ZipCode
                                usr.ZipCode = reader.Value.ToString()
                            Case CurrentToken.groupName
                                usr.GroupName = reader.Value.ToString()
                            Case CurrentToken.UserID
                                usr.UserID = reader.Value.ToString()
                            ' The Address value is where usr gets appended to lst, so each record
                            ' is added to the list when its address string is read.
                            Case CurrentToken.Address
                                usr.Address = reader.Value.ToString()
                                lst.Add(usr)
                        End Select
                    End If
                Else
                    ' Tokens without a value, such as object starts and ends or JSON nulls, reset
                    ' tok to Skip, so a value is stored only when it follows its property name
                    ' directly.
                    tok = CurrentToken.Skip
                End If
            End While
            Dim dt As New DataTable()
            dt.Columns.Add("UserID")
            dt.Columns.Add("LoginID")
            dt.Columns.Add("Full Name")
            dt.Columns.Add("Arabic Name")
            dt.Columns.Add("Telephone")
            dt.Columns.Add("Mobile")
            dt.Columns.Add("Fax")
            dt.Columns.Add("Email")
            dt.Columns.Add("Address")
            dt.Columns.Add("Associated Broker")
            dt.Columns.Add("ZipCode")
            dt.Columns.Add("groupName")
            For iii As Integer = 0 To lst.Count - 1
                dt.Rows.Add(lst(iii).UserID, lst(iii).LoginID, lst(iii).FullName, lst(iii).ArabicName, lst(iii).Telephone, lst(iii).Mobile, lst(iii).Fax, lst(iii).Email, lst(iii).Address, lst(iii).AssociatedBroker, lst(iii).ZipCode, lst(iii).GroupName)
            Next
            ' Rebinding rebuilds the columns, so the zip code column's hidden state is read before
            ' binding and put back afterwards.
            Dim oldHid As Boolean = UltraGrid1.DisplayLayout.Bands(0).Columns("ZIPCODE").Hidden
            UltraGrid1.DataSource = dt
            UltraGrid1.DisplayLayout.Bands(0).Columns("ZIPCODE").Hidden = oldHid
            ' Localizes columns 0 through 10 once per form instance and shares the Localized flag
            ' with the other binding paths.
            If Lang = 1 Then
                If Not Localized Then
                    UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "��� ��������"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "��� ������"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "����� ������"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Caption = "����� �������"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.Caption = "������"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(5).Header.Caption = "������ ������"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(6).Header.Caption = "����"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(7).Header.Caption = "������� ������"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(8).Header.Caption = "�������"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(9).Header.Caption = "���� ������"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(10).Header.Caption = "����� �������"

                    UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Appearance.TextHAlign = HAlign.Center
                    UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextHAlign = HAlign.Center
                    UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Appearance.TextHAlign = HAlign.Center
                    UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Appearance.TextHAlign = HAlign.Center
                    UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.Appearance.TextHAlign = HAlign.Center
                    UltraGrid1.DisplayLayout.Bands(0).Columns(5).Header.Appearance.TextHAlign = HAlign.Center
                    UltraGrid1.DisplayLayout.Bands(0).Columns(6).Header.Appearance.TextHAlign = HAlign.Center
                    UltraGrid1.DisplayLayout.Bands(0).Columns(7).Header.Appearance.TextHAlign = HAlign.Center
                    UltraGrid1.DisplayLayout.Bands(0).Columns(8).Header.Appearance.TextHAlign = HAlign.Center
                    UltraGrid1.DisplayLayout.Bands(0).Columns(9).Header.Appearance.TextHAlign = HAlign.Center
                    UltraGrid1.DisplayLayout.Bands(0).Columns(10).Header.Appearance.TextHAlign = HAlign.Center
                    Localized = True
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Every field defaults to "", so a value the parser does not set shows as an empty cell
    ''' instead of a null. The trailing comments give the JSON key that ParseSearchResponse reads
    ''' for each field.
    ''' </summary>
    Public Class User
        Public UserID As String = ""    'c["userID"]
        Public LoginID As String = ""   'c["loginId"]
        Public FullName As String = ""  'c["fullName"]
        Public ArabicName As String = "" 'c["arabicName"]
        Public Telephone As String = "" 'c["telephone"]
        Public Mobile As String = "" 'c["mobile"]
        Public Fax As String = "" 'c["fax"]
        Public Email As String = "" ' c["email"]
        Public Address As String = "" 'c["address"]
        Public AssociatedBroker As String = "" ' c["associatedBroker"]
        Public ZipCode As String = "" 'c["zipCode"]
        Public TradingStatus As String = "" 'c["tradingStatus"]
        Public AccountType As String = "" 'c["accountType"]
        Public TraderNum As String = "" 'c["tradeNum"]
        Public GroupName As String = "" 'c["groupName"]
        Public dateOfBirth As String = ""
        Public secondaryMobile As String = ""
    End Class

    Public Class RootObject
        Public Users As List(Of User)
    End Class

    ''' <summary>
    ''' The JsonProperty attribute maps the reply's "result" object to Result: each user key maps to
    ''' a dictionary of that user's field names and string values.
    ''' </summary>
    Public Class CybenixJsonParse
        <JsonProperty("result")> _
        Public Result As Dictionary(Of String, Dictionary(Of String, String))
        ''' <summary>
        ''' Deserializes with the shared Converter.Settings; the result of a JSON reply without
        ''' "result" has a Result of Nothing.
        ''' </summary>
        Public Shared Function FromJson(ByVal json As String) As CybenixJsonParse
            Return JsonConvert.DeserializeObject(Of CybenixJsonParse)(json, Converter.Settings)
        End Function
    End Class

    Public Class Serialize

        ''' <summary>
        ''' Serializes with the same shared settings that FromJson uses, so both directions agree on
        ''' the format.
        ''' </summary>
        Function ToJson(ByVal self As CybenixJsonParse) As String
            Dim Converter As New Converter
            Return JsonConvert.SerializeObject(self, Converter.Settings)
        End Function
    End Class
    Friend Class Converter
        ''' <summary>
        ''' A single shared, default JsonSerializerSettings instance; changing it affects every
        ''' FromJson and ToJson call.
        ''' </summary>
        Public Shared Settings As New JsonSerializerSettings()
    End Class
    ''' <summary>
    ''' Navigates WebBrowser1 and completes only after both the Navigated event and a
    ''' DocumentCompleted event with the browser in the Complete state have fired. The handlers are
    ''' attached only for the duration of the call.
    ''' </summary>
    Public Async Function DoNavigationAsync(url As String) As Task
        Dim tcsFinished As System.Threading.Tasks.TaskCompletionSource(Of Boolean) = Nothing
        Dim tcsComplete As System.Threading.Tasks.TaskCompletionSource(Of Boolean) = Nothing

        ' The handlers are created before the completion sources exist. The lambdas capture the
        ' variables, not their values, and no event can fire before Navigate, by which time both
        ' sources are assigned.
        Dim onNavigated As System.Windows.Forms.WebBrowserNavigatedEventHandler = _
            Function(s As Object, e As System.Windows.Forms.WebBrowserNavigatedEventArgs)
                ' Navigated can fire more than once for one call; the IsCompleted guard keeps a
                ' second SetResult from throwing InvalidOperationException.
                If tcsFinished.Task.IsCompleted Then Return Nothing
                tcsFinished.SetResult(True) ' done with navigation here

            End Function
        AddHandler Me.WebBrowser1.Navigated, onNavigated

        Dim onCompleted As System.Windows.Forms.WebBrowserDocumentCompletedEventHandler = _
            Function(s As Object, e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
                ' DocumentCompleted fires for each frame, so loading counts as done only once the
                ' browser as a whole reports Complete.
                If Me.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete Then Return Nothing
                If tcsComplete.Task.IsCompleted Then Return Nothing
                tcsComplete.SetResult(True) ' done with loading here

            End Function
        AddHandler Me.WebBrowser1.DocumentCompleted, onCompleted

        tcsFinished = New System.Threading.Tasks.TaskCompletionSource(Of Boolean)
        tcsComplete = New System.Threading.Tasks.TaskCompletionSource(Of Boolean)
        Me.WebBrowser1.Navigate(url)
        ' Awaits navigation first and then loading. The handlers are removed only after both
        ' finish, so a page that never completes leaves them attached.
        Await tcsFinished.Task
        Await tcsComplete.Task
        RemoveHandler Me.WebBrowser1.Navigated, onNavigated
        RemoveHandler Me.WebBrowser1.DocumentCompleted, onCompleted

    End Function


    ''' <summary>
    ''' Runs GetData and then HandleData as separate thread-pool tasks. The first Await guarantees
    ''' SearchResult is fully written before parsing starts, and it keeps the UI thread free to
    ''' service the Invoke calls both methods make. Callers that invoke this handler directly with
    ''' Nothing regain control at the first Await.
    ''' </summary>
    Private Async Sub BtnDoSearchAsync_Click(sender As Object, e As System.EventArgs) Handles BtnDoSearchAsync.Click
        Try
            Await System.Threading.Tasks.Task.Factory.StartNew(AddressOf GetData)

            Await System.Threading.Tasks.Task.Factory.StartNew(AddressOf HandleData)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Alternative lookup that fetches a plain-text reply through GetSKPage and adds a grid row for
    ''' each line: fields are separated by commas, and the first three go to cells 0–2. id is
    ''' appended to the query string as given.
    ''' </summary>
    Public Sub search(ByVal id As String)
        UltraDataSource1.Rows.Clear()

        Dim Url As String = ServerPath & "/API/FindUserAPI.php?search=" & id

        Dim html As String = GetSKPage(Url, False, "", 0, "", "", "", 10000, False, False)
        If html.Length = 0 Then
            Exit Sub
        End If

        ' Splitting on CR alone leaves the LF at the start of the next line. For "1,bob,Bob" CR LF
        ' "2,ann,Ann", the second line's first token is LF + "2", and the Replace below turns it
        ' back into "2".
        Dim lines As String() = html.Split(vbCr)


        If lines.Length > 0 Then
            Dim i As Integer = 0
            While i < lines.Length
                Dim strTokens As String() = lines(i).Split(",")
                ' Lines with fewer than two fields, such as a trailing empty line, add no row.
                If strTokens.Length > 1 Then
                    Dim ultraRow As Infragistics.Win.UltraWinGrid.UltraGridRow = UltraGrid1.DisplayLayout.Bands(0).AddNew()
                    ultraRow.Cells(0).Value = strTokens(0).Replace(vbLf, "")
                    ultraRow.Cells(1).Value = strTokens(1)
                    ultraRow.Cells(2).Value = strTokens(2)


                    ' Reselects and activates the first row after every addition, so row 0 stays
                    ' current while the rows are added.
                    If UltraGrid1.Rows.Count > 0 Then
                        UltraGrid1.Rows(0).Selected = True
                        UltraGrid1.Rows(0).Activated = True
                    End If

                End If
                i += 1
            End While
        End If
    End Sub

    Private Sub UltraGrid1_Enter(sender As Object, e As System.EventArgs) Handles UltraGrid1.Enter
        IsGridSelected = True
    End Sub

    Private Sub UltraGrid1_GotFocus(sender As Object, e As System.EventArgs) Handles UltraGrid1.GotFocus
        IsGridSelected = True
    End Sub

    ''' <summary>
    ''' Tab hands focus back to the search box. Enter picks the row, while Up and Down are marked
    ''' handled so the grid's own key processing does not also act on them.
    ''' </summary>
    Private Sub UltraGrid1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles UltraGrid1.KeyDown
        If e.KeyCode = Keys.Tab Then
            e.Handled = True

            txtSearchBox.Select()

        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter uses the first selected row, not the active one. If nothing is selected, the
            ' indexing throws, the Catch swallows it, and the dialog stays open.
            If IsGridSelected = True And UltraGrid1.Rows.Count > 0 Then
                Try
                    lastselectedUserID = UltraGrid1.Selected.Rows(0).Cells(0).Value
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                Catch ex As Exception

                End Try
            End If
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
            UltraGrid1.PerformAction(UltraWinGrid.UltraGridAction.AboveRow)
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
            UltraGrid1.PerformAction(UltraWinGrid.UltraGridAction.BelowRow)
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub UltraGrid1_Leave(sender As Object, e As System.EventArgs) Handles UltraGrid1.Leave
        IsGridSelected = False
    End Sub

    Private Sub UltraGrid1_LostFocus(sender As Object, e As System.EventArgs) Handles UltraGrid1.LostFocus
        IsGridSelected = False
    End Sub

    ''' <summary>
    ''' Double-clicking returns the first selected row's cell 0, the UserID column. For the
    ''' "WebManageOrderFilter" caller it goes to SelectedUIDForWebMngOrder; for any other caller it
    ''' goes to lastselectedUserID. With no selection, the indexing throws and the dialog stays
    ''' open.
    ''' </summary>
    Private Sub UltraGrid1_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles UltraGrid1.MouseDoubleClick
        Try
            If Caller = "WebManageOrderFilter" Then
                SelectedUIDForWebMngOrder = UltraGrid1.Selected.Rows(0).Cells(0).Value
            Else
                lastselectedUserID = UltraGrid1.Selected.Rows(0).Cells(0).Value
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox1_Enter(sender As Object, e As System.EventArgs) Handles txtSearchBox.Enter
        IsTextBoxSelected = True
    End Sub

    Private Sub TextBox1_GotFocus(sender As Object, e As System.EventArgs) Handles txtSearchBox.GotFocus
        IsTextBoxSelected = True
    End Sub

    ''' <summary>
    ''' Tab moves to the grid, and Enter searches only while the box has focus and holds text. A
    ''' single space passes this length test, but GetData then rejects it. The search call is not
    ''' awaited.
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSearchBox.KeyDown
        If e.KeyCode = Keys.Tab Then
            UltraGrid1.Select()
        ElseIf e.KeyCode = Keys.Enter And IsTextBoxSelected = True And txtSearchBox.Text.Length > 0 Then
            BtnDoSearchAsync_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmSearch_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        DoActionAfterLoading()
    End Sub

    ''' <summary>
    ''' Called from the Shown handler: it focuses the search box, runs the called-mode auto-search,
    ''' clears AcceptButton and strips one key mapping from the grid.
    ''' </summary>
    Public Sub DoActionAfterLoading()
        Try
            txtSearchBox.Select()
            If Me.isCalled Then
                ' For example, with isCalled True and SearchedText "Ali", the box gets "Ali" and a
                ' search starts; whitespace-only text starts nothing.
                If Not String.IsNullOrWhiteSpace(Me.SearchedText) Then
                    txtSearchBox.Text = Me.SearchedText
                    BtnDoSearchAsync_Click(Nothing, Nothing)
                End If
            End If
            ' With no AcceptButton, Enter reaches the text box and grid KeyDown handlers instead
            ' of clicking a default button.
            Me.AcceptButton = Nothing
            ' Walks the mappings backwards so that removing an entry does not shift the indexes
            ' still to be visited; every mapping whose action code is 45 is removed.
            For i = Me.UltraGrid1.KeyActionMappings.Count - 1 To 0 Step -1
                Dim km As Infragistics.Win.KeyActionMappingBase = Me.UltraGrid1.KeyActionMappings(i)
                If CInt(km.ActionCode) = 45 Then
                    Me.UltraGrid1.KeyActionMappings.Remove(km)
                End If
            Next
            If Me.isCalled Then
                ' A second search starts only if the box no longer matches SearchedText. After the
                ' first block set it to "Ali", the box reads "Ali" and this block does nothing.
                If Not String.IsNullOrWhiteSpace(Me.SearchedText) AndAlso txtSearchBox.Text <> Me.SearchedText Then
                    txtSearchBox.Text = Me.SearchedText
                    BtnDoSearchAsync_Click(Nothing, Nothing)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox1_Leave(sender As Object, e As System.EventArgs) Handles txtSearchBox.Leave
        IsTextBoxSelected = False
    End Sub

    Private Sub TextBox1_LostFocus(sender As Object, e As System.EventArgs) Handles txtSearchBox.LostFocus
        IsTextBoxSelected = False
    End Sub

    ''' <summary>
    ''' Maps the combo index to SearchFor, which GetData turns into the server field name: 0
    ''' fullname, 1 username, 2 fullname_ar, 3 telephone, 4 primaryemail, 5 mobile, 6 nin. Any other
    ''' index leaves SearchFor unchanged.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Select Case ComboBox1.SelectedIndex
            Case 0
                SearchFor = SearchField.FullName
            Case 1
                SearchFor = SearchField.LoginID
            Case 2
                SearchFor = SearchField.ArabicName
            Case 3
                SearchFor = SearchField.Telephone
            Case 4
                SearchFor = SearchField.Email
            Case 5
                SearchFor = SearchField.Mobile
            Case 6
                SearchFor = SearchField.Nin
        End Select

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Lang = 1 Then
            ApplyLocale("ar-JO")
        End If
    End Sub

    ''' <summary>
    ''' BackgroundWorker version of GetData that builds the same form fields and headers and posts
    ''' to the same action. It reads and sets the controls directly and stores the decoded reply in
    ''' SearchResult for BKGetData_RunWorkerCompleted. Unlike GetData, its Catch shows no message.
    ''' </summary>
    Private Sub BKGetData_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BKGetData.DoWork
        Dim Result As String
        Dim vcol As NameValueCollection
        Dim vReturn As [Byte]()
        Try
            ' As in GetData, only "" and a single space are rejected.
            If txtSearchBox.Text = "" Or txtSearchBox.Text = " " Then
                MessageBox.Show(Me, "You must fill a string to search for it!", "CybenixTrader", MessageBoxButtons.OK)
                Exit Sub
            End If
            Using sa As New WebClient()
                vcol = New NameValueCollection()

                If Me.SearchForNINID = False Then
                    Select Case SearchFor
                        Case SearchField.FullName
                            vcol.Item("field") = "fullname"
                        Case SearchField.LoginID
                            vcol.Item("field") = "username"
                        Case SearchField.ArabicName
                            vcol.Item("field") = "fullname_ar"
                        Case SearchField.Email
                            vcol.Item("field") = "primaryemail"
                        Case SearchField.Mobile
                            vcol.Item("field") = "mobile"
                        Case SearchField.Telephone
                            vcol.Item("field") = "telephone"
                        Case SearchField.Nin
                            vcol.Item("field") = "nin"
                    End Select
                Else
                    vcol.Item("field") = "nin"
                End If
                If RBContains.Checked Then
                    vcol.Item("filterType") = "1"
                    vcol.Item("searchString") = txtSearchBox.Text
                ElseIf RBStartsWith.Checked Then
                    vcol.Item("filterType") = "2"
                    vcol.Item("searchString") = txtSearchBox.Text
                ElseIf RBEndsWith.Checked Then
                    vcol.Item("filterType") = "3"
                    vcol.Item("searchString") = txtSearchBox.Text
                ElseIf RBExactString.Checked Then
                    vcol.Item("filterType") = "4"
                    vcol.Item("searchString") = txtSearchBox.Text

                End If
                vcol("forceFilterType") = "1"
                If chkShowGroups.Checked Then
                    vcol.Add("hasGroup", "1")
                End If
                ' The spinner is shown and the button disabled just before the request is sent.
                ShowWaiting()
                BtnDoSearchAsync.Enabled = False
                vcol.Item("action") = "simpleSearchGeneralFrom"
                sa.Headers.Add(HttpRequestHeader.Cookie, "ui-tabs-1=0; PHPSESSID=" & NORVARELExtream.PHPSK)
                sa.Headers.Add(HttpRequestHeader.Accept, "application/json, text/javascript, */*")
                sa.Headers.Add(HttpRequestHeader.AcceptLanguage, "en-US,en;q=0.8,ar;q=0.6")

                sa.Headers.Add(HttpRequestHeader.AcceptEncoding, "gzip,deflate,sdch")
                sa.Headers.Add(HttpRequestHeader.Referer, ServerPath & "/brokers/user_lookup.php")
                sa.Headers.Add(HttpRequestHeader.ContentType, "application/x-www-form-urlencoded")
                sa.Headers.Add(HttpRequestHeader.UserAgent, "Mozilla/5.0 (Windows NT 6.3; WOW64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/36.0.1985.143 Safari/537.36")
                vReturn = sa.UploadValues(ServerPath & "/brokers/user_lookup_action.php", vcol)
                Dim vStream As Stream = New MemoryStream(vReturn)
                Try
                    ' Same decoding as GetData: the case-insensitive Content-Encoding test chooses
                    ' gzip, deflate or plain UTF-8.
                    If sa.ResponseHeaders("Content-Encoding") = "gzip" Then
                        Dim gzStream As Stream = New System.IO.Compression.GZipStream(vStream, System.IO.Compression.CompressionMode.Decompress)
                        Dim ouStream As New MemoryStream
                        Dim iSize As Integer = 2048
                        Dim buffer As Byte() = New Byte(2048) {}
                        Do
                            iSize = gzStream.Read(buffer, 0, iSize)
                            If iSize > 0 Then
                                ouStream.Write(buffer, 0, iSize)
                                Dim buff As String = System.Text.ASCIIEncoding.ASCII.GetString(buffer)
                                If buff Is Nothing Then
                                    buff = ""
                                End If
                            Else
                                iSize = 256
                                Exit Do
                            End If
                        Loop
                        ouStream.Seek(0, SeekOrigin.Begin)
                        Dim ttt As Stream = ouStream
                        Dim Reader1 As New StreamReader(ttt, System.Text.Encoding.UTF8)
                        Result = Reader1.ReadToEnd()
                        Reader1.Close()
                    ElseIf sa.ResponseHeaders("Content-Encoding") = "deflate" Then
                        Dim gzStream As Stream = New System.IO.Compression.DeflateStream(vStream, System.IO.Compression.CompressionMode.Decompress)
                        Dim ouStream As New MemoryStream
                        Dim iSize As Integer = 2048
                        Dim buffer As Byte() = New Byte(2048) {}
                        Do
                            iSize = gzStream.Read(buffer, 0, iSize)
                            If iSize > 0 Then
                                ouStream.Write(buffer, 0, iSize)
                                Dim buff As String = System.Text.ASCIIEncoding.ASCII.GetString(buffer)
                                If buff Is Nothing Then
                                    buff = ""
                                End If
                            Else
                                iSize = 256
                                Exit Do
                            End If
                        Loop
                        ouStream.Seek(0, SeekOrigin.Begin)
                        Dim ttt As Stream = ouStream
                        Dim Reader1 As New StreamReader(ttt, System.Text.Encoding.UTF8)
                        Result = Reader1.ReadToEnd()
                        Reader1.Close()
                    Else
                        Dim Reader1 As New StreamReader(vStream, System.Text.Encoding.UTF8)
                        Result = Reader1.ReadToEnd()
                        Reader1.Close()
                    End If
                Catch ex As Exception

                End Try
                ' SearchResult stays Nothing if decoding threw, and the length test below then
                ' sends control to the Catch.
                SearchResult = Result
            End Using
            If SearchResult.Length > 5 Then
                Exit Sub
            End If
        Catch ex As Exception
            HideWaiting()
            BtnDoSearchAsync.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Handles the RunWorkerCompleted event of the BKGetData control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.ComponentModel.RunWorkerCompletedEventArgs" /> instance containing the event data.</param>
    Private Sub BKGetData_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BKGetData.RunWorkerCompleted
        ' Repeats HandleData, FillGridWithResponseData, LocalizeGrid and FixGridAppearence inline.
        ' It does not suspend layout, so it needs no resume, and it has no called-mode shortcut
        ' beyond the single-row pick.
        Try
            ClearSearchResults()

            ' A Nothing list, caused by an unreadable or missing reply, restores the button and
            ' spinner and leaves the grid empty.
            Dim lst As List(Of User) = ParseSearchResponse(SearchResult)

            If IsNothing(lst) Then
                HideWaiting()
                BtnDoSearchAsync.Enabled = True
                Exit Sub
            End If

            Dim dt As New DataTable()
            dt.Columns.Add("UserID")
            dt.Columns.Add("LoginID")
            dt.Columns.Add("Full Name")
            dt.Columns.Add("Arabic Name")
            dt.Columns.Add("Telephone")
            dt.Columns.Add("Mobile")
            dt.Columns.Add("Fax")
            dt.Columns.Add("Email")
            dt.Columns.Add("Address")
            dt.Columns.Add("Associated Broker")
            dt.Columns.Add("ZipCode")
            dt.Columns.Add("Trading Status")
            dt.Columns.Add("Trader #")
            dt.Columns.Add("Group Name")
            For iii As Integer = 0 To lst.Count - 1
                dt.Rows.Add(lst(iii).UserID, lst(iii).LoginID, lst(iii).FullName, lst(iii).ArabicName, lst(iii).Telephone, lst(iii).Mobile, lst(iii).Fax, lst(iii).Email, lst(iii).Address, lst(iii).AssociatedBroker, lst(iii).ZipCode, lst(iii).TradingStatus, lst(iii).TraderNum, lst(iii).GroupName)
            Next

            Dim buffer As New MemoryStream()

            ' Same tmp.xml save-and-reload as in FillGridWithResponseData, so the user's column
            ' layout survives the rebinding.
            UltraGrid1.DisplayLayout.SaveAsXml(SetFolder & "tmp.xml")
            Dim oldHid As Boolean = UltraGrid1.DisplayLayout.Bands(0).Columns("ZIPCODE").Hidden
            UltraGrid1.DataSource = dt
            UltraGrid1.DisplayLayout.LoadFromXml(SetFolder & "tmp.xml")
            UltraGrid1.DisplayLayout.Bands(0).Columns("Full Name").MinWidth = 200
            UltraGrid1.DisplayLayout.Bands(0).Columns("Trader #").MinWidth = 150
            UltraGrid1.DisplayLayout.Bands(0).Override.CellClickAction = CellClickAction.RowSelect
            If Lang = 1 Then
                If Not Localized Then
                    UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "��� ��������"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "��� ������"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "����� ������"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Caption = "����� �������"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.Caption = "������"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(5).Header.Caption = "������ ������"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(6).Header.Caption = "����"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(7).Header.Caption = "������� ������"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(8).Header.Caption = "�������"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(9).Header.Caption = "���� ������"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(10).Header.Caption = "����� �������"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(11).Header.Caption = "������"
                    UltraGrid1.DisplayLayout.Bands(0).Columns(12).Header.Caption = "��� ������ �� �����"

                    UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Appearance.TextHAlign = HAlign.Center
                    UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextHAlign = HAlign.Center
                    UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Appearance.TextHAlign = HAlign.Center
                    UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Appearance.TextHAlign = HAlign.Center
                    UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.Appearance.TextHAlign = HAlign.Center
                    UltraGrid1.DisplayLayout.Bands(0).Columns(5).Header.Appearance.TextHAlign = HAlign.Center
                    UltraGrid1.DisplayLayout.Bands(0).Columns(6).Header.Appearance.TextHAlign = HAlign.Center
                    UltraGrid1.DisplayLayout.Bands(0).Columns(7).Header.Appearance.TextHAlign = HAlign.Center
                    UltraGrid1.DisplayLayout.Bands(0).Columns(8).Header.Appearance.TextHAlign = HAlign.Center
                    UltraGrid1.DisplayLayout.Bands(0).Columns(9).Header.Appearance.TextHAlign = HAlign.Center
                    UltraGrid1.DisplayLayout.Bands(0).Columns(10).Header.Appearance.TextHAlign = HAlign.Center
                    UltraGrid1.DisplayLayout.Bands(0).Columns(11).Header.Appearance.TextHAlign = HAlign.Center
                    UltraGrid1.DisplayLayout.Bands(0).Columns(12).Header.Appearance.TextHAlign = HAlign.Center
                    Localized = True
                End If
            End If

            HideWaiting()
            BtnDoSearchAsync.Enabled = True
            UltraGrid1.Focus()

            ' A one-row result is picked and the dialog closes; the styling below still runs on
            ' the closing form inside its own Try.
            If UltraGrid1.Rows.Count = 1 Then
                SelectResultAndColse()
            End If

            Try
                Dim appGreen As New Appearance()

                Dim appRed As New Appearance()
                appGreen.BackColor2 = Color.Transparent
                appGreen.BackGradientStyle = GradientStyle.Vertical
                appGreen.FontData.Bold = DefaultableBoolean.True
                appGreen.ForeColor = Color.Green
                appRed.BackColor2 = Color.Transparent
                appRed.BackGradientStyle = GradientStyle.Vertical
                appRed.FontData.Bold = DefaultableBoolean.True
                appRed.ForeColor = Color.Red
                ' Same value-based coloring as FixGridAppearence: "Active" is green and "Suspend"
                ' is red in column 11.
                Dim carco As New ConditionValueAppearance(
                    New ICondition() {New OperatorCondition(ConditionOperator.Contains, "Active", True, GetType(String)),
                                      New OperatorCondition(ConditionOperator.Contains, "Suspend", True, GetType(String))},
                    New Appearance() {appGreen, appRed})
                UltraGrid1.DisplayLayout.Bands(0).Columns(11).ValueBasedAppearance = carco
            Catch ex As Exception

            End Try
            UltraGrid1.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
        Catch ex As Exception
            BtnDoSearchAsync.Enabled = True
            HideWaiting()
        End Try
    End Sub
    ''' <summary>
    ''' Returns row 0's cell 0, which is the UserID column in the result table, as
    ''' lastselectedUserID and closes with OK. An empty grid throws inside the Try and leaves the
    ''' form open.
    ''' </summary>
    Private Sub SelectResultAndColse()
        Try
            lastselectedUserID = UltraGrid1.Rows(0).Cells(0).Value
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs work synchronously on the UI thread and blocks the caller until it finishes, so values
    ''' the delegate assigns are visible once the call returns. On the UI thread itself, the work
    ''' runs inline. The workers rely on the click handler awaiting, which leaves the UI thread free
    ''' to service these calls.
    ''' </summary>
    Private Sub RunOnUiThread(ByVal work As Action)
        If Me.InvokeRequired Then
            Me.Invoke(work)
        Else
            work()
        End If
    End Sub
    ''' <summary>
    ''' Binds an empty table with the same 14 columns in the same order, so the grid keeps its
    ''' headers while a search runs. It uses a synchronous Invoke, so the grid is empty before the
    ''' caller continues.
    ''' </summary>
    Private Sub ClearSearchResults()
        If UltraGrid1.InvokeRequired Then
            UltraGrid1.Invoke(New Action(AddressOf ClearSearchResults))
        Else
            Dim dt As New DataTable()
            dt.Columns.Add("UserID")
            dt.Columns.Add("LoginID")
            dt.Columns.Add("Full Name")
            dt.Columns.Add("Arabic Name")
            dt.Columns.Add("Telephone")
            dt.Columns.Add("Mobile")
            dt.Columns.Add("Fax")
            dt.Columns.Add("Email")
            dt.Columns.Add("Address")
            dt.Columns.Add("Associated Broker")
            dt.Columns.Add("ZipCode")
            dt.Columns.Add("Trading Status")
            dt.Columns.Add("Trader #")
            dt.Columns.Add("Group Name")
            UltraGrid1.DataSource = dt
            UltraGrid1.DataBind()
        End If
    End Sub
    ''' <summary>
    ''' Shows the spinner above the other controls and recenters it for the form's current size.
    ''' When called from a worker it posts itself with BeginInvoke and returns before the spinner
    ''' appears. Any exception is swallowed.
    ''' </summary>
    Private Sub ShowWaiting()
        Try
            If loadingCircle1.InvokeRequired Then
                loadingCircle1.BeginInvoke(New Action(AddressOf ShowWaiting))
            Else
                loadingCircle1.Active = True
                loadingCircle1.BringToFront()
                loadingCircle1.Show()
                Me.loadingCircle1.BackColor = Color.Transparent
                Me.loadingCircle1.InnerCircleRadius = 10
                Me.loadingCircle1.Location = New Point(Me.Width \ 2 - 25, Me.Height \ 2 - 25)
                Me.loadingCircle1.NumberSpoke = 17
                Me.loadingCircle1.OuterCircleRadius = 25
                Me.loadingCircle1.RotationSpeed = 95
                Me.loadingCircle1.SpokeThickness = 4
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Stops and hides the spinner; a worker caller returns before the hide actually happens.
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

    Private Sub ShowHideColumnsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowHideColumnsToolStripMenuItem.Click
        ' Columns the user hides or reorders here persist across searches through the tmp.xml
        ' layout round trip done when results are bound.
        UltraGrid1.ShowColumnChooser()
    End Sub

    Private Sub UltraGrid1_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid1.InitializeLayout

    End Sub
End Class
End Namespace
