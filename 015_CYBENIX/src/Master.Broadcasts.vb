' Collects Master module helpers that raise module events for the open windows or send short text
' commands (ENDALL, Minimize, Restore, ReLoadALLX and colour broadcasts) through frmclient to
' other instances. It also has helpers for log paths, framework and server versions, symbol
' filtering, alert sounds and app styling. StartBroadCastmsg and startBroadCastintintirnally set
' isme after raising BroadCastMsg. frmclient_CodeWrapping then skips the next incoming broadcast
' while isme is set and clears it. Sends to the data server run on a separate thread or task, so
' the caller does not wait on them.
Option Compare Text
Imports System.Net.Sockets

Imports System.Threading
Imports WpfInterop.WpfInterop
Imports System.Reflection
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data
Imports System.Windows.Forms.ListViewItem
Imports RemotingEvents.Client
Imports Microsoft.Win32
Imports System.Threading.Tasks
Imports System.IO.MemoryMappedFiles
Imports SuperSocket.SocketBase.Command
Imports ZalriVio.Tickers
Imports System.Xml.XPath
Imports Infragistics.Win.UltraWinGrid
Imports System.ServiceModel
Imports System.ComponentModel

Namespace CYBENIX
Partial Module Master


    Public Sub CallUpdateTickerSuspenedStatus(ByVal TickerID As String, ByVal Status As String)
        RaiseEvent UpdateTickerSuspenedStatus(TickerID, Status)
    End Sub
    Public Sub OrderCall(ByVal TimeStamp As String, ByVal Url As String, ByVal TimeNow As Date)
        RaiseEvent OrderCallE(TimeStamp, Url, TimeNow)
    End Sub


    Public Sub GetWebVersion()
        Dim str As String = GetSKPage(ServerPath.ToString & "/Component/version.php", False, "", 0, "", "", "", 10000, False, False)


        ' The text before "©" is split on spaces, and its third word loses every "b", "v" and ".".
        ' For example, "Server Version v2.5.1b ©..." gives x(2) = "v2.5.1b", which becomes "251".
        ' A reply with fewer than three words throws out of this method.
        If Not str Is Nothing Then
            Dim fstr As String = str.Split("©")(0)
            Dim x As String() = fstr.Split(" ")
            Dim d As String = x(2)
            d = d.Replace("b", "")
            d = d.Replace("v", "").Replace(".", "")

            ' WebVersion is changed only when a reply arrives. Otherwise it keeps its earlier
            ' value.
            WebVersion = d
        End If

    End Sub
    Public Sub ShowWebVersionMsg()
        Dim msgstring As String = "Sorry, this feature requires a server version higher than your current server version. Please consult with your IT administrator."
        Windows.Forms.MessageBox.Show(msgstring,
                                    "CybenixTrader",
                                      System.Windows.Forms.MessageBoxButtons.OK)
    End Sub

    Public Sub FireUpdateBidAskDT(ByVal BidDtx As BindingList(of MD), ByVal AskDtx As BindingList(Of MO))
        RaiseEvent UpdateBidAskDT(BidDtx, AskDtx)
    End Sub

    Public Sub Initializelog(logDirectory As String)
        Dim currentRepository As log4net.Repository.ILoggerRepository = log4net.LogManager.GetRepository()
        Dim appenders As log4net.Appender.IAppender() = currentRepository.GetAppenders()

        ' Only FileAppender instances, including subclasses, are moved. Each keeps its own file
        ' name under logDirectory, so "C:\old\app.log" with "D:\logs" becomes "D:\logs\app.log".
        ' ActivateOptions makes the appender use the new path.
        Dim fileAppenders = From iAppender As log4net.Appender.IAppender In appenders
                            Where TypeOf iAppender Is log4net.Appender.FileAppender

        For Each fileAppender As log4net.Appender.FileAppender In fileAppenders
            fileAppender.File = Path.Combine(logDirectory, Path.GetFileName(fileAppender.File))
            fileAppender.ActivateOptions()
        Next
    End Sub
    Public Sub startBroadCastintintirnally(ByVal mycolor As Drawing.Color, ByVal symbol As String, ByVal tickerid As Integer, ByVal windowid As Integer)
        ' Raises the event locally without sending anything. isme then makes
        ' frmclient_CodeWrapping skip the next message it receives.
        RaiseEvent BroadCastMsg(mycolor, symbol, tickerid)
        isme = True
    End Sub
    Public Sub SendEndAll()

        ' A failed send is swallowed, so the caller gets no sign that ENDALL was not sent.
        Try
            Dim msgstring As String = "ENDALL"

            frmclient.SendData(msgstring)
        Catch ex As Exception

        End Try
         
    End Sub
    ''' <summary>Hands the order list to the other programs through the data server (MeldeTo's open depth windows mark their own orders again), on its own thread as StartBroadCastmsg sends.</summary>
    Public Sub PublishOrders(ByVal orders As ComponentModel.BindingList(Of ZalriVio.Orders))
        ' Exceptions are caught inside the thread. An unhandled exception on a separate thread
        ' would end the whole process.
        Dim t = New Thread(Sub()
                               Try
                                   frmclient.PublishOrders(orders)
                               Catch ex As Exception

                               End Try
                           End Sub)
        t.Start()
    End Sub
    Public Function GetFrameworkVersion() As Version
        Const installKey = "SOFTWARE\Microsoft\NET Framework Setup\NDP"

        Using baseKey = Registry.LocalMachine.OpenSubKey(installKey & "\v4\Full")
            If baseKey Is Nothing Then
                Return New Version(0, 0, 0)
            End If
            ' A missing Release value counts as 0 and gives 0.0.0. The thresholds are tested from
            ' newest to oldest, so the first match is the highest installed version. For example,
            ' 461814 passes 461808 and gives 4.7.2.
            Dim buildNumber = CInt(If(baseKey.GetValue("Release"), 0))
            If buildNumber >= 528040 Then Return New Version(4, 8, 0)
            If buildNumber >= 461808 Then Return New Version(4, 7, 2)
            If buildNumber >= 461308 Then Return New Version(4, 7, 1)
            If buildNumber >= 460798 Then Return New Version(4, 7, 0)
            If buildNumber >= 394802 Then Return New Version(4, 6, 2)
            If buildNumber >= 394254 Then Return New Version(4, 6, 1)
            If buildNumber >= 393295 Then Return New Version(4, 6, 0)
            If buildNumber >= 379893 Then Return New Version(4, 5, 2)
            If buildNumber >= 378675 Then Return New Version(4, 5, 1)
            If buildNumber >= 378389 Then Return New Version(4, 5, 0)
            If buildNumber < 378389 Then Return New Version(0, 0, 0)

        End Using
        Return New Version(0, 0, 0)
    End Function

    Public Sub MinimizeAllCybenixWindows()
        Try
            Dim msgstring As String = "Minimize"
            frmclient.SendData(msgstring)
            ' Skips every form whose Name equals frm.Name. Only maximized or normal forms are
            ' minimized.
            For Each fm As Form In My.Application.OpenForms
                If fm.Name <> frm.Name Then
                    If fm.WindowState = FormWindowState.Maximized Or fm.WindowState = FormWindowState.Normal Then
                        fm.WindowState = FormWindowState.Minimized
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub
    Public Sub RestoreAllCybenixWindows()
        Try
            Dim msgstring As String = "Restore"
            frmclient.SendData(msgstring)
            For Each fm As Form In My.Application.OpenForms
                If fm.Name <> frm.Name Then
                    ' Minimized forms return to Normal, so a form that was maximized before
                    ' MinimizeAllCybenixWindows is not maximized again.
                    If fm.WindowState = FormWindowState.Minimized Then
                        fm.WindowState = FormWindowState.Normal
                    End If
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub
    Public Sub SendReloadAll()
        ' Runs the send on a task so the caller does not wait. An exception inside the task is not
        ' observed here.
        Task.Factory.StartNew(Sub()
                                  Dim msgstring As String = "ReLoadALLX"
                                  frmclient.SendData(msgstring)
                              End Sub)
    End Sub
    Public Sub RefreshMyOrdersTab()
        RaiseEvent RefreshMyOrdersTabEV()
    End Sub
    Public Sub StartBroadCastmsg(ByVal mycolor As Drawing.Color, ByVal symbol As String, ByVal tickerid As Integer, ByVal windowid As Integer)

        RaiseEvent BroadCastMsg(mycolor, symbol, tickerid)
        isme = True

        ' Builds six "@"-separated fields. Red (255,0,0), symbol "ABC", ticker 7 and window 3 give
        ' "255@0@0@ABC@7@3". The receiver compares the sixth field, windowid here, with its own
        ' myid.
        Dim msgstring As String =
                mycolor.R & "@" & mycolor.G & "@" & mycolor.B & "@" & symbol & "@" & tickerid & "@" & windowid


        ' SendData gets msgstring as the thread's start argument.
        Dim t = New Thread(AddressOf frmclient.SendData)
        t.Start(msgstring)

    End Sub
    Public Sub SendToMyPoup(ByVal str As String)
        RaiseEvent SendLocalScreens(str)
    End Sub

    Public Sub StartUpdateManagerOrderEvent()
        RaiseEvent StartUpdateManageOrder()
    End Sub

    Public Sub StopUpdateManageOrderEvent1()
        RaiseEvent StopUpdateManageOrder()
    End Sub
    Public Sub PublishSaveOpenForms()
        RaiseEvent SaveOpenForms()
        ' Lets queued window messages from the SaveOpenForms handlers run before returning.
        Application.DoEvents()
    End Sub
    Public Function ObjectToByteArray(ByVal inputObject As Object) As Byte()
        Dim memoryStream As New MemoryStream()
        Dim binFormatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        ' Every object in the graph must be serializable, or Serialize throws
        ' SerializationException.
        binFormatter.Serialize(memoryStream, inputObject)
        Return memoryStream.ToArray()
    End Function
    Public Sub ReadMemoryMappedFile()
        ' OpenExisting throws if no mapping named "Tickers" exists at this moment.
        Using mmf As MemoryMappedFile = MemoryMappedFile.OpenExisting("Tickers")
        Dim TickersToLoad As New List(Of ZalriVio.Tickers)
        Dim binaryFromatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        Using memStream As MemoryMappedViewStream = mmf.CreateViewStream()
        TickersToLoad = CType(binaryFromatter.Deserialize(memStream), List(Of ZalriVio.Tickers))
        End Using
        End Using
    End Sub

    Public Function GetView(PartialString As String) As DataView
        Dim dataview1 As New DataView

        ' An empty prefix returns a DataView with no table, so it shows no rows.
        If PartialString.Length = 0 Then
            Return dataview1
        End If

        ' Renames the shared DtSymbols table on every call.
        DtSymbols.TableName = "Symbols"

        dataview1.Table = DtSymbols
        ' The prefix is upper-cased and its quotes are doubled for the filter syntax. For example,
        ' "ab" becomes "Symbol like 'AB%'".
        dataview1.RowFilter = "Symbol like '" & PartialString.ToUpper.Replace("'", "''") & "%'"


        Return dataview1

    End Function

    Public Sub PlayingDing()

        ' Plays only when WantToPlayTime is more than two seconds after EndPlayTime. For example,
        ' 10:00:00 and 10:00:03 give 3, so the sound plays.
        If DateDiff(DateInterval.Second, EndPlayTime, WantToPlayTime) > 2 Then
            SoundIsPlaying = True

            ' Background mode returns at once, so EndPlayTime records when playback started, not
            ' when it ended.
            My.Computer.Audio.Play(WavAlert, AudioPlayMode.Background)
            SoundIsPlaying = False
            EndPlayTime = Now()

        End If
    End Sub

    Public Sub DoCleanConsol(ByVal id As String, ByVal myguid As IntPtr)
        RaiseEvent CleanConsol(id, myguid)
    End Sub

    Public Sub CallShoworderToggel(ByVal tag As Boolean, ByVal gu As IntPtr)
        ' Set before the event is raised, so handlers read the new value. Turning it off also
        ' empties OpenChartsForOrders.
        showorderinchart = tag
        Try
            If tag = False Then
                OpenChartsForOrders.Clear()
            End If
        Catch ex As Exception

        End Try



        RaiseEvent ShowOrdersToggel(tag, gu)
    End Sub
    Private ReadOnly Property StyleLibrariesDirectory As System.IO.DirectoryInfo
        Get
            Dim dir As System.IO.DirectoryInfo
            ' Takes the folder part of SetFolder and then its parent. From there it looks for
            ' StyleLibraries, for example C:\App\Settings\x leads to C:\App\StyleLibraries. It
            ' returns Nothing when that folder is absent.
            dir = New System.IO.DirectoryInfo(System.IO.Path.GetDirectoryName(SetFolder))
            dir = dir.Parent

            'It is this directory structure :
            '-> Application directory
            '-> StyleLibraries 
            Dim styleLibrariesDir As DirectoryInfo() = dir.GetDirectories("StyleLibraries")
            If styleLibrariesDir.Length > 0 Then
                Return styleLibrariesDir(0)
            End If

            Return Nothing
        End Get
    End Property

    Public ReadOnly Property StyleLibraryWatcher As StyleLibraryWatcher
        Get
            ' Created on first use with frm and reused afterwards.
            If m_styleLibraryWatcher Is Nothing Then
                m_styleLibraryWatcher = New StyleLibraryWatcher(frm)
            End If
            Return m_styleLibraryWatcher
        End Get
    End Property
    Public Function GetFormByHandle(ByVal handle As IntPtr) As Form
        Dim foundForm As Form
        ' A zero handle returns Nothing. FromHandle also gives Nothing for a handle that belongs
        ' to no control in this process. A control that is not a Form fails the conversion to
        ' Form.
        If (handle <> IntPtr.Zero) Then


            foundForm = Control.FromHandle(handle)
            Return foundForm
        End If
    End Function
    Public Sub ChangeCybenixStyle(ByVal selectedStyleLibrary As System.IO.FileInfo)
        ' StyleIsSet makes the style apply once per run, and later calls are ignored.
        If StyleIsSet Then
            Exit Sub
        End If
        StyleLibraryWatcher.UpdateStatus(selectedStyleLibrary)


        ' With no library file, StyleManager keeps whatever it already holds. LoadFromStyleManager
        ' still runs, so the default style is applied.
        If selectedStyleLibrary Is Nothing Then
            ' The default storm style does not require custom assembly attributes thus not using a style library.
        Else : Infragistics.Win.AppStyling.StyleManager.Load(selectedStyleLibrary.FullName)
        End If
        AppStylistRuntime1.LoadFromStyleManager()
        StyleIsSet = True
    End Sub
    Private WithEvents web1 As New exBrowser()
    Public Sub CallCloseAppFromSecurityForm()
        RaiseEvent CloseAppFromSecurityForm()
    End Sub


End Module


End Namespace
