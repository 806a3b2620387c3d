' Hosts an embedded browser inside an MDI parent and steers its navigation by URL substrings: some
' pages open in separate MDI child windows, some open a native chart form, some show a modal
' frmRef dialog, and some close the form or exit the application. ExWebBrowser_Navigating makes
' most of these decisions, ExWebBrowser_Navigated handles a loaded login page, and
' ExWebBrowser_NewWindowExtended decides what happens to pop-up windows. LastIntendedURL is shared
' between the two navigation handlers so a page can be reopened after the dialog. FindTab
' activates an existing sibling MDI child by caption, which keeps duplicate windows from opening.
' Option Compare Text makes every string = comparison here case-insensitive.
Option Compare Text

Namespace CYBENIX
Public Class WebBrowser
    Public CallerType As String
    ''' <summary>
    ''' URL of the most recent navigation attempt, overwritten at the start of every Navigating call
    ''' and used to return to a page after the frmRef dialog.
    ''' </summary>
    Public LastIntendedURL As String

    ''' <summary>
    ''' One NewsForm per browser form, rebuilt only after it has been disposed, so repeated news
    ''' pop-ups reuse the same window.
    ''' </summary>
    Dim c As New NewsForm
    ''' <summary>
    ''' Timer1 ticks counted since the loading indicator was last hidden by the timer.
    ''' </summary>
    Public count As Integer
    ''' <summary>
    ''' When a page finishes loading, this sets the shared Master.authinticatioOverFx flag and hides
    ''' the loading indicator. It then calls the resize handler directly; that handler ignores its
    ''' arguments, so passing Nothing is fine.
    ''' </summary>
    Private Sub ExWebBrowser_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles ExWebBrowser.DocumentCompleted
        Master.authinticatioOverFx = True
        Label1.Visible = False
        ProgressBar1.Visible = False
        WebBrowser_Resize(Nothing, Nothing)

    End Sub

    Private Sub ExWebBrowser_Navigated(sender As Object, e As WebBrowserNavigatedEventArgs) Handles ExWebBrowser.Navigated
        If InStr(1, e.Url.ToString, "console", CompareMethod.Text) > 0 Then
        End If
        If InStr(1, e.Url.ToString, "advanced_chart", CompareMethod.Text) > 0 Then
        End If
        If InStr(1, e.Url.ToString, "ticker_info.php", CompareMethod.Text) > 0 Then
        End If
        If InStr(1, e.Url.ToString, "changepassword", CompareMethod.Text) > 0 Then
        End If
        ' After a page containing login.php loads, the modal frmRef dialog runs first, and the
        ' browser then goes to the URL recorded by the latest Navigating call.
        If InStr(1, e.Url.ToString, "login.php", CompareMethod.Text) > 0 Then
            Dim frmR As New frmRef
            frmR.ShowDialog()
            ExWebBrowser.Navigate(LastIntendedURL)
        Else

        End If
    End Sub
    ''' <summary>
    ''' Runs before every navigation. It shows the loading indicator and lets Timer1 hide it later,
    ''' pins the form to the left edge, and then sends the URL through a chain of substring checks
    ''' that may cancel the navigation or route it elsewhere.
    ''' </summary>
    Private Sub ExWebBrowser_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles ExWebBrowser.Navigating
        Timer1.Enabled = True
        Label1.Visible = True
        ProgressBar1.Visible = True
        ' Keeps the earlier URL before it is overwritten so the index branch below can send the
        ' user back to the page they were on.
        Dim prevIntendedURL As String = LastIntendedURL
        LastIntendedURL = e.Url.ToString
        Me.Left = 0
        Me.Visible = True

        ' Compares only the last six characters, lower-cased, so a URL ending in "logout" in any
        ' case shuts down the whole application.
        If LCase(Strings.Right(e.Url.ToString, 6)) = "logout" Then
            e.Cancel = True
            Application.Exit()
        Else


            ' Only moves the form to the top edge; processing of the URL carries on below.
            If InStr(1, e.Url.ToString, "ticker_info.php", CompareMethod.Text) > 0 Then
                Me.Top = 0
            End If
            If InStr(1, e.Url.ToString, "javascript", CompareMethod.Text) > 0 Then
                ' Takes the text between the first "(" and the first ")". For
                ' "javascript:showChart(1234)", "(" is at 21 and ")" at 26, so Mid starts at 22
                ' with length 26-21-1 = 4, giving "1234". Math.Max keeps the length at 0 when ")"
                ' is missing, so the result is then an empty string.
                Dim mydata As String = Mid(e.Url.ToString, InStr(e.Url.ToString, "(", CompareMethod.Text) + 1, Math.Max(0, InStr(e.Url.ToString, ")", CompareMethod.Text) - InStr(e.Url.ToString, "(", CompareMethod.Text) - 1))
                Dim FrmChart As New Charting.frmMainChartWpf
                Dim rowsresult As Data.DataRow() = Nothing
                ' Doubling single quotes keeps a quote in the extracted text from breaking the
                ' DataTable filter expression.
                rowsresult = Master.ObjDsAll.DtSymbols.Select("TickerId = '" & Replace(mydata, "'", "''") & "'")
                ' The chart opens only when the ticker id matches a symbol row; column 1 of the
                ' first match becomes the symbol shown.
                If rowsresult.Length > 0 Then
                    FrmChart.tickId = mydata
                    FrmChart.symb = rowsresult(0)(1)
                    FrmChart.Tag = "Called"
                    FrmChart.MdiParent = Me.MdiParent
                    FrmChart.Show()
                End If
            Else
                ' Any URL containing "index" shows the dialog and is cancelled. The previous page
                ' is reopened unless it also contained "index", which keeps the browser from
                ' looping back to the same page. Control then falls through, so a URL ending in
                ' index.php also closes the form below.
                If InStr(1, e.Url.ToString, "index", CompareMethod.Text) > 0 Then
                    Dim frmR As New frmRef
                    frmR.ShowDialog()
                    If InStr(1, prevIntendedURL, "index", CompareMethod.Text) = 0 Then ExWebBrowser.Navigate(prevIntendedURL)
                    e.Cancel = True
                End If

                ' URLs ending in home.php or index.php close this form instead of loading.
                If LCase(Strings.Right(e.Url.ToString, 8)) = "home.php" Then
                    e.Cancel = True
                    Me.Close()
                Else
                    If LCase(Strings.Right(e.Url.ToString, 9)) = "index.php" Then
                        e.Cancel = True
                        Me.Close()
                    Else
                        ' Catches "logout" anywhere in the URL, not just at the end as checked
                        ' above.
                        If InStr(1, e.Url.ToString, "logout", CompareMethod.Text) > 0 Then
                            e.Cancel = True
                            Application.Exit()
                        Else
                            ' A login page shows the dialog and then closes this form rather than
                            ' loading the page.
                            If InStr(1, e.Url.ToString, "login.php", CompareMethod.Text) > 0 Then
                                Dim frmR As New frmRef
                                frmR.ShowDialog()
                                Me.Close()
                                e.Cancel = True
                            Else
                                ' This block and the four after it follow one pattern, and only in
                                ' the form captioned FX Workspace. If a tab with the target
                                ' caption exists, it is activated and the sub returns without
                                ' cancelling, so this form also loads the page. Otherwise a new
                                ' WebBrowser child opens at the page and the navigation here is
                                ' cancelled. The new form is not shown explicitly; its own
                                ' Navigating handler sets Visible to True.
                                If InStr(1, e.Url.ToString, "profilepreferences.php", CompareMethod.Text) > 0 Then
                                    If Me.Text = "FX Workspace" Then
                                        If FindTab("Personal Preferences") = True Then
                                            Exit Sub

                                        End If


                                        Dim FrmWeb As New WebBrowser
                                        FrmWeb.ExWebBrowser.Navigate2(Master.ServerPath & "/profilepreferences.php")
                                        FrmWeb.MdiParent = Me.MdiParent
                                        FrmWeb.Text = "Personal Preferences"
                                        e.Cancel = True
                                        Exit Sub
                                    End If
                                End If
                                If InStr(1, e.Url.ToString, "accounthistory.php", CompareMethod.Text) > 0 Then
                                    If Me.Text = "FX Workspace" Then
                                        If FindTab("Statement of Accounts") = True Then
                                            Exit Sub

                                        End If


                                        Dim FrmWeb As New WebBrowser
                                        FrmWeb.ExWebBrowser.Navigate2(Master.ServerPath & "/accounthistory.php")
                                        FrmWeb.MdiParent = Me.MdiParent
                                        FrmWeb.Text = "Statement of Accounts"
                                        e.Cancel = True
                                        Exit Sub
                                    End If
                                End If
                                If InStr(1, e.Url.ToString, "exchange.php", CompareMethod.Text) > 0 Then
                                    If Me.Text = "FX Workspace" Then
                                        If FindTab("Currency Exchange") = True Then
                                            Exit Sub

                                        End If


                                        Dim FrmWeb As New WebBrowser
                                        FrmWeb.ExWebBrowser.Navigate2(Master.ServerPath & "/exchange.php")
                                        FrmWeb.MdiParent = Me.MdiParent
                                        FrmWeb.Text = "Currency Exchange"
                                        e.Cancel = True
                                        Exit Sub
                                    End If
                                End If
                                If InStr(1, e.Url.ToString, "shares_movement.php", CompareMethod.Text) > 0 Then
                                    If Me.Text = "FX Workspace" Then
                                        If FindTab("Trading History") = True Then
                                            Exit Sub

                                        End If


                                        Dim FrmWeb As New WebBrowser
                                        FrmWeb.ExWebBrowser.Navigate2(Master.ServerPath & "/shares_movement.php")
                                        FrmWeb.MdiParent = Me.MdiParent
                                        FrmWeb.Text = "Trading History"
                                        e.Cancel = True
                                        Exit Sub
                                    End If
                                End If
                                If InStr(1, e.Url.ToString, "funding_history.php", CompareMethod.Text) > 0 Then
                                    If Me.Text = "FX Workspace" Then
                                        ' The caption carries a trailing space, and FindTab
                                        ' compares captions exactly, so this text must stay
                                        ' identical to the caption set below.
                                        If FindTab("Funding History ") = True Then
                                            Exit Sub

                                        End If


                                        Dim FrmWeb As New WebBrowser
                                        FrmWeb.ExWebBrowser.Navigate2(Master.ServerPath & "/funding_history.php")
                                        FrmWeb.MdiParent = Me.MdiParent
                                        FrmWeb.Text = "Funding History "
                                        e.Cancel = True
                                        Exit Sub
                                    End If
                                End If
                                ' The FindTab result is ignored; the call only brings an existing
                                ' watchlist tab to the front.
                                If InStr(1, e.Url.ToString, "orionauth_client.php", CompareMethod.Text) > 0 Or InStr(1, e.Url.ToString, "mm_home.php", CompareMethod.Text) > 0 Then

                                    If FindTab("My Web Watchlist") = True Then
                                    End If

                                    ' The token is the lower-cased, trimmed MD5 hash of a fixed
                                    ' prefix joined with the user id. The page request is
                                    ' cancelled and replaced with the auth URL carrying that user
                                    ' id and token.
                                    Dim _hashToCheck As String = Trim(ModAll.MD5Hash("YOUR_TOKEN_SALT" & CStr(Master.tmpUserID)))

                                    e.Cancel = True
                                    ExWebBrowser.Navigate2(PublicDiff.FX_Home & "/run/auth?group=1&userid=" & CStr(Master.tmpUserID) & "&token=" & _hashToCheck.ToLower)

                                Else
                                    ' A URL with an empty host, or any URL containing "blank", is
                                    ' cancelled but still recorded as the last intended URL.
                                    If e.Url.ToString = "http:///" Or InStr(1, e.Url.ToString, "blank", CompareMethod.Text) > 0 Then
                                        e.Cancel = True
                                        LastIntendedURL = e.Url.ToString
                                    Else
                                        ' Every other URL loads normally in this form.
                                        Me.Left = 0
                                        Me.Visible = True
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    Public Sub New()

        InitializeComponent()

    End Sub
    ''' <summary>
    ''' PAGEURL serves as the form's Name and Tag and as a page base name under /brokers/. For
    ''' example, PAGEURL "journal" with caption "General Journal Entry" opens
    ''' ServerPath/brokers/journal.php?intact=0, and "Inter Account Transfer" uses intact=1. Every
    ''' other caption opens the page without a query string.
    ''' </summary>
    Public Sub New(ByVal PAGEURL As String, ByVal FrmCaption As String)

        InitializeComponent()
        Me.Name = PAGEURL
        Me.Tag = PAGEURL
        Me.Text = FrmCaption
        Me.WebBrowserProgressBar.Text = FrmCaption
        If FrmCaption = "General Journal Entry" Then
            ExWebBrowser.Navigate2(Master.ServerPath & "/brokers/" & PAGEURL & ".php" & "?intact=0")
        ElseIf FrmCaption = "Inter Account Transfer" Then
            ExWebBrowser.Navigate2(Master.ServerPath & "/brokers/" & PAGEURL & ".php" & "?intact=1")
        ElseIf FrmCaption = "Asset Summary" Then
            ExWebBrowser.Navigate2(Master.ServerPath & "/brokers/" & PAGEURL & ".php")
        Else
            ExWebBrowser.Navigate2(Master.ServerPath & "/brokers/" & PAGEURL & ".php")
        End If
    End Sub
    ''' <summary>
    ''' Forms whose caption contains "FX" in any case get a browser sized to the MDI parent minus 24
    ''' pixels of height, inside an auto-scrolling panel. Other forms fill their own size. The FX
    ''' branch needs MdiParent to be set.
    ''' </summary>
    Private Sub WebBrowser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If InStr(Me.Text, "FX", CompareMethod.Text) > 0 Then
            Me.Panel1.AutoScroll = True
            ExWebBrowser.Size = New System.Drawing.Size(Me.MdiParent.Width, Me.MdiParent.Height - 24)
        Else
            Me.Panel1.AutoScroll = False
            ExWebBrowser.Size = New System.Drawing.Size(Me.Width, Me.Height)

        End If
    End Sub

    ''' <summary>
    ''' Uses the same sizing rule as Load so the browser stays fitted after every resize and after
    ''' each page load.
    ''' </summary>
    Private Sub WebBrowser_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        If InStr(Me.Text, "FX", CompareMethod.Text) > 0 Then
            Me.Panel1.AutoScroll = True
            ExWebBrowser.Size = New System.Drawing.Size(Me.MdiParent.Width, Me.MdiParent.Height - 24)
        Else
            Me.Panel1.AutoScroll = False
            ExWebBrowser.Size = New System.Drawing.Size(Me.Width, Me.Height)
        End If
    End Sub

    ''' <summary>
    ''' Decides the fate of each pop-up window. Most branches cancel it and open the content
    ''' somewhere in this application instead, pdf links are allowed to open, and anything unmatched
    ''' is shown in a modal window.
    ''' </summary>
    Private Sub ExWebBrowser_NewWindowExtended(sender As Object, e As exBrowser.WebBrowserNewWindowExtendedEventArgs) Handles ExWebBrowser.NewWindowExtended

        ExBrowser1.ScriptErrorsSuppressed = True
        If InStr(1, e.Url.ToString, "profilepreferences.php", CompareMethod.Text) > 0 Then
            If Me.Text = "FX Workspace" Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        ' Account history pop-ups and quote or quote-graph pop-ups are cancelled whatever the
        ' caption.
        If InStr(1, e.Url.ToString, "accounthistory.php", CompareMethod.Text) > 0 Then
            e.Cancel = True




        Else
            If InStr(1, e.Url.ToString, "quotesgraphs.php", CompareMethod.Text) > 0 Or InStr(1, e.Url.ToString, "quote.php", CompareMethod.Text) > 0 Then
                e.Cancel = True
            Else
                If InStr(1, e.Url.ToString, "exchange.php", CompareMethod.Text) > 0 Then
                    If Me.Text = "FX Workspace" Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
                If InStr(1, e.Url.ToString, "shares_movement.php", CompareMethod.Text) > 0 Then
                    If Me.Text = "FX Workspace" Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
                ' Setting Cancel to False explicitly lets pdf pop-ups open in their own window.
                If InStr(1, e.Url.ToString, "pdf", CompareMethod.Text) > 0 Then
                    e.Cancel = False
                Else
                    If InStr(1, e.Url.ToString, "funding_history.php", CompareMethod.Text) > 0 Then
                        If Me.Text = "FX Workspace" Then
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If
                    If InStr(1, e.Url.ToString, "orionauth_client.php", CompareMethod.Text) > 0 Then
                        e.Cancel = True
                    Else
                        ' The first InStr result is used directly as a truth value, so any nonzero
                        ' position counts as a match.
                        If InStr(1, e.Url.ToString, "ota", CompareMethod.Text) Or InStr(1, e.Url.ToString, "cs.html", CompareMethod.Text) > 0 Then
                            e.Cancel = True
                            ' A fixed-size modal FrmOutofMDI tagged 989 is shown at the top-left
                            ' first. Afterwards an existing FX Workspace tab is activated, or a
                            ' new one is opened at the auth URL.
                            Dim TransWrong As New FrmOutofMDI
                            TransWrong.Tag = 989
                            TransWrong.StartPosition = FormStartPosition.Manual
                            TransWrong.Location = New Point(0, 30)
                            TransWrong.Size = New Size(450, 75)
                            TransWrong.ShowDialog()
                            TransWrong.Dispose()
                            Dim _hashToCheck As String
                            If FindTab("FX Workspace") Then
                            Else
                                Dim FrmWeb As New WebBrowser
                                _hashToCheck = Trim(ModAll.MD5Hash("YOUR_TOKEN_SALT" & CStr(Master.tmpUserID)))
                                FrmWeb.ExWebBrowser.Navigate2(PublicDiff.FX_Home & "/run/auth?group=1&userid=" & CStr(Master.tmpUserID) & "&token=" & _hashToCheck.ToLower)
                                FrmWeb.MdiParent = Me.MdiParent
                                FrmWeb.Text = "FX Workspace"
                            End If
                        Else
                            ' The News window is activated if present and otherwise shown as an
                            ' MDI sibling; any failure only shows a message box. This browser then
                            ' goes to the auth URL, and FindTab runs again to bring News back to
                            ' the front.
                            If InStr(1, e.Url.ToString, "news", CompareMethod.Text) > 0 Then
                                Try
                                    If FindTab("News") Then
                                    Else
                                        If c.IsDisposed Then c = New NewsForm
                                        c.Text = "News"
                                        c.MdiParent = Me.MdiParent
                                        c.Show()
                                    End If
                                Catch ex As Exception
                                    MsgBox("Cannot load browser.", MsgBoxStyle.Exclamation, "Helix")
                                End Try
                                Dim _hashToCheck As String = Trim(ModAll.MD5Hash("YOUR_TOKEN_SALT" & CStr(Master.tmpUserID)))
                                ExWebBrowser.Navigate2(PublicDiff.FX_Home & "/run/auth?group=1&userid=" & CStr(Master.tmpUserID) & "&token=" & _hashToCheck.ToLower)
                                FindTab("News")
                                e.Cancel = True

                            Else
                                Dim web As New FrmOutofMDI
                                ' The window is 40% of the MDI parent in each dimension; for a
                                ' 1000x800 parent that is 400x320.
                                web.Size = New System.Drawing.Size(Me.MdiParent.Width * 0.4, Me.MdiParent.Height * 0.4)
                                web.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
                                web.webBrowser1.Navigate(e.Url)
                                web.ShowDialog()
                                web.Dispose()
                                e.Cancel = True
                                ' After the modal window closes, the originating browser reloads
                                ' its current URL. The call is late-bound because sender is typed
                                ' Object.
                                sender.Navigate(sender.Url.ToString)
                                e.Cancel = True
                            End If
                        End If

                    End If
                End If
            End If
        End If
    End Sub
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click

        ' Acts on the current selection in the loaded document.
        ExWebBrowser.Document.ExecCommand("Copy", False, DBNull.Value)
    End Sub
    Private Sub PastToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PastToolStripMenuItem.Click

        ExWebBrowser.Document.ExecCommand("Paste", False, DBNull.Value)
    End Sub


    ''' <summary>
    ''' Fallback for pages that never raise DocumentCompleted: on the fifth tick the indicator is
    ''' hidden, the timer stops and the counter starts again from zero.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        count += 1
        If count >= 5 Then
            Label1.Visible = False
            ProgressBar1.Visible = False
            Me.Timer1.Enabled = False
            count = 0
        End If
    End Sub
    ''' <summary>
    ''' Returns True and activates the first sibling MDI child whose caption matches, ignoring case
    ''' under Option Compare Text. It needs MdiParent to be set. The loop variable c hides the
    ''' NewsForm field of the same name.
    ''' </summary>
    Public Function FindTab(ByVal TabName As String) As Boolean
        For Each c As Form In MdiParent.MdiChildren
            If c.Text = TabName Then
                c.Activate()
                Return True
            End If
        Next
        Return False
    End Function
End Class
End Namespace
