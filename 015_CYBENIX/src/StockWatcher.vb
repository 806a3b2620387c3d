Option Compare Text
Imports System.Windows.Forms
Imports Infragistics.Shared
Imports Infragistics.Win.Misc
Imports Infragistics.Win.AppStyling.Runtime
Imports Infragistics.Win.AppStyling
Imports System.ComponentModel
Namespace CYBENIX
''' <summary>
''' Shows "Approve Orders" desktop alerts and owns the timer and alert window that go with them. The
''' alert is built on the first Notify call and reused for every later one.
''' </summary>
Public Class StockWatcher
    Implements IDisposable

#Region "Private Members"

    Private symbol As String = String.Empty
    Private pollingFrequency As Integer = 60
    Private WithEvents timer As Timer = Nothing
    Private lastRequestTimeStamp As DateTime = DateTime.MinValue
    Private lastPrice As Decimal = 0
    Private _lowThreshold As Decimal = 0
    Private _highThreshold As Decimal = 0
    Private _alertCriteria As StockWatcherAlertCriteria = _
        StockWatcherAlertCriteria.AnyChange
    Private WithEvents desktopAlert As UltraDesktopAlert = Nothing
    ''' <summary>
    ''' This initializer runs before the constructor body, which then overwrites it with the
    ''' owningForm argument.
    ''' </summary>
    Private owningForm As frmNewMaster3 = Master.frm
    Private _iconManager As IconManager = Nothing
    Private _soundManager As SoundManager = Nothing
    Private maintainHistory As Boolean = True
    Private _webServiceUnavailable As Boolean = False
    Private screenPosition As ScreenPosition = ScreenPosition.BottomRight

#End Region ' Private Members

#Region "Instance Methods"

#Region "Constructor"
    ''' <summary>
    ''' Constructor.
    ''' </summary>
    ''' <param name="symbol">The stock symbol to monitor.</param>
    ''' <param name="pollingFrequency">The polling frequency in minutes.</param>
    ''' <param name="owningForm">The form that owns the stock watcher.</param>
    ''' <param name="screenPosition">The screen position of the desktop alert associated with this stock watcher.</param>
    ''' <param name="maintainHistory">True if history should be maintained.</param>
    Public Sub New(ByVal symbol As String, ByVal pollingFrequency As Integer,
        ByVal owningForm As frmNewMaster3, ByVal screenPosition As ScreenPosition,
        ByVal maintainHistory As Boolean)

        Me.symbol = symbol
        Me.owningForm = owningForm
        Me.maintainHistory = maintainHistory
        Me.screenPosition = screenPosition

        ' Limit the polling frequency to between 1 and 60 minutes.
        pollingFrequency = Math.Max(pollingFrequency, 1)
        pollingFrequency = Math.Min(pollingFrequency, 60)

        ' Store the polling frequency in milliseconds.
        Me.pollingFrequency = pollingFrequency * 60000

        ' Get the manager for the icons used by the stock watcher.
        _iconManager = IconManager.Instance()
        ' Both managers are shared singletons and every watcher uses the same instances, so this
        ' class never disposes them.
        _soundManager = SoundManager.Instance()

        ' Turn on the tooltips for the alert.
        Infragistics.Win.ToolTip.ShowAlways = Infragistics.Win.DefaultableBoolean.True
    End Sub
#End Region ' Constructor

#Region "Properties"

    ''' <summary>
    ''' Gets or sets the <see cref="StockWatcherAlertCriteria"/> value representing 
    ''' the criteria by which alerts will be fired.
    ''' </summary>
    Public Property AlertCriteria() As StockWatcherAlertCriteria
        Get
            Return Me._alertCriteria
        End Get
        Set(ByVal value As StockWatcherAlertCriteria)
            Me._alertCriteria = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the low threshold value.
    ''' </summary>
    Public Property LowThreshold() As Decimal
        Get
            Return Me._lowThreshold
        End Get
        Set(ByVal value As Decimal)
            Me._lowThreshold = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the high threshold value.
    ''' </summary>
    Public Property HighThreshold() As Decimal
        Get
            Return Me._highThreshold
        End Get
        Set(ByVal value As Decimal)
            Me._highThreshold = value
        End Set
    End Property
    ''' <summary>
    ''' Gets a boolean value indicating whether the web service is unavailable.
    ''' </summary>
    Public ReadOnly Property WebServiceUnavailable() As Boolean
        Get
            Return _webServiceUnavailable
        End Get
    End Property
#End Region ' Properties

#Region "Methods"
    ''' <summary>
    ''' This is a Windows Forms timer, so Start must run on the UI thread and ticks arrive there.
    ''' The Tick handler is attached only when the timer is created, so repeated Start calls never
    ''' add a second handler.
    ''' </summary>
    Public Sub Start()
        ' If the timer has not been instantiated, do so now.
        If Me.timer Is Nothing Then
            Me.timer = New Timer()
            Me.timer.Interval = Me.pollingFrequency
            AddHandler Me.timer.Tick, New System.EventHandler(AddressOf OnTimerTick)
        End If

        ' Ensure that the timer is running.
        Me.timer.Start()
    End Sub

    ''' <summary>
    ''' Disables the timer but keeps it, so Start can resume it. Does nothing if Start was never
    ''' called, or after Dispose.
    ''' </summary>
    Public Sub StopMe()
        If Me.timer IsNot Nothing Then
            Me.timer.Enabled = False
            Exit Sub
        End If
    End Sub

    Private Sub OnTimerTick(ByVal sender As Object, ByVal e As EventArgs)


    End Sub
