Imports System.ComponentModel
Imports System.Runtime.InteropServices

Namespace CYBENIX
''' <summary>
''' The program's web browser control: a WebBrowser with Navigate2, the current address as text,
''' and two events that carry the address: NavigatingExtended before each navigation and
''' NewWindowExtended before a page opens a new window (both can be cancelled). The new-window
''' address comes from the browser's NewWindow3 event, reached through its event sink.
''' </summary>
Public Class exBrowser
    Inherits System.Windows.Forms.WebBrowser

    Public Event NavigatingExtended As EventHandler(Of WebBrowserNavigatingExtendedEventArgs)
    Public Event NewWindowExtended As EventHandler(Of WebBrowserNewWindowExtendedEventArgs)

    ''' <summary>A free value that the designer sets; nothing in the control reads it.</summary>
    Public Property myTest As Integer

    Private cookie As AxHost.ConnectionPointCookie
    Private sink As EventSink

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal container As IContainer)
        MyBase.New()
        If container IsNot Nothing Then container.Add(Me)
    End Sub

    ''' <summary>Opens url in this browser.</summary>
    Public Sub Navigate2(ByVal url As String)
        Navigate(url)
    End Sub

    ''' <summary>The address now shown, as text ("" before the first page).</summary>
    Public ReadOnly Property CurrentURL As String
        Get
            Return If(Url Is Nothing, "", Url.ToString)
        End Get
    End Property

    Protected Overrides Sub OnNavigating(ByVal e As WebBrowserNavigatingEventArgs)
        Dim args As New WebBrowserNavigatingExtendedEventArgs(If(e.Url Is Nothing, "", e.Url.ToString), e.TargetFrameName)
        RaiseEvent NavigatingExtended(Me, args)
        If args.Cancel Then
            e.Cancel = True
            Exit Sub
        End If
        MyBase.OnNavigating(e)
    End Sub

    Protected Sub OnNewWindowExtended(ByVal e As WebBrowserNewWindowExtendedEventArgs)
        RaiseEvent NewWindowExtended(Me, e)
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

    Public Class WebBrowserNavigatingExtendedEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Url As String
        Public ReadOnly Frame As String
        Public Sub New(ByVal url As String, ByVal frame As String)
            Me.Url = url
            Me.Frame = frame
        End Sub
    End Class

    Public Class WebBrowserNewWindowExtendedEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Url As String
        Public ReadOnly UrlContext As String
        Public Sub New(ByVal url As String, ByVal urlContext As String)
            Me.Url = url
            Me.UrlContext = urlContext
        End Sub
    End Class

    ''' <summary>The browser's own event interface; only NewWindow3 is listened to.</summary>
    <ComImport(), Guid("34A715A0-6587-11D0-924A-0020AFC7AC4D"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)>
    Public Interface DWebBrowserEvents2
        <DispId(273)>
        Sub NewWindow3(<MarshalAs(UnmanagedType.IDispatch)> ByRef ppDisp As Object, ByRef Cancel As Boolean, ByVal dwFlags As UInteger,
                       <MarshalAs(UnmanagedType.BStr)> ByVal bstrUrlContext As String, <MarshalAs(UnmanagedType.BStr)> ByVal bstrUrl As String)
    End Interface

    <ClassInterface(ClassInterfaceType.None)>
    Private Class EventSink
        Inherits StandardOleMarshalObject
        Implements DWebBrowserEvents2

        Private ReadOnly browser As exBrowser

        Public Sub New(ByVal browser As exBrowser)
            Me.browser = browser
        End Sub

        Public Sub NewWindow3(ByRef ppDisp As Object, ByRef Cancel As Boolean, ByVal dwFlags As UInteger, ByVal bstrUrlContext As String, ByVal bstrUrl As String) Implements DWebBrowserEvents2.NewWindow3
            Dim args As New WebBrowserNewWindowExtendedEventArgs(bstrUrl, bstrUrlContext)
            browser.OnNewWindowExtended(args)
            Cancel = args.Cancel
        End Sub
    End Class
End Class
End Namespace
