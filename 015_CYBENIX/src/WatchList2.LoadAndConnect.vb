' Builds and formats one watch list: the load handler subscribes to the master's template events,
' fills the Templates menu, applies the current template, sets up the docked market-trades panel
' and the grid font, and starts a repeating cell-reset timer. FormatAfterImplemantWLTemplate
' repaints each row's trend image and colours from the signs of columns 13 and 16 after a template
' is applied. ConnectToSolvovia turns the grid rows into symbol and ticker strings and hands them
' to the connection manager, while do_con moves connection changes onto the UI thread. Option
' Compare Text makes every string comparison here case-insensitive, including template names and
' hidden column names.
Option Compare Text

Imports System.Data.SqlClient
Imports System.IO
Imports System.Threading
Imports System.Timers
Imports AxMSWinsockLib
Imports Infragistics
Imports Infragistics.Win
Imports NAudio.CoreAudioApi.Interfaces
Imports ZalriVio
Imports ZalriVio.My.Resources

Namespace CYBENIX
Partial Public Class WatchList2
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Right-aligns columns 4 to 20, then styles each row. Each row has its own Try, so a failing
    ''' cell skips only the rest of that row. If the grid has fewer than 21 columns, the outer Try
    ''' ends the whole method before any row is styled.
    ''' </summary>
    Public Sub FormatAfterImplemantWLTemplate()
        Try
            For kw As Integer = 4 To 20
                WlGrid.DisplayLayout.Bands(0).Columns(kw).CellAppearance.TextHAlign = HAlign.Right

            Next

            Dim I As Integer = 0
            For Each R In WlGrid.Rows
                Try
                    ' Column 11 is reset before it is coloured. Only the zero branch for column 13
                    ' below gives it a fore colour, so for a nonzero change it keeps the grid's
                    ' defaults.
                    WlGrid.Rows(I).Cells(2).Appearance.ImageHAlign = HAlign.Center
                    WlGrid.Rows(I).Cells(11).Appearance.Reset()

                    ' A value such as "0.00" is not caught here, because it is not " " or "0". Val
                    ' then gives 0, so the last branch below sets the equal image.
                    If WlGrid.Rows(I).Cells(16).Value = " " Or IsNothing(WlGrid.Rows(I).Cells(16).Value) Or WlGrid.Rows(I).Cells(16).Value = "0" Then
                        WlGrid.Rows(I).Cells(2).Appearance.Image = ImageEqual
                    Else

                        ' Val reads only the leading number: "-1.5" gives the down image, and
                        ' "abc" gives 0, which falls through to the equal image.
                        If Val(WlGrid.Rows(I).Cells(16).Value) < 0 Then
                            WlGrid.Rows(I).Cells(2).Appearance.Image = ImageDown
                        ElseIf Val(WlGrid.Rows(I).Cells(16).Value) > 0 Then
                            WlGrid.Rows(I).Cells(2).Appearance.Image = ImageUp
                        Else
                            WlGrid.Rows(I).Cells(2).Appearance.Image = ImageEqual
                        End If
                    End If

                    WlGrid.Rows(I).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True

                    ' When the template has no separate bid/ask colours, the four cells are reset
                    ' so that colours left by an earlier template do not remain.
                    If WLtemplateDefault.IsBidAskHaveDiffrentColor = True Then
                        WlGrid.Rows(I).Cells(7).Appearance.BackColor = WLtemplateDefault.PBidBackColor
                        WlGrid.Rows(I).Cells(8).Appearance.BackColor = WLtemplateDefault.PBidVolBackColor
                        WlGrid.Rows(I).Cells(9).Appearance.BackColor = WLtemplateDefault.PAskBackColor
                        WlGrid.Rows(I).Cells(10).Appearance.BackColor = WLtemplateDefault.PAskVolBackColor
                    Else
                        WlGrid.Rows(I).Cells(7).Appearance.Reset()
                        WlGrid.Rows(I).Cells(8).Appearance.Reset()
                        WlGrid.Rows(I).Cells(9).Appearance.Reset()
                        WlGrid.Rows(I).Cells(10).Appearance.Reset()
                    End If

                    ' This first pass colours 13 and 16 by the sign of 13. The two blocks below
                    ' then recolour 16 by its own sign and 13 by its own sign, and make both bold.
                    ' For example, with 13 = "2" and 16 = "-1", both cells first get the up
                    ' colour, and 16 then ends with the down colour.
                    If Val(WlGrid.Rows(I).Cells(13).Value) < 0 Then

                        WlGrid.Rows(I).Cells(13).Appearance.ForeColor = WLtemplateDefault.PBlinkingDownForeColor
                        WlGrid.Rows(I).Cells(16).Appearance.ForeColor = WLtemplateDefault.PBlinkingDownForeColor
                    ElseIf Val(WlGrid.Rows(I).Cells(13).Value) > 0 Then
                        WlGrid.Rows(I).Cells(13).Appearance.ForeColor = WLtemplateDefault.PBlinkingUpForeColor
                        WlGrid.Rows(I).Cells(16).Appearance.ForeColor = WLtemplateDefault.PBlinkingUpForeColor
                    Else
                        WlGrid.Rows(I).Cells(11).Appearance.ForeColor = WLtemplateDefault.PRowNoChangeForeColor
                        WlGrid.Rows(I).Cells(13).Appearance.ForeColor = WLtemplateDefault.PRowNoChangeForeColor
                        WlGrid.Rows(I).Cells(16).Appearance.ForeColor = WLtemplateDefault.PRowNoChangeForeColor
                    End If


                    If Val(WlGrid.Rows(I).Cells(16).Value) > 0 Then
                        WlGrid.Rows(I).Cells(16).Appearance.ForeColor = WLtemplateDefault.PBlinkingUpForeColor
                        WlGrid.Rows(I).Cells(16).Appearance.FontData.Bold = DefaultableBoolean.True

                    ElseIf Val(WlGrid.Rows(I).Cells(16).Value) < 0 Then
                        WlGrid.Rows(I).Cells(16).Appearance.ForeColor = WLtemplateDefault.PBlinkingDownForeColor
                        WlGrid.Rows(I).Cells(16).Appearance.FontData.Bold = DefaultableBoolean.True
                    Else
                        WlGrid.Rows(I).Cells(16).Appearance.ForeColor = WLtemplateDefault.PRowNoChangeForeColor
                        WlGrid.Rows(I).Cells(16).Appearance.FontData.Bold = DefaultableBoolean.True

                    End If
                    If Val(WlGrid.Rows(I).Cells(13).Value) > 0 Then
                        WlGrid.Rows(I).Cells(13).Appearance.ForeColor = WLtemplateDefault.PBlinkingUpForeColor
                        WlGrid.Rows(I).Cells(13).Appearance.FontData.Bold = DefaultableBoolean.True
                    ElseIf Val(WlGrid.Rows(I).Cells(13).Value) < 0 Then
                        WlGrid.Rows(I).Cells(13).Appearance.ForeColor = WLtemplateDefault.PBlinkingDownForeColor
                        WlGrid.Rows(I).Cells(13).Appearance.FontData.Bold = DefaultableBoolean.True
                    Else
                        WlGrid.Rows(I).Cells(13).Appearance.ForeColor = WLtemplateDefault.PRowNoChangeForeColor
                        WlGrid.Rows(I).Cells(13).Appearance.FontData.Bold = DefaultableBoolean.True
                    End If

                Catch ex As Exception
                End Try
                I = I + 1
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Any error jumps to err and leaves the menu in whatever state it had reached. Fixed templates
    ''' are listed first, then a separator, then user templates, each in the order that
    ''' SortHashtable returns.
    ''' </summary>
    Public Sub LoadWLTemplates()
        On Error GoTo err
