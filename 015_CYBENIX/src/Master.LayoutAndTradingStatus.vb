' Relays UI requests to the rest of the program by raising events, highlights tool-strip items,
' mirrors grid column order for Arabic or English, restores and styles the grouped order grid's
' layout from saved files, and tracks market subscriptions and trading statuses. Highlighting
' stores the item's color in the shared tmpFColor, so ChangeToolStripColor and
' ChangeBackToolStripColor must be called in pairs. Market calls share two dictionaries:
' SubScribedMarkets counts subscriptions per ID, and MarketTradingStatus holds a status only for
' IDs already in SubScribedMarkets. A market must therefore be subscribed before
' GetAllMktTradingStatus can store a server status for it. Option Compare Text makes string
' comparisons such as the "0" check case-insensitive.
Option Compare Text

Imports System.IO

Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Newtonsoft.Json


Namespace CYBENIX
Partial Module Master
    Public Sub CallShowHideGetAllRejected(ByVal isVisible As Boolean)
        RaiseEvent ShowHideGetAllRejectedEV(isVisible)
    End Sub

#Region "LayOut variables "

#End Region

#Region "GetLayOut "

#End Region

    ''' <summary>
    ''' The current fore color goes into the shared tmpFColor before being set to white, and the
    ''' cursor is then moved 3 pixels right of the position read. A second call before the restore
    ''' overwrites tmpFColor with White. Cursor call failures are ignored, so the color change still
    ''' happens.
    ''' </summary>
    Public Sub ChangeToolStripColor(ByVal obj As ToolStripMenuItem)
        Dim p1 As Point
        Try
            GetCursorPos(p1)
        Catch ex As Exception ' user32 is Windows only
        End Try

        tmpFColor = obj.ForeColor
        obj.ForeColor = Color.White
        Try
            SetCursorPos(p1.X + 3, p1.Y)
        Catch ex As Exception ' user32 is Windows only
        End Try

    End Sub
    ''' <summary>
    ''' Restores the color saved by ChangeToolStripColor. Without a prior call it applies whatever
    ''' tmpFColor already holds.
    ''' </summary>
    Public Sub ChangeBackToolStripColor(ByVal obj As ToolStripMenuItem)

        obj.ForeColor = tmpFColor

    End Sub
    ''' <summary>
    ''' Reverses the visible order of band 0. With 4 columns, indexes 0 to 3 get positions 4, 3, 2,
    ''' 1, so the first column ends up at the far right. ToggelGridToEN assigns positions 0 to 3
    ''' back in index order.
    ''' </summary>
    Public Sub ToggelGridToAr(ByVal ig As Infragistics.Win.UltraWinGrid.UltraGrid)
        For index As Integer = 0 To ig.DisplayLayout.Bands(0).Columns.Count - 1
            ig.DisplayLayout.Bands(0).Columns(index).Header.VisiblePosition = ig.DisplayLayout.Bands(0).Columns.Count - index
        Next
    End Sub
    Public Sub ToggelGridToEN(ByVal ig As Infragistics.Win.UltraWinGrid.UltraGrid)
        For index As Integer = 0 To ig.DisplayLayout.Bands(0).Columns.Count - 1
            ig.DisplayLayout.Bands(0).Columns(index).Header.VisiblePosition = index
        Next
    End Sub

    ''' <summary>
    ''' Restores a layout in this order: the control's own file, named by control Name plus suffix;
    ''' otherwise the shared default file, which is then stored as the control's own through
    ''' SaveLayOut; otherwise the current layout is written out as the new default. For example,
    ''' Name "grid1" with Lang 1 reads SetFolder &amp; LayoutIgroupedFileName &amp; "grid1Ar".
    ''' </summary>
    Public Sub getIgroupedLayOut(ByRef IgroupControl As Igroup)
        Dim langSuffix As String
        Try
            ' ResumeLayout in the Finally block runs even if styling throws, so the control never
            ' stays suspended.
            IgroupControl.SuspendLayout()
            Dim vFMem As New System.IO.MemoryStream()
            IgroupControl.addDefhandler()
            Try 'for the case of no file or empty file

                langSuffix = "En"

                ' Only Lang 1 selects "Ar"; every other value keeps "En".
                If (Lang = 1) Then
                    langSuffix = "Ar"
                End If
                IgroupControl.iGridgrouped.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.WithinGroup

                If System.IO.File.Exists(SetFolder & LayoutIgroupedFileName & IgroupControl.Name & langSuffix) Then
                    Using fileLoaded As FileStream = File.OpenRead(SetFolder & LayoutIgroupedFileName & IgroupControl.Name & langSuffix)
                        ' Sizing the memory stream to the file length gives GetBuffer room to
                        ' receive the whole file in place. Position stays at 0, so Load reads from
                        ' the start.
                        vFMem.SetLength(fileLoaded.Length)


                        fileLoaded.Read(vFMem.GetBuffer(), 0, Fix(fileLoaded.Length))
                    End Using

                    IgroupControl.iGridgrouped.DisplayLayout.Load(vFMem)
                ElseIf System.IO.File.Exists(SetFolder & LayoutIgrouoed_Def_FileName & langSuffix) Then
                    Using fileLoaded As FileStream = File.OpenRead(SetFolder & LayoutIgrouoed_Def_FileName & langSuffix)
                        vFMem.SetLength(fileLoaded.Length)


                        fileLoaded.Read(vFMem.GetBuffer(), 0, Fix(fileLoaded.Length))
                    End Using

                    IgroupControl.iGridgrouped.DisplayLayout.Load(vFMem)
                    IgroupControl.SaveLayOut()
                Else
                    IgroupControl.iGridgrouped.DisplayLayout.Save(SetFolder & LayoutIgrouoed_Def_FileName & langSuffix)
                End If

                ' These captions are set after loading, so they override whatever a saved layout
                ' contained. Any Lang other than 0 gets Arabic captions, even when the "En" file
                ' was loaded.
                If (Lang = 0) Then ' English
                    IgroupControl.iGridgrouped.DisplayLayout.Bands(0).Columns("PFill").ColumnChooserCaption = "PF Indicator"
                    IgroupControl.iGridgrouped.DisplayLayout.Bands(0).Columns("PFill").Header.Caption = "PF"

                Else
                    IgroupControl.iGridgrouped.DisplayLayout.Bands(0).Columns("PFill").ColumnChooserCaption = "مؤشر المنجز جزئيا"
                    IgroupControl.iGridgrouped.DisplayLayout.Bands(0).Columns("PFill").Header.Caption = "م ج"

                End If
            Catch ex As Exception
            End Try
            IgroupControl.ReflictTemplateView()


            ' These column settings are outside any inner Try. If one of the named columns is
            ' missing, control jumps to the outer Catch and skips everything after it, including
            ' the sort comparers and hiding Chk.
            With IgroupControl.iGridgrouped.DisplayLayout.Bands(0).Columns("Expiry")

                .CellClickAction = CellClickAction.RowSelect
                .CellAppearance.TextHAlign = HAlign.Center
                .CellAppearance.TextVAlign = VAlign.Middle

            End With
            With IgroupControl.iGridgrouped.DisplayLayout.Bands(0).Columns("BloomBerg")

                .CellClickAction = CellClickAction.RowSelect
                .CellAppearance.TextHAlign = HAlign.Center
                .CellAppearance.TextVAlign = VAlign.Middle
                .Header.Caption = "Bloomberg"
            End With
            With IgroupControl.iGridgrouped.DisplayLayout.Bands(0).Columns("ISIN")

                .CellClickAction = CellClickAction.RowSelect
                .CellAppearance.TextHAlign = HAlign.Center
                .CellAppearance.TextVAlign = VAlign.Middle

            End With
            With IgroupControl.iGridgrouped.DisplayLayout.Bands(0).Columns("Description")

                .CellClickAction = CellClickAction.RowSelect
                .CellAppearance.TextHAlign = HAlign.Center
                .CellAppearance.TextVAlign = VAlign.Middle

            End With
            With IgroupControl.iGridgrouped.DisplayLayout.Bands(0).Columns("CustodianName")

                .CellClickAction = CellClickAction.RowSelect
                .CellAppearance.TextHAlign = HAlign.Center
                .CellAppearance.TextVAlign = VAlign.Middle
                .Header.Caption = "Custodian Code"
            End With
            With IgroupControl.iGridgrouped.DisplayLayout.Bands(0).Columns("Type")
                .CellAppearance.TextHAlign = HAlign.Center
                .CellAppearance.TextVAlign = VAlign.Middle
            End With
            With IgroupControl.iGridgrouped.DisplayLayout.Bands(0).Columns("Symbol")
                .CellAppearance.TextHAlign = HAlign.Center
                .CellAppearance.TextVAlign = VAlign.Middle
            End With
            With IgroupControl.iGridgrouped.DisplayLayout.Bands(0).Columns("Filled")
                .CellAppearance.TextHAlign = HAlign.Center
                .CellAppearance.TextVAlign = VAlign.Middle
            End With
            With IgroupControl.iGridgrouped.DisplayLayout.Bands(1).Columns("Filled")
                .CellAppearance.TextHAlign = HAlign.Center
                .CellAppearance.TextVAlign = VAlign.Middle
            End With
            With IgroupControl.iGridgrouped.DisplayLayout.Bands(1).Columns("MktTicket")
                .CellAppearance.TextHAlign = HAlign.Center
                .CellAppearance.TextVAlign = VAlign.Middle
            End With
            With IgroupControl.iGridgrouped.DisplayLayout.Bands(0).Columns("OrderSize")
                If Lang = 0 Then
                    .Header.Caption = "Order Size"
                Else
                    .Header.Caption = "حجم الأمر "
                End If

            End With


            ' These two columns have their own Try, so their absence does not stop the comparers
            ' and the Chk setup below.
            Try
                With IgroupControl.iGridgrouped.DisplayLayout.Bands(0).Columns("MktTraderNum")
                    .Header.Appearance.FontData.Bold = DefaultableBoolean.True
                    .Header.Appearance.TextHAlign = HAlign.Center
                    .Header.Appearance.TextVAlign = VAlign.Middle
                    .Header.Caption = "NIN"
                    .CellClickAction = CellClickAction.RowSelect
                    .CellAppearance.TextHAlign = HAlign.Center
                    .CellAppearance.TextVAlign = VAlign.Middle
                End With
                With IgroupControl.iGridgrouped.DisplayLayout.Bands(0).Columns("IDMA")
                    .Header.Appearance.FontData.Bold = DefaultableBoolean.True
                    .Header.Appearance.TextHAlign = HAlign.Center
                    .Header.Appearance.TextVAlign = VAlign.Middle
                    .Header.Caption = "IDMA"
                    .CellClickAction = CellClickAction.RowSelect
                    .CellAppearance.TextHAlign = HAlign.Center
                    .CellAppearance.TextVAlign = VAlign.Middle
                End With
            Catch ex As Exception

            End Try


            ' Each comparer is set in its own Try, so a missing OrderSize column does not prevent
            ' the Date comparer from being assigned.
            Try
                IgroupControl.iGridgrouped.DisplayLayout.Bands(0).Columns("OrderSize").SortComparer = New NORVARELCompareigruop
            Catch ex As Exception
            End Try

            Try
                IgroupControl.iGridgrouped.DisplayLayout.Bands(0).Columns("Date").SortComparer = New NORVARELCompareigruopDate
            Catch ex As Exception
            End Try

            Try

                IgroupControl.iGridgrouped.DisplayLayout.Bands(0).Columns("Chk").Hidden = True
                IgroupControl.iGridgrouped.DisplayLayout.Bands(0).Columns("Chk").Header.CheckBoxVisibility = HeaderCheckBoxVisibility.Never
            Catch ex As Exception

            End Try
        Catch exp As Exception
        Finally
            IgroupControl.ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Keeps a count per market. The first call for ID 5 stores 1 and a second makes it 2. ID 0 is
    ''' refused with False, and any other exception also returns False.
    ''' </summary>
    Function subscribeMktToGetTradingSetting(MktID As Integer) As Boolean
        Try
            If MktID = 0 Then
                Return False
            End If
            If SubScribedMarkets.ContainsKey(MktID) Then
                SubScribedMarkets(MktID) += 1
            Else
                SubScribedMarkets.Add(MktID, 1)
            End If
        Catch ex As Exception
            Return False
        End Try
        Return True

    End Function
    ''' <summary>
    ''' Statuses for markets that are not subscribed are dropped. A later subscription does not
    ''' bring back a status that was dropped earlier.
    ''' </summary>
    Sub setMktTradingStatus(MktID As Integer, Status As String)
        If SubScribedMarkets.ContainsKey(MktID) Then
            If MarketTradingStatus.ContainsKey(MktID) Then
                MarketTradingStatus(MktID) = Status
            Else
                MarketTradingStatus.Add(MktID, Status)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Falls back to "OPEN." both for unsubscribed markets and for subscribed ones with no status
    ''' received yet.
    ''' </summary>
    Function getMktTradingStatus(MktID As Integer) As String

        If SubScribedMarkets.ContainsKey(MktID) Then
            If MarketTradingStatus.ContainsKey(MktID) Then
                Return MarketTradingStatus(MktID)
            Else
                Return "OPEN."
            End If
        Else
            Return "OPEN."
        End If

    End Function
    ''' <summary>
    ''' Builds a comma list from the subscribed IDs, skipping 0. Keys 5, 0, 12 give "5,12", which is
    ''' sent as marketIds. Nothing is sent when ShowTradingSetting is False, there are no keys, or
    ''' only 0 was subscribed.
    ''' </summary>
    Sub GetAllMktTradingStatus()
        If ShowTradingSetting = False Then
            Return
        End If
        Try
            Dim ids As String = ""
            Dim comma As String = String.Empty
            If SubScribedMarkets.Count = 0 Then Return
            For Each sm As Integer In SubScribedMarkets.Keys
                If sm <> 0 Then
                    ids &= comma & sm
                    comma = ","
                End If
            Next
            ' Covers the case where every key was 0 and the loop left ids empty.
            If ids.Replace(" ", "") = "" Or ids = "0" Then Return
            Dim url As String = ServerPath.ToString() & "/api/MarketTradingStatusAPI.php?marketIds=" & ids

            Dim strall As String = GetSKPage(url, False, "", 0, "", "", "", 10000, False, False)
            If strall Is Nothing Then Return
            ' The reply is split on carriage returns. Each line longer than 3 characters is read
            ' as "id,status", so "5,CLOSED" sets market 5 to "CLOSED". A line with no comma throws
            ' at values(1), and the outer Catch silently ends parsing of the remaining lines.
            Dim lines As String() = strall.Split(ControlChars.Cr)
            For Each line As String In lines
                line = line.Replace(vbCr, "")
                If line.Length > 3 Then
                    Dim values As String() = line.Split(",")
                    setMktTradingStatus(values(0), values(1).Trim)
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub

    Public Sub SendWLDragedItemToChart(ByVal ItemTypex As Integer, ByVal ItemNamex As String, ByVal ItemIdx As String, ByVal ItemObjx As Object)
        RaiseEvent SendWLDragedItem(ItemTypex, ItemNamex, ItemIdx, ItemObjx)
    End Sub
    Public Sub BroadCastHS(ByVal hs As Dictionary(Of String, String))
        RaiseEvent CopHS(hs)

    End Sub
    Public Sub userIDChanged(ByVal userid As String)
        ' Handlers for this event run while the lock on frm is held, so they are serialized with
        ' any other code that locks frm.
        SyncLock frm
            RaiseEvent NotifiyMasterUseridCHanged(userid)
        End SyncLock

    End Sub
    Public Sub DoRefreshTemplates()
        RaiseEvent RefrshTemplates()
    End Sub
    Public Sub ADDWL(ByVal name As String)
        RaiseEvent AddNewCuWL(name)
    End Sub
    Public Sub RemoveWL(ByVal name As String)
        RaiseEvent RemoveCuWl(name)
    End Sub
    Public Sub UpdateWl(ByVal name As String)
        RaiseEvent UpdatCueWL(name)
    End Sub


    Public Sub SolvoviaProblem()
        RaiseEvent SOLVOVIAError()

    End Sub
    Public Sub showEditEvent()
        RaiseEvent ShowEditWatchlist()

    End Sub

    Public Sub LogConsol(ByVal Control As String, ByVal msg As String)

    End Sub

End Module
End Namespace
