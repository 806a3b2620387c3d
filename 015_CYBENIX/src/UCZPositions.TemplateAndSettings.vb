' Applies the current watch-list template (fonts, colors and background image) to the positions
' grid UltraGrid2, its summary labels and its link label, then colors each row's PLPer, Per and
' Profit cells by sign. Quote updates arrive through ExtraWL, which packs them into a RowData and
' posts it to the UI thread for ActionProcessRow. SetValue queues a timestamped row/column marker,
' and the tm timer's Elapsed handler drains that queue every second tick, resetting each cell's
' appearance once it is older than 0.75 seconds. loadSetting restores the grid layout from a
' per-language XML file. Option Compare Text makes string operators such as = and <>
' case-insensitive, so "client" and "No Image" match in any case.
Option Compare Text

Namespace CYBENIX
Partial Public Class UCZPositions
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Restyles the grid from Master.WLtemplateDefault, then calls ColorGridPortfolio, then
    ''' restyles summaries, headers and labels. Each block has its own Try, so a failure in one
    ''' block skips only the rest of that block. Off the UI thread it does not marshal the call; it
    ''' defers itself through RunAfterLoading instead.
    ''' </summary>
    Public Sub ReflictTemplateView()
        Try
            If UltraGrid2 Is Nothing Then
                Exit Sub
            End If

            If UltraGrid2.DisplayLayout Is Nothing Then
                Exit Sub
            End If

            If Me.InvokeRequired = True Then
                ' Each off-thread call appends another copy of this method to RunAfterLoading's
                ' invocation list, so repeated calls before that delegate runs can restyle the
                ' grid several times.
                RunAfterLoading = [Delegate].Combine(RunAfterLoading, New Definitions.GeneralDelegate(AddressOf ReflictTemplateView))
                Exit Sub
            Else


                Try
                    Try
                        Dim wname As String = Master.SetFolder + Master.WLtemplateDefault.ImageName
                        ' The image is applied only if its name without ".jpg" is listed in
                        ' Master.WLImageNames and is not "No Image". For example, "Blue.jpg" is
                        ' checked as "Blue". String.Replace is case-sensitive, so ".JPG" is left
                        ' in place.
                        If (Master.WLImageNames.Contains(Master.WLtemplateDefault.ImageName.Replace(".jpg", "")) = True And Master.WLtemplateDefault.ImageName.Replace(".jpg", "") <> "No Image") Then
                            Dim oldImage As System.Drawing.Image = BackgroundImage
                            ' Image.FromFile keeps the file locked until the image is disposed, so
                            ' the image is copied into a new Bitmap and the loaded image is
                            ' released at End Using.
                            Using loadedImage As System.Drawing.Image = System.Drawing.Image.FromFile(wname)
                                BackgroundImage = New System.Drawing.Bitmap(loadedImage)
                            End Using
                            ' The previous background is disposed only after the replacement is
                            ' assigned, so the control never points at a disposed image.
                            If oldImage IsNot Nothing Then oldImage.Dispose()
                            BackgroundImageLayout = ImageLayout.Stretch
                        End If

                    Catch ex As Exception

                    End Try

                    Try

                        UltraGrid2.DisplayLayout.Bands(0).Override.RowAppearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
                        UltraGrid2.DisplayLayout.Bands(0).Override.RowAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
                        UltraGrid2.DisplayLayout.Bands(0).Override.RowAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                        UltraGrid2.DisplayLayout.Bands(0).Override.RowAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
                        UltraGrid2.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
                        UltraGrid2.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
                        UltraGrid2.DisplayLayout.Override.BorderStyleCell = Master.WLtemplateDefault.BorderStyle
                        UltraGrid2.DisplayLayout.Bands(0).Override.HeaderAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
                        UltraGrid2.DisplayLayout.Bands(0).Override.HeaderAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                        UltraGrid2.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor = Master.WLtemplateDefault.PRowBackground

                        Dim blinkingUpApp As New Infragistics.Win.Appearance
                        Dim blinkingDownApp As New Infragistics.Win.Appearance
                        Dim valueApp As New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {
                                                       New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.GreaterThan, "0", True, GetType(String)),
                                                       New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.LessThan, "0", True, GetType(String))
                                                   }, New Infragistics.Win.Appearance() {
                                                       blinkingUpApp,
                                                       blinkingDownApp
                                                   })
                        blinkingUpApp.FontData.BoldAsString = "True"
                        blinkingUpApp.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                        blinkingDownApp.FontData.BoldAsString = "True"
                        blinkingDownApp.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                        valueApp.ApplyAllMatchingConditions = False

                    Catch ex As Exception

                    End Try


                    ' Runs after the band-level row appearance is set, so the per-cell foreground
                    ' colors it assigns take precedence over the row defaults.
                    ColorGridPortfolio()


                    UltraGrid2.DisplayLayout.Override.SummaryFooterAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
                    UltraGrid2.DisplayLayout.Override.SummaryFooterAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                    UltraGrid2.DisplayLayout.Override.SummaryFooterCaptionAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
                    UltraGrid2.DisplayLayout.Override.SummaryFooterCaptionAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                    UltraGrid2.DisplayLayout.Override.SummaryValueAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
                    UltraGrid2.DisplayLayout.Override.SummaryValueAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor

                    UltraGrid2.DisplayLayout.Bands(0).Override.HeaderAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                    UltraGrid2.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
                    ' Setting BackColor2 equal to BackColor leaves the header with a flat color
                    ' rather than a gradient.
                    UltraGrid2.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor2 = Master.WLtemplateDefault.PRowBackground

                    ' The area behind the rows uses the template's two-color background.
                    UltraGrid2.DisplayLayout.Appearance.BackColor = Master.WLtemplateDefault.AreaBehindGrid
                    UltraGrid2.DisplayLayout.Appearance.BackColor2 = Master.WLtemplateDefault.AreaBehindGrid2
                    UltraGrid2.DisplayLayout.Override.GroupByRowAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                    UltraGrid2.DisplayLayout.Override.GroupByRowAppearance.TextHAlign = Infragistics.Win.HAlign.Left
                    UltraGrid2.DisplayLayout.Override.GroupByRowAppearance.TextVAlign = Infragistics.Win.VAlign.Middle

                    ' When the flag is off, existing LastBid/LastAsk cell colors are left as they
                    ' were. A missing column throws here into the surrounding Catch, which ends
                    ' this block.
                    If Master.WLtemplateDefault.IsBidAskHaveDiffrentColor = True Then
                        Me.UltraGrid2.DisplayLayout.Bands(0).Columns("LastBid").CellAppearance.BackColor = Master.WLtemplateDefault.PBidBackColor
                        Me.UltraGrid2.DisplayLayout.Bands(0).Columns("LastAsk").CellAppearance.BackColor = Master.WLtemplateDefault.PAskBackColor
                    End If

                Catch ex As Exception

                End Try

                ' Active and selected highlighting is reset and switched off so active or selected
                ' rows keep the template colors. Only the overlay border color marks the
                ' selection.
                Me.UltraGrid2.DisplayLayout.Override.ResetActiveRowAppearance()
                Me.UltraGrid2.DisplayLayout.Override.ResetActiveCellAppearance()
                Me.UltraGrid2.DisplayLayout.Override.ResetSelectedRowAppearance()
                Me.UltraGrid2.DisplayLayout.Override.ResetSelectedCellAppearance()
                Me.UltraGrid2.DisplayLayout.Override.ResetSelectedAppearancesEnabled()
                Me.UltraGrid2.DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
                Me.UltraGrid2.DisplayLayout.SelectionOverlayBorderColor = Color.FromKnownColor(KnownColor.Highlight)
                Me.UltraGrid2.DisplayLayout.Override.SelectedAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
                Me.UltraGrid2.DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False

                ' All ten labels first get the neutral alternate background and row text color.
                ' lblSummary3 and lblSummary4 may then be recolored below by the sign or level of
                ' their values.
                lblSummary1.Appearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
                lblSummary1.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                lblSummary2.Appearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
                lblSummary2.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                lblSummary3.Appearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
                lblSummary3.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                lblSummary4.Appearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
                lblSummary4.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                lblSummary5.Appearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
                lblSummary5.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                lbl1.Appearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
                lbl1.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                lbl2.Appearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
                lbl2.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                lbl3.Appearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
                lbl3.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                lbl4.Appearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
                lbl4.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                lbl5.Appearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
                lbl5.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor

                Try
                    ' Val reads only the leading number and stops at a comma. For example,
                    ' "1,250.00" gives 1 and "-3.5" gives -3.5. An empty value gives 0, which
                    ' takes the neutral color. Only the sign matters here.
                    If Val(Master.TotalsAndEquity.TotalGainLoss) = 0 Then
                        lblSummary3.Appearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
                        lblSummary3.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                    ElseIf Val(Master.TotalsAndEquity.TotalGainLoss) > 0 Then
                        lblSummary3.Appearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
                        lblSummary3.Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                    Else
                        lblSummary3.Appearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
                        lblSummary3.Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                    End If
                    If Not IsNothing(Master.TotalsAndEquity.MarginRatio) Then
                        ' The percent sign is stripped before the comparison. For example, "62.5%"
                        ' gives 62.5, which is above 50 and takes the up color. "50%" is not
                        ' strictly above 50, so it takes the down color.
                        If Val(Master.TotalsAndEquity.MarginRatio.ToString.Trim.Replace("%", "")) > 50 Then
                            lblSummary4.Appearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
                            lblSummary4.Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                        Else
                            lblSummary4.Appearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
                            lblSummary4.Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                        End If
                    End If

                Catch ex As Exception

                End Try

                ' The link label's normal, active and visited states all use the row text color,
                ' so following the link does not change its color.
                UltraFormattedLinkLabel1.ActiveLinkAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                UltraFormattedLinkLabel1.LinkAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                UltraFormattedLinkLabel1.VisitedLinkAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor

            End If


            ' For client users the two columns are hidden and removed from the column chooser, so
            ' they cannot be shown again from the grid UI. If either column is missing, the outer
            ' Catch is reached and the caption change below is skipped.
            If Master.UserType = "client" Then
                Me.UltraGrid2.DisplayLayout.Bands(0).Columns("PendingQuantity").Hidden = True
                Me.UltraGrid2.DisplayLayout.Bands(0).Columns("OnBuyOnSell").Hidden = True
                Me.UltraGrid2.DisplayLayout.Bands(0).Columns("PendingQuantity").ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
                Me.UltraGrid2.DisplayLayout.Bands(0).Columns("OnBuyOnSell").ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
            End If
            ' The caption change has its own Try, so a missing AverageCostComm column is ignored.
            Try
                Me.UltraGrid2.DisplayLayout.Bands(0).Columns("AverageCostComm").Header.Caption = "Avg Comm"
            Catch ex As Exception

            End Try
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Walks every grid row and picks each cell's foreground from the sign of its value: up color
    ''' for positive, down color for negative, row color for zero. Per also sets the dir cell's
    ''' arrow image and rewrites Per as formatted text.
    ''' </summary>
    Private Sub ColorGridPortfolio()
        Dim i As Integer
        Try
            If UltraGrid2 Is Nothing Then
                Exit Sub
            End If

            ' Any exception aborts the whole loop through the outer Catch. For example, a cell
            ' Value of Nothing makes ToString throw, and every remaining row keeps its old colors.
            For i = 0 To UltraGrid2.Rows.Count - 1
                Dim row As Infragistics.Win.UltraWinGrid.UltraGridRow
                row = UltraGrid2.Rows(i)
                ' Thousands commas are removed before Val, which would otherwise stop at the first
                ' comma. For example, "1,234.5" becomes 1234.5 here.
                Dim Per As Double = Val(row.Cells("Per").Value.ToString.Replace(",", ""))

                If Val(row.Cells("PLPer").Value) > 0 Then
                    row.Cells("PLPer").Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                ElseIf Val(row.Cells("PLPer").Value) < 0 Then
                    row.Cells("PLPer").Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                Else
                    row.Cells("PLPer").Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                End If

                ' The sign test reads the raw cell value, where Val stops at a comma. For example,
                ' "1,234.5" gives 1, which is still positive.
                If Val(row.Cells("Per").Value) > 0 Then
                    row.Cells("Per").Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                    row.Cells("dir").Appearance.Image = Definitions.ImageUp

                ElseIf Val(row.Cells("Per").Value) < 0 Then
                    row.Cells("Per").Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                    row.Cells("dir").Appearance.Image = Definitions.ImageDown
                Else
                    row.Cells("Per").Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                    row.Cells("dir").Appearance.Image = Definitions.ImageEqual

                End If

                ' The cell is written back as text. For example, 1234.5 becomes "1,234.50" and 0
                ' becomes "0.00", so the next pass sees comma-separated text and relies on the
                ' comma removal above.
                row.Cells("Per").Value = Format(Per, "###,##0.00")

                If Val(row.Cells("Profit").Value) > 0 Then
                    row.Cells("Profit").Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                ElseIf Val(row.Cells("Profit").Value) < 0 Then
                    row.Cells("Profit").Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                Else
                    row.Cells("Profit").Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                End If

                row = Nothing
            Next

        Catch ex As Exception
        End Try
    End Sub

    Public Sub ExtraWL(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String,
                       ByVal High As String, ByVal Low As String, ByVal Bid As String,
                       ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String,
                       ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String,
                       ByVal mVolume As String, ByVal mValue As String, ByVal vChange As Double, ByVal TickerID As Integer,
                       ByVal AvgPrice As String, ByVal mkt As String, ByVal shares As String, ByVal avgcost As String, ByVal max As String,
                       ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String, ByVal DCH As String, ByVal DCL As String,
                       ByVal IndicativeOpenPrice As String,
                       ByVal IndicativeOpenVolume As String,
                       ByVal IndicativeClosePrice As String,
                       ByVal IndicativeCloseVolume As String)

        ' BeginInvoke needs a window handle, so updates arriving before the handle exists are
        ' dropped rather than queued.
        If Not Me.IsHandleCreated Then
            Exit Sub
        End If
        Dim Rw As RowData = New RowData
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
        ' TickerID and vChange are stored as strings. CStr of a Double uses the current culture's
        ' decimal separator.
        Rw.TickerId = CStr(TickerID)
        Rw.Trades = Trades
        Rw.vChange = CStr(vChange)

        Try
            ' BeginInvoke queues ActionProcessRow on the UI thread and returns at once, so callers
            ' on feed threads do not wait for the grid. Exceptions, for example from a control
            ' whose handle was destroyed after the check above, are swallowed.
            Me.BeginInvoke(New Action(Of RowData)(AddressOf ActionProcessRow), Rw)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' IsClosing is set before the timer is disposed, so an Elapsed callback already in progress
    ''' returns early in thrdTimer or breaks out of Reset_All_Tick.
    ''' </summary>
    Public Sub Disposed_UCZPositions()
        Try
            IsClosing = True
            tm.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Tm_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tm.Elapsed
        thrdTimer()
    End Sub

    ''' <summary>
    ''' The counter makes only even-numbered ticks drain the highlight queue and trim memory. At the
    ''' wrap, 100000 does work, 100001 resets the counter to 0, and the next tick is 1, so two idle
    ''' ticks occur in a row there.
    ''' </summary>
    Public Sub thrdTimer()
        Try

            incremantal += 1
            If incremantal Mod 2 = 0 Then
                If IsClosing = True Then
                    Exit Sub
                End If
                Reset_All_Tick()
                Try
                    ' Passing -1 for both sizes asks Windows to trim the process working set. Any
                    ' failure, including on platforms without kernel32, is ignored.
                    SetProcessWorkingSetSize(Process.GetCurrentProcess.Handle, -1, -1)
                Catch ex As Exception ' kernel32 is Windows only
                End Try
            End If

            If incremantal > 100000 Then
                incremantal = 0
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The queue holds "timestamp,row,column" strings from SetValue in the order they were
    ''' recorded. Entries are examined oldest first, and the loop stops at the first entry not yet
    ''' 0.75 seconds old, since every later entry is younger.
    ''' </summary>
    Private Sub Reset_All_Tick()
        Dim r_id As Double
        Dim cd As String
        Dim i As Integer
        Dim commaPos, PosRow, ColIndex As Integer
        Try
            If Q.Count = 0 Then Exit Sub
            For i = 0 To Q.Count - 1
                ' Messages are pumped on every entry, and IsClosing is checked right after, so a
                ' dispose request during the pump stops the loop.
                Application.DoEvents()
                If IsClosing Then
                    Exit For
                End If
                ' Peek leaves the entry in place, so an entry too young to expire stays queued for
                ' a later tick. For example, "45296.12,3,7" parses to r_id 45296.12, PosRow 3 and
                ' ColIndex 7.
                cd = CStr(Q.Peek())
                commaPos = InStr(1, cd, ",", CompareMethod.Text)
                r_id = Val(Strings.Left(cd, commaPos - 1))
                cd = Mid(cd, commaPos + 1)
                commaPos = InStr(1, cd, ",", CompareMethod.Text)
                PosRow = CInt(Strings.Left(cd, commaPos - 1))
                ColIndex = CInt(Mid(cd, commaPos + 1))
                ' Timer counts seconds since midnight. Adding 86400 before Mod handles the
                ' midnight wrap: an entry recorded at 86399.9 and checked at 0.8 gives (0.8 -
                ' 86399.9 + 86400) Mod 86400 = 0.9, which expires.
                If (DateAndTime.Timer - r_id + 86400) Mod 86400 > 0.75 Then
                    ' The entry is dequeued before the row is touched. If PosRow no longer exists,
                    ' the exception removes only that entry and ends this pass, and the rest wait
                    ' for the next tick.
                    Q.Dequeue()
                    UltraGrid2.Rows(PosRow).Cells(ColIndex).Appearance.Reset()
                    ' After the reset, the cell copies the background of column 1 in the same row,
                    ' so a striped row stays consistent.
                    UltraGrid2.Rows(PosRow).Cells(ColIndex).Appearance.BackColor = UltraGrid2.Rows(PosRow).Cells(1).Appearance.BackColor
                Else
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Public Sub SetValue(ByVal r_id As Integer, ByVal c_id As Integer)
        On Error Resume Next
        Dim cd As String
        ' The timestamp's decimal comma, as produced in some cultures, becomes a period. This
        ' keeps exactly three comma-separated fields and lets Val in Reset_All_Tick read the
        ' fraction.
        cd = DateAndTime.Timer.ToString.Replace(",", ".") & "," & Format(r_id, "") & "," & Format(c_id, "")

        Q.Enqueue(cd)
    End Sub

    Public Sub ActionProcessRow(ByVal Rw As RowData)
        Try

        Catch ex As Exception
            Master.Logger("Process  Row  in  Master ", Now, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Synchronous Invoke makes a caller on another thread wait until the layout is loaded. The
    ''' language picks Pos.17.xml or posAr.17.xml, and the first load copies that file to a DEFN
    ''' file that is never overwritten afterwards.
    ''' </summary>
    Public Sub loadSetting()
        If Me.UltraGrid2.InvokeRequired Then
            UltraGrid2.Invoke(New Definitions.GeneralDelegate(AddressOf loadSetting))
        Else
            Try
                ' SuspendLayout is paired with ResumeLayout in the Finally, so layout resumes even
                ' if loading fails.
                Me.SuspendLayout()


                Try
                    If Master.Lang = 0 Then
                        ' For language 0, a Load failure skips the DEFN copy and is logged. In the
                        ' other branch a Load failure is ignored and the copy is still attempted.
                        UltraGrid2.DisplayLayout.Load(Master.MyDataPath & "Pos.17.xml", Infragistics.Win.UltraWinGrid.PropertyCategories.All)
                        If System.IO.File.Exists(Master.MyDataPath & "PosDEFN.17.xml") = False Then
                            System.IO.File.Copy(Master.MyDataPath & "Pos.17.xml", Master.MyDataPath & "PosDEFN.17.xml", True)
                        End If
                    Else
                        Try
                            UltraGrid2.DisplayLayout.Load(Master.MyDataPath & "posAr.17.xml", Infragistics.Win.UltraWinGrid.PropertyCategories.All)
                        Catch ex As Exception
                        End Try
                        If System.IO.File.Exists(Master.MyDataPath & "posArDEFN.17.xml") = False Then
                            System.IO.File.Copy(Master.MyDataPath & "posAr.17.xml", Master.MyDataPath & "posArDEFN.17.xml", True)
                        End If
                    End If

                Catch ex As Exception
                    Master.Logger(Me.Name, Now, ex.ToString)
                End Try
                ' These settings are applied after Load, so they override whatever the XML file
                ' held for column moving, level count and row layout style.
                Me.UltraGrid2.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.WithinGroup
                Me.UltraGrid2.DisplayLayout.Override.AllowRowLayoutColMoving = Infragistics.Win.Layout.GridBagLayoutAllowMoving.AllowAll
                Me.UltraGrid2.DisplayLayout.Bands(0).LevelCount = 1
                Me.UltraGrid2.DisplayLayout.Bands(0).RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.None
                Me.ResetForConsole.Visible = False
                Me.ResetGenral.Visible = True
            Catch ex As Exception

            Finally
                Me.ResumeLayout()
            End Try
        End If
    End Sub

    Private Sub CreateLayoutFiles()
    End Sub

End Class
End Namespace
