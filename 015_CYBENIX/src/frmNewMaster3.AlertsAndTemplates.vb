' Shows the form's desktop alerts, handles clicks on their links, and builds the watch-list
' template menu that applies a chosen template to the whole application. ShowingDesktopAlert can
' be called from any thread because it re-posts itself to the UI thread. Link clicks are routed by
' the alert text, so wording set by the alert's caller decides the action. LoadSystemTemplates
' fills TemplatesMenu and then calls SystemTemplateHandler for the saved template. The other
' members keep a time-stamped queue in Q that SetValue fills and Reset_All_Tick trims, load
' settings files, and append to a chart log.
Option Compare Text
Imports Infragistics.Win.UltraWinTree
Imports System.Data.SqlClient
Imports System.IO
Imports System.ServiceModel
Imports ZallaRex.SocketPackage
Imports Microsoft.VisualBasic.ApplicationServices
Imports Infragistics.Win.UltraWinDock
Imports CYBENIX.WatchListTemplate
Imports MRG.Controls.UI
Namespace CYBENIX
Partial Public Class frmNewMaster3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses the alert component, icon, auto-close rule, link mode and sound from MsgCase. Option
    ''' Compare Text makes these "=" tests case-insensitive, so "error" also matches "Error". A
    ''' MsgCase outside the six handled values shows nothing, and any exception is swallowed.
    ''' </summary>
    Private Sub ShowingDesktopAlert(MsgCaption As String, Message As String, MsgCase As String)
        Try
            ' Off the UI thread the same call is queued with BeginInvoke and this call returns at
            ' once, before the alert is shown.
            If Me.InvokeRequired Then
                Me.BeginInvoke(New Action(Of String, String, String)(AddressOf ShowingDesktopAlert), New Object() {MsgCaption, Message, MsgCase})
            Else


                ' Errors use UltraDesktopAlert2 with the simple caption/text Show, so these
                ' windows have no per-window key and are not added to AlertsList.
                If MsgCase = "Error" Then
                    UltraDesktopAlert2.Appearance.Image = My.Resources.CybenixAlert
                    'if auto closing is active
                    If Master.Alert2AutoClose = True Then
                        UltraDesktopAlert2.AutoClose = Infragistics.Win.DefaultableBoolean.True
                        ' The delay is assigned in both branches, so the configured value is
                        ' already in place whenever auto-close is on.
                        UltraDesktopAlert2.AutoCloseDelay = Master.Alert2ClosingDely
                    Else
                        UltraDesktopAlert2.AutoClose = Infragistics.Win.DefaultableBoolean.False
                        UltraDesktopAlert2.AutoCloseDelay = Master.Alert2ClosingDely
                    End If
                    UltraDesktopAlert2.TreatTextAsLink = Infragistics.Win.DefaultableBoolean.False
                    UltraDesktopAlert2.MultipleWindowDisplayStyle = Infragistics.Win.Misc.MultipleWindowDisplayStyle.Tiled
                    UltraDesktopAlert2.Show(MsgCaption, Message)
                    Call playSounds.PlaySound2("Soft_Attention.wav")
                ElseIf MsgCase = "Alert" Then
                    ' Alert windows get a fresh GUID key, so each call opens its own tiled window.
                    ' Link text is on, so a click raises DesktopAlertLinkClicked below.
                    Dim info2 As Infragistics.Win.Misc.UltraDesktopAlertShowWindowInfo = New Infragistics.Win.Misc.UltraDesktopAlertShowWindowInfo
                    UltraDesktopAlert1.Appearance.Image = My.Resources.CybenixAlertYellow
                    If Master.Alert1AutoClose = True Then
                        UltraDesktopAlert1.AutoClose = Infragistics.Win.DefaultableBoolean.True
                        UltraDesktopAlert1.AutoCloseDelay = Master.Alert1ClosingDely
                    Else
                        UltraDesktopAlert1.AutoClose = Infragistics.Win.DefaultableBoolean.False
                        UltraDesktopAlert1.AutoCloseDelay = Master.Alert1ClosingDely
                    End If
                    UltraDesktopAlert1.TreatTextAsLink = Infragistics.Win.DefaultableBoolean.True
                    UltraDesktopAlert1.MultipleWindowDisplayStyle = Infragistics.Win.Misc.MultipleWindowDisplayStyle.Tiled
                    info2.Caption = MsgCaption
                    info2.Text = Message
                    info2.VisibleAlertButtons.InitializeFrom(UltraDesktopAlert1)
                    info2.Key = Guid.NewGuid.ToString
                    UltraDesktopAlert1.Show(info2)
                    ' The same component instance is reused for every window, so Contains keeps
                    ' AlertsList from holding it twice. The link handler clears the list after
                    ' CloseAll.
                    If Not AlertsList.Contains(UltraDesktopAlert1) Then AlertsList.Add(UltraDesktopAlert1)
                    Call playSounds.PlaySound2("Soft_Attention.wav")
                ElseIf MsgCase = "Info" Then
                    Dim info As Infragistics.Win.Misc.UltraDesktopAlertShowWindowInfo = New Infragistics.Win.Misc.UltraDesktopAlertShowWindowInfo
                    UltraDesktopAlert1.Appearance.Image = My.Resources.CybenixAlertGreen
                    If Master.Alert1AutoClose4Completed = True Then
                        UltraDesktopAlert1.AutoClose = Infragistics.Win.DefaultableBoolean.True
                        UltraDesktopAlert1.AutoCloseDelay = Master.Alert1ClosingDely4Completed
                    Else
                        UltraDesktopAlert1.AutoClose = Infragistics.Win.DefaultableBoolean.False
                        UltraDesktopAlert1.AutoCloseDelay = Master.Alert1ClosingDely4Completed
                    End If
                    UltraDesktopAlert1.TreatTextAsLink = Infragistics.Win.DefaultableBoolean.False
                    UltraDesktopAlert1.MultipleWindowDisplayStyle = Infragistics.Win.Misc.MultipleWindowDisplayStyle.Tiled
                    info.Caption = MsgCaption
                    info.Text = Message
                    info.VisibleAlertButtons.InitializeFrom(UltraDesktopAlert1)
                    info.Key = Guid.NewGuid.ToString
                    UltraDesktopAlert1.Show(info)
                    If Not AlertsList.Contains(UltraDesktopAlert1) Then AlertsList.Add(UltraDesktopAlert1)
                ElseIf MsgCase = "PassExpired" Then
                    Dim info As Infragistics.Win.Misc.UltraDesktopAlertShowWindowInfo = New Infragistics.Win.Misc.UltraDesktopAlertShowWindowInfo
                    UltraDesktopAlert1.Appearance.Image = My.Resources.CybenixAlertYellow
                    UltraDesktopAlert1.AutoClose = Infragistics.Win.DefaultableBoolean.False
                    UltraDesktopAlert1.TreatTextAsLink = Infragistics.Win.DefaultableBoolean.True
                    UltraDesktopAlert1.MultipleWindowDisplayStyle = Infragistics.Win.Misc.MultipleWindowDisplayStyle.Tiled
                    info.Caption = MsgCaption
                    info.Text = Message
                    info.VisibleAlertButtons.InitializeFrom(UltraDesktopAlert1)
                    ' Unlike the GUID keys, this key is fixed, so every password alert shares it.
                    info.Key = "PassExpired!"
                    UltraDesktopAlert1.Show(info)
                    Call playSounds.PlaySound2("Soft_Attention.wav")
                ElseIf MsgCase = "UpdateAvailable" Then
                    Dim info3 As Infragistics.Win.Misc.UltraDesktopAlertShowWindowInfo = New Infragistics.Win.Misc.UltraDesktopAlertShowWindowInfo
                    UltraDesktopAlert1.Appearance.Image = My.Resources.CybenixAlertYellow
                    UltraDesktopAlert1.AutoClose = Infragistics.Win.DefaultableBoolean.False
                    UltraDesktopAlert1.TreatTextAsLink = Infragistics.Win.DefaultableBoolean.True
                    UltraDesktopAlert1.MultipleWindowDisplayStyle = Infragistics.Win.Misc.MultipleWindowDisplayStyle.Tiled
                    info3.Caption = MsgCaption
                    info3.Text = Message
                    info3.VisibleAlertButtons.InitializeFrom(UltraDesktopAlert1)
                    info3.Key = "UpdateAvailable"
                    UltraDesktopAlert1.Show(info3)
                    Call playSounds.PlaySound2("Soft_Attention.wav")
                ElseIf MsgCase = "Violation Alert" Then
                    UltraDesktopAlert2.Appearance.Image = My.Resources.CybenixAlert
                    'if auto closing is active
                    UltraDesktopAlert2.AutoClose = Infragistics.Win.DefaultableBoolean.True
                    ' Violation alerts ignore the Master settings and always auto-close after
                    ' 10000 ms, which is ten seconds.
                    UltraDesktopAlert2.AutoCloseDelay = 10000
                    UltraDesktopAlert2.TreatTextAsLink = Infragistics.Win.DefaultableBoolean.False
                    UltraDesktopAlert2.MultipleWindowDisplayStyle = Infragistics.Win.Misc.MultipleWindowDisplayStyle.Tiled
                    UltraDesktopAlert2.Show(MsgCaption, Message)
                    Call playSounds.PlaySound2("Soft_Attention.wav")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Routes a click by the clicked link text. String.Contains is an ordinal, case-sensitive match
    ''' and is not affected by Option Compare Text. Password text opens the change-password dialog,
    ''' update text starts a download, and any other text opens the announcements form and closes
    ''' every alert window.
    ''' </summary>
    Private Sub UltraDesktopAlert1_DesktopAlertLinkClicked(sender As Object, e As Infragistics.Win.Misc.DesktopAlertLinkClickedEventArgs) Handles UltraDesktopAlert1.DesktopAlertLinkClicked
        Dim frm As frmAnnouncements
        Dim formexist As Boolean = False
        If e.LinkClickedArgs.LinkText.Contains("password will expire") = True Then
            ' Brokers and other user types go through different menu click handlers. Both receive
            ' Nothing for sender and e.
            If Master.UserType = "broker" Then
                Call ChangePwdToolStripMenuItem_Click(Nothing, Nothing)
            Else
                Call ChangePasswordToolStripMenuItem_Click(Nothing, Nothing)
            End If
        ElseIf e.LinkClickedArgs.LinkText.Contains("A new version of the application is available") = True Then

            ' The download runs on a thread-pool task, so the UI thread is not blocked. Exceptions
            ' from StartDownload are not observed here.
            Task.Run(Sub()
                         StartDownload(Master.LatestAppVersionLink)

                     End Sub)
        Else

            Try
                ' The first open frmAnnouncements is reused, so this path never opens a second
                ' one.
                For Each NewMDI As Form In My.Application.OpenForms
                    If TypeOf (NewMDI) Is frmAnnouncements Then
                        formexist = True
                        frm = DirectCast(NewMDI, frmAnnouncements)
                        Exit For
                    End If
                Next

                If formexist Then
                    If (frm.WindowState = FormWindowState.Minimized) Then
                        frm.WindowState = FormWindowState.Normal
                        frm.BringToFront()
                    Else
                        frm.BringToFront()
                    End If
                Else
                    frm = New frmAnnouncements

                    frm.Show()

                End If

                ' CloseAll closes every UltraDesktopAlert1 window, including any password or
                ' update alerts still showing.
                UltraDesktopAlert1.CloseAll()
                AlertsList.Clear()
            Catch ex As Exception
            End Try

        End If


    End Sub
    ''' <summary>
    ''' Applies the chosen colour to TLM1mm, to the active watch list, and to cbmkts. With no active
    ''' MDI child it exits before cbmkts is changed. An active child that is not a FrmNewWatchlist
    ''' fails the implicit cast and lands in the silent catch.
    ''' </summary>
    Private Sub stand_colorchanged(mycolor As Color)
        Try
            TLM1mm.BackColor = mycolor
            Dim tf As FrmNewWatchlist = ActiveMdiChild
            If IsNothing(tf) Then Exit Sub
            tf.WatchList1.myColor = mycolor
            tf.WatchList1.mycolorindex = stand2.UltraComboEditor1.SelectedIndex
            ' A colour whose Name is "0" leaves cbmkts transparent instead of tinted.
            If mycolor.Name = "0" Then
                cbmkts.BackColor = Color.Transparent
            Else
                cbmkts.BackColor = mycolor
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Clears every item's image and then marks each item whose text equals Tname. The match is
    ''' case-insensitive, and more than one item can be marked.
    ''' </summary>
    Public Sub changeTemplateNameHandler(Tname As String)
        For i As Integer = 0 To TemplatesMenu.DropDownItems.Count - 1
            TemplatesMenu.DropDownItems(i).Image = Nothing
            If TemplatesMenu.DropDownItems(i).Text = Tname Then
                TemplatesMenu.DropDownItems(i).Image = My.Resources.selected
            End If
        Next
    End Sub

    ''' <summary>
    ''' sender is used late-bound as the clicked menu item, and its Tag holds the template file
    ''' path. The template is decompressed, read as XML, turned into the default template, and
    ''' pushed to all windows. Any failure along the way falls back to
    ''' Master.CreateWLDefaultTemplate.
    ''' </summary>
    Public Sub SystemTemplateHandler(sender As System.Object, e As System.EventArgs)
        Try

            Dim tmpHash As New Hashtable()
            Dim tmpInfo As System.IO.FileInfo
            Dim fr As System.IO.StreamReader
            Dim xmlTemplate As String

            For i As Integer = 0 To TemplatesMenu.DropDownItems.Count - 1
                TemplatesMenu.DropDownItems(i).Image = Nothing
            Next
            sender.Image = My.Resources.selected
            tmpInfo = New System.IO.FileInfo(sender.tag)
            ' Remembers the chosen template name per user id so that LoadSystemTemplates can
            ' reselect it.
            SaveSetting("NORVAREL", "WLDefault", Master.tmpUserID.ToString, sender.text)

            Master.WLUserTemplate = sender.text
            Master.WLDecompress(tmpInfo)
            ' The last four characters of the path are swapped for ".WLT". For example,
            ' "C:\T\Black.abc" becomes "C:\T\Black.WLT", so the file name must end in a
            ' four-character extension.
            fr = New System.IO.StreamReader(tmpInfo.FullName.Remove(tmpInfo.FullName.Length - 4, 4) + ".WLT")
            xmlTemplate = fr.ReadToEnd()
            fr.Close() ' a docked list's decompress of the same template rewrites this file

            tmpHash = Master.XMLtoHashTable(xmlTemplate)
            Master.WLtemplateDefault = Master.HashToWLTemplate(tmpHash)
            Master.UserStyle = Master.WLtemplateDefault.SystemStyle
            ' The window style is saved under a single key that is not per user.
            SaveSetting("NORVAREL", "SystemStyle", "Style2", Master.UserStyle)
            ' The style is applied first, then the template goes to every watch list, the tabs and
            ' MO, all from the values set just above.
            Call Master.CallReflictWindowStyle(Master.WLtemplateDefault.SystemStyle)
            Master.CallRefilctTemplateToAllWL(Master.WLUserTemplate)
            Master.CallReflictTemplatesToTabs()
            Master.CallReflictTemplateToMO()

        Catch ex As Exception
            Master.CreateWLDefaultTemplate()
        End Try
    End Sub

    ''' <summary>
    ''' Fills TemplatesMenu with the sorted fixed templates, a separator, and then the sorted user
    ''' templates. Every item shares SystemTemplateHandler. Afterwards it reselects the saved
    ''' template, or "Black" if the saved name is not listed. Any runtime error jumps to Err_Renamed
    ''' and the sub ends silently.
    ''' </summary>
    Public Sub LoadSystemTemplates()
        On Error GoTo Err_Renamed

        Dim ar As frmWLOptions
