' Shows a ticker's symbol-information web page in an embedded browser and routes pop-up requests
' from it. When the form is shown, Tid is mapped through Master to a symbol and market for the
' title. The page is loaded from the client or broker path depending on Master.UserType. Chart
' links in pop-ups are parsed for tickerId and symbol, handed to Master.frm.CallChart, and the
' form closes. Any other pop-up URL is loaded in place. PDF pop-ups raised through svd are saved
' via frmDownloader2, and every navigation event hides PictureBox1.
Option Compare Text

Imports SHDocVw
Imports System.Net

Namespace CYBENIX
Public Class frmFinanicalInfo
    Public Tid As String
    Private Sub frmFinanicalInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Size = New Size(1040, 462)
    End Sub
    Private WithEvents svd As SHDocVw.WebBrowser

    Private WithEvents WC As New System.Net.WebClient
    Private Sub svd_NavigateComplete2(ByVal pDisp As Object, ByRef URL As Object)
        WebBrowser1_Navigated(Nothing, Nothing)
    End Sub
    Private Sub svd_NewWindow3(ByRef ppDisp As Object, ByRef Cancel As Boolean, _
ByVal dwFlags As UInteger, ByVal bstrUrlContext As [String], ByVal bstrUrl As [String])
        ' Cancelling first means no separate browser window opens, whatever the branch below does.
        Cancel = True

        Try
            ' Text comparison makes ".PDF" match as well as ".pdf".
            If InStr(bstrUrl, ".pdf", CompareMethod.Text) <> 0 Then
                Dim tokens As String() = bstrUrl.ToString().Split("/")
                ' The last path segment becomes the suggested name, e.g. ".../reports/q1.pdf"
                ' gives "q1.pdf".
                Dim filename As String = tokens(tokens.Length - 1)
                Dim f_rpt As New SaveFileDialog
                f_rpt.FileName = filename
                f_rpt.Filter = "PDF files (*.pdf)|*.pdf|All files (*.*)|*.*"
                If f_rpt.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim f_name = f_rpt.FileName
                    With New frmDownloader2
                        .FileName = f_name
                        .DownloadUrl = bstrUrl
                        .Show()
                    End With

                    WebBrowser1_Navigated(Nothing, Nothing)
                Else
                    Exit Sub
                End If
            Else

                Dim ifrm As New frmFinanicalInfo
                ifrm.StartPosition = FormStartPosition.CenterScreen
                ifrm.WebBrowser1.ScriptErrorsSuppressed = True
            End If
        Catch ex As Exception

        Finally
            ' Finally also runs on the Exit Sub above, so the picture box is hidden even when the
            ' save dialog is cancelled.
            PictureBox1.Visible = False
        End Try

        PictureBox1.Visible = False
    End Sub
    Private Sub svd_NewWindow2(ByRef ppDisp As Object, ByRef Cancel As Boolean)

    End Sub

    Private Sub frmFinanicalInfo_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Tid is compared numerically here, so a Tid of "0" leaves the form blank.
        If Tid = 0 Then
            Exit Sub
        End If
        Dim symbol As String
        Dim MKT As String
        symbol = Master.TIDVSSymbol(Tid)
        MKT = Master.TidVsMKT(Tid)
        Me.Text = "Symbol Info " & symbol & "@" & MKT
        ' Option Compare Text makes this match "Client" or "CLIENT" too.
        If Master.UserType = "client" Then
            WebBrowser1.Navigate(Master.ServerPath & "/clients/full_symbol_info.php?tickerId=" & Tid & "&displayMenu=0&displayHeader=0&displaySpace=0&displayBreadCrumbs=0&displayCommands=0")
        Else
            ' Only the broker page shows script errors.
            WebBrowser1.ScriptErrorsSuppressed = False
            WebBrowser1.Navigate(Master.ServerPath & "/brokers/full_symbol_info.php?tickerId=" & Tid & "&displayMenu=0&displayHeader=0&displaySpace=0&displayBreadCrumbs=0&displayCommands=0")
        End If

    End Sub


    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        If UltraProgressBar1.Visible = True Then
            ' The bar climbs to 97 and then restarts at 1, looping while it is visible.
            If UltraProgressBar1.Value < 97 Then
                UltraProgressBar1.Value += 1
            Else
                UltraProgressBar1.Value = 1
            End If
        End If

    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

    End Sub

    Private Sub WebBrowser1_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles WebBrowser1.Navigated
        PictureBox1.Visible = False
    End Sub

    Private Sub WebBrowser1_Navigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating
        PictureBox1.Visible = False
    End Sub

    Private Sub WebBrowser1_NewWindowExtended(ByVal sender As Object, ByVal e As CYBENIX.exBrowser.WebBrowserNewWindowExtendedEventArgs) Handles WebBrowser1.NewWindowExtended

        ' The page name is matched case-sensitively, while the parameter names below are matched
        ' ignoring case.
        If InStr(e.Url, "advanced_chart.php", CompareMethod.Binary) > 0 Then
            Dim str As Object = "tickerId="
            ' For "advanced_chart.php?tickerId=42&symbol=ABC", asgn moves past "tickerId=" and Mid
            ' takes the text up to "&", giving "42". Without an "&", it takes the rest of the URL.
            ' A missing parameter leaves its variable Nothing when CallChart is called.
            Dim asgn As Integer = InStr(1, e.Url, str, CompareMethod.Text)
            Dim ampr As Integer
            Dim chartTid As String
            Dim tsymbol As String
            If asgn > 0 Then
                asgn = asgn + Len(str)
                ampr = InStr(asgn, e.Url, "&")
                If ampr = 0 Then ampr = Len(e.Url) + 1
                chartTid = Mid(e.Url, asgn, ampr - asgn)
            End If
            str = "symbol="
            asgn = InStr(1, e.Url, str, CompareMethod.Text)
            If asgn > 0 Then
                asgn = asgn + Len(str)
                ampr = InStr(asgn, e.Url, "&")
                If ampr = 0 Then ampr = Len(e.Url) + 1
                tsymbol = Mid(e.Url, asgn, ampr - asgn)
            End If
            Master.frm.CallChart(chartTid, tsymbol)
            e.Cancel = True
            Me.Close()
        Else
            e.Cancel = True
            ' Non-chart pop-ups replace the current page instead of opening a window.
            WebBrowser1.Navigate(e.Url)
        End If

    End Sub

End Class
End Namespace
