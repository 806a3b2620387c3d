' Routes pop-up window requests from the embedded WebKit browser by matching substrings of the
' requested URL, so that each request opens a native form, an outside browser window or the system
' PDF handler instead of a new WebKit window. Ticker ids are read from the query string and
' resolved to symbols through TIDVSSymbol. Every branch that is taken sets e.Cancel.
Option Compare Text
Imports WebKit
Namespace CYBENIX
Public Class FrmWebKit
    Public myurl As String

    Private Sub ChangeLanguage(ByVal lang As String)
        ' RightToLeftLayout only mirrors the form while RightToLeft is Yes, so both are set.
        Me.RightToLeft = RightToLeft.Yes
        Me.RightToLeftLayout = True
    End Sub

    Private Sub FrmWebKit_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub WebKitBrowser1_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles WebKitBrowser1.Navigating

    End Sub

    Private Sub WebKitBrowser1_NewWindowRequest(sender As Object, e As NewWindowRequestEventArgs) Handles WebKitBrowser1.NewWindowRequest
        Dim frm1 As FrmOutofMDI
        If InStr(e.Url, "trade_console.php", CompareMethod.Binary) > 0 Then
            Dim frm As New frmConsol
            Dim sellbuy() As String
            Dim tickerid As String
            Dim tst() As String
            Dim str() As String
            Dim symid As String
            ' Takes the URL from "tickerId" onward. For "...trade_console.php?tickerId=42&type=1"
            ' this gives pairs "tickerId=42" and "type=1", so ticker 42 opens in buy mode. The
            ' mode must be the pair right after tickerId.
            tickerid = Mid(e.Url, InStr(e.Url, "tickerId", CompareMethod.Text))
            str = Split(tickerid, "&", , CompareMethod.Text)
            sellbuy = Split(str(0), "=", , CompareMethod.Text)
            tst = Split(str(1), "=", , CompareMethod.Text)
            ' CInt needs a numeric ticker id, or this throws.
            symid = TIDVSSymbol.Item(CInt(sellbuy(1)))
            frm.Tag = "Called"
            frm.CalledSymid = sellbuy(1)
            ' With Option Compare Text in effect, this comparison is case-insensitive, though a
            ' digit is unaffected.
            If tst(1) = "1" Then

                frm.setBuyMode()
            Else
                frm.setSellMode()

            End If


            frm.Show()
            e.Cancel = True
        ElseIf InStr(e.Url, "trade_console_bottom.php", CompareMethod.Binary) > 0 Then
            Dim frm As FrmOutofMDI
            frm = New FrmOutofMDI
            frm.webBrowser1.ScriptErrorsSuppressed = True
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.Size = New Size(1157, 267)

            frm.webBrowser1.Navigate(e.Url)
            frm.Show()
            ' The size is applied again after Show, so the window ends at 1157x267.
            frm.Size = New Size(1157, 267)
            e.Cancel = True
            Return

        ElseIf InStr(e.Url, ".pdf", CompareMethod.Binary) > 0 Then
            Dim pdfUri As Uri = Nothing
            ' Only absolute http or https links are opened. Other links are dropped, but the
            ' request is still cancelled.
            If Uri.TryCreate(e.Url.ToString, UriKind.Absolute, pdfUri) AndAlso
                (pdfUri.Scheme = Uri.UriSchemeHttp OrElse pdfUri.Scheme = Uri.UriSchemeHttps) Then
                Process.Start(pdfUri.AbsoluteUri)
            End If
            e.Cancel = True
            Return
        ElseIf InStr(e.Url, "client_market_depth.php", CompareMethod.Binary) > 0 Then
            Dim str() As String
            Dim str2() As String
            Dim symid As String
            Dim tickerid1() As String
            ' Stays at -1 when no selectedTab pair exists, which leads to the time-and-sales
            ' branch.
            Dim selectedTab As Int16 = -1
            str = Split(Mid(e.Url, InStr(e.Url, "client_market_depth.php", CompareMethod.Text)), "&", , CompareMethod.Text)
            For Each z As String In str
                If InStr(z, "selectedTab", CompareMethod.Binary) > 0 Then
                    Dim dddd() As String
                    dddd = Split(z, "=", , CompareMethod.Text)
                    ' Val gives 0 for non-numeric text, so "selectedTab=x" opens depth mode. If
                    ' several pairs appear, the last one wins.
                    selectedTab = CShort(Val(dddd(1)))

                End If
            Next

            ' The ticker is found from the first "tickerId" anywhere in the URL, not only after
            ' the page name.
            str2 = Split(Mid(e.Url, InStr(e.Url, "tickerId", CompareMethod.Text)), "&", , CompareMethod.Text)
            tickerid1 = Split(str2(0), "=", , CompareMethod.Text)
            symid = TIDVSSymbol.Item(CInt(tickerid1(1)))
            ' Only 0 selects depth. Any other value, including a missing one, selects time and
            ' sales.
            If selectedTab = 0 Then
                Dim frmQ As New frmFullQutes(frmFullQutes.WindowMode.Depth)
                frmQ.outCalled = True
                frmQ.SelectedSymbol = symid
                frmQ.SelectedTicker = tickerid1(1)
                frmQ.Show()
                e.Cancel = True
            Else
                Dim frmQ As New frmFullQutes(frmFullQutes.WindowMode.TimeSales)
                frmQ.outCalled = True
                frmQ.SelectedSymbol = symid
                frmQ.SelectedTicker = tickerid1(1)
                frmQ.Show()
                e.Cancel = True
            End If


        ElseIf InStr(e.Url, "advanced_chart.php", CompareMethod.Binary) > 0 Then
            Dim str() As String
            Dim str2() As String
            Dim symid As String
            str = Split(Mid(e.Url, InStr(e.Url, "tickerId", CompareMethod.Text)), "&", , CompareMethod.Text)
            str2 = Split(str(0), "=", , CompareMethod.Text)
            symid = TIDVSSymbol.Item(CInt(str2(1)))


            frm.CallChart(str2(1), symid)


            e.Cancel = True
        Else

            ' Any other URL opens centred in a separate browser window with script errors
            ' suppressed.
            frm1 = New FrmOutofMDI
            frm1.webBrowser1.ScriptErrorsSuppressed = True
            frm1.StartPosition = FormStartPosition.CenterScreen
            frm1.webBrowser1.Navigate(e.Url)

            frm1.Show()

            e.Cancel = True
        End If

    End Sub


End Class
End Namespace
