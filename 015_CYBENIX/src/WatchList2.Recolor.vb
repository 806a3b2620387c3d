' Handles the language, layout, loading-lock and colouring work for a watchlist grid (WlGrid) and
' its side controls. RefreshAll is the main path: it resets the symbol state, sets captions and
' header alignment from WlLang, reloads through RefreshWl, then recolours the rows based on
' docking and clears the headers when dynamic sorting is off. The light and regular modes act on
' the same nine column indices (1, 3, 4, 8, 10, 12, 14, 15, 18). They keep the grid's Hidden flags
' and SetClass's light flags in step, and GoRegular rebuilds the hide/show combo boxes from the
' hidden flags. Option Compare Text makes every string comparison and Like match here ignore
' letter case.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid
Imports System.Runtime.InteropServices

Namespace CYBENIX
Partial Public Class WatchList2
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Puts Arabic text on the option groups, labels, buttons, check boxes and menu options.
    ''' RefreshAll calls it only when WlLang is 1.
    ''' </summary>
    Private Sub RenameColumns()
        Me.GrpMktOpt.Text = "خيارات السوق"
        Me.GrpMngCol.Text = "إدارة الحقول"
        Me.GrpDisplay.Text = "خيارات العرض"
        Me.LblShow.Text = "عرض"
        Me.LblHide.Text = "إخفاء"

        Me.CmdRefresh.Text = "تحديث"
        Me.CmDepth.Text = "العمق"
        Me.CmdAdd.Text = "إضافة"
        Me.CmdRefresh.Text = "تحديــث"


        Me.ChkZeroValues.Text = "إخفاء الحقول الصفرية"
        Me.ChkDynamic.Text = "تفعيل الفرز التلقائي"

        Me.BuyOpt.Text = "شراء"
        Me.SellOpt.Text = "بيع"
        Me.MktOpt.Text = "عمق السوق"
        Me.ChartOpt.Text = "خيارات الرسم"
        Me.PreviousTradesOpt.Text = "التوقيت و التداولات"
        Me.RemoveOpt.Text = "إزالة من القائمة"
        Me.ChkLight.Text = "شاشة تداول خفيفة"

        Me.ChkHideEmpty.Text = "إخفاء الحقول الفارغة"
    End Sub

    Public Sub SaveWlSettingNORVAREL()
        Dim COlNum As Integer
        For COlNum = 0 To Me.WlGrid.DisplayLayout.Bands(0).Columns.Count - 1
        Next
    End Sub

    ''' <summary>
    ''' Writes the grid layout into the WLSettings2 folder under Master.SetFolder, using one file
    ''' per market and language. For example, MKTName "ABC" gives ABCWL2.SET when Master.Lang is 0
    ''' and ABCWLAR2.SET for any other Lang. The web watchlist name maps to a fixed file name
    ''' instead.
    ''' </summary>
    Public Sub SaveWlSettings()
        Try
            ' Not binds looser than =, so this reads Not (IsIndicesWL = True). Indices watchlists
            ' never save a layout.
            If Not IsIndicesWL = True Then
                If Master.Lang = 0 Then
                    ' Option Compare Text lets any letter case of this market name select the
                    ' fixed file.
                    If MKTName = "My Web Watchlist" Then
                        Me.WlGrid.DisplayLayout.Save(Master.SetFolder & "WLSettings2\MyWebWL2.SET")
                    Else
                        Me.WlGrid.DisplayLayout.Save(Master.SetFolder & "WLSettings2\" & MKTName & "WL2.SET")
                    End If
                Else
                    If MKTName = "My Web Watchlist" Then
                        Me.WlGrid.DisplayLayout.Save(Master.SetFolder & "WLSettings2\MyWebWLAR2.SET")
                    Else
                        Me.WlGrid.DisplayLayout.Save(Master.SetFolder & "WLSettings2\" & MKTName & "WLAR2.SET")
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RenameEngColumns()


    End Sub

    ''' <summary>
    ''' True locks the page: it disables the grid and its controls, shows the loading group and
    ''' clears FinishedReceivingWatchlistsymbols. False reverses all of that and also sets
    ''' UnlockPage.
    ''' </summary>
    Public Function ControlLockPage(ByVal Indec As Boolean) As Boolean
        If Indec = True Then
            Me.WlGrid.Enabled = False
            Me.CmdAdd.Enabled = False
            Me.ChkZeroValues.Enabled = False
            Me.ChkDynamic.Enabled = False
            If WatchlistDocked Then
                ' "/" yields a Double that is rounded when stored, and the group's bottom edge
                ' lands at the grid's vertical middle. Example: Top 10, Height 401 and a group
                ' Height of 100 give 10 + 200.5 - 100 = 110.5, which banker's rounding stores as
                ' 110.
                Me.GrpLoading.Top = (Me.WlGrid.Top + (Me.WlGrid.Height / 2)) - Me.GrpLoading.Height
                ' In the docked layout the group sits at a fixed left offset instead of being
                ' centred horizontally.
                Me.GrpLoading.Left = 40
                Me.GrpLoading.Visible = True
            Else
                Me.GrpLoading.Top = (Me.WlGrid.Top + (Me.WlGrid.Height / 2)) - Me.GrpLoading.Height
                ' Offsets the group 220 pixels left of the grid's horizontal centre. For example,
                ' Left 0 and Width 600 give 300 - 220 = 80.
                Me.GrpLoading.Left = (Me.WlGrid.Left + (Me.WlGrid.Width / 2)) - 220
                Me.GrpLoading.Visible = True
            End If

            FinishedReceivingWatchlistsymbols = False
        Else
            FinishedReceivingWatchlistsymbols = True
            Me.WlGrid.Enabled = True
            Me.CmdAdd.Enabled = True
            Me.ChkZeroValues.Enabled = True
            Me.ChkDynamic.Enabled = True
            Me.GrpLoading.Visible = False
            UnlockPage = True
        End If
    End Function


    ''' <summary>
    ''' Resets the symbol map, the item counter and the refresh flag before reloading. After that it
    ''' applies recolouring and header clearing, which depend on the grid contents RefreshWl
    ''' produces.
    ''' </summary>
    Public Sub RefreshAll()
        Dim i As Integer
        Try
            TidVsSymbol1.Clear()
            ItemsCtr = 0
            RefreshRequest = True
            ' The Arabic branch also empties WLDT before RefreshWl. The English branch leaves WLDT
            ' as it is and clears TidVsSymbol1 a second time.
            If WlLang = 1 Then 'If arabic display column names in arabic
                RenameColumns()
                Dim newBand As Infragistics.Win.UltraWinGrid.UltraGridBand = Me.WlGrid.DisplayLayout.Bands(0)
                Dim col As Infragistics.Win.UltraWinGrid.UltraGridColumn
                For Each col In newBand.Columns
                    ' Arabic headers are right-aligned to follow the right-to-left reading order.
                    col.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
                Next
                WLDT.Clear()
                RefreshWl()
            Else    ' if Eng display Eng column names and refresh grid
                RenameEngColumns()
                Dim newBand As Infragistics.Win.UltraWinGrid.UltraGridBand = Me.WlGrid.DisplayLayout.Bands(0)
                Dim col As Infragistics.Win.UltraWinGrid.UltraGridColumn
                For Each col In newBand.Columns
                    col.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
                Next
                TidVsSymbol1.Clear()
                RefreshWl()
            End If
            ' Docked grids get their row appearance reset, and regular grids get full per-cell
            ' colouring.
            If WatchlistDocked = True Then
                RecolorDockedWatchlist()
            Else
                RecolorRegularWatchlist()
            End If

            ' ClearHeaders runs only when the dynamic sorting check box is off.
            If Me.ChkDynamic.Checked = False Then
                ClearHeaders(False)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Turns on light mode: it locks column management, empties both combo boxes and hides the nine
    ''' light columns. Each of those indices is recorded with SetLight so GoRegular can undo exactly
    ''' the same set.
    ''' </summary>
    Private Sub GoLight()
        Me.GrpMngCol.Enabled = False
        Me.ChkHideEmpty.Enabled = False
        Me.CboHide.Items.Clear()
        Me.CboShow.Items.Clear()

        ' These indices must match the ones GoRegular restores, or a column would stay hidden
        ' after switching back.
        Me.WlGrid.DisplayLayout.Bands(0).Columns(1).Hidden = True
        Me.WlGrid.DisplayLayout.Bands(0).Columns(3).Hidden = True
        Me.WlGrid.DisplayLayout.Bands(0).Columns(4).Hidden = True

        Me.WlGrid.DisplayLayout.Bands(0).Columns(8).Hidden = True

        Me.WlGrid.DisplayLayout.Bands(0).Columns(10).Hidden = True
        Me.WlGrid.DisplayLayout.Bands(0).Columns(12).Hidden = True
        Me.WlGrid.DisplayLayout.Bands(0).Columns(14).Hidden = True
        Me.WlGrid.DisplayLayout.Bands(0).Columns(15).Hidden = True

        Me.WlGrid.DisplayLayout.Bands(0).Columns(18).Hidden = True


        Me.SetClass.SetLight(1, True)
        Me.SetClass.SetLight(3, True)
        Me.SetClass.SetLight(4, True)
        Me.SetClass.SetLight(8, True)
        Me.SetClass.SetLight(10, True)
        Me.SetClass.SetLight(12, True)
        Me.SetClass.SetLight(14, True)
        Me.SetClass.SetLight(15, True)
        Me.SetClass.SetLight(18, True)

        ' Column 0 must stay visible in light mode, so it is unhidden if it was hidden.
        If CheckIfSymbolFieldIsHidden() Then
            DisplaySymbolField()
        End If
    End Sub

    ''' <summary>
    ''' Returns True when grid column 0 is hidden.
    ''' </summary>
    Private Function CheckIfSymbolFieldIsHidden() As Boolean
        If Me.WlGrid.DisplayLayout.Bands(0).Columns(0).Hidden Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Makes the symbol column visible again. It moves the symbol caption from the show list to the
    ''' hide list and clears its hidden flag in SetClass, using the English or Arabic caption
    ''' lookup. Any WlLang other than 0 or 1 does nothing.
    ''' </summary>
    Private Sub DisplaySymbolField()
        If WlLang = 0 Then
            Me.CboHide.Items.Add("Symbol ID")
            Me.SetClass.SetHidden(GetItemIndex("Symbol ID"), False)
            Me.WlGrid.DisplayLayout.Bands(0).Columns(0).Hidden = False
            Me.CboShow.Items.Remove("Symbol ID")
        ElseIf WlLang = 1 Then

            Me.CboHide.Items.Add("الرمز")
            Me.SetClass.SetHidden(GetItemIndexArabic("الرمز"), False)
            Me.WlGrid.DisplayLayout.Bands(0).Columns(0).Hidden = False
            Me.CboShow.Items.Remove("الرمز")
        End If

    End Sub

    ''' <summary>
    ''' When called off the UI thread, it re-invokes itself on the grid's thread and does no work on
    ''' the calling thread.
    ''' </summary>
    Private Sub RecolorRegularWatchlist()
        Try
            If Me.WlGrid.InvokeRequired = True Then
                Me.WlGrid.Invoke(New GeneralDelegate(AddressOf RecolorRegularWatchlist))

            Else
                Dim RowNum As Integer = Nothing
                For RowNum = 0 To Me.WlGrid.Rows.Count - 1
                    ' Each row starts from a white background before its cells are styled.
                    Me.WlGrid.Rows(RowNum).Appearance.BackColor = Color.White

                    ' Cell 13 is styled only when it holds something other than "" or a single
                    ' space. Positive values turn green, negative ones red and zero blue, all
                    ' bold. For example, "-1.5" is red and "0" is blue. A non-numeric value throws
                    ' in the > comparison, and the outer Catch then stops styling the remaining
                    ' rows.
                    If Me.WlGrid.Rows(RowNum).Cells(13).Value <> "" And Me.WlGrid.Rows(RowNum).Cells(13).Value <> " " Then
                        If Me.WlGrid.Rows(RowNum).Cells(13).Value > 0 Then
                            Me.WlGrid.Rows(RowNum).Cells(13).Appearance.ForeColor = Color.Green
                            Me.WlGrid.Rows(RowNum).Cells(13).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                        ElseIf Me.WlGrid.Rows(RowNum).Cells(13).Value < 0 Then
                            Me.WlGrid.Rows(RowNum).Cells(13).Appearance.ForeColor = Color.Red
                            Me.WlGrid.Rows(RowNum).Cells(13).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                        Else
                            Me.WlGrid.Rows(RowNum).Cells(13).Appearance.ForeColor = Color.Blue
                            Me.WlGrid.Rows(RowNum).Cells(13).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                        End If
                        ' The cell copies cell 1's background so it blends with the row's base
                        ' colour.
                        Me.WlGrid.Rows(RowNum).Cells(13).Appearance.BackColor = Me.WlGrid.Rows(RowNum).Cells(1).Appearance.BackColor
                    End If

                    ' Cell 16 follows the same sign rule and blank check as cell 13.
                    If Me.WlGrid.Rows(RowNum).Cells(16).Value <> "" And Me.WlGrid.Rows(RowNum).Cells(16).Value <> " " Then
                        If Me.WlGrid.Rows(RowNum).Cells(16).Value > 0 Then
                            Me.WlGrid.Rows(RowNum).Cells(16).Appearance.ForeColor = Color.Green
                            Me.WlGrid.Rows(RowNum).Cells(16).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                        ElseIf Me.WlGrid.Rows(RowNum).Cells(16).Value < 0 Then
                            Me.WlGrid.Rows(RowNum).Cells(16).Appearance.ForeColor = Color.Red
                            Me.WlGrid.Rows(RowNum).Cells(16).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                        Else
                            Me.WlGrid.Rows(RowNum).Cells(16).Appearance.ForeColor = Color.Blue
                            Me.WlGrid.Rows(RowNum).Cells(16).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                        End If
                        Me.WlGrid.Rows(RowNum).Cells(16).Appearance.BackColor = Me.WlGrid.Rows(RowNum).Cells(1).Appearance.BackColor
                    End If



                    Try
                        ' Val reads only the leading number, so "12.5x" gives 12.5 and "" gives 0.
                        ' The inner Try keeps a failure on this cell from stopping the row loop.
                        If Val(Me.WlGrid.Rows(RowNum).Cells(11).Value) > Val(Me.WlGrid.Rows(RowNum).Cells(4).Value) Then
                            Me.WlGrid.Rows(RowNum).Cells(11).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                        ElseIf Val(Me.WlGrid.Rows(RowNum).Cells(11).Value) < Val(Me.WlGrid.Rows(RowNum).Cells(4).Value) Then
                            Me.WlGrid.Rows(RowNum).Cells(11).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                        Else
                            Me.WlGrid.Rows(RowNum).Cells(11).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                        End If
                        Me.WlGrid.Rows(RowNum).Cells(11).Appearance.BackColor = Me.WlGrid.Rows(RowNum).Cells(1).Appearance.BackColor
                    Catch ex As Exception
                    End Try

                    ' Cells 14 and 18 get no value-based colour, only cell 1's background.
                    Me.WlGrid.Rows(RowNum).Cells(14).Appearance.BackColor = Me.WlGrid.Rows(RowNum).Cells(1).Appearance.BackColor
                    Me.WlGrid.Rows(RowNum).Cells(18).Appearance.BackColor = Me.WlGrid.Rows(RowNum).Cells(1).Appearance.BackColor

                Next
            End If
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Like the regular version, this marshals onto the UI thread first. Reset clears only
    ''' row-level appearance and leaves cell appearances as they are.
    ''' </summary>
    Private Sub RecolorDockedWatchlist()
        Try
            If Me.WlGrid.InvokeRequired = True Then
                Me.WlGrid.Invoke(New GeneralDelegate(AddressOf RecolorDockedWatchlist))

            Else
                Dim RowNum As Integer = Nothing
                For RowNum = 0 To Me.WlGrid.Rows.Count - 1
                    Me.WlGrid.Rows(RowNum).Appearance.Reset()
                Next
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRefresh.Click
        ' The button is disabled before the refresh starts, so it cannot be clicked again during
        ' RefreshAll.
        Me.CmdRefresh.Enabled = False
        RefreshRequest = True
        RefreshAll()
    End Sub

    Private Sub ChkLight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkLight.CheckedChanged
        If Me.ChkLight.Checked Then 'trading screen go light
            GoLight()
            ' Light mode turns off column auto-fit once the columns are hidden.
            Me.WlGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.None
        Else
            GoRegular()

            ' Empty columns are hidden again after GoRegular, because GoRegular unhides columns
            ' based only on SetClass's hidden flags.
            If Me.ChkHideEmpty.Checked Then
                HideEmptyColumns()
            End If
        End If

    End Sub

    Public Sub testFOl()

    End Sub
    ''' <summary>
    ''' Brings the light columns back, but only those SetClass does not mark as hidden, so columns
    ''' the user hid stay hidden. It then clears the light flags, re-enables column management and
    ''' rebuilds both combo boxes.
    ''' </summary>
    Private Sub GoRegular()
        If Me.SetClass.Gethidden(1) = False Then
            Me.WlGrid.DisplayLayout.Bands(0).Columns(1).Hidden = False
        End If
        If Me.SetClass.Gethidden(3) = False Then
            Me.WlGrid.DisplayLayout.Bands(0).Columns(3).Hidden = False
        End If
        If Me.SetClass.Gethidden(4) = False Then
            Me.WlGrid.DisplayLayout.Bands(0).Columns(4).Hidden = False
        End If

        If Me.SetClass.Gethidden(8) = False Then
            Me.WlGrid.DisplayLayout.Bands(0).Columns(8).Hidden = False
        End If


        If Me.SetClass.Gethidden(10) = False Then
            Me.WlGrid.DisplayLayout.Bands(0).Columns(10).Hidden = False
        End If
        If Me.SetClass.Gethidden(12) = False Then
            Me.WlGrid.DisplayLayout.Bands(0).Columns(12).Hidden = False
        End If
        If Me.SetClass.Gethidden(14) = False Then
            Me.WlGrid.DisplayLayout.Bands(0).Columns(14).Hidden = False
        End If
        If Me.SetClass.Gethidden(15) = False Then
            Me.WlGrid.DisplayLayout.Bands(0).Columns(15).Hidden = False
        End If
        If Me.SetClass.Gethidden(18) = False Then
            Me.WlGrid.DisplayLayout.Bands(0).Columns(18).Hidden = False
        End If


        Me.SetClass.SetLight(1, False)
        Me.SetClass.SetLight(3, False)
        Me.SetClass.SetLight(4, False)
        Me.SetClass.SetLight(8, False)
        Me.SetClass.SetLight(10, False)
        Me.SetClass.SetLight(12, False)
        Me.SetClass.SetLight(14, False)
        Me.SetClass.SetLight(15, False)
        Me.SetClass.SetLight(18, False)



        Me.GrpMngCol.Enabled = True
        Me.ChkHideEmpty.Enabled = True
        Me.CboHide.Items.Clear()
        Me.CboShow.Items.Clear()
        ' Both lists are cleared just above, so FillHide_Show starts from empty combo boxes.
        FillHide_Show()
        ' Selects the first entry only when the list is non-empty, which avoids an index error on
        ' an empty combo.
        If CboHide.Items.Count <> 0 Then
            CboHide.Text = CboHide.Items(0).ToString

        End If
        If CboShow.Items.Count <> 0 Then
            CboShow.Text = CboShow.Items(0).ToString

        End If
    End Sub
    ''' <summary>
    ''' Scans columns 0 through 18, so the band needs at least 19 columns. Hidden columns are hidden
    ''' in the grid and listed in the show box, and visible ones are listed in the hide box. Columns
    ''' whose caption is "TickerID" or "رمز" are never offered.
    ''' </summary>
    Private Sub FillHide_Show()
        For i As Integer = 0 To 18
            ' "*FX*" is matched with Like, so any market name containing FX counts. Option Compare
            ' Text makes both names match regardless of letter case.
            If MarketName <> "FOREX" And Not MarketName Like "*FX*" Then
                If Me.SetClass.Gethidden(i) = True Then
                    'Checking that ID is not insered in Show box
                    If Me.WlGrid.DisplayLayout.Bands(0).Columns(i).Header.Caption <> "TickerID" And Me.WlGrid.DisplayLayout.Bands(0).Columns(i).Header.Caption <> "رمز" Then
                        Me.WlGrid.DisplayLayout.Bands(0).Columns(i).Hidden = True
                        Me.CboShow.Items.Add(Me.WlGrid.DisplayLayout.Bands(0).Columns(i).Header.Caption)
                    End If
                Else
                    If Me.WlGrid.DisplayLayout.Bands(0).Columns(i).Header.Caption <> "TickerID" And Me.WlGrid.DisplayLayout.Bands(0).Columns(i).Header.Caption <> "رمز" Then
                        Me.CboHide.Items.Add(Me.WlGrid.DisplayLayout.Bands(0).Columns(i).Header.Caption)
                    End If
                End If
            Else
                ' FOREX and FX markets read their hidden flags from SetClassMkt instead of
                ' SetClass.
                If SetClassMkt.Gethidden(i) = True Then
                    'Checking that ID is not insered in Show box
                    If Me.WlGrid.DisplayLayout.Bands(0).Columns(i).Header.Caption <> "TickerID" And Me.WlGrid.DisplayLayout.Bands(0).Columns(i).Header.Caption <> "رمز" Then
                        Me.WlGrid.DisplayLayout.Bands(0).Columns(i).Hidden = True
                        Me.CboShow.Items.Add(Me.WlGrid.DisplayLayout.Bands(0).Columns(i).Header.Caption)
                    End If
                Else
                    If Me.WlGrid.DisplayLayout.Bands(0).Columns(i).Header.Caption <> "TickerID" And Me.WlGrid.DisplayLayout.Bands(0).Columns(i).Header.Caption <> "رمز" Then
                        Me.CboHide.Items.Add(Me.WlGrid.DisplayLayout.Bands(0).Columns(i).Header.Caption)
                    End If
                End If
            End If
        Next
        ' For Arabic, two extra fill steps run after the caption-based lists have been built.
        If WlLang = 1 Then 'If arabic display column names in arabic
            Fill_arabic_Hide()
            Fill_Arabic_Show()
        End If
    End Sub
End Class
End Namespace