100:    TemplatesMenu.DropDownItems.Clear()
        Dim SystemTemplateHandle As New EventHandler(AddressOf SystemTemplateHandler)

        Dim FixedList As DataView = Master.SortHashtable(Master.WLFixedTemplateFiles)
        Dim UserList As DataView = Master.SortHashtable(Master.WLUserTemplateFiles)

        Dim NameFound As Boolean = False
        For i As Long = 0 To FixedList.Count - 1
            Dim Key As String = FixedList.Item(i)("key")
            Dim tmpInfo As System.IO.FileInfo = New System.IO.FileInfo(FixedList.Item(i)("value"))
            TemplatesMenu.DropDownItems.Add(Key, Nothing, SystemTemplateHandle)
            ' The Tag is the file path stored for this key, which SystemTemplateHandler later
            ' opens.
            TemplatesMenu.DropDownItems(TemplatesMenu.DropDownItems.Count - 1).Tag = Master.WLFixedTemplateFiles(Key)
            If Master.WLUserTemplate = Key Then NameFound = True

        Next
        Dim spchar As ToolStripSeparator
        spchar = New ToolStripSeparator
        TemplatesMenu.DropDownItems.Add(spchar)

        For i As Long = 0 To UserList.Count - 1
            Dim Key As String = UserList.Item(i)("key")
            Dim tmpInfo As System.IO.FileInfo = New System.IO.FileInfo(UserList.Item(i)("value"))
            TemplatesMenu.DropDownItems.Add(Key, Nothing, SystemTemplateHandle)
            TemplatesMenu.DropDownItems(TemplatesMenu.DropDownItems.Count - 1).Tag = Master.WLUserTemplateFiles(Key)
            If Master.WLUserTemplate = Key Then NameFound = True

        Next
        If NameFound = False Then
            Master.WLUserTemplate = "Black"
        End If
        ' With fewer than four fixed template files, a frmWLOptions is shown zero-sized,
        ' borderless and off-screen, then hidden. SaveCybenixTraderTemplate is called on it, and
        ' the menu is rebuilt from label 100.
        If Master.WLFixedTemplateFiles.Count < 4 Then
            ar = New frmWLOptions()
            ar.Size = New System.Drawing.Size(0, 0)
            ar.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            ar.Location = New System.Drawing.Point(7500, 7500)
            ar.Show()
            ar.Visible = False
            ar.SaveCybenixTraderTemplate()
            GoTo 100

        End If
        Dim item As Windows.Forms.ToolStripItem

        ' Separators fail the type test. The first item matching the template name, compared
        ' case-insensitively, is marked and applied through SystemTemplateHandler with e =
        ' Nothing.
        For Each item In TemplatesMenu.DropDownItems
            If TypeOf item Is System.Windows.Forms.ToolStripMenuItem Then
                If item.Text = Master.WLUserTemplate Then
                    item.Image = My.Resources.selected
                    SystemTemplateHandler(item, Nothing)
                    Exit For
                End If
            End If
        Next
        Exit Sub
