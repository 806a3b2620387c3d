' StartNews sets the loading flag and reads the feed list on a background task, fetching each URL
' through Master.GetHTMLPage2 and parsing it with ReadHeadlines. The collected headlines go back
' to the UI thread through BeginInvoke. There, ShowHeadlines clears the flag, swaps in the new
' Headlines list and restarts the scroll. The label text and the click handler both read
' Headlines, and they must join and measure the titles with the same separator so that a click
' maps to the right story.
Imports System.Xml

Namespace CYBENIX
''' <summary>
''' The docked news bar: the headlines of the feeds listed in NewsFeed.ini (one "URL,heading" a
''' line, as NewsForm reads it) scroll across the bar; clicking shows the headline's story in the
''' browser. StartNews reads the feeds in the background and starts the scroll.
''' </summary>
Public Class NewsBar
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents lblNews As New Label
    ''' <summary>
    ''' Each tick moves the label 2 pixels, so at 40 ms a tick it scrolls about 50 pixels a second.
    ''' </summary>
    Private WithEvents ScrollTimer As New Timer With {.Interval = 40}
    Private Headlines As New List(Of KeyValuePair(Of String, String))
    ''' <summary>
    ''' Set while a load runs, so a second StartNews call is ignored; ShowHeadlines clears it, or
    ''' the Catch does when BeginInvoke fails.
    ''' </summary>
    Private loading As Boolean = False

    Public Sub New()
        Height = 24
        BackColor = Color.Black
        lblNews.AutoSize = True
        lblNews.ForeColor = Color.White
        lblNews.Font = New Font("Arial", 10, FontStyle.Bold)
        lblNews.Cursor = Cursors.Hand
        lblNews.Top = 3
        Controls.Add(lblNews)
    End Sub

    ''' <summary>Headlines (title, link) of one RSS document, in feed order.</summary>
    Public Shared Function ReadHeadlines(ByVal rss As String) As List(Of KeyValuePair(Of String, String))
        Dim list As New List(Of KeyValuePair(Of String, String))
        ' With no resolver, references to external DTDs or entities in a feed are not fetched.
        Dim doc As New XmlDocument With {.XmlResolver = Nothing}
        doc.LoadXml(rss)
        For Each item As XmlNode In doc.SelectNodes("//item")
            Dim title As XmlNode = item.SelectSingleNode("title")
            Dim link As XmlNode = item.SelectSingleNode("link")
            If title IsNot Nothing AndAlso title.InnerText.Trim <> "" Then
                list.Add(New KeyValuePair(Of String, String)(title.InnerText.Trim, If(link Is Nothing, "", link.InnerText.Trim)))
            End If
        Next
        Return list
    End Function

    Public Sub StartNews()
        If loading Then Exit Sub
        loading = True
        Task.Factory.StartNew(Sub()
                                  Dim found As New List(Of KeyValuePair(Of String, String))
                                  Try
                                      For Each line As String In IO.File.ReadAllLines("NewsFeed.ini", System.Text.Encoding.UTF8)
                                          If line.Trim = "" Then Continue For
                                          Try
                                              ' Only the text before the first comma is the URL; a
                                              ' feed that fails to load or parse is skipped, and
                                              ' the rest are still read.
                                              found.AddRange(ReadHeadlines(Master.GetHTMLPage2(line.Split(","c)(0), System.Text.Encoding.UTF8)))
                                          Catch ex As Exception
                                          End Try
                                      Next
                                  Catch ex As Exception
                                  End Try
                                  Try
                                      BeginInvoke(New Action(Of List(Of KeyValuePair(Of String, String)))(AddressOf ShowHeadlines), found)
                                  Catch ex As Exception
                                      ' BeginInvoke throws if the control has no window handle, so
                                      ' the flag is reset here to let a later StartNews try again.
                                      loading = False
                                  End Try
                              End Sub)
    End Sub

    Private Sub ShowHeadlines(ByVal found As List(Of KeyValuePair(Of String, String)))
        loading = False
        ' An empty result leaves the previous headlines scrolling.
        If found.Count = 0 Then Exit Sub
        Headlines = found
        lblNews.Text = String.Join("     |     ", found.Select(Function(h) h.Key))
        lblNews.Left = Width
        ScrollTimer.Start()
    End Sub

    Private Sub ScrollTimer_Tick(sender As Object, e As EventArgs) Handles ScrollTimer.Tick
        lblNews.Left -= 2
        ' Once the label has wholly passed the left edge, it starts again at the right edge.
        If lblNews.Right < 0 Then lblNews.Left = Width
    End Sub

    Private Sub lblNews_MouseClick(sender As Object, e As MouseEventArgs) Handles lblNews.MouseClick
        ' The headline under the pointer, found from where its text starts on the label.
        Dim x As Integer = 0
        Using g As Graphics = lblNews.CreateGraphics()
            For Each h In Headlines
                Dim w As Integer = TextRenderer.MeasureText(g, h.Key & "     |     ", lblNews.Font).Width
                ' e.X is relative to the label, so the scroll offset needs no correction; a click
                ' past the last headline opens nothing.
                If e.X < x + w Then
                    If h.Value <> "" Then
                        Try
                            Process.Start(h.Value)
                        Catch ex As Exception
                        End Try
                    End If
                    Exit Sub
                End If
                x += w
            Next
        End Using
    End Sub
End Class
End Namespace
