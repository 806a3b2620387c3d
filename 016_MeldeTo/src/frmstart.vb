' Acts as a hidden launcher. The constructor loads startup settings from the XML file "in" into
' the shared Definitions and Master state, starts timers and the initial data load, then hooks
' DataRec to the AsynchronousClient and starts it. With a first argument whose leading '@' field
' is not "Cache", it hands the arguments to Master.Main instead. DataRec turns each '@'-separated
' message into a mode and opens the matching window modally, then closes this form. Settings must
' be loaded before client.Start, because DataRec and the windows it opens read the shared state.
Option Compare Text

Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports System.Text


''' <summary>
''' Never stays on screen: the Shown handler closes it at once, so the constructor and DataRec do
''' all of the work.
''' </summary>
Public Class frmstart
    ''' <summary>
    ''' Both depth windows are created once with the form and reused by CallSuperMDp; which one is
    ''' shown depends on a stored user setting.
    ''' </summary>
    Private frm As FrmNewSmallDepth = New FrmNewSmallDepth
    Private frm2 As frmSuperMarketDepth = New frmSuperMarketDepth
    Private client As AsynchronousClient = New AsynchronousClient


    ''' <summary>
    ''' State carried between DataRec calls: a LoadFile message only records mymode and myfile, and
    ''' a later full message with mode 7 uses that file.
    ''' </summary>
    Dim mymode As Int32
    Dim myfile As String
    Dim isloadedfromfile As Boolean = False

    ''' <summary>
    ''' Only symbolx, the two user ids and MyLocation affect the result. The client is stopped
    ''' before the modal window opens, so no further messages are handled while it is shown.
    ''' </summary>
    Public Sub CallSuperMDp(FQmode As Int32, outCalledx As Boolean, symbolx As String, mappeduserid1 As String, mappedsubid1 As String, Optional MyLocation As System.Drawing.Point = Nothing)
        Try

            Try
                If client IsNot Nothing Then
                    client.stopall()
                End If
            Catch ex As Exception

            End Try
            Console.WriteLine("open 1 for  : " & symbolx & "@" & Now())

            Console.WriteLine("open 2  for  : " & symbolx & "@" & Now())

            Dim isold As Boolean = False
            Dim newstate As String
            ' GetSetting reads the per-user VB program settings store, with "2" as the default. A
            ' stored value of "1" selects the older small depth window (frm); any other value
            ' selects frm2.
            newstate = GetSetting("CybenixTrader", "Depth", "State", "2")

            If newstate = "1" Then
                isold = True
            End If
            ' A symbol shorter than two characters always goes to frm2, whatever the stored
            ' setting.
            If symbolx.Length < 2 Then
                isold = False
            End If

            If isold Then
                ' Only the part before the first '@' is the symbol; for example, "ABC@M1" gives
                ' "ABC".
                Dim sp() As String = symbolx.Split("@")

                frm.outCalled = True
                frm.SelectedSymbol = sp(0)
                frm.TickerMkt = Definitions.SelectedMkt

                frm.SelectedTicker = Definitions.SelectedTickerId
                Console.WriteLine(" Call super  : " & mappeduserid1 & "|" & (mappedsubid1) & "@" & Now())
                frm.userid = mappeduserid1
                frm.txtuserid.Text = mappeduserid1
                frm.subuserid = mappedsubid1
                ' Mirrored into Master so that code outside the window sees the same user and
                ' sub-user.
                Master.mappeduserid = mappeduserid1
                Master.mappedsubid = mappedsubid1

                ' Point is a structure, so an omitted MyLocation arrives as (0,0). That value
                ' keeps the form's default start position; any other point places the window there
                ' manually.
                If Not IsNothing(MyLocation) Then
                    If MyLocation.X = 0 And MyLocation.Y = 0 Then
                    Else
                        frm.StartPosition = FormStartPosition.Manual
                        frm.Location = MyLocation
                    End If
                Else
                End If
                frm.ShowDialog()
            Else
                Console.WriteLine(" Call super  : " & mappeduserid1 & "|" & (mappedsubid1) & "@" & Now())
                ' Same steps as the frm branch, applied to the newer depth window.
                Dim sp() As String = symbolx.Split("@")
                frm2.outCalled = True
                frm2.SelectedSymbol = sp(0)
                frm2.TickerMkt = Definitions.SelectedMkt

                frm2.SelectedTicker = Definitions.SelectedTickerId
                Console.WriteLine(" Call super  : " & mappeduserid1 & "|" & (mappedsubid1) & "@" & Now())
                frm2.userid = mappeduserid1
                frm2.txtuserid.Text = mappeduserid1
                frm2.subuserid = mappedsubid1
                Master.mappeduserid = mappeduserid1
                Master.mappedsubid = mappedsubid1


                If Not IsNothing(MyLocation) Then
                    If MyLocation.X = 0 And MyLocation.Y = 0 Then
                    Else
                        frm2.StartPosition = FormStartPosition.Manual
                        frm2.Location = MyLocation
                    End If
                Else

                End If
                Console.WriteLine(" show  : " & mappeduserid1 & "|" & (mappedsubid1) & "@" & Now())
                frm2.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Tries to raise the process to high priority. If that fails, startup continues at normal
        ' priority.
        Try
            Dim p As System.Diagnostics.Process = _
                        System.Diagnostics.Process.GetCurrentProcess()
            p.PriorityClass = System.Diagnostics.ProcessPriorityClass.High
        Catch ex As Exception

        End Try


        ' Option Compare Text makes the "Cache" test case-insensitive. Only the text before the
        ' first '@' of the first argument is compared.
        If My.Application.CommandLineArgs.ToArray().Count() > 0 Then
            ' Add any initialization after the InitializeComponent() call.
            Dim args() As String = My.Application.CommandLineArgs.ToArray()
            'if frmstart get namabe stated it mean that the call is for other module
            Try
                Dim param As String = args(0)
                Dim pars() As String = param.Split("@")

                If pars(0) = "Cache" Then

                    Try

                        ' Failure to open the service object is ignored, so the settings load
                        ' below still runs.
                        Definitions.CybenixServiceObj.Open()
                    Catch ex As Exception

                    End Try
                    Try
                        Definitions.objfrmConnectionManager = New frmConnectionManager
                        Dim xml As String
                        ' Reads the file "in" from the current working directory and deserializes
                        ' it as ZalriVio.TorriLia. Any failure in this block is only logged, and
                        ' the client is still started afterwards.
                        xml = File.ReadAllText("in")
                        Dim xmlSerializer As XmlSerializer = New XmlSerializer(GetType(ZalriVio.TorriLia))
                        Dim rdr As StringReader = New StringReader(xml)
                        Dim tmp As ZalriVio.TorriLia
                        tmp = DirectCast(xmlSerializer.Deserialize(rdr), ZalriVio.TorriLia)
                        rdr.Close()
                        Master.lang = tmp.Lang
                        Definitions.StreamServer = tmp.StreamServer
                        Definitions.StreamPort = tmp.StreamPort
                        Definitions.oldStreamPort = Definitions.StreamPort
                        Definitions.ServerPath = tmp.ServerPath
                        Definitions.UserName = tmp.UserName
                        ' The password travels in array1 as bytes and is decoded as UTF-8.
                        Definitions.Pass = Encoding.UTF8.GetString(tmp.array1)
                        Definitions.usertype = tmp.UserType
                        Definitions.PHPSK = tmp.SessionPHP
                        Definitions.DiffTime = tmp.DiffTime
                        ' DiffTime is a minute offset from local time; with DiffTime = 60,
                        ' ServerTime is set one hour ahead of Now.
                        Definitions.ServerTime = Now.AddMinutes(Definitions.DiffTime)
                        ' Connection manager fields are set in their own Try, so a failure here
                        ' does not stop the timers and data load that follow.
                        Try
                            Definitions.objfrmConnectionManager.IDCusername = tmp.IDCusername
                            Definitions.objfrmConnectionManager.RALMETECPort = tmp.RALMETECPort

                            Definitions.objfrmConnectionManager.IDCserver = tmp.IDCserver
                            Definitions.objfrmConnectionManager.IDCpassword = tmp.IDCpassword
                        Catch ex As Exception

                        End Try

                        ' Timers and settings start before LoadDataFromMain2. Security-type read
                        ' errors are swallowed so the data load still happens.
                        Master.RunTimer()
                        Dim mybool As Boolean = False
                        Master.LoadExtraSettings()
                        Try
                            Master.ReadSecurityTypes()
                        Catch ex As Exception

                        End Try
                        Definitions.RunTimerForUpdates()
                        Console.WriteLine("Start Stage 1 : " & Now())

                        Console.WriteLine("Start Loading from main @" & Now())
                        Master.LoadDataFromMain2()
                        Console.WriteLine("end Loading from main @" & Now())
                    Catch ex As Exception
                        Console.WriteLine(ex.ToString)
                    End Try
                    ' The handler is attached before Start so that the first message is not
                    ' missed.
                    AddHandler client.DataRecived, AddressOf DataRec

                    client.Start()

                Else
                    ' Any other first argument runs the normal application entry point; no
                    ' settings load or client start happens in this form.
                    Master.Main(args)
                End If


            Catch ex As Exception

            End Try


        Else

            ' No arguments: the same startup sequence as the "Cache" branch.
            Try

                Definitions.CybenixServiceObj.Open()
            Catch ex As Exception

            End Try
            Try

                Definitions.objfrmConnectionManager = New frmConnectionManager
                Dim xml As String
                xml = File.ReadAllText("in")
                Dim xmlSerializer As XmlSerializer = New XmlSerializer(GetType(ZalriVio.TorriLia))
                Dim rdr As StringReader = New StringReader(xml)
                Dim tmp As ZalriVio.TorriLia
                tmp = DirectCast(xmlSerializer.Deserialize(rdr), ZalriVio.TorriLia)
                rdr.Close()
                Master.lang = tmp.Lang
                Definitions.StreamServer = tmp.StreamServer
                Definitions.StreamPort = tmp.StreamPort
                Definitions.oldStreamPort = Definitions.StreamPort
                Definitions.ServerPath = tmp.ServerPath
                Definitions.UserName = tmp.UserName
                Definitions.Pass = Encoding.UTF8.GetString(tmp.array1)
                Definitions.usertype = tmp.UserType
                Definitions.PHPSK = tmp.SessionPHP
                Definitions.DiffTime = tmp.DiffTime
                Definitions.ServerTime = Now.AddMinutes(Definitions.DiffTime)
                Try
                    Definitions.objfrmConnectionManager.IDCusername = tmp.IDCusername
                    Definitions.objfrmConnectionManager.RALMETECPort = tmp.RALMETECPort

                    Definitions.objfrmConnectionManager.IDCserver = tmp.IDCserver
                    Definitions.objfrmConnectionManager.IDCpassword = tmp.IDCpassword
                Catch ex As Exception

                End Try

                Master.RunTimer()
                Dim mybool As Boolean = False
                Master.LoadExtraSettings()
                Try
                    Master.ReadSecurityTypes()
                Catch ex As Exception

                End Try
                Definitions.RunTimerForUpdates()
                Console.WriteLine("Start Stage 1 : " & Now())

                Console.WriteLine("Start Loading from main @" & Now())
                Master.LoadDataFromMain2()
                Console.WriteLine("end Loading from main @" & Now())
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
            End Try

            ' Attached before Start, as in the argument branch.
            AddHandler client.DataRecived, AddressOf DataRec
            client.Start()

        End If
    End Sub

    ''' <summary>
    ''' Called by the client for each received message. "Bye" (any case) exits the application. A
    ''' two-field message only matters when its first field is LoadFile. Any other message is read
    ''' positionally: symbol, market, ticker id, mode, user id, sub id, x, y and external-browser
    ''' flag. For example, "ABC@M1@5@1@u1@s1@100@200@1" opens the depth window for ABC on market M1.
    ''' </summary>
    Public Sub DataRec(ByVal data As String)

        If data = "Bye" Then
            Application.Exit()
            Return

        End If

        Dim goParse As String() = data.Split("@")


        If goParse.Length = 2 Then

            If goParse(0) = "LoadFile" Then
                isloadedfromfile = True
                mymode = 7
                ' '$' in the path stands for a space, so "C:\my$dir\a.xml" becomes "C:\my
                ' dir\a.xml". Nothing opens yet; the file is used when a later message carries
                ' mode 7.
                myfile = goParse(1).Replace("$", " ")
            End If
        Else
            ' Fields 0 to 3 are read outside any Try, so a message with fewer than four fields
            ' raises to the caller.
            Definitions.SelectedSymbol = goParse(0)
            Definitions.SelectedMarket = goParse(1)
            Definitions.SelectedMkt = goParse(1)
            Definitions.SelectedTickerId = goParse(2)
            mymode = goParse(3)
            ' Without fields 4 and 5, the user ids left from earlier calls stay in place.
            Try
                Master.mappeduserid = goParse(4)
                Master.mappedsubid = goParse(5)
            Catch ex As Exception

            End Try
            ' -1 means no position was sent. A missing field or a value that Val reads as 0 keeps
            ' -1; for example, "abc" gives 0, so x stays -1.
            Dim x As Int32 = -1
            Dim y As Int32 = -1

            Try
                If Not Val(goParse(6)) = 0 Then
                    x = Val(goParse(6))
                End If
                If Not Val(goParse(7)) = 0 Then
                    y = Val(goParse(7))
                End If


            Catch ex As Exception

            End Try


            Try

                ' The browser path file is re-read on every message, with newlines removed and
                ' surrounding spaces trimmed.
                If System.IO.File.Exists("BroswerPath") Then
                    Master.ExternalBrowserPath = System.IO.File.ReadAllText("BroswerPath").Replace(vbNewLine, "").Trim()
                End If


                Dim useb As Int32 = -1
                useb = Val(goParse(8).Replace(vbNewLine, "").Trim())
                ' The external browser is used only when field 8 is 1 and a path longer than one
                ' character was found. Any error leaves CanUseExternalBrowser unchanged.
                If useb = 1 And Master.ExternalBrowserPath.Length > 1 Then
                    Master.CanUseExternalBrowser = True
                Else
                    Master.CanUseExternalBrowser = False
                End If
            Catch ex As Exception

            End Try
            Select Case mymode
                Case Is = "-250"
                Case Is = "88"
                Case Is = "89"
                Case Is = "-1"
                Case Is = "5"
                Case Is = "7"
                Case Is = "1"
                Case Is = "2"
                Case Is = "10"
            End Select
            Try
                ' The client is stopped before any window opens, so each message leads to at most
                ' one window.
                client.stopall()
            Catch ex As Exception

            End Try
            Try
                ' Mode -250 shows the approve-orders window minimized when it is enabled. In every
                ' case it then ends the whole process with End rather than closing the form.
                If mymode = "-250" Then
                    Dim myfrm As New frmApproveOrders

                    If myfrm.IsEnabled() Then
                        myfrm.WindowState = FormWindowState.Minimized
                        myfrm.ShowDialog()
                        End
                    Else
                        End
                    End If
                    End
                    Return
                End If

                ' Mode 88 opens a simple web page for the current user pair and closes this form.
                If mymode = "88" Then
                    Master.OpenSimpleWebPage(Master.mappeduserid, Master.mappedsubid)
                    Me.Close()
                    Return
                End If
                If mymode = "89" Then
                    ' The message is split on '@', so no field can contain one; '|' is turned back
                    ' into '@' here. For example, "a|b" becomes "a@b". The position from fields 6
                    ' and 7 is passed on.
                    Master.mappeduserid = Master.mappeduserid.Replace("|", "@")
                    Master.OpenSimpleWebPage(Master.mappeduserid, Master.mappedsubid, x, y)
                    Me.Close()
                    Return
                End If

                ' Modes -1 and 1 both go to CallSuperMDp, which picks the depth window from the
                ' stored setting.
                If mymode = -1 Then
                    Console.WriteLine("Start Calling @" & Now())
                    CallSuperMDp(-1, True, Definitions.SelectedSymbol, Master.mappeduserid, Master.mappedsubid)
                    Me.Close()
                    Return
                End If

                If mymode = 1 Then
                    CallSuperMDp(mymode, True, Definitions.SelectedSymbol, Master.mappeduserid, Master.mappedsubid)
                    Me.Close()
                    Return
                End If

                If mymode = 2 Then


                    ' Mode 2 opens the full quote for "symbol@market". Modes not handled below
                    ' reach the same call at the end of the method.
                    Definitions.CallFullQoute(mymode, True, Definitions.SelectedSymbol + "@" + Definitions.SelectedMkt)
                    Me.Close()
                    Return
                End If

                ' Mode 5 shows market trades for the selected market only.
                If mymode = 5 Then
                    Dim myfrm As New frmMarketTradesWithAdd()
                    myfrm.mymkt = Definitions.SelectedMkt
                    myfrm.OutCalled = True
                    myfrm.ShowDialog()
                    Me.Close()
                    Return
                End If

                ' Mode 10 moves the ticker bar to the selected ticker id before showing it.
                If mymode = 10 Then
                    Dim myfrm As New frmTickerBar()
                    myfrm.mymode = mymode
                    myfrm.TickerBarCybenix1.gotomarket(Definitions.SelectedTickerId)
                    myfrm.ShowDialog()
                    Me.Close()
                    Return
                End If

                If mymode = 7 Then


                    ' myfile comes from an earlier LoadFile message. The file is parsed into a
                    ' Hashtable and deleted before any window opens, so the same layout can be
                    ' opened only once.
                    Dim mysr As New StreamReader(myfile)
                    Dim mmres = mysr.ReadToEnd()
                    mysr.Close()

                    Dim h As Hashtable = Master.XMLtoHashTable(mmres)
                    ' The color is stored as a single ARGB integer.
                    Dim mys = Color.FromArgb(h("color"))
                    File.Delete(myfile)
                    ' Any mode in the file other than -1 is handed to Master.createFQT with the
                    ' stored position, color and size.
                    If Not Val(h("mode")) = -1 Then
                        Master.createFQT(h("mode"), h("symbol"), h("tickerid"), h("x"), h("y"), mys, h("colorname"), h("h"), h("w"))
                        Me.Close()
                        Return
                    End If

                    Dim addmy As Boolean = False

                    ' MyType "Comp" selects the small depth window; a missing key or any other
                    ' value selects the supermarket depth window.
                    If h.ContainsKey("MyType") Then
                        If h("MyType") = "Comp" Then
                            addmy = True
                        End If
                    End If

                    If Not addmy Then
                        Dim frm As New frmSuperMarketDepth

                        frm.StartPosition = FormStartPosition.Manual

                        ' Symbol, user, sub-user and ticker from the file replace the shared
                        ' selection, so later code sees the restored window's values.
                        Dim xx() As String = h("symbol").Split("@")
                        Master.mappeduserid = h("userid")
                        Master.mappedsubid = h("subid")
                        Definitions.SelectedTickerId = h("tickerid")
                        Definitions.SelectedSymbol = xx(0)

                        frm.outCalled = True

                        frm.txtuserid.Text = Master.mappeduserid
                        frm.SelectedSymbol = xx(0)
                        frm.SelectedTicker = Definitions.SelectedTickerId
                        Console.WriteLine(" Call super  : " & Master.mappeduserid & "|" & (Master.mappedsubid))

                        frm.userid = Master.mappeduserid

                        frm.subuserid = Master.mappedsubid
                        frm.Location = New System.Drawing.Point(h("x"), h("y"))

                        frm.Panel5.BackColor = mys

                        frm.mysize = New Size(h("w"), h("h"))

                        frm.calledfromsetting = True
                        ' The market comes from the ticker-to-market table. If the ticker is
                        ' missing, the data is reloaded once; if it is still missing, the process
                        ' ends.
                        If Definitions.TidVsMKT.ContainsKey(h("tickerid")) Then
                            Definitions.SelectedMkt = Definitions.TidVsMKT(h("tickerid"))
                        Else
                            Master.ReloadDataScync()
                            If Not Definitions.TidVsMKT.ContainsKey(h("tickerid")) Then
                                End
                            End If
                        End If
                        Try
                            ' An MKT entry in the file overrides the market found above.
                            Definitions.SelectedMkt = h("MKT")
                            frm.TickerMkt = Definitions.SelectedMkt
                        Catch ex As Exception

                        End Try
                        frm.GrpByOpt = h("mbo")
                        frm.extrenalmode = h("scmode")
                        frm.ShowDialog()
                        Me.Close()
                        Return
                    Else
                        Dim frm As New FrmNewSmallDepth
                        frm.StartPosition = FormStartPosition.Manual
                        ' This branch looks the market up without a reload, so an unknown ticker
                        ' id raises here and is reported by the Catch below.
                        Definitions.SelectedMkt = Definitions.TidVsMKT(h("tickerid"))

                        Dim xx() As String = h("symbol").Split("@")
                        Master.mappeduserid = h("userid")
                        Master.mappedsubid = h("subid")
                        Definitions.SelectedTickerId = h("tickerid")
                        Definitions.SelectedSymbol = xx(0)

                        frm.outCalled = True


                        Try
                            Definitions.SelectedMkt = h("MKT")

                        Catch ex As Exception

                        End Try
                        frm.TickerMkt = Definitions.SelectedMkt
                        frm.txtuserid.Text = Master.mappeduserid
                        frm.SelectedSymbol = xx(0)
                        frm.SelectedTicker = Definitions.SelectedTickerId
                        Console.WriteLine(" Call super  : " & Master.mappeduserid & "|" & (Master.mappedsubid))

                        frm.userid = Master.mappeduserid

                        frm.subuserid = Master.mappedsubid

                        frm.Location = New System.Drawing.Point(h("x"), h("y"))


                        frm.mysize = New Size(h("w"), h("h"))
                        frm.calledfromsetting = True

                        frm.GrpByOpt = h("mbo")

                        If h.ContainsKey("FontSize") Then
                            ' The stored font size is reduced by one; for example, FontSize 10
                            ' gives defFontSize 9.
                            frm.defFontSize = h("FontSize") - 1
                        End If
                        frm.ShowDialog()
                        Me.Close()
                        Return
                    End If
                End If

                Console.WriteLine("open  full qute for " & Definitions.SelectedSymbol & " @ " & Definitions.SelectedMkt)
                Console.WriteLine("Stream server  is  : " & Definitions.StreamServer & " : " & Definitions.StreamPort)
                ' Fallback for modes without their own branch: the full quote for "symbol@market".
                Definitions.CallFullQoute(mymode, True, Definitions.SelectedSymbol + "@" + Definitions.SelectedMkt)
                Me.Close()
                Return

            Catch ex As Exception
                ' Any error while opening a window is shown in a message box, and this form stays
                ' open.
                MsgBox(ex.ToString)
            End Try


        End If

    End Sub

    ''' <summary>
    ''' Closing as soon as the form is shown keeps the launcher out of view. The windows opened from
    ''' DataRec are modal and independent of it.
    ''' </summary>
    Private Sub frmstart_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Close()

    End Sub

    Private Sub frmstart_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frmstart_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' Lets the connection manager created in the constructor shut down its socket work when the
    ''' launcher closes.
    ''' </summary>
    Private Sub frmstart_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Definitions.objfrmConnectionManager.WinSock_AppClosing()
    End Sub


End Class
