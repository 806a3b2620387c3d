' Formats and relabels the watchlist grid WlGrid: it fills or blanks zero-valued cells, colours
' the change columns, switches a "light" mode that hides a fixed set of columns, and locks the
' page while symbols load. RefreshAll is the main path. It clears the symbol map and counter, sets
' header alignment and captions by WlLang, calls RefreshWl, recolours according to
' WatchlistDocked, and clears headers when dynamic sorting is off. GoLight and GoRegular share
' state through SetClass: light flags are set on entry and cleared on exit, and the user's hidden
' flags decide which columns come back. Option Compare Text makes every string comparison here
' case-insensitive, including the market-name test and the blank-cell checks.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win

Namespace CYBENIX
Partial Public Class LineWatchlist
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Replaces zero cells in columns 4–18 with a zero string whose decimal count comes from
    ''' Master.MKTVsPersc for the market, e.g. a precision of 4 writes "0.0000". Val gives 0 for
    ''' blank or non-numeric text, so those cells are filled too. Markets missing from MKTVsPersc,
    ''' and precisions above 5, leave cells unchanged.
    ''' </summary>
    Private Sub ShowEmptyFields()
        Dim u As Integer
        Dim i As Integer
        Try
            If MarketName = "My Web Watchlist" Then
                For u = 0 To WlGrid.Rows.Count - 1
                    ' In the web watchlist, rows may come from different markets, so each row
                    ' looks up its own market from its trimmed symbol in cell 1. Any exception
                    ' jumps to the Catch and stops work on the remaining rows.
                    Dim marketForSymbol As String = Master.SymbolsVsMarket.Item(Trim(WlGrid.Rows(u).Cells(1).Value.ToString))
                    If Master.MKTVsPersc.ContainsKey(Trim(marketForSymbol)) = True Then
                        Select Case Master.MKTVsPersc(Trim(marketForSymbol))
                            ' Covers every precision below 3, including 0 and negative values, so
                            ' all of them get two decimals.
                            Case Is < 3
                                For i = 4 To 18
                                    If Val(WlGrid.Rows(u).Cells(i).Value) = 0 Then
                                        WlGrid.Rows(u).Cells(i).Value = "0.00"
                                    End If
                                Next i
                            Case Is = 3
                                For i = 4 To 18
                                    If Val(WlGrid.Rows(u).Cells(i).Value) = 0 Then
                                        WlGrid.Rows(u).Cells(i).Value = "0.000"
                                    End If
                                Next i
                            Case Is = 4
                                For i = 4 To 18
                                    If Val(WlGrid.Rows(u).Cells(i).Value) = 0 Then
                                        WlGrid.Rows(u).Cells(i).Value = "0.0000"
                                    End If
                                Next i
                            Case Is = 5
                                For i = 4 To 18
                                    If Val(WlGrid.Rows(u).Cells(i).Value) = 0 Then
                                        WlGrid.Rows(u).Cells(i).Value = "0.00000"
                                    End If
                                Next i
                        End Select
                    End If
                Next
            Else
                ' Every other watchlist is a single market, so one precision lookup on MarketName
                ' applies to the whole grid.
                If Master.MKTVsPersc.ContainsKey(Trim(MarketName)) = True Then
                    Select Case Master.MKTVsPersc(Trim(MarketName))
                        Case Is < 3
                            For i = 4 To 18
                                For u = 0 To WlGrid.Rows.Count - 1
                                    If Val(WlGrid.Rows(u).Cells(i).Value) = 0 Then
                                        WlGrid.Rows(u).Cells(i).Value = "0.00"
                                    End If
                                Next
                            Next i
                        Case Is = 3
                            For i = 4 To 18
                                For u = 0 To WlGrid.Rows.Count - 1
                                    If Val(WlGrid.Rows(u).Cells(i).Value) = 0 Then
                                        WlGrid.Rows(u).Cells(i).Value = "0.000"
                                    End If
                                Next
                            Next i
                        Case Is = 4
                            For i = 4 To 18
                                For u = 0 To WlGrid.Rows.Count - 1
                                    If Val(WlGrid.Rows(u).Cells(i).Value) = 0 Then
                                        WlGrid.Rows(u).Cells(i).Value = "0.0000"
                                    End If
                                Next
                            Next i
                        Case Is = 5
                            For i = 4 To 18
                                For u = 0 To WlGrid.Rows.Count - 1
                                    If Val(WlGrid.Rows(u).Cells(i).Value) = 0 Then
                                        WlGrid.Rows(u).Cells(i).Value = "0.00000"
                                    End If
                                Next
                            Next i
                    End Select
                End If
            End If

        Catch ex As Exception
            ' u is declared outside the Try, so the message shows column 0 of the row that was
            ' being processed when the failure occurred.
            MsgBox(WlGrid.Rows(u).Cells(0).Value)

        End Try
    End Sub
    ''' <summary>
    ''' Does the reverse of ShowEmptyFields: in every row, zero cells in columns 4–6 and 10–18
    ''' become a single space, and columns 7–9 are left alone. If a cell access throws, it returns
    ''' False, and rows already processed stay changed.
    ''' </summary>
    Private Function ClearEmptyFields() As Boolean
        Try
            Dim i As Integer
            Dim u As Integer
            For u = 0 To WlGrid.Rows.Count - 1
                For i = 4 To 18
                    ' The two range tests (i < 7 and i > 9) together skip columns 7, 8 and 9.
                    If i < 7 Then
                        If Val(WlGrid.Rows(u).Cells(i).Value) = 0 Then
                            ' RecolorRegularWatchlist treats a single space as blank and skips
                            ' colouring columns 13 and 16 when it finds one.
                            WlGrid.Rows(u).Cells(i).Value = " "

                        End If
                    End If
                    If i > 9 Then
                        If Val(WlGrid.Rows(u).Cells(i).Value) = 0 Then
                            WlGrid.Rows(u).Cells(i).Value = " "

                        End If

                    End If
                Next
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Applies the Arabic captions. RefreshAll calls it when WlLang is 1. CmdRefresh.Text is
    ''' assigned twice, and the later value is the one shown.
    ''' </summary>
    Private Sub RenameColumns()

        GrpMktOpt.Text = "خيارات السوق"
        GrpMngCol.Text = "إدارة الحقول"
        GrpDisplay.Text = "خيارات العرض"
        LblShow.Text = "عرض"
        LblHide.Text = "إخفاء"
        CmdRefresh.Text = "تحديث"
        CmDepth.Text = "العمق"
        CmdAdd.Text = "إضافة"
        CmdRefresh.Text = "تحديــث"
        ChkZeroValues.Text = "إخفاء الحقول الصفرية"
        ChkDynamic.Text = "تفعيل الفرز التلقائي"
        BuyOpt.Text = "شراء"
        SellOpt.Text = "بيع"
        MktOpt.Text = "عمق السوق"
        ChartOpt.Text = "خيارات الرسم"
        PreviousTradesOpt.Text = "التوقيت و التداولات"
        RemoveOpt.Text = "إزالة من القائمة"
        ChkLight.Text = "شاشة تداول خفيفة"
        ChkHideEmpty.Text = "إخفاء الحقول الفارغة"
        Exit Sub
    End Sub
    Sub SaveWlSettingNORVAREL()
        Dim u As Integer

        For u = 0 To WlGrid.DisplayLayout.Bands(0).Columns.Count - 1
        Next
    End Sub

    ''' <summary>
    ''' Saves the grid layout to one file when Master.Lang is 0 and to another for any other value.
    ''' Indices watchlists are skipped. Master.SetFolder is concatenated directly, so it must end
    ''' with a path separator. Exceptions are swallowed, so a failed save is silent.
    ''' </summary>
    Public Sub SaveWlSettings()
        Try
            If IsIndicesWL = False Then

                If Master.Lang = 0 Then
                    WlGrid.DisplayLayout.Save(Master.SetFolder & "WLSettings2\ConsoleWL2.SET")
                Else
                    WlGrid.DisplayLayout.Save(Master.SetFolder & "WLSettings2\ConsoleWLAR2.SET")

                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub RenameEngColumns()
    End Sub
    ''' <summary>
    ''' True disables the grid and its controls, shows the GrpLoading panel and clears
    ''' FinishedReceivingWatchlistsymbols. False reverses each of these and also sets UnlockPage.
    ''' </summary>
    Public Function ControlLockPage(ByVal Indec As Boolean) As Boolean
        If Indec = True Then
            WlGrid.Enabled = False
            CmdAdd.Enabled = False
            ChkZeroValues.Enabled = False
            ChkDynamic.Enabled = False
            If WatchlistDocked = True Then
                ' Puts the panel's bottom edge at the grid's vertical middle. For example, Top 10,
                ' Height 400 and panel height 100 give 10 + 200 − 100 = 110.
                GrpLoading.Top = (((WlGrid.Top + WlGrid.Height / 2) - GrpLoading.Height))
                GrpLoading.Left = 40
                GrpLoading.Visible = True
            Else
                GrpLoading.Top = (((WlGrid.Top + WlGrid.Height / 2) - GrpLoading.Height))
                ' When undocked, the left edge sits 220 pixels left of the grid's horizontal
                ' centre, e.g. Left 0 and Width 800 give 180. Docked mode uses a fixed 40 instead.
                GrpLoading.Left = ((WlGrid.Left + WlGrid.Width / 2) - ((220)))
                GrpLoading.Visible = True
            End If

            FinishedReceivingWatchlistsymbols = False
        Else
            FinishedReceivingWatchlistsymbols = True
            WlGrid.Enabled = True
            CmdAdd.Enabled = True
            ChkZeroValues.Enabled = True
            ChkDynamic.Enabled = True
            GrpLoading.Visible = False

            UnlockPage = True
        End If
    End Function

    ''' <summary>
    ''' Any exception, including one from RefreshWl, is swallowed, which skips the recolouring and
    ''' header steps that follow it.
    ''' </summary>
    Public Sub RefreshAll()
        Dim u As Integer
        Try
            TidVsSymbol1.Clear()
            ItemsCtr = 0
            RefreshRequest = True
            Dim column As UltraGridColumn


            ' WlLang 1 right-aligns headers to suit the Arabic captions. Any other value uses left
            ' alignment and the English path.
            If WlLang = 1 Then
                RenameColumns()
                With WlGrid.DisplayLayout.Bands(0)
                    Dim ColEnum As ColumnEnumerator = .Columns.GetEnumerator
                    While ColEnum.MoveNext
                        column = ColEnum.Current
                        column.Header.Appearance.TextHAlign = HAlign.Right
                    End While

                End With
                ' WLDT is cleared only on the Arabic path, while the English path clears
                ' TidVsSymbol1 a second time instead.
                WLDT.Clear()
                RefreshWl()
            Else
                RenameEngColumns()
                With WlGrid.DisplayLayout.Bands(0)
                    Dim ColEnum As ColumnEnumerator = .Columns.GetEnumerator
                    While ColEnum.MoveNext
                        column = ColEnum.Current
                        column.Header.Appearance.TextHAlign = HAlign.Left
                    End While
                End With
                TidVsSymbol1.Clear()
                RefreshWl()
            End If

            ' Recolouring runs after RefreshWl returns, so it works on the rows as reloaded.
            If WatchlistDocked = True Then
                RecolorDockedWatchlist()
            Else
                RecolorRegularWatchlist()
            End If
            If ChkDynamic.Checked = False Then
                ClearHeaders(False)
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Hides columns 1, 3, 4, 8, 10, 12, 14, 15 and 18 and records each one with SetClass.SetLight.
    ''' It also empties and disables column management so the user cannot change columns in this
    ''' mode. GoRegular restores this same list, so the two must stay in step.
    ''' </summary>
    Private Sub GoLight()
        GrpMngCol.Enabled = False
        ChkHideEmpty.Enabled = False
        CboHide.Items.Clear()
        CboShow.Items.Clear()
        WlGrid.DisplayLayout.Bands(0).Columns(1).Hidden = True
        WlGrid.DisplayLayout.Bands(0).Columns(3).Hidden = True
        WlGrid.DisplayLayout.Bands(0).Columns(4).Hidden = True
        WlGrid.DisplayLayout.Bands(0).Columns(8).Hidden = True
        WlGrid.DisplayLayout.Bands(0).Columns(10).Hidden = True
        WlGrid.DisplayLayout.Bands(0).Columns(12).Hidden = True
        WlGrid.DisplayLayout.Bands(0).Columns(14).Hidden = True
        WlGrid.DisplayLayout.Bands(0).Columns(15).Hidden = True
        WlGrid.DisplayLayout.Bands(0).Columns(18).Hidden = True

        SetClass.SetLight(1, True)
        SetClass.SetLight(3, True)
        SetClass.SetLight(4, True)
        SetClass.SetLight(8, True)
        SetClass.SetLight(10, True)
        SetClass.SetLight(12, True)
        SetClass.SetLight(14, True)
        SetClass.SetLight(15, True)
        SetClass.SetLight(18, True)
        ' Column 0 is the symbol column, so light mode brings it back if the user had hidden it.
        If CheckIfSymbolFieldIsHidden() = True Then
            DisplaySymbolField()
        End If
    End Sub
    Private Function CheckIfSymbolFieldIsHidden() As Boolean

        If WlGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Moves the symbol column's caption from CboShow to CboHide and clears its SetClass hidden
    ''' flag via a caption lookup. The caption must match the language: "Symbol ID" for WlLang 0,
    ''' the Arabic text for 1, and nothing happens for other values. After GoLight this is the only
    ''' entry in CboHide.
    ''' </summary>
    Private Sub DisplaySymbolField()
        If WlLang = 0 Then

            CboHide.Items.Add("Symbol ID")
            SetClass.SetHidden(GetItemIndex("Symbol ID"), False)
            WlGrid.DisplayLayout.Bands(0).Columns(0).Hidden = False
            CboShow.Items.Remove("Symbol ID")
        ElseIf WlLang = 1 Then

            CboHide.Items.Add("الرمز")
            SetClass.SetHidden(GetItemIndexArabic("الرمز"), False)
            WlGrid.DisplayLayout.Bands(0).Columns(0).Hidden = False
            CboShow.Items.Remove("الرمز")
        End If
    End Sub

    ''' <summary>
    ''' When called off the UI thread it re-enters through Invoke. For each row it resets the
    ''' background to white and colours columns 13 and 16 by sign: green above zero, red below, blue
    ''' at zero, always bold. Backgrounds of columns 11, 13, 14, 16 and 18 are copied from cell 1.
    ''' </summary>
    Private Sub RecolorRegularWatchlist()
        Try
            If WlGrid.InvokeRequired = True Then
                WlGrid.Invoke(New GeneralDelegate(AddressOf RecolorRegularWatchlist))
            Else
                Dim i As Integer
                For i = 0 To WlGrid.Rows.Count - 1
                    WlGrid.Rows(i).Appearance.BackColor = Color.White
                    ' Blank and single-space cells are skipped. The > 0 test that follows converts
                    ' the value late-bound, so a non-numeric text raises and ends the whole loop
                    ' through the outer Catch.
                    If (WlGrid.Rows(i).Cells(13).Value <> "" And WlGrid.Rows(i).Cells(13).Value <> " ") Then
                        If WlGrid.Rows(i).Cells(13).Value > 0 Then
                            WlGrid.Rows(i).Cells(13).Appearance.ForeColor = Color.Green
                            WlGrid.Rows(i).Cells(13).Appearance.FontData.Bold = DefaultableBoolean.True
                        ElseIf WlGrid.Rows(i).Cells(13).Value < 0 Then
                            WlGrid.Rows(i).Cells(13).Appearance.ForeColor = Color.Red
                            WlGrid.Rows(i).Cells(13).Appearance.FontData.Bold = DefaultableBoolean.True
                        Else
                            WlGrid.Rows(i).Cells(13).Appearance.ForeColor = Color.Blue
                            WlGrid.Rows(i).Cells(13).Appearance.FontData.Bold = DefaultableBoolean.True
                        End If
                        WlGrid.Rows(i).Cells(13).Appearance.BackColor = WlGrid.Rows(i).Cells(1).Appearance.BackColor
                    End If
                    If (WlGrid.Rows(i).Cells(16).Value <> "" And WlGrid.Rows(i).Cells(16).Value <> " ") Then
                        If WlGrid.Rows(i).Cells(16).Value > 0 Then
                            WlGrid.Rows(i).Cells(16).Appearance.ForeColor = Color.Green
                            WlGrid.Rows(i).Cells(16).Appearance.FontData.Bold = DefaultableBoolean.True
                        ElseIf WlGrid.Rows(i).Cells(16).Value < 0 Then
                            WlGrid.Rows(i).Cells(16).Appearance.ForeColor = Color.Red
                            WlGrid.Rows(i).Cells(16).Appearance.FontData.Bold = DefaultableBoolean.True
                        Else
                            WlGrid.Rows(i).Cells(16).Appearance.ForeColor = Color.Blue
                            WlGrid.Rows(i).Cells(16).Appearance.FontData.Bold = DefaultableBoolean.True
                        End If
                        WlGrid.Rows(i).Cells(16).Appearance.BackColor = WlGrid.Rows(i).Cells(1).Appearance.BackColor
                    End If
                    Try
                        ' Column 11 is bolded however it compares with column 4. The inner Try
                        ' keeps a bad value in either column from stopping the row loop.
                        If Val(WlGrid.Rows(i).Cells(11).Value) > Val(WlGrid.Rows(i).Cells(4).Value) Then
                            WlGrid.Rows(i).Cells(11).Appearance.FontData.Bold = DefaultableBoolean.True

                        ElseIf Val(WlGrid.Rows(i).Cells(11).Value) < Val(WlGrid.Rows(i).Cells(4).Value) Then
                            WlGrid.Rows(i).Cells(11).Appearance.FontData.Bold = DefaultableBoolean.True
                        Else
                            WlGrid.Rows(i).Cells(11).Appearance.FontData.Bold = DefaultableBoolean.True

                        End If
                        WlGrid.Rows(i).Cells(11).Appearance.BackColor = WlGrid.Rows(i).Cells(1).Appearance.BackColor
                    Catch ex As Exception

                    End Try

                    WlGrid.Rows(i).Cells(14).Appearance.BackColor = WlGrid.Rows(i).Cells(1).Appearance.BackColor

                    WlGrid.Rows(i).Cells(18).Appearance.BackColor = WlGrid.Rows(i).Cells(1).Appearance.BackColor
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Resets only the row-level appearance of every row, which undoes the white row background set
    ''' by RecolorRegularWatchlist. Cell appearances are not touched here.
    ''' </summary>
    Private Sub RecolorDockedWatchlist()
        Try
            If WlGrid.InvokeRequired = True Then
                WlGrid.Invoke(New GeneralDelegate(AddressOf RecolorDockedWatchlist))
            Else
                Dim i As Integer
                For i = 0 To WlGrid.Rows.Count - 1
                    WlGrid.Rows(i).Appearance.Reset()
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The button is disabled before the refresh, and nothing in this handler re-enables it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRefresh.Click
        CmdRefresh.Enabled = False
        RefreshRequest = True
        RefreshAll()
    End Sub
    Private Sub ChkLight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkLight.CheckedChanged
        If ChkLight.Checked = True Then
            GoLight()
            ' With AutoFitStyle set to None, the remaining visible columns keep their own widths
            ' instead of stretching.
            WlGrid.DisplayLayout.AutoFitStyle = AutoFitStyle.None
        Else
            GoRegular()
            ' GoRegular can bring back empty columns, so hiding empty columns is applied again if
            ' the user chose it.
            If ChkHideEmpty.Checked = True Then
                HideEmptyColumns()
            End If
        End If
    End Sub
    Public Sub testFOl()

    End Sub
    ''' <summary>
    ''' A light-mode column is shown again only if SetClass.Gethidden says the user did not hide it,
    ''' so user-hidden columns stay hidden. It then clears the light flags, re-enables column
    ''' management and rebuilds both combos through FillHide_Show.
    ''' </summary>
    Private Sub GoRegular()
        If SetClass.Gethidden(1) = False Then WlGrid.DisplayLayout.Bands(0).Columns(1).Hidden = False
        If SetClass.Gethidden(3) = False Then WlGrid.DisplayLayout.Bands(0).Columns(3).Hidden = False
        If SetClass.Gethidden(4) = False Then WlGrid.DisplayLayout.Bands(0).Columns(4).Hidden = False
        If SetClass.Gethidden(8) = False Then WlGrid.DisplayLayout.Bands(0).Columns(8).Hidden = False
        If SetClass.Gethidden(10) = False Then WlGrid.DisplayLayout.Bands(0).Columns(10).Hidden = False
        If SetClass.Gethidden(12) = False Then WlGrid.DisplayLayout.Bands(0).Columns(12).Hidden = False
        If SetClass.Gethidden(14) = False Then WlGrid.DisplayLayout.Bands(0).Columns(14).Hidden = False
        If SetClass.Gethidden(15) = False Then WlGrid.DisplayLayout.Bands(0).Columns(15).Hidden = False
        If SetClass.Gethidden(18) = False Then WlGrid.DisplayLayout.Bands(0).Columns(18).Hidden = False
        SetClass.SetLight(1, False)
        SetClass.SetLight(3, False)
        SetClass.SetLight(4, False)
        SetClass.SetLight(8, False)
        SetClass.SetLight(10, False)
        SetClass.SetLight(12, False)
        SetClass.SetLight(14, False)
        SetClass.SetLight(15, False)
        SetClass.SetLight(18, False)


        GrpMngCol.Enabled = True
        ChkHideEmpty.Enabled = True
        CboHide.Items.Clear()
        CboShow.Items.Clear()
        FillHide_Show()

        ' These guards are needed because reading Items(0) from an empty list throws.
        If CboHide.Items.Count <> 0 Then CboHide.Text = CboHide.Items(0)
        If CboShow.Items.Count <> 0 Then CboShow.Text = CboShow.Items(0)
    End Sub

End Class
End Namespace
