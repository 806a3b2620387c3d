' Stand-in for the ExtendedWebBrowser2 library (assembly ExtendedWebBrowser2): the WebBrowser that
' 015_CYBENIX's chat, chart, order-filter and profile windows use. It raises StartNavigate before
' each navigation and StartNewWindow before a page opens a new window, each with the address and
' a Cancel flag; for a new window the handler may hand back the browser that should take it
' (AutomationObject). The new-window address comes from the browser's NewWindow3 event. Quit is
' raised when the page closes its window (the browser's WindowClosing event).
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Namespace ExtendedWebBrowser2
    Public Class BrowserExtendedNavigatingEventArgs
        Inherits CancelEventArgs

        Public ReadOnly Property Url As Uri
        ''' <summary>For a new window: the automation object of the browser that opens it.</summary>
        Public Property AutomationObject As Object

        Public Sub New(ByVal automation As Object, ByVal url As Uri)
            Me.AutomationObject = automation
            Me.Url = url
        End Sub
    End Class

    Public Class ExtendedWebBrowser
        Inherits System.Windows.Forms.WebBrowser

        Public Event StartNavigate As EventHandler(Of BrowserExtendedNavigatingEventArgs)
        Public Event StartNewWindow As EventHandler(Of BrowserExtendedNavigatingEventArgs)
        Public Event Quit As EventHandler

        Private cookie As AxHost.ConnectionPointCookie
        Private sink As EventSink

        ''' <summary>The automation object of the underlying browser, to hand to a new window.</summary>
        Public ReadOnly Property Application As Object
            Get
                Return ActiveXInstance
            End Get
        End Property

        Protected Overrides Sub OnNavigating(ByVal e As WebBrowserNavigatingEventArgs)
            Dim args As New BrowserExtendedNavigatingEventArgs(Nothing, e.Url)
            RaiseEvent StartNavigate(Me, args)
            If args.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
            MyBase.OnNavigating(e)
        End Sub

        Protected Sub OnStartNewWindow(ByVal e As BrowserExtendedNavigatingEventArgs)
            RaiseEvent StartNewWindow(Me, e)
        End Sub

        Protected Sub OnQuit(ByVal e As EventArgs)
            RaiseEvent Quit(Me, e)
        End Sub

        Protected Overrides Sub CreateSink()
            MyBase.CreateSink()
            Try
                sink = New EventSink(Me)
                cookie = New AxHost.ConnectionPointCookie(ActiveXInstance, sink, GetType(DWebBrowserEvents2))
            Catch ex As Exception
                cookie = Nothing
            End Try
        End Sub

        Protected Overrides Sub DetachSink()
            If cookie IsNot Nothing Then
                cookie.Disconnect()
                cookie = Nothing
            End If
            MyBase.DetachSink()
        End Sub

        <ComImport(), Guid("34A715A0-6587-11D0-924A-0020AFC7AC4D"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)>
        Public Interface DWebBrowserEvents2
            <DispId(273)>
            Sub NewWindow3(<MarshalAs(UnmanagedType.IDispatch)> ByRef ppDisp As Object, ByRef Cancel As Boolean, ByVal dwFlags As UInteger,
                           <MarshalAs(UnmanagedType.BStr)> ByVal bstrUrlContext As String, <MarshalAs(UnmanagedType.BStr)> ByVal bstrUrl As String)
            <DispId(263)>
            Sub WindowClosing(ByVal IsChildWindow As Boolean, ByRef Cancel As Boolean)
        End Interface

        <ClassInterface(ClassInterfaceType.None)>
        Private Class EventSink
            Inherits StandardOleMarshalObject
            Implements DWebBrowserEvents2

            Private ReadOnly browser As ExtendedWebBrowser

            Public Sub New(ByVal browser As ExtendedWebBrowser)
                Me.browser = browser
            End Sub

            Public Sub NewWindow3(ByRef ppDisp As Object, ByRef Cancel As Boolean, ByVal dwFlags As UInteger, ByVal bstrUrlContext As String, ByVal bstrUrl As String) Implements DWebBrowserEvents2.NewWindow3
                Dim target As Uri = Nothing
                Uri.TryCreate(bstrUrl, UriKind.RelativeOrAbsolute, target)
                Dim args As New BrowserExtendedNavigatingEventArgs(ppDisp, target)
                browser.OnStartNewWindow(args)
                Cancel = args.Cancel
                ppDisp = args.AutomationObject
            End Sub

            Public Sub WindowClosing(ByVal IsChildWindow As Boolean, ByRef Cancel As Boolean) Implements DWebBrowserEvents2.WindowClosing
                browser.OnQuit(EventArgs.Empty)
            End Sub
        End Class
    End Class
End Namespace
