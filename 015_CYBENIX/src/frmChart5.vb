Option Compare Text

Imports System.ComponentModel

Namespace CYBENIX
Public Class frmChart5

    Private ChartUrl As String

    Dim count As Integer = 0
    Public Sub GetChart(Url As String)

        ' When called off the form's thread, this re-posts itself asynchronously, so ChartUrl is
        ' set and the worker is started on the form's thread. A second call while the worker is
        ' still busy makes RunWorkerAsync throw.
        If WebBrowser1.InvokeRequired Then
            BeginInvoke(New Action(Of String)(AddressOf GetChart), Url)
        Else
            ChartUrl = Url
            BKGetChart.RunWorkerAsync()
        End If
    End Sub

    Private Sub BKGetChart_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BKGetChart.DoWork
        Try
            ' The browser control belongs to the form's thread, so the navigation is invoked
            ' there, and the worker thread waits until it returns.
            Me.Invoke(New MethodInvoker(Sub() WebBrowser1.Navigate(ChartUrl)))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    Private Sub webBrowser1_StartNewWindow(sender As Object, e As ExtendedWebBrowser2.BrowserExtendedNavigatingEventArgs) Handles WebBrowser1.StartNewWindow

        If InStr(e.Url.AbsoluteUri, "trade://", CompareMethod.Binary) > 0 Then
            Dim Local As String = e.Url.AbsoluteUri
            Dim strSplit() As String = Local.Split("/")
            Dim strSplitRoot As String = strSplit(2)

            Dim strTrade() As String = strSplitRoot.Split("_")
            If strTrade(0).ToUpper = "B" Then
                If frm.TLConsoleTypeOptions.Checked Then
                Else
                End If
                If TIDVSSymbol.ContainsKey(strTrade(1)) Then
                    frm.ChartWantToBuy(strTrade(1), TIDVSSymbol(strTrade(1)).ToString) 'Get symbol
                End If
            Else
                If TIDVSSymbol.ContainsKey(strTrade(1)) Then
                    frm.ChartWantToSell(strTrade(1), TIDVSSymbol(strTrade(1)).ToString)
                End If

            End If
            ' Every branch cancels the request, so no new browser window ever opens.
            e.Cancel = True
        ElseIf InStr(e.Url.AbsoluteUri.ToLower, "action://", CompareMethod.Binary) > 0 Then
            Dim str As String = e.Url.AbsoluteUri.ToLower.Replace("action://", "")
            If str.ToLower.Replace("/", "") = "pin" Then
                Me.TopMost = True
            ElseIf str.ToLower.Replace("/", "") = "unpin" Then
                Me.TopMost = False
            End If
            e.Cancel = True
        Else
            e.Cancel = True
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
    End Sub


    Private Sub frmChart5_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TopMost = True
    End Sub

End Class
Public Class NonClientAreaRenderer2
    Inherits ToolStripProfessionalRenderer

    Protected Overrides Sub OnRenderToolStripBackground(ByVal e As System.Windows.Forms.ToolStripRenderEventArgs)
        If Not e.ToolStrip.IsDropDown Then
            e.Graphics.Clear(Color.Transparent)
        Else
            MyBase.OnRenderToolStripBackground(e)
        End If
    End Sub

    Protected Overrides Sub OnRenderToolStripBorder(ByVal e As System.Windows.Forms.ToolStripRenderEventArgs)
        If e.ToolStrip.IsDropDown Then
            MyBase.OnRenderToolStripBorder(e)
        End If
    End Sub

    Protected Overrides Sub OnRenderItemText(ByVal e As System.Windows.Forms.ToolStripItemTextRenderEventArgs)
        If Not e.ToolStrip.IsDropDown Then
            Dim path As New System.Drawing.Drawing2D.GraphicsPath()
            Dim sf As New StringFormat()
            ' The text is drawn as a path two points larger than the item font, placed at the text
            ' rectangle's corner, and then filled black with antialiasing.
            path.AddString(e.Text, e.TextFont.FontFamily, CType(e.TextFont.Style, Integer), e.TextFont.Size + 2, e.TextRectangle.Location, sf)
            sf.Dispose()
            e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality

            e.Graphics.FillPath(System.Drawing.Brushes.Black, path)
            path.Dispose()
        Else
            MyBase.OnRenderItemText(e)
        End If
    End Sub

    Protected Overrides Sub OnRenderOverflowButtonBackground(ByVal e As ToolStripItemRenderEventArgs)
        If e.Item.Selected Then e.Graphics.Clear(Color.FromArgb(20, Color.Navy))
        Dim arrowRectangle As Rectangle = Rectangle.Empty
        If e.Item.RightToLeft = RightToLeft.Yes Then
            ' The arrow box is 9 by 5. For a 30 by 25 left-to-right item it becomes (18, 9). The
            ' line drawn below then runs from x 20 to 24 at y 7, just above the arrow.
            arrowRectangle = New Rectangle(0, e.Item.Height - 8, 9, 5)
        Else
            arrowRectangle = New Rectangle(e.Item.Width - 12, e.Item.Height - 16, 9, 5)
        End If

        Me.DrawArrow(New ToolStripArrowRenderEventArgs(e.Graphics, e.Item, arrowRectangle, SystemColors.ControlText, ArrowDirection.Down))
        e.Graphics.DrawLine(SystemPens.ControlText, arrowRectangle.Right - 7, arrowRectangle.Y - 2, arrowRectangle.Right - 3, arrowRectangle.Y - 2)
    End Sub
End Class
End Namespace
