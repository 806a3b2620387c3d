' Builds a collapsible HTML news page from the feeds listed in NewsFeed.ini and shows it in
' NewsExBrowser. GetNewsFeed runs on Load and on the refresh button. It rebuilds the page only
' when Master.FeedChange is 1, fetching each feed, saving it to News.xml, reading it back into
' NewsDs and appending one toggle entry per item before writing News.html. After the first
' navigation, the Navigating handler cancels every later navigation in NewsExBrowser and sends it
' to NewsExBrowser2. NewsExBrowser2's navigation events show and hide the progress bar. Option
' Compare Text makes = and <> ignore case, so NavType "refresh" also matches "Refresh".
Option Compare Text
Imports System.IO
Imports System.Xml

Namespace CYBENIX
Public Class NewsForm
    ''' <summary>
    ''' Backing field for View_Me, shared by every caller of that property.
    ''' </summary>
    Public Shared x As NewsForm
    Public NewsMsgFrm As MsgFrm
    ''' <summary>
    ''' Stays 0 only until the first Navigating event, which is the only navigation NewsExBrowser
    ''' performs itself.
    ''' </summary>
    Public FirstTime As Integer = 0
    Public LastIntendedURL As String = ""
    Public MyURI As String = ""
    Public Response As String
    Public HTMLPage As String = ""
    Public counter As Integer = 0
    ''' <summary>
    ''' Starts at 1, so the first entry gets the ids news_1 and img_news_1.
    ''' </summary>
    Public DivCounter As Integer = 1
    Public NewsLink As String = ""
    Public NewsImage As String = ""
    Public NewsTitle As String = ""
    Public NewsPublishDate As String = ""
    Public NewsDescription As String = ""
    Public foundIndex As Integer = 0
    ''' <summary>
    ''' Creates a new form when none exists or the last one was disposed, so reopening after a close
    ''' yields a fresh instance rather than a disposed one.
    ''' </summary>
    Public Shared Property View_Me() As NewsForm
        Get
            If x Is Nothing OrElse x.IsDisposed Then
                x = New NewsForm
            End If
            Return x
        End Get
        Set(ByVal value As NewsForm)
            x = value
        End Set
    End Property
    ''' <summary>
    ''' Resets all per-build fields first so nothing from a previous run leaks into the new page.
    ''' NavType only affects the final Refresh branch.
    ''' </summary>
    Private Sub GetNewsFeed(ByVal NavType As String)
        MyURI = ""
        Response = ""
        HTMLPage = ""
        counter = 0
        DivCounter = 1
        NewsLink = ""
        NewsImage = ""
        NewsTitle = ""
        NewsPublishDate = ""
        NewsDescription = ""
        foundIndex = 0
        ' With any other value no page is built, and whatever News.html already exists is shown.
        If Master.FeedChange = 1 Then
            HTMLPage = "<html><head><meta http-equiv='Content-Type' content='text/html; charset='UTF-8' /><title>News</title>"
            HTMLPage &= ("<style type='text/css'> .style1 {font-family: Arial; color: #FFFFFF; font-size:10px; font-weight: bold;}")
            HTMLPage &= ".style2 {color: #0000A0;font-family: Arial; font-size:10px; font-weight: bold;}"
            HTMLPage &= ".style3 {color: #804000;font-weight: bold;font-family: Arial;font-size:14px}"
            HTMLPage &= ".style4 {font-family: Arial;" & vbTab & "font-weight: bold;" & vbTab & "color: #FF0000;" & vbTab & "font-size:18px}</style>"
            ' news_switch collapses the previously opened item and expands the clicked one, or
            ' collapses the clicked one if it is already open. The ids it builds ('news_' + n)
            ' must match the divs emitted per item.
            HTMLPage &= ("<script>" & vbCrLf)
            HTMLPage &= (vbTab & "var old_div_id;" & vbCrLf)
            HTMLPage &= (vbTab & "function news_switch(div_id) {" & vbCrLf)
            HTMLPage &= (vbTab & vbTab & "div_el = document.getElementById('news_' + div_id);" & vbCrLf)
            HTMLPage &= (vbTab & vbTab & "if (old_div_id == null) old_div_id = div_id;" & vbCrLf)
            HTMLPage &= (vbTab & vbTab & vbTab & "if (div_el.style.display == 'none') {" & vbCrLf)
            HTMLPage &= (vbTab & vbTab & vbTab & vbTab & "news_collapse(old_div_id)" & vbCrLf)
            HTMLPage &= (vbTab & vbTab & vbTab & vbTab & "news_expand(div_id);" & vbCrLf)
            HTMLPage &= (vbTab & vbTab & vbTab & "}" & vbCrLf)
            HTMLPage &= (vbTab & vbTab & vbTab & "else {" & vbCrLf)
            HTMLPage &= (vbTab & vbTab & vbTab & vbTab & "news_collapse(div_id);" & vbCrLf)
            HTMLPage &= (vbTab & vbTab & vbTab & "}" & vbCrLf)
            HTMLPage &= (vbTab & vbTab & "old_div_id = div_id;" & vbCrLf)
            HTMLPage &= (vbTab & "}" & vbCrLf)
            HTMLPage &= (vbCrLf & vbCrLf)
            HTMLPage &= (vbTab & "function news_collapse(div_id) {" & vbCrLf)
            HTMLPage &= (vbTab & vbTab & "div_el = document.getElementById('news_' + div_id);" & vbCrLf)
            HTMLPage &= (vbTab & vbTab & "exp_img =document.getElementById('img_news_' + div_id);" & vbCrLf)
            HTMLPage &= (vbTab & vbTab & "div_el.style.display = 'none';" & vbCrLf)
            HTMLPage &= (vbTab & vbTab & "exp_img.src = 'plus.gif';" & vbCrLf)
            HTMLPage &= (vbTab & "}" & vbCrLf)
            HTMLPage &= (vbCrLf & vbCrLf)
            HTMLPage &= (vbTab & "function news_expand(div_id) {" & vbCrLf)
            HTMLPage &= (vbTab & vbTab & "div_el = document.getElementById('news_' + div_id);" & vbCrLf)
            HTMLPage &= (vbTab & vbTab & "exp_img =document.getElementById('img_news_' + div_id);" & vbCrLf)
            HTMLPage &= (vbTab & vbTab & "div_el.style.display = '';" & vbCrLf)
            HTMLPage &= (vbTab & vbTab & "exp_img.src = 'minus.gif';" & vbCrLf)
            HTMLPage &= (vbTab & "}" & vbCrLf)
            HTMLPage &= (vbCrLf & vbCrLf)
            HTMLPage &= ("</script>" & vbCrLf & vbCrLf)
            HTMLPage &= ("<body style=""font-family: Arial; font-size: 12px; font-weight: bold"">")
            ' Each non-empty line must hold a URI and a heading separated by a comma. Fields after
            ' the second are ignored, so "uri,World,x" gives the heading "World", and a line with
            ' no comma throws at MyArray(1).
            Using MyIniFile As New StreamReader("NewsFeed.ini", System.Text.Encoding.UTF8)
            Do While Not MyIniFile.EndOfStream
                Dim NewInput As String = MyIniFile.ReadLine
                If NewInput <> "" Then
                    Dim MyArray() As String = NewInput.Split(","c)
                    MyURI = MyArray(0)
                    Response = Master.GetHTMLPage2(MyURI, System.Text.Encoding.UTF8, False, "", 0, "", "", "")

                    ' News.xml is overwritten for every feed, so after the loop it holds only the
                    ' last feed.
                    File.WriteAllText("News.xml", Response, System.Text.Encoding.UTF8)

                    HTMLPage &= ("<p class='style4' align='center'>" & MyArray(1) & "</p>")

                    ' Clear removes the previous feed's rows but keeps the table schema that
                    ' ReadXml inferred.
                    NewsDs.Clear()
                    Dim NewsReaderSettings As New XmlReaderSettings()
                    ' DTDs are ignored and no resolver is set, so ReadXml never fetches external
                    ' entities.
                    NewsReaderSettings.DtdProcessing = DtdProcessing.Ignore
                    NewsReaderSettings.XmlResolver = Nothing
                    Using NewsReader As XmlReader = XmlReader.Create("News.xml", NewsReaderSettings)
                        NewsDs.ReadXml(NewsReader)
                    End Using
                    ' Items are read from the fourth table of the inferred set, and a feed
                    ' producing fewer than four tables throws here.
                    For counter = 0 To NewsDs.Tables.Item(3).Rows.Count - 1
                        Try
                            ' Each field has its own Try, so a missing column or a DBNull value
                            ' that will not cast to String only blanks that field. The image falls
                            ' back to NONews.jpg in the startup folder.
                            NewsLink = NewsDs.Tables.Item(3).Rows(counter).Item("link") 'news link
                        Catch ex As Exception
                            NewsLink = ""
                        End Try
                        Try
                            NewsImage = NewsDs.Tables.Item(3).Rows(counter).Item("image") 'news image
                        Catch ex As Exception
                            NewsImage = Application.StartupPath & "/NONews.jpg"
                        End Try
                        Try
                            NewsTitle = NewsDs.Tables.Item(3).Rows(counter).Item("title") 'news title
                        Catch ex As Exception
                            NewsTitle = ""
                        End Try
                        Try
                            ' The DataColumnCollection lookup falls back to a case-insensitive
                            ' match, so a "pubDate" column is still found.
                            NewsPublishDate = NewsDs.Tables.Item(3).Rows(counter).Item("pubdate") 'news publish date
                        Catch ex As Exception
                            NewsPublishDate = ""
                        End Try
                        Try
                            NewsDescription = NewsDs.Tables.Item(3).Rows(counter).Item("description") 'news description
                        Catch ex As Exception
                            NewsDescription = ""
                        End Try
                        ' The empty href plus "return false" makes a click only toggle the entry
                        ' instead of navigating.
                        HTMLPage &= ("<br><a href='' onClick='news_switch(" & DivCounter & "); return false;'>")
                        HTMLPage &= ("<img id='img_news_" & DivCounter & "' src='plus.gif' border=0 /><font style='style1'>" & System.Net.WebUtility.HtmlEncode(NewsTitle) & "</font></a><br>")
                        HTMLPage &= ("<font color=gray style='font-size: 10px;'>" & System.Net.WebUtility.HtmlEncode(NewsPublishDate) & "</font>")
                        ' DivCounter is not reset between feeds, so ids stay unique across the
                        ' page: three items in the first feed take 1-3 and the next feed starts at
                        ' 4.
                        HTMLPage &= ("<br><div id='news_" & DivCounter & "' style='display:none'><a href='" & FeedLinkHref(NewsLink) & "'><font class='Text'>" & System.Net.WebUtility.HtmlEncode(NewsDescription) & "</font><a></div>")
                        ' Cleared after each item so a later item with a missing field gets its
                        ' catch default instead of an earlier value.
                        NewsLink = ""
                        NewsImage = ""
                        NewsTitle = ""
                        NewsPublishDate = ""
                        NewsDescription = ""
                        foundIndex = 0
                        DivCounter += 1
                    Next
                End If
                ' Appended once per ini line, blank lines included.
                HTMLPage &= ("<br><hr color='white' align='center' style='border:thin' size='5'>")
            Loop
            MyIniFile.Close()
            End Using
            HTMLPage &= ("</body></html>")

            File.WriteAllText("News.html", HTMLPage, System.Text.Encoding.UTF8)
        End If
        ' Runs whether or not the page was rebuilt.
        NewsExBrowser.Navigate2("File://" & Application.StartupPath & "/News.html")

        If NavType = "Refresh" Then
            ' String.Equals compares ordinally and ignores Option Compare Text, so a difference
            ' only in case counts as a different URL.
            If NewsExBrowser.CurrentURL.Equals("File://" & Application.StartupPath & "/BlankNews.html") Then
                Exit Sub
            Else
                NewsExBrowser.Navigate2("File://" & Application.StartupPath & "/BlankNews.html")
            End If
        End If
    End Sub

    Private Shared Function FeedLinkHref(ByVal link As String) As String
        Dim target As Uri = Nothing
        If Uri.TryCreate(link, UriKind.Absolute, target) AndAlso (target.Scheme = Uri.UriSchemeHttp OrElse target.Scheme = Uri.UriSchemeHttps) Then
            Return System.Net.WebUtility.HtmlEncode(link)
        End If
        Return ""
    End Function

    Private Sub NewsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetNewsFeed("Load")
    End Sub

    ''' <summary>
    ''' The first navigation is allowed. Every later one is cancelled, recorded in LastIntendedURL
    ''' and opened in NewsExBrowser2 instead.
    ''' </summary>
    Private Sub NewsExBrowser_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles NewsExBrowser.Navigating
        e.Cancel = False
        If FirstTime = 1 Then
            e.Cancel = True
            LastIntendedURL = e.Url.ToString
            NewsExBrowser2.Navigate2(LastIntendedURL)
        End If
        FirstTime = 1
    End Sub
    Private Sub UltraButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewsRefreshButton.Click
        ' Reloads the current document before GetNewsFeed rebuilds and navigates.
        NewsExBrowser.Refresh()
        GetNewsFeed("Refresh")
    End Sub
    Private Sub NewsExBrowser2_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles NewsExBrowser2.DocumentCompleted
        ' Hides the progress bar that the Navigating handler below shows.
        NewsProgressBar.Visible = False
    End Sub

    Private Sub NewsExBrowser2_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles NewsExBrowser2.Navigating
        NewsProgressBar.Visible = True
    End Sub
End Class
End Namespace
