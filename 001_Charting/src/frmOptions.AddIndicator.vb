' Adds the indicator chosen in CbIndicators to the StockChartX chart when Button3 is clicked, or
' the MACD and MACD Histogram pair when that combined entry is chosen. Button3_Click picks a
' panel, adds each indicator, then fills its parameters from the matching IndicatorProperty in
' ChartMaster.IndGrid, or falls back to the symbol's close series and the library's parameters
' dialog. Stroke colour is taken from one of five label back colours, selected by a running count
' of non-twin indicators. When the stored entry has Line1 above zero, drawLines puts two
' horizontal line studies on the indicator's panel; drawLinesX does the same with other colour,
' pattern and scale settings.
Imports ModulusFE
Imports ModulusFE.Indicators
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every failure in this handler is swallowed by the outer Try, so a bad selection or a missing
    ''' volume panel ends the click silently, possibly after some indicators were already added.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        Try
            Dim indicator2name As String
            Dim i As Indicator
            ' Running count of non-twin indicators; ttt Mod 5 selects which of the five
            ' lblindicator labels supplies the stroke colour.
            Dim ttt As Integer = 0
            Dim indi2 As Indicator
            ' Counted before anything is added, so with three non-twin indicators on the chart the
            ' new one gets 3 Mod 5 = 3, the lblindicator4 colour.
            For Each indi In _stockChartX.IndicatorsCollection
                If Not indi.IsTwin Then ttt = ttt + 1
            Next
            Dim newIndicatorKind As StockChartX_IndicatorsParameters.IndicatorParameters
            ' Starts as the histogram kind but is only read when macdhist is True.
            Dim newIndicatorKind2 As StockChartX_IndicatorsParameters.IndicatorParameters = ChartMaster.MACDindicator2
            Dim macdhist As Boolean = False
            ' The combined MACD entry is matched by its display text; any other item is expected
            ' to be an IndicatorParameters and is cast directly.
            If Me.CbIndicators.SelectedItem.ToString = "MACD + MACD Histogram" Then
                macdhist = True
                newIndicatorKind = ChartMaster.MACDindicator1
                newIndicatorKind2 = ChartMaster.MACDindicator2
            Else
                newIndicatorKind = DirectCast(Me.CbIndicators.SelectedItem, _
                StockChartX_IndicatorsParameters.IndicatorParameters)
            End If
            If macdhist Then
                If (newIndicatorKind Is Nothing Or newIndicatorKind2 Is Nothing) Then
                    System.Windows.Forms.MessageBox.Show("Could not get indicator")
                    Return
                End If

            Else
                If newIndicatorKind Is Nothing Then
                    System.Windows.Forms.MessageBox.Show("Could not get indicator")
                    Return
                End If


            End If

            Dim indp1 As New IndicatorProperty
            Dim indp2 As New IndicatorProperty
            ' Looks up stored defaults for this indicator by its CLR type name; Nothing here
            ' selects the fallback branch below that opens the parameters dialog.
            indp2 = CType(ChartMaster.IndGrid(newIndicatorKind.CLRIndicatorType.Name), IndicatorProperty)
            ' Existing indicators of the same type give a numeric suffix so names stay distinct:
            ' with two already present, "RSI" would become "RSI2"; with none, no suffix is added.
            Dim count As Integer = Me._stockChartX.GetIndicatorCountByType(newIndicatorKind.IndicatorType)
            Dim count2 As Integer
            If macdhist Then
                count2 = _stockChartX.GetIndicatorCountByType(newIndicatorKind2.IndicatorType)
                indicator2name = newIndicatorKind2.IndicatorRealName _
                                & IIf(count2 > 0, count2.ToString, "")
            End If

            Dim indicatorname As String = newIndicatorKind.IndicatorRealName & _
                                         IIf(count > 0, count.ToString, "")
            Dim panel As ChartPanel
            ' Overlay indicators share the price panel at index 0; all others get a new panel, and
            ' a Nothing result also falls back to panel 0.
            panel = If(_stockChartX.IsOverlayIndicator _
                        (newIndicatorKind.IndicatorType), _
                        _stockChartX.GetPanelByIndex(0), _
                        _stockChartX.AddChartPanel)
            If panel Is Nothing Then
                panel = _stockChartX.GetPanelByIndex(0)
            End If
            ' The panel takes the chart's background and font colour and panel 0's title bar, so a
            ' new panel matches the existing ones.
            panel.Background = _stockChartX.Background
            panel.YAxesBackground = _stockChartX.Background
            panel.TitleBarBackground = _stockChartX.GetPanelByIndex(0).TitleBarBackground
            panel.Foreground = _stockChartX.FontForeground
            ' In MACD mode both indicators are added to the same panel before either is
            ' configured.
            i = _stockChartX.AddIndicator(newIndicatorKind.IndicatorType, indicatorname, panel, False)
            If macdhist = True Then
                indi2 = _stockChartX.AddIndicator(newIndicatorKind2.IndicatorType, indicator2name, panel, False)
            End If

            If indp2 Is Nothing Then
                ' Without stored defaults, parameter 0 is pointed at the symbol's close series and
                ' the user finishes the setup in the dialog.
                i.SetParameterValue(0, _stockChartX.Symbol & ".CLOSE")
                i.StrokeThickness = 2
                Select Case ttt Mod 5
                    Case 4
                        Dim clr3 = Me.lblindicator5.Appearance.BackColor
                        i.StrokeColor = Windows.Media.Color.FromArgb(clr3.A, clr3.R, clr3.G, clr3.B)
                    Case 3
                        Dim clr3 = Me.lblindicator4.Appearance.BackColor
                        i.StrokeColor = Windows.Media.Color.FromArgb(clr3.A, clr3.R, clr3.G, clr3.B)
                    Case 2
                        Dim clr3 = Me.lblindicator3.Appearance.BackColor
                        i.StrokeColor = Windows.Media.Color.FromArgb(clr3.A, clr3.R, clr3.G, clr3.B)
                    Case 1
                        Dim clr3 = Me.lblindicator2.Appearance.BackColor
                        i.StrokeColor = Windows.Media.Color.FromArgb(clr3.A, clr3.R, clr3.G, clr3.B)
                    Case 0
                        Dim clr3 = Me.lblindicator1.Appearance.BackColor
                        i.StrokeColor = Windows.Media.Color.FromArgb(clr3.A, clr3.R, clr3.G, clr3.B)
                End Select
                i.ShowParametersDialog()
            Else
                indp1.Name = indp2.Name
                indp1.hasLines = indp2.hasLines
                indp1.haspanel = indp2.haspanel
                indp1.Line1 = indp2.Line1
                indp1.Line2 = indp2.Line2
                indp1.Line3 = indp2.Line3
                indp1.Line4 = indp2.Line4
                ' The queue is cloned so dequeuing below consumes only this copy and leaves the
                ' stored IndGrid entry intact for later additions.
                indp1.Properties = CType((indp2.Properties.Clone), System.Collections.Queue)

                Try
                    ' At most twelve parameter slots are filled; index j advances whether or not
                    ' the current entry was used.
                    For j As Integer = 0 To 11
                        Dim changedit As Boolean
                        ' Each slot has its own Try, so an exception for one parameter is
                        ' swallowed and the loop moves on to the next index.
                        Try
                            changedit = False
                            ' An empty first entry ends the filling, leaving later parameters at
                            ' the indicator's own values.
                            If indp1.Properties(0) = "" Then
                                Exit For
                            End If
                            ' Keyword entries are matched case-insensitively as substrings and
                            ' become series names built from the current symbol; if one entry
                            ' contains several keywords, the last matching check wins.
                            If InStr(LCase(indp1.Properties(0)), "close") > 0 Then
                                i.SetParameterValue(j, _stockChartX.Symbol & ".CLOSE")
                                changedit = True
                            End If
                            If InStr(LCase(indp1.Properties(0)), "#symbol") > 0 Then

                                i.SetParameterValue(j, _stockChartX.Symbol)
                                changedit = True
                            End If

                            If InStr(LCase(indp1.Properties(0)), "#volume") > 0 Then

                                i.SetParameterValue(j, _stockChartX.Symbol & ".VOLUME")
                                changedit = True
                            End If
                            If InStr(LCase(indp1.Properties(0)), "open") > 0 Then

                                i.SetParameterValue(j, _stockChartX.Symbol & ".open")
                                changedit = True
                            End If
                            ' A non-keyword entry is parsed with Val, which reads the leading
                            ' number ("14" gives 14, text with no leading digits gives 0); a
                            ' keyword entry is dequeued and discarded because its value was
                            ' already set.
                            If changedit = False Then
                                If indp1.Properties.Count = 0 Then
                                    Exit For

                                Else
                                    i.SetParameterValue(j, Val(indp1.Properties.Dequeue))
                                End If
                            Else
                                indp1.Properties.Dequeue()
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                Catch ex As Exception
                End Try

                i.StrokeThickness = 2
                ' Same colour rule as the fallback branch, applied after the parameters are
                ' filled.
                Select Case ttt Mod 5
                    Case 4
                        Dim clr3 = Me.lblindicator5.Appearance.BackColor
                        i.StrokeColor = Windows.Media.Color.FromArgb(clr3.A, clr3.R, clr3.G, clr3.B)
                    Case 3
                        Dim clr3 = Me.lblindicator4.Appearance.BackColor
                        i.StrokeColor = Windows.Media.Color.FromArgb(clr3.A, clr3.R, clr3.G, clr3.B)
                    Case 2
                        Dim clr3 = Me.lblindicator3.Appearance.BackColor
                        i.StrokeColor = Windows.Media.Color.FromArgb(clr3.A, clr3.R, clr3.G, clr3.B)
                    Case 1
                        Dim clr3 = Me.lblindicator2.Appearance.BackColor
                        i.StrokeColor = Windows.Media.Color.FromArgb(clr3.A, clr3.R, clr3.G, clr3.B)
                    Case 0
                        Dim clr3 = Me.lblindicator1.Appearance.BackColor
                        i.StrokeColor = Windows.Media.Color.FromArgb(clr3.A, clr3.R, clr3.G, clr3.B)
                End Select
            End If

            ' If no IndGrid entry was found, reading Line1 throws and is caught here, so no lines
            ' are drawn in that case.
            Try
                If indp2.Line1 > 0 Then
                    drawLines(panel.Index, indp1.Line1, indp1.Line2, indp1.Line3, indp1.Line4)

                End If
            Catch ex As Exception

            End Try
            ' The layout is refreshed before and after the volume panel is resized to a quarter of
            ' the form height (an 800-pixel form gives 200); if no volume series exists, the
            ' lookup fails and the outer Try ends the handler.
            UpdateIt()
            Me._stockChartX.SetPanelHeight(Me._stockChartX.GetPanelBySeriesName(Me._stockChartX.Symbol & ".volume").Index, Me.Height / 4)
            UpdateIt()
            ' The histogram indicator is configured only after the first one is finished and the
            ' layout updated, following the same two branches.
            If macdhist Then
                Dim indi2p1 As New IndicatorProperty
                Dim indi2p2 As New IndicatorProperty
                indi2p2 = CType(ChartMaster.IndGrid(newIndicatorKind2.CLRIndicatorType.Name), IndicatorProperty)

                If indi2p2 Is Nothing Then
                    indi2.SetParameterValue(0, _stockChartX.Symbol & ".CLOSE")
                    indi2.StrokeThickness = 2
                    ' The recount is added on top of the earlier ttt, so the second series usually
                    ' gets a different colour: starting from 2 with four non-twin indicators now
                    ' present, ttt becomes 6 and 6 Mod 5 = 1 selects lblindicator2.
                    For Each indic In _stockChartX.IndicatorsCollection
                        If Not indic.IsTwin Then ttt = ttt + 1
                    Next

                    Try
                        Select Case ttt Mod 5
                            Case 4
                                Dim clr3 = Me.lblindicator5.Appearance.BackColor
                                indi2.StrokeColor = Windows.Media.Color.FromArgb(clr3.A, clr3.R, clr3.G, clr3.B)
                            Case 3
                                Dim clr3 = Me.lblindicator4.Appearance.BackColor
                                indi2.StrokeColor = Windows.Media.Color.FromArgb(clr3.A, clr3.R, clr3.G, clr3.B)
                            Case 2
                                Dim clr3 = Me.lblindicator3.Appearance.BackColor
                                indi2.StrokeColor = Windows.Media.Color.FromArgb(clr3.A, clr3.R, clr3.G, clr3.B)
                            Case 1
                                Dim clr3 = Me.lblindicator2.Appearance.BackColor
                                indi2.StrokeColor = Windows.Media.Color.FromArgb(clr3.A, clr3.R, clr3.G, clr3.B)
                            Case 0
                                Dim clr3 = Me.lblindicator1.Appearance.BackColor
                                indi2.StrokeColor = Windows.Media.Color.FromArgb(clr3.A, clr3.R, clr3.G, clr3.B)
                        End Select
                    Catch ex As Exception

                    End Try

                    indi2.ShowParametersDialog()
                Else
                    indi2p1.Name = indi2p2.Name
                    indi2p1.hasLines = indi2p2.hasLines
                    indi2p1.haspanel = indi2p2.haspanel
                    indi2p1.Line1 = indi2p2.Line1
                    indi2p1.Line2 = indi2p2.Line2
                    indi2p1.Line3 = indi2p2.Line3
                    indi2p1.Line4 = indi2p2.Line4
                    ' Cloned for the same reason as the first indicator's queue: dequeuing must
                    ' not empty the stored entry.
                    indi2p1.Properties = CType((indi2p2.Properties.Clone), System.Collections.Queue)
                    Try
                        For j As Integer = 0 To 11
                            Dim changedit As Boolean
                            Try
                                changedit = False
                                If indi2p1.Properties(0) = "" Then
                                    Exit For
                                End If
                                If InStr(LCase(indi2p1.Properties(0)), "close") > 0 Then
                                    indi2.SetParameterValue(j, _stockChartX.Symbol & ".CLOSE")
                                    changedit = True
                                End If
                                If InStr(LCase(indi2p1.Properties(0)), "#symbol") > 0 Then

                                    indi2.SetParameterValue(j, _stockChartX.Symbol)
                                    changedit = True
                                End If
                                If InStr(LCase(indi2p1.Properties(0)), "#volume") > 0 Then

                                    ' The volume series name here uses the lowercase ".volume"
                                    ' suffix.
                                    indi2.SetParameterValue(j, _stockChartX.Symbol & ".volume")
                                    changedit = True
                                End If
                                If InStr(LCase(indi2p1.Properties(0)), "open") > 0 Then

                                    indi2.SetParameterValue(j, _stockChartX.Symbol & ".open")
                                    changedit = True
                                End If
                                If changedit = False Then
                                    If indi2p1.Properties.Count = 0 Then
                                        Exit For

                                    Else
                                        indi2.SetParameterValue(j, Val(indi2p1.Properties.Dequeue))
                                    End If
                                Else
                                    indi2p1.Properties.Dequeue()
                                End If
                            Catch ex As Exception
                            End Try
                        Next
                    Catch ex As Exception
                    End Try
                    ' In this branch the count is added after the parameters are filled, giving
                    ' the same kind of offset colour as the fallback branch.
                    For Each indic In _stockChartX.IndicatorsCollection
                        If Not indic.IsTwin Then ttt = ttt + 1
                    Next
                    Try
                        Select Case ttt Mod 5
                            Case 4
                                Dim clr3 = Me.lblindicator5.Appearance.BackColor
                                indi2.StrokeColor = Windows.Media.Color.FromArgb(clr3.A, clr3.R, clr3.G, clr3.B)
                            Case 3
                                Dim clr3 = Me.lblindicator4.Appearance.BackColor
                                indi2.StrokeColor = Windows.Media.Color.FromArgb(clr3.A, clr3.R, clr3.G, clr3.B)
                            Case 2
                                Dim clr3 = Me.lblindicator3.Appearance.BackColor
                                indi2.StrokeColor = Windows.Media.Color.FromArgb(clr3.A, clr3.R, clr3.G, clr3.B)
                            Case 1
                                Dim clr3 = Me.lblindicator2.Appearance.BackColor
                                indi2.StrokeColor = Windows.Media.Color.FromArgb(clr3.A, clr3.R, clr3.G, clr3.B)
                            Case 0
                                Dim clr3 = Me.lblindicator1.Appearance.BackColor
                                indi2.StrokeColor = Windows.Media.Color.FromArgb(clr3.A, clr3.R, clr3.G, clr3.B)
                        End Select
                    Catch ex As Exception

                    End Try

                    indi2.StrokeThickness = 2
                End If
                Try
                    ' Lines for the histogram go on the shared panel; a missing IndGrid entry
                    ' again throws and is swallowed here.
                    If indi2p2.Line1 > 0 Then
                        drawLines(panel.Index, indi2p1.Line1, indi2p1.Line2, indi2p1.Line3, indi2p1.Line4)

                    End If
                Catch ex As Exception

                End Try
                UpdateIt()
                ' Repeats the volume panel resize, because adding the second indicator can change
                ' panel heights again.
                Me._stockChartX.SetPanelHeight(Me._stockChartX.GetPanelBySeriesName(Me._stockChartX.Symbol & ".volume").Index, Me.Height / 4)
                UpdateIt()

            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Creates two non-selectable horizontal line studies across the data range on the given panel,
    ''' one from line1 and one at line2, then fixes that panel's Y scale.
    ''' </summary>
    Sub drawLines(ByVal panelindex As Integer, ByVal line1 As Integer, ByVal line2 As Integer, ByVal line3 As Integer, ByVal line4 As Integer)

        Try
            Dim l5 As LineStudies.HorizontalLine
            ' Each study gets a new GUID as its name so repeated calls never collide, and is
            ' coloured from the current template's line study colour.
            l5 = CType(_stockChartX.CreateLineStudy(LineStudies.LineStudy.StudyTypeEnum.HorizontalLine, Guid.NewGuid.ToString, New Windows.Media.SolidColorBrush(currntTempalte.LineStudyColor.Color), panelindex), LineStudies.HorizontalLine)
            ' d11 and d22 both come from line1, so the interpolated ends d33 and d44 both equal
            ' line1: with line1 = 70, 70 + (0 × 0.75) = 70.
            Dim d11 As Double = CDbl(line1)
            Dim d22 As Double = CDbl(line1)
            Dim d33 As Double = d11 + ((d22 - d11) * 0.75)
            Dim d44 As Double = d11 + ((d22 - d11) * 0.25)
            ' The line runs from x = 2.5 to the last record index, so it spans the loaded data;
            ' with 250 records it ends at 249.
            l5.SetXYValues(2.5, d44, CDbl(_stockChartX.RecordCount - 1), d33)
            l5.StrokeType = CType(2, LinePattern)
            l5.StrokeThickness = 3
            l5.Selectable = False
            UpdateIt()
            Dim l6 As LineStudies.HorizontalLine
            l6 = CType(_stockChartX.CreateLineStudy(LineStudies.LineStudy.StudyTypeEnum.HorizontalLine, Guid.NewGuid.ToString, New Windows.Media.SolidColorBrush(currntTempalte.LineStudyColor.Color), panelindex), LineStudies.HorizontalLine)

            l6.SetXYValues(2.5, line2, CDbl(_stockChartX.RecordCount - 1), line2)
            l6.StrokeType = CType(2, LinePattern)
            l6.Selectable = False
            l6.StrokeThickness = 3


            UpdateIt()

            UpdateIt()
            ' The panel index is kept in the field rpnel, which the scale call below reads.
            rpnel = panelindex
            Dim xx As Integer = 0
            ' Pumps the message loop 100,001 times so the chart can process its pending layout
            ' work before the scale is set.
            For xx = 0 To 100000

                Application.DoEvents()


            Next

            ' The fixed scale with 90 and 10 is applied only after the lines exist and the layout
            ' has settled.
            _stockChartX.SetYScale(rpnel, 90, 10)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same two horizontal lines as drawLines, but coloured with the template's PlineColor and
    ''' pattern 3, without the thickness change or message pumping, and with its own scale handling.
    ''' </summary>
    Sub drawLinesX(ByVal panelindex As Integer, ByVal line1 As Integer, ByVal line2 As Integer, ByVal line3 As Integer, ByVal line4 As Integer)

        Try
            Dim l5 As LineStudies.HorizontalLine
            ' The brush is built from PlineColor directly, where drawLines uses
            ' LineStudyColor.Color.
            l5 = CType(_stockChartX.CreateLineStudy(LineStudies.LineStudy.StudyTypeEnum.HorizontalLine, Guid.NewGuid.ToString, New Windows.Media.SolidColorBrush(currntTempalte.PlineColor), panelindex), LineStudies.HorizontalLine)
            Dim d11 As Double = CDbl(line1)
            Dim d22 As Double = CDbl(line1)
            Dim d33 As Double = d11 + ((d22 - d11) * 0.75)
            Dim d44 As Double = d11 + ((d22 - d11) * 0.25)
            l5.SetXYValues(2.5, d44, CDbl(_stockChartX.RecordCount - 1), d33)
            l5.StrokeType = CType(3, LinePattern)
            l5.Selectable = False
            Dim l6 As LineStudies.HorizontalLine
            l6 = CType(_stockChartX.CreateLineStudy(LineStudies.LineStudy.StudyTypeEnum.HorizontalLine, Guid.NewGuid.ToString, New Windows.Media.SolidColorBrush(currntTempalte.PlineColor), panelindex), LineStudies.HorizontalLine)
            l6.SetXYValues(2.5, line2, CDbl(_stockChartX.RecordCount - 1), line2)
            l6.StrokeType = CType(3, LinePattern)

            l6.Selectable = False
            ' The scale with 99 and 5 is set, reset, then set again before UpdateLayout, so the
            ' panel ends with the fixed scale and the chart lays out once with it.
            _stockChartX.SetYScale(panelindex, 99, 5)
            _stockChartX.ResetYScale(panelindex)
            _stockChartX.SetYScale(panelindex, 99, 5)
            Me._stockChartX.UpdateLayout()
        Catch ex As Exception

        End Try
    End Sub

End Class