Err_Renamed:

    End Sub
    ''' <summary>
    ''' Drops entries older than 0.75 s from the front of Q and stops at the first newer one. The
    ''' loop bound is fixed at Count - 1 on entry, so one call removes at most Count - 1 entries,
    ''' and a single entry is kept.
    ''' </summary>
    Private Sub Reset_All_Tick()
        Try

            Dim i As Integer
            Dim tmpstr As String
            Dim Port As Integer
            Dim Mode As Integer
            Dim DTime As Double

            If Me.Q.Count = 0 Then Exit Sub
            For i = 1 To Me.Q.Count - 1
                System.Windows.Forms.Application.DoEvents()
                tmpstr = Me.Q.Peek
                ' Entries have the form "time,r,c". For "500.25,3,7", DTime = 500.25, Mode = 3 and
                ' Port = 7.
                Port = InStr(1, tmpstr, ",", CompareMethod.Text)
                DTime = Val(Microsoft.VisualBasic.Left(tmpstr, Port - 1))
                tmpstr = Mid(tmpstr, Port + 1)
                Port = InStr(1, tmpstr, ",", CompareMethod.Text)
                Mode = CInt(Microsoft.VisualBasic.Left(tmpstr, Port - 1))
                Port = CInt(Mid(tmpstr, Port + 1))

                ' DateAndTime.Timer counts seconds since midnight, the same clock SetValue stamps
                ' with.
                If (DateAndTime.Timer - DTime) > 0.75 Then
                    Me.Q.Dequeue()
                Else
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    Public Sub SetValue(r_id As Integer, c_id As Integer)
        Dim tmpstr As String
        On Error Resume Next
        ' Commas become dots so that a culture-formatted Timer value such as "500,25" reads back
        ' through Val and does not clash with the field delimiters.
        tmpstr = CStr(DateAndTime.Timer).Replace(",", ".") + "," + Format(r_id) + "," + Format(c_id)
        Me.Q.Enqueue(tmpstr)
    End Sub

    Public Sub ActionProcessRow(Rw As RowData)
    End Sub

    ''' <summary>
    ''' Packs the quote fields into a RowData and hands it to ActionProcessRow on the UI thread.
    ''' Only the parameters assigned below are read.
    ''' </summary>
    Public Sub ExtraWL(strSymbol As String, strSymbolAlias As String, strDesc As String, pClose As String, High As String, Low As String, Bid As String, BidVol As String, Offer As String, OfferVol As String, cPrice As String, Trades As String, Percent As String, mVolume As String, mValue As String, vChange As Double, TickerID As Integer, AvgPrice As String, mkt As String, shares As String, avgcost As String, max As String, min As String, l52 As String, h52 As String, open As String, DCH As String, DCL As String, IndicativeOpenPrice As String, IndicativeOpenVolume As String, IndicativeClosePrice As String, IndicativeCloseVolume As String)
        Dim Rw As RowData
        Rw.avgCost = avgcost
        Rw.AvgPrice = AvgPrice
        Rw.Bid = Bid
        Rw.BidVol = BidVol
        Rw.cPrice = cPrice
        Rw.desc = strDesc
        Rw.High = High
        Rw.Low = Low
        Rw.mValue = mValue
        Rw.mVolume = mVolume
        Rw.Offer = Offer
        Rw.OfferVol = OfferVol
        Rw.pClose = pClose
        Rw.Percent = Percent
        Rw.Shares = shares
        Rw.symbol = strSymbol
        Rw.SymbolAlias = strSymbolAlias
        Rw.TickerId = CStr(TickerID)
        Rw.Trades = Trades
        Rw.vChange = vChange

        Try
            ' BeginInvoke returns without waiting. If the form has no window handle it throws, and
            ' the exception is swallowed.
            Me.BeginInvoke(New Action(Of RowData)(AddressOf ActionProcessRow), Rw)

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' For each symbol, looks up its ticker id and sends a request with mode -1 and showstatus 2.
    ''' The response string is not inspected.
    ''' </summary>
    Public Sub removeFromWeb(symb As ArrayList)
        For i As Integer = 0 To symb.Count - 1
            ' DoEvents keeps the form responsive between the synchronous requests.
            System.Windows.Forms.Application.DoEvents()
            Dim tickerid As Integer = ModAll.GetTickerID(symb(i), "0", "")
            ' For ticker id 57 the request is ServerPath followed by
            ' "/api/MarketWatchActionAPI.php?mode=-1&showstatus=2&tickerId=57".
            Dim reqstr As String = Master.ServerPath.ToString + "/api/MarketWatchActionAPI.php?mode=" & -1 & "&showstatus=" & 2 & "&tickerId=" & tickerid
            Dim s As String = Master.GetSKPage(reqstr, False, "", 0, "", "", "", 10000, False, False)
        Next


    End Sub
    ''' <summary>
    ''' The relative name is resolved against the current working directory. If the catch runs, the
    ''' message box appears and the function returns False.
    ''' </summary>
    Private Function CheckSetFile() As Boolean
        Try
            Dim strTmp As String
            strTmp = "SysSet.xml"
            If System.IO.File.Exists(strTmp) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox("User settings file is missing or corrupted, default settings will be loaded.", MsgBoxStyle.Critical, "NORVAREL")
        End Try
    End Function

    ''' <summary>
    ''' Same check as CheckSetFile for the market settings file, but without a message. It returns
    ''' False if the catch runs.
    ''' </summary>
    Private Function CheckSetFileMkt() As Boolean
        Try
            Dim strTmp As String
            strTmp = "SysSetMkt.xml"
            If System.IO.File.Exists(strTmp) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
        End Try
    End Function


    ''' <summary>
    ''' For each settings class, loads saved values when its file exists and applies defaults
    ''' otherwise.
    ''' </summary>
    Public Sub startAll()

        If CheckSetFile() = False Then
            Master.SetClass.SetDefaultSettings()
        Else
            Master.SetClass.GetSettings()
        End If
        If CheckSetFileMkt() = False Then
            Master.SetClassMkt.SetDefaultSettings()
        Else
            Master.SetClassMkt.GetSettings()
        End If

    End Sub

    ''' <summary>
    ''' Appends to ChartLogging.log in the working directory, creating it if needed. Each entry is
    ''' the timestamp, three spaces, Msg, a line break, and then details. An exception before the
    ''' Close calls leaves the streams open.
    ''' </summary>
    Private Sub ChartLogger(Msg As String, details As String)
        Dim fs As New FileStream("ChartLogging.log", FileMode.Append)
        Dim sw As New StreamWriter(fs)

        sw.WriteLine(Now & "   " & Msg & vbCrLf & details)
        sw.Close()
        fs.Close()
    End Sub

End Class
End Namespace