100:
        TemplatesToolStripMenuItem.DropDownItems.Clear()
        Dim WLEvHandler As New EventHandler(AddressOf WLTemplateHandler)
        Dim iFlag As Boolean = False
        ' SortHashtable gives DataViews with "key" and "value" columns. The menu text comes from
        ' "key".
        Dim SortedFixedTemplatesTBL As DataView = SortHashtable(WLFixedTemplateFiles)
        Dim SortedUserTemplatesTBL As DataView = SortHashtable(WLUserTemplateFiles)
        For i As Integer = 0 To SortedFixedTemplatesTBL.Count - 1
            Dim TemplateKey As String = SortedFixedTemplatesTBL.Item(i)("key").ToString
            Dim TemplateValue As New FileInfo(SortedFixedTemplatesTBL.Item(i)("value").ToString)
            TemplatesToolStripMenuItem.DropDownItems.Add(TemplateKey, Nothing, WLEvHandler)
            ' The Tag is read from the hashtable by key rather than from the view's "value"
            ' column, and WLTemplateHandler receives this item.
            TemplatesToolStripMenuItem.DropDownItems.Item(TemplatesToolStripMenuItem.DropDownItems.Count - 1).Tag = WLFixedTemplateFiles(TemplateKey)
            ' iFlag records whether the saved template name matches any listed template
            ' (case-insensitively). If none matches, the name falls back to "Black".
            If (WLUserTemplate = TemplateKey) Then
                iFlag = True
            End If
        Next
        Dim sep As New ToolStripSeparator
        TemplatesToolStripMenuItem.DropDownItems.Add(sep)
        For i As Integer = 0 To SortedUserTemplatesTBL.Count - 1
            Dim TemplateKey As String = SortedUserTemplatesTBL.Item(i)("key").ToString
            Dim TemplateValue As New FileInfo(SortedUserTemplatesTBL.Item(i)("value").ToString)
            TemplatesToolStripMenuItem.DropDownItems.Add(TemplateKey, Nothing, WLEvHandler)
            TemplatesToolStripMenuItem.DropDownItems.Item(TemplatesToolStripMenuItem.DropDownItems.Count - 1).Tag = WLUserTemplateFiles(TemplateKey)
            If (WLUserTemplate = TemplateKey) Then
                iFlag = True
            End If
        Next
        If (iFlag = False) Then
            WLUserTemplate = "Black"
        End If

        ' With fewer than four fixed templates, the current layout is saved to file. An options
        ' form is then shown at zero size, borderless and at 7500,7500, immediately hidden, and
        ' asked to save a template.
        If WLFixedTemplateFiles.Count < 4 Then
            Dim Frm As New frmWLOptions()
            Frm.Size = New Size(0, 0)
            Frm.FormBorderStyle = FormBorderStyle.None
            Frm.Location = New Point(7500, 7500)
            SaveWLLayoutOnFile()
            Frm.Show()
            Frm.Visible = False
            Frm.SaveCybenixTraderTemplate()
            ' The jump returns to the Clear at the top, so the menu is rebuilt from scratch
            ' without duplicate items. This repeats for as long as the fixed count stays below
            ' four.
            GoTo 100
        End If

        ' Separators fail the TypeOf test. The first item whose text matches gets the selected
        ' image and is applied. No other item has an image, because the menu was just rebuilt.
        For Each i As ToolStripItem In TemplatesToolStripMenuItem.DropDownItems
            If TypeOf (i) Is ToolStripMenuItem Then
                If (i.Text = WLUserTemplate) Then
                    i.Image = My.Resources.Resources.selected
                    WLTemplateHandler(i, Nothing)
                    Exit For
                End If
            End If
        Next

        Exit Sub
