' Holds small helpers shared by the Master module: data holders for commission, order,
' broker-office and announcement results, toolstrip renderers that apply colour tables and custom
' text and button painting, a grid summary calculator, a message box that forces itself above
' other windows, and an asynchronous reachability check for URLs. The types share no state with
' each other, and callers create and use each one on its own. The grid calculator relies on the
' grid calling its Begin, Aggregate and End methods in that order for each summary. The message
' box helper builds and disposes its own host form on every call.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Net
Imports ZalriVio.ProductInfo
Imports System.Data.SqlClient
Imports Cybenix.CYBENIXGlance
Imports Infragistics.Win.UltraMessageBox
Imports CookComputing.XmlRpc
Imports Newtonsoft.Json
Imports ZalriVio
Imports Infragistics.Win.UltraWinGrid
Imports System.ServiceModel
Imports CYBENIX.FullQService

Namespace CYBENIX
Partial Module Master

    Partial Public Class CommissionResponse
        ''' <summary>
        ''' Backing fields for the properties below; each property reads and writes its field
        ''' directly with no validation, so any Integer or Double value is accepted.
        ''' </summary>
        Private _priceDecimals As Integer
        Private _quantityDecimals As Integer
        Private _accruedInterest As Integer
        Private _totalOrderValue As Double
        Private _grossPrice As Double

        ''' <summary>
        ''' Starts these members as empty strings rather than Nothing, so code that reads them
        ''' before a response is filled in gets "" instead of a null reference.
        ''' </summary>
        Public Sub New()
            commission = ""
            Quantity = ""
            price = ""
            OrderValue = ""
        End Sub

        Public Property priceDecimals As Integer
            Get
                Return _priceDecimals
            End Get
            Set(ByVal value As Integer)
                _priceDecimals = value
            End Set
        End Property

        Public Property quantityDecimals As Integer
            Get
                Return _quantityDecimals
            End Get
            Set(ByVal value As Integer)
                _quantityDecimals = value
            End Set
        End Property

        Public Property accruedInterest As Integer
            Get
                Return _accruedInterest
            End Get
            Set(ByVal value As Integer)
                _accruedInterest = value
            End Set
        End Property

        Public Property totalOrderValue As Double
            Get
                Return _totalOrderValue
            End Get
            Set(ByVal value As Double)
                _totalOrderValue = value
            End Set
        End Property

        Public Property grossPrice As Double
            Get
                Return _grossPrice
            End Get
            Set(ByVal value As Double)
                _grossPrice = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' State bag handed to a System.Threading.Timer callback, letting the callback read the cancel
    ''' flag and reach the timer that is invoking it through TimerReference.
    ''' </summary>
    Public Class StateObjClass
        Public SomeValue As Integer
        ' Used to hold a reference to the Timer object.
        Public TimerReference As System.Threading.Timer
        ' Used to hold a flag that indicates whether the Timer is canceled.
        Public TimerCanceled As Boolean
    End Class
    Public Class TopMostMsgBox
        Public Function Show(ByVal message As String) As System.Windows.Forms.DialogResult
            ' The two shorter overloads delegate to the three-argument version with OK as the only
            ' button, and the one-argument form passes an empty title.
            Return Me.Show(message, String.Empty, System.Windows.Forms.MessageBoxButtons.OK)
        End Function

        Public Function Show(ByVal message As String, ByVal title As String) As System.Windows.Forms.DialogResult
            Return Me.Show(message, title, System.Windows.Forms.MessageBoxButtons.OK)
        End Function

        Public Function Show(ByVal message As String, ByVal title As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons) As System.Windows.Forms.DialogResult
            ' Create a host form that is a TopMost window which will be the
            ' parent of the MessageBox.
            Dim topmostForm As System.Windows.Forms.Form = New System.Windows.Forms.Form()
            ' Create a tiny form that is placed outside the visible screen.
            topmostForm.Size = New System.Drawing.Size(1, 1)
            ' Manual start position is needed, otherwise Windows chooses the form's position
            ' itself and ignores the Location set below.
            topmostForm.StartPosition = System.Windows.Forms.FormStartPosition.Manual
            Dim rect As System.Drawing.Rectangle = System.Windows.Forms.SystemInformation.VirtualScreen
            topmostForm.Location = New System.Drawing.Point(rect.Bottom + 10, rect.Right + 10)
            ' The host must be shown before it can take focus and become TopMost, because a hidden
            ' owner would not raise the message box above other windows.
            topmostForm.Show()
            ' Make this form the active form and make it TopMost.
            topmostForm.Focus()
            topmostForm.BringToFront()
            topmostForm.TopMost = True
            ' Finally show the MessageBox with the form just created as its owner.
            Dim result As System.Windows.Forms.DialogResult = System.Windows.Forms.MessageBox.Show(topmostForm, message, title, buttons)
            ' MessageBox.Show is modal and returns only after the user closes the box, so the host
            ' form is disposed only once the answer is known.
            topmostForm.Dispose()

            ' Return the result from the MessageBox.
            Return result
        End Function

        ''' <summary>
        ''' Repeats the three-argument overload's steps and adds the icon, so any change to the
        ''' hosting logic has to be made in both methods.
        ''' </summary>
        Public Function Show(ByVal message As String, ByVal title As String, ByVal buttons As System.Windows.Forms.MessageBoxButtons, ByVal Icon As System.Windows.Forms.MessageBoxIcon) As System.Windows.Forms.DialogResult
            ' Create a host form that is a TopMost window which will be the
            ' parent of the MessageBox.
            Dim topmostForm As System.Windows.Forms.Form = New System.Windows.Forms.Form()
            ' Create a tiny form that is placed outside the visible screen.
            topmostForm.Size = New System.Drawing.Size(1, 1)
            topmostForm.StartPosition = System.Windows.Forms.FormStartPosition.Manual
            Dim rect As System.Drawing.Rectangle = System.Windows.Forms.SystemInformation.VirtualScreen
            topmostForm.Location = New System.Drawing.Point(rect.Bottom + 10, rect.Right + 10)
            topmostForm.Show()
            ' Make this form the active form and make it TopMost.
            topmostForm.Focus()
            topmostForm.BringToFront()
            topmostForm.TopMost = True
            ' Finally show the MessageBox with the form just created as its owner.
            Dim result As System.Windows.Forms.DialogResult = System.Windows.Forms.MessageBox.Show(topmostForm, message, title, buttons, Icon)
            topmostForm.Dispose()

            ' Return the result from the MessageBox.
            Return result
        End Function
    End Class
    ''' <summary>
    ''' Flat record of a broker office; IsEnabled and HeadOffice are held as strings rather than
    ''' Booleans, so callers compare their text values.
    ''' </summary>
    Public Class BrokerOfficesDS

        Private _OfficeID As String
        Private _OfficeName As String
        Private _MarketID As String
        Private _IsEnabled As String
        Private _HeadOffice As String

        Public Property OfficeID() As String
            Get
                Return _OfficeID
            End Get
            Set(ByVal value As String)
                _OfficeID = value
            End Set
        End Property


        Public Property OfficeName() As String
            Get
                Return _OfficeName
            End Get
            Set(ByVal value As String)
                _OfficeName = value
            End Set
        End Property


        Public Property MarketID() As String
            Get
                Return _MarketID
            End Get
            Set(ByVal value As String)
                _MarketID = value
            End Set
        End Property


        Public Property IsEnabled() As String
            Get
                Return _IsEnabled
            End Get
            Set(ByVal value As String)
                _IsEnabled = value
            End Set
        End Property


        Public Property HeadOffice() As String
            Get
                Return _HeadOffice
            End Get
            Set(ByVal value As String)
                _HeadOffice = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Gets its colours from a CybenixBlack table handed to the base ToolStripProfessionalRenderer,
    ''' which therefore has to be a ProfessionalColorTable, and overrides text and button painting
    ''' below.
    ''' </summary>
    Public Class CybenixBlackTool
        Inherits ToolStripProfessionalRenderer
        Sub New()
            MyBase.New(New CybenixBlack())
        End Sub
        Protected Overrides Sub OnRenderItemText(ByVal e As ToolStripItemTextRenderEventArgs)
            ' Text is white when enabled and gray when disabled, then black for a checked button
            ' so it stays readable over the yellow highlight painted in OnRenderButtonBackground.
            If e.Item.Enabled Then
                e.TextColor = Color.White
            Else
                e.TextColor = Color.Gray
            End If
            ' GetType Is compares exact types, so classes derived from ToolStripButton keep the
            ' white or gray text even when checked.
            If e.Item.GetType Is GetType(ToolStripButton) Then
                Dim tlsButton As ToolStripButton = CType(e.Item, ToolStripButton)
                If tlsButton.Checked Then
                    e.TextColor = Color.Black
                End If
            End If
            MyBase.OnRenderItemText(e)
        End Sub
        Protected Overrides Sub OnRenderButtonBackground(e As ToolStripItemRenderEventArgs)
            ' The base background is painted first, and the gradients below are drawn over it.
            MyBase.OnRenderButtonBackground(e)
            If e.Item.GetType Is GetType(ToolStripButton) Then
                Dim tlsButton As ToolStripButton = CType(e.Item, ToolStripButton)
                If tlsButton.Checked Then
                    Dim lBrush As System.Drawing.Drawing2D.LinearGradientBrush
                    ' A 90 degree angle makes the gradient run vertically from transparent to
                    ' yellow, and the fill covers the item's whole width and height from its own
                    ' origin.
                    lBrush = New System.Drawing.Drawing2D.LinearGradientBrush(e.Item.Bounds, _
                                                                              Color.Transparent, _
                                                                              Color.Yellow, 90.0F)
                    e.Graphics.FillRectangle(lBrush, 0, 0, e.Item.Width, e.Item.Height)
                    lBrush.Dispose()
                    tlsButton.ForeColor = Color.Black
                End If

                ' Image-only buttons get a white-to-transparent overlay; on a checked image-only
                ' button it is painted on top of the yellow one.
                If tlsButton.DisplayStyle = ToolStripItemDisplayStyle.Image Then
                    Dim lBrush As System.Drawing.Drawing2D.LinearGradientBrush
                    lBrush = New System.Drawing.Drawing2D.LinearGradientBrush(e.Item.Bounds, _
                                                                              Color.White, _
                                                                              Color.Transparent, 90.0F)
                    e.Graphics.FillRectangle(lBrush, 0, 0, e.Item.Width, e.Item.Height)
                    lBrush.Dispose()
                End If
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Only swaps in a different colour table; all painting uses the base renderer's behaviour, and
    ''' the same holds for the classic renderer below.
    ''' </summary>
    Public Class CybenixBlueTool
        Inherits ToolStripProfessionalRenderer
        Sub New()
            MyBase.New(New CybenixBlue())
        End Sub
    End Class
    Public Class CybenixClassicTool
        Inherits ToolStripProfessionalRenderer
        Sub New()
            MyBase.New(New CybenixClassic())
        End Sub
    End Class


    ''' <summary>
    ''' Custom summary for an UltraWinGrid column: the grid calls BeginCustomSummary once,
    ''' AggregateCustomSummary for each row, and then EndCustomSummary for the value it displays.
    ''' </summary>
    Public Class MyTotalGainLossSettings
        Implements Infragistics.Win.UltraWinGrid.ICustomSummaryCalculator

        Dim decTotal As Double = 0

        Private Sub BeginCustomSummary(ByVal summarySettings As Infragistics.Win.UltraWinGrid.SummarySettings, ByVal rows As Infragistics.Win.UltraWinGrid.RowsCollection) Implements Infragistics.Win.UltraWinGrid.ICustomSummaryCalculator.BeginCustomSummary
            ' Resetting both totals here keeps one summary pass from carrying over the previous
            ' pass's sum.
            decTotal = 0
            _sum = 0
        End Sub
        Private _sum As Double = 0
        Private Sub AggregateCustomSummary(ByVal summarySettings As Infragistics.Win.UltraWinGrid.SummarySettings, ByVal row As Infragistics.Win.UltraWinGrid.UltraGridRow) Implements Infragistics.Win.UltraWinGrid.ICustomSummaryCalculator.AggregateCustomSummary
            _sum += 0
        End Sub
        Private Function EndCustomSummary(ByVal summarySettings As Infragistics.Win.UltraWinGrid.SummarySettings, ByVal rows As Infragistics.Win.UltraWinGrid.RowsCollection) As Object Implements Infragistics.Win.UltraWinGrid.ICustomSummaryCalculator.EndCustomSummary
            ' Reports the sum only when it is positive; a zero or negative total is shown as 0.
            If _sum > 0 Then
                Return _sum
            Else
                Return 0
            End If
        End Function
    End Class
    ''' <summary>
    ''' Fields start as empty strings, so an unfilled response reads as "" rather than Nothing.
    ''' </summary>
    Public Class PlaceOrderResponse
        Public OrderId As String = ""
        Public Message As String = ""
    End Class
    ''' <summary>
    ''' Auto-implemented properties; a StartDate or EndDate that is never assigned holds
    ''' DateTime.MinValue.
    ''' </summary>
    Public Class Annoumcement
        Property ID As String
        Property Text As String
        Property StartDate As DateTime
        Property EndDate As DateTime
    End Class

    ''' <summary>
    ''' Sends a HEAD request, which asks only for headers, and returns "" when a response arrives or
    ''' "404" when GetResponse throws for any reason, including timeouts, name-resolution failures
    ''' and other HTTP error codes. The body has no Await, so it runs synchronously on the caller's
    ''' thread and the returned task is already complete.
    ''' </summary>
    Public Async Function URLIsNot404(ByVal url As String) As Task(Of String)
        Dim result As String = ""
        Dim request As WebRequest = WebRequest.Create(url)
        ' The timeout is in milliseconds, so the check waits at most 7 seconds before the failure
        ' is reported as "404".
        request.Timeout = 7000
        request.Method = "HEAD"
        Try
            ' Only whether GetResponse throws matters here; closing the response at once releases
            ' the connection.
            request.GetResponse().Close()
        Catch ex As Exception
            result = "404"
        End Try
        Return result
    End Function
End Module
End Namespace