#End Region ' Methods

#Region "Helper Methods"

    Private Sub Notify(ByVal alertType As StockWatcherAlertType)
        ' None shows nothing. Alert types with no Case below still show, but without an image or
        ' sound.
        If alertType = StockWatcherAlertType.None Then Exit Sub
        ' If the desktop alert has not yet been instantiated, do so now.
        If Me.desktopAlert Is Nothing Then
            ' Create the desktop alert.
            Me.desktopAlert = New UltraDesktopAlert()

            ' Provide the style for the desktop alert. This specific style causes the
            ' caption and footer areas to be visible.
            Me.desktopAlert.Style =
                DesktopAlertStyle.WindowsLive

            ' Set the image in the caption area to the 16x16 application icon.
            Me.desktopAlert.CaptionAreaAppearance.Image = _
                _iconManager.GetBitmap(IconName.App_16)

            ' Set the close button's image to the Exit icon.
            Dim l As New Infragistics.Win.AppStyling.Runtime.ApplicationStyleLibrary
            ' The close button image is set for the Normal, HotTracked and Pressed states so it
            ' does not change on hover or click. UpdateStyleManager is called after all three
            ' settings so they are included.
            Dim styleSet As Infragistics.Win.AppStyling.Runtime.StyleSetSettings = l.StyleSets.Add("Default")
            Dim exitIcon As Image = _iconManager.GetBitmap(IconName.Exit_16)
            DirectCast(styleSet.RoleStyles.GetStyle("DesktopAlertCloseButton", True).States.GetState(Infragistics.Win.AppStyling.RoleState.Normal, True),
            Infragistics.Win.AppStyling.Runtime.AppearanceSettings).Appearance.Image = exitIcon
            DirectCast(styleSet.RoleStyles.GetStyle("DesktopAlertCloseButton", True).States.GetState(Infragistics.Win.AppStyling.RoleState.HotTracked, True),
            Infragistics.Win.AppStyling.Runtime.AppearanceSettings).Appearance.Image = exitIcon
            DirectCast(styleSet.RoleStyles.GetStyle("DesktopAlertCloseButton", True).States.GetState(Infragistics.Win.AppStyling.RoleState.Pressed, True),
            Infragistics.Win.AppStyling.Runtime.AppearanceSettings).Appearance.Image = exitIcon
            l.UpdateStyleManager()

            ' Give the desktop alert a transparent border around the main image 
            ' area so that there is no extra highlight around the image after it
            ' has re-sized.
            Me.desktopAlert.MainImageAreaBorderColor = Color.Transparent

            ' Align the text to the left.
            Me.desktopAlert.TextAppearance.TextHAlign = Infragistics.Win.HAlign.Left

            ' Initialize the alert buttons for the desktop alert.
            Dim alertButtons As DesktopAlertButtonsCollection = Me.desktopAlert.AlertButtons
            Dim alertButton As UltraDesktopAlertButton = Nothing

            ' These keys are matched in OnAlertButtonClicked and looked up again when hiding
            ' data_history. Renaming one means changing every use.
            alertButton = alertButtons.Add("no_more")
            alertButton.Appearance.Image =
                _iconManager.GetBitmap(IconName.NoMore_16)
            alertButton.ToolTipText = "Approve Orders"

            alertButton = alertButtons.Add("data_history")
            alertButton.Appearance.Image =
                _iconManager.GetBitmap(IconName.Data_16)
            alertButton.ToolTipText = "New Orders"

            ' Clear the tooltips of the caption and text links.
            Infragistics.Win.Misc.Resources.Customizer.SetCustomizedString(
                "DesktopAlertLinkUIElement_Caption_ToolTipText", String.Empty)
            Infragistics.Win.Misc.Resources.Customizer.SetCustomizedString(
                "DesktopAlertLinkUIElement_Text_ToolTipText", String.Empty)

            ' Fade the alert in at the top of the screen, otherwise scroll it, 
            ' both on show and on autoclose.
            Dim animationType As AnimationStyle = CType(IIf(Me.screenPosition = ScreenPosition.TopRight Or Me.screenPosition = ScreenPosition.TopLeft, AnimationStyle.Fade, AnimationStyle.Scroll), AnimationStyle)
            Me.desktopAlert.AnimationStyleShow = animationType
            Me.desktopAlert.AnimationStyleAutoClose = animationType

            ' If the alert slides up or down, slide it moderately fast. Otherwise,
            ' using a fade-in animation, fade in moderately slow.
            Me.desktopAlert.AnimationSpeed = CType(CInt(IIf(animationType = AnimationStyle.Fade, AnimationSpeed.Slow, AnimationSpeed.Fast)), AnimationSpeed)

            ' If the desktop alert can be shown more than once, set the multiple
            ' window display style to be cascade. Only the topmost desktop alert
            ' will have the alert buttons and links. 
            Me.desktopAlert.MultipleWindowDisplayStyle = _
                MultipleWindowDisplayStyle.Cascade

            ' Disallow moving of the desktop alert window.
            Me.desktopAlert.AllowMove = Infragistics.Win.DefaultableBoolean.False

            ' Set the alignment of the footer text to far right so that the desktop
            ' alert's footer text appears to be a copyright-style message.
            Me.desktopAlert.FooterTextAppearance.TextHAlign = Infragistics.Win.HAlign.Right

            ' Hook the events on the desktop alert.
            HookEvents(True)

        End If ' If(Me.desktopAlert Is Nothing)

        ' Create the DesktopAlertShowWindowInfo.
        Dim alertInfo As New UltraDesktopAlertShowWindowInfo()

        ' Set the caption for the desktop alert.

        alertInfo.Caption = "Approve Orders"
        If alertType = StockWatcherAlertType.WebServiceUnavailable Then
            alertInfo.Text = "New orders need to be Approved"
        Else
            alertInfo.Text = "New orders need to be Approved"
        End If
        ' Set the footer text.
        alertInfo.FooterText = "CybenixTrader"

        ' Set the images and sounds of the alert.
        Select Case (alertType)
            Case StockWatcherAlertType.WebServiceUnavailable
                alertInfo.Image = _iconManager.GetBitmap(IconName.Offline_32)
                ' GetSound opens a fresh stream on every call, so each alert receives a stream
                ' positioned at its start.
                alertInfo.Sound = _soundManager.GetSound(SoundName.WebServiceUnavailable)
                Exit Select
            Case StockWatcherAlertType.Changed
                alertInfo.Image = _iconManager.GetBitmap(IconName.Info_32)
                alertInfo.Sound = _soundManager.GetSound(SoundName.Notify)
                Exit Select
            Case StockWatcherAlertType.NewHigh, StockWatcherAlertType.HighThresholdExceeded
                alertInfo.Image = _iconManager.GetBitmap(IconName.Star_32)
                alertInfo.Sound = _soundManager.GetSound(SoundName.CashRegister)
                Exit Select
            Case StockWatcherAlertType.NewLow, StockWatcherAlertType.LowThresholdExceeded
                alertInfo.Image = _iconManager.GetBitmap(IconName.Warning_32)
                alertInfo.Sound = _soundManager.GetSound(SoundName.Flush)
                Exit Select
        End Select

        ' Provide the screen position.
        alertInfo.ScreenPosition = Me.screenPosition

        ' When history is off, or for the web-service alert, the visible buttons are copied from
        ' the alert's full set and then data_history is removed. In every other case
        ' VisibleAlertButtons is left untouched.
        If Not Me.maintainHistory Or alertType = StockWatcherAlertType.WebServiceUnavailable Then
            ' Initialize the visible alert buttons to show the close button and the 
            ' data history button only
            alertInfo.VisibleAlertButtons.InitializeFrom(Me.desktopAlert)
            alertInfo.VisibleAlertButtons.Remove(
                desktopAlert.AlertButtons("data_history"))
        End If

        ' Show the desktop alert


        Me.desktopAlert.Show(alertInfo)

    End Sub

    ''' <summary>
    ''' RemoveHandler with a new delegate still detaches the one added here, because delegates
    ''' compare equal when target and method match. Hooking runs once, when the alert is created,
    ''' and a second True call would attach every handler twice.
    ''' </summary>
    Private Sub HookEvents(ByVal hook As Boolean)
        If Me.desktopAlert Is Nothing Then
            Exit Sub
        End If

        If hook Then
            AddHandler Me.desktopAlert.AlertButtonClicked,
                New AlertButtonClickedHandler(AddressOf OnAlertButtonClicked)
            AddHandler Me.desktopAlert.DesktopAlertLinkClicked,
                New DesktopAlertLinkClickedHandler(
                    AddressOf OnLinkClicked)
            AddHandler Me.desktopAlert.DesktopAlertClosing,
                New DesktopAlertClosingHandler(
                    AddressOf OnDesktopAlertClosing)
        Else
            RemoveHandler Me.desktopAlert.AlertButtonClicked,
                New AlertButtonClickedHandler(AddressOf OnAlertButtonClicked)
            RemoveHandler Me.desktopAlert.DesktopAlertLinkClicked,
                New DesktopAlertLinkClickedHandler(
                    AddressOf OnLinkClicked)
            RemoveHandler Me.desktopAlert.DesktopAlertClosing,
                New DesktopAlertClosingHandler(
                    AddressOf OnDesktopAlertClosing)
        End If
    End Sub
#End Region ' Helper Methods

#Region "Events"

    Private Sub OnAlertButtonClicked(ByVal sender As Object,
        ByVal e As AlertButtonClickedEventArgs)
        ' Lower-casing plus Option Compare Text make the key match regardless of case.
        Dim key As String = e.Button.Key.ToLower()
        Select Case (key)
            Case "no_more"
                ' Stops the timer. Unlike data_history, this case leaves CloseWindow as it is.
                StopMe()
                Exit Select

            Case "data_history"
                e.CloseWindow = False
                Exit Select
        End Select
    End Sub


    Private Sub OnLinkClicked(ByVal sender As Object,
        ByVal e As DesktopAlertLinkClickedEventArgs)
        ' Only the caption link opens its target, and the alert stays open. Text and other links
        ' are blocked from opening.
        Select Case e.LinkType
            Case DesktopAlertLinkType.Caption
                e.LinkClickedArgs.OpenLink = True
                e.CloseWindow = False
                Exit Select

            Case Else
                e.LinkClickedArgs.OpenLink = False
                Exit Select
        End Select
    End Sub

    Private Sub OnDesktopAlertClosing(ByVal sender As Object,
        ByVal e As DesktopAlertClosingEventArgs)
        ' CloseAll closes without asking, and reasons not listed, such as auto-close, also close
        ' without a prompt. Only a manual close asks first.
        Select Case e.CloseReason
            Case DesktopAlertCloseReason.CloseAll
                Exit Select

            Case DesktopAlertCloseReason.Manual
                Dim message As String = String.Format("Keep receiving {0} alerts? Choose No to stop them and close the window, or Cancel to keep this alert open.", "Approve Orders")
                Dim result As DialogResult =
                    MessageBox.Show(message, "Approve Orders",
                        MessageBoxButtons.YesNoCancel,
                        MessageBoxIcon.Question)

                ' Cancel keeps the alert open. No stops the timer and closes the owning form. Yes
                ' lets the alert close and leaves the timer running.
                If result = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                ElseIf result = Windows.Forms.DialogResult.No Then
                    Me.StopMe()
                    Me.owningForm.Close()
                End If
                Exit Select
        End Select
    End Sub

    Private Sub OnDataHistoryFormClosed(ByVal sender As Object,
        ByVal e As FormClosedEventArgs)

    End Sub
#End Region ' Events

#End Region ' Instance Methods

#Region "IDisposable implementation"

    ''' <summary>
    ''' Unhooks the alert's events before the timer goes away. The shared icon and sound managers
    ''' are not disposed here, because other users hold the same instances.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        ' Unhook the events of the desktop alert.
        Me.HookEvents(False)

        ' Dispose of the desktop alert if it is available.
        If Me.desktopAlert IsNot Nothing Then
            Me.desktopAlert.Dispose()
            Me.desktopAlert = Nothing
        End If


        ' Dispose of the timer if it is available.
        If timer IsNot Nothing Then
            Me.timer.Stop()
            Me.timer.Dispose()
            ' Cleared so a later Start builds a new timer, and StopMe does nothing until then.
            Me.timer = Nothing
        End If
    End Sub

#End Region ' IDisposable implementation

   
End Class
End Namespace