err:
    End Sub
    ''' <summary>
    ''' Unlike LoadWLTemplates, this keeps the existing menu. It clears every item's image, then
    ''' marks and applies only the first item whose text equals WLUserTemplate.
    ''' </summary>
    Public Sub LoadWLDefaultTemplate()
        Dim i As Integer
        For i = 0 To TemplatesToolStripMenuItem.DropDownItems.Count - 1
            TemplatesToolStripMenuItem.DropDownItems(i).Image = Nothing
        Next
        For i = 0 To TemplatesToolStripMenuItem.DropDownItems.Count - 1
            If (WLUserTemplate = TemplatesToolStripMenuItem.DropDownItems(i).Text) Then
                TemplatesToolStripMenuItem.DropDownItems(i).Image = My.Resources.Resources.selected
                WLTemplateHandler(TemplatesToolStripMenuItem.DropDownItems(i), Nothing)
                Exit For
            End If
        Next
    End Sub

    Public Sub StartCashMapTimer()
        ' A period of -1 makes this System.Threading.Timer fire once, StartAfter milliseconds
        ' after creation, on a thread-pool thread.
        OneMinuteTimer = New System.Threading.Timer(AddressOf OneMinuteTimerCallback, Nothing, StartAfter, -1)
    End Sub

    Private Sub WatchList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            ' As LineWatchlist: the templates that the View menu applies or saves reach this list
            ' (WatchList_Disposed removes these handlers), and its Templates item lists them.
            AddHandler Master.RefilctTemplateToAllWL, AddressOf Me.ReflictTemplate
            AddHandler Master.GetNewSavedTemplates, AddressOf Me.GetNewlySaved
            ' The menu must be built before ReflictTemplate below applies the master's default
            ' template to this list.
            LoadWLTemplates()
            ' The docked trades panel and its menu check follow IsDockedMarketTradesOpen. Panel2
            ' of the splitter is collapsed whenever the panel is hidden.
            If (IsDockedMarketTradesOpen = True) Then
                MktRealTimes1.Visible = True
                DockedMKTTradesToolStripMenuItem.Checked = True
                SplitContainer1.Panel2Collapsed = False
            Else
                MktRealTimes1.Visible = False
                DockedMKTTradesToolStripMenuItem.Checked = False
                SplitContainer1.Panel2Collapsed = True
            End If


            Try
                AddHandler Master.RefilctTemplateToAllWL, AddressOf ReflictTemplate
                AddHandler Master.GetNewSavedTemplates, AddressOf GetNewlySaved
            Catch ex As Exception

            End Try
            Try
                ReflictTemplate(Master.WLtemplateDefault.PTemplateName)
            Catch ex As Exception
            End Try
            ' The two columns are added only when fewer than two exist, which avoids adding them
            ' again on a later load.
            If (Me.ColOrderTable.Columns.Count < 2) Then
                Me.ColOrderTable.Columns.Add("ColName")
                Me.ColOrderTable.Columns.Add("ColIndex")
            End If

            WlGrid.DisplayLayout.Appearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
            WlGrid.DisplayLayout.Appearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize

            ' If GetCustomWLs fails, ListOfCustomWLs keeps its previous value.
            Try
                ListOfCustomWLs = GetCustomWLs()
            Catch ex As Exception

            End Try

            ' Fires every 2000 ms after an initial 2000 ms delay. The callback runs on thread-pool
            ' threads, not on the UI thread.
            Me.RestCellsTimer = New System.Threading.Timer(New System.Threading.TimerCallback(AddressOf RestCellsTimerCallback), Nothing, 2000, 2000)
            RaiseEvent ShowWaiting()
            WlGrid.DisplayLayout.UseFixedHeaders = True
            ' Looking up the column by the key "Symbol" throws if no such column exists, and the
            ' outer Catch then silently ends the load here. The column is fixed only while it is
            ' visible.
            If Not WlGrid.DisplayLayout.Bands(0).Columns("Symbol").Hidden Then
                WlGrid.DisplayLayout.Bands(0).Columns("Symbol").Header.Fixed = True
            End If


        Catch ex As Exception
        End Try

    End Sub

    Private Sub EBConnection_Connected(sender As Object, connected As Boolean)
        Me.do_con(connected)
    End Sub

    ''' <summary>
    ''' When called from another thread, this re-enters itself on the UI thread through Invoke,
    ''' which blocks the caller until it returns. The parameter is an Object, so "connected = True"
    ''' is compared late-bound, and CboWl is enabled only when it evaluates true.
    ''' </summary>
    Public Sub do_con(connected As Object)
        If Me.InvokeRequired Then
            Dim d As New GeneralDelegate1(AddressOf do_con)
            Me.Invoke(d, New Object() {connected})
        Else
            Try
                If connected = True Then
                    CboWl.Enabled = True
                Else
                    CboWl.Enabled = False
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' In undocked mode, only column 39 is shown, and only for an indices list; nothing else is
    ''' hidden. In docked mode, every column is hidden, then 0 (Symbol, 75 wide), 2 (blank caption,
    ''' 15 wide), 7 and 9 (68 each) are shown and auto-fitted, and PnlMain is swapped for CboWl.
    ''' </summary>
    Private Sub HideExtraColumns(ByVal WlTypeDocked As Boolean)
        Try
            If (WlTypeDocked = False) Then
                If (Me.IsIndicesWL = True) Then
                    WlGrid.DisplayLayout.Bands(0).Columns(39).Hidden = False
                End If
            Else
                For I As Integer = 0 To WlGrid.DisplayLayout.Bands(0).Columns.Count - 1
                    WlGrid.DisplayLayout.Bands(0).Columns(I).Hidden = True
                Next

                WlGrid.DisplayLayout.Bands(0).Columns(0).Hidden = False
                WlGrid.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Symbol"
                WlGrid.DisplayLayout.Bands(0).Columns(0).Width = 75
                WlGrid.DisplayLayout.Bands(0).Columns(2).Hidden = False
                WlGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = " "
                WlGrid.DisplayLayout.Bands(0).Columns(2).Width = 15
                WlGrid.DisplayLayout.Bands(0).Columns(7).Hidden = False
                WlGrid.DisplayLayout.Bands(0).Columns(7).Width = 68

                WlGrid.DisplayLayout.Bands(0).Columns(9).Hidden = False
                WlGrid.DisplayLayout.Bands(0).Columns(9).Width = 68

                PnlMain.Visible = False
                CboWl.Visible = True
                WlGrid.DisplayLayout.AutoFitStyle = UltraWinGrid.AutoFitStyle.ResizeAllColumns
            End If
            ' Column 17 is hidden in both modes. Its value is still read by ConnectToSolvovia.
            WlGrid.DisplayLayout.Bands(0).Columns(17).Hidden = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RearrangeColumns()


    End Sub

    ''' <summary>
    ''' Returns False when StreamServer, UserName or UserType is empty, when StreamPort is not
    ''' numeric, or when any exception occurs. Grid row i is paired with objTbl row i, so an objTbl
    ''' with fewer rows than the grid throws and yields False.
    ''' </summary>
    Public Function ConnectToSolvovia() As Boolean
        Try
            If StreamServer = "" OrElse UserName = "" OrElse UserType = "" Then Return False
            If Not IsNumeric(StreamPort) Then Return False
            If Me.isCustomeWatchlist = False Then

                Dim s As String
                For i As Integer = 0 To Me.WlGrid.Rows.Count - 1

                    ' For each row, s gains "cell1@objTbl-column1,", and ids gains ",cell17". For
                    ' example, rows ("AB", "1", 5) and ("CD", "2", 6) give s = "AB@1,CD@2,", and
                    ' ",5,6" is appended to ids. With no rows, s stays Nothing.
                    s += Me.WlGrid.Rows(i).Cells(1).Value & "@" & objTbl.Rows(i).Item(1) & ","
                    ' ids is declared outside this method, so each call appends to whatever it
                    ' already holds.
                    ids += "," & WlGrid.Rows(i).Cells(17).Value
                Next
                Me.listOfSymbol = s
                Me.listOfTickers = ids


                objfrmConnectionManager.addMarkets(Me.MarketName, s, ids)

            Else

                ' Custom watch lists send only the symbol string. listOfSymbol and listOfTickers
                ' are not updated on this path.
                Dim s As String
                For i As Integer = 0 To Me.WlGrid.Rows.Count - 1
                    s += Me.WlGrid.Rows(i).Cells(1).Value & "@" & objTbl.Rows(i).Item(1) & ","
                Next
                objfrmConnectionManager.addSMarket(Me.MarketName, s)
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Columns 0, 1, 11, 16 and 18 are bold at 8 points. Columns 7 and 8 are solid aqua and 9 and
    ''' 10 solid red, because BackColor2 repeats BackColor. When Master.Lang is 0, columns 0, 1 and
    ''' 3 are left-aligned; otherwise they are centred. Column 2 is always centred and the rest are
    ''' right-aligned.
    ''' </summary>
    Private Sub ColorAndAllign()
        Try

            Dim Band As UltraWinGrid.UltraGridBand
            Dim item As UltraWinGrid.UltraGridColumn
            Band = WlGrid.DisplayLayout.Bands(0)

            For Each item In Band.Columns

                If item.Index = 11 Or item.Index = 18 Or item.Index = 16 Or item.Index = 0 Or item.Index = 1 Then
                    item.CellAppearance.FontData.Bold = DefaultableBoolean.True
                    item.CellAppearance.FontData.SizeInPoints = 8
                End If
                If item.Index = 7 Or item.Index = 8 Then
                    item.CellAppearance.BackColor = Color.Aqua
                    item.CellAppearance.BackColor2 = Color.Aqua
                End If
                If item.Index = 9 Or item.Index = 10 Then
                    item.CellAppearance.BackColor = Color.Red
                    item.CellAppearance.BackColor2 = Color.Red
                End If
                If (Master.Lang = 0) Then
                    If item.Index = 0 Or item.Index = 1 Or item.Index = 3 Then
                        item.CellAppearance.TextHAlign = HAlign.Left
                    ElseIf item.Index = 2 Then
                        item.CellAppearance.TextHAlign = HAlign.Center
                    Else
                        item.CellAppearance.TextHAlign = HAlign.Right
                    End If
                Else
                    If item.Index = 0 Or item.Index = 1 Or item.Index = 3 Then
                        item.CellAppearance.TextHAlign = HAlign.Center
                    ElseIf item.Index = 2 Then
                        item.CellAppearance.TextHAlign = HAlign.Center
                    Else
                        item.CellAppearance.TextHAlign = HAlign.Right
                    End If
                End If

            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Does nothing while docked. Otherwise the field HC is used as the loop counter. Only the
    ''' first matching entry (case-insensitive) is unhidden and removed. Exiting straight after
    ''' RemoveAt keeps the loop from reading shifted indices, and a name with no match leaves
    ''' everything unchanged.
    ''' </summary>
    Private Sub DisplayHiddenColumn(ByVal ColName As String)

        If (Me.WatchlistDocked = True) Then
            Exit Sub
        Else

            For Me.HC = 0 To HiddenArr.Count - 1
                If HiddenArr(HC) = ColName Then
                    WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndex(ColName)).Hidden = False
                    HiddenArr.RemoveAt(HC)
                    Exit For
                End If
            Next

        End If
    End Sub

End Class
End Namespace
