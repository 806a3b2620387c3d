' Handles the toolbar buttons that pick the compare chart's bar resolution (TD1 to TM30) and its
' time span (the TPeriod buttons), and turns a span into axis spacing numbers. A click stores the
' new choice in SelectedMinorPeriod or SelectedMasterPeriod and calls ResetButtonsToFalse, which
' unchecks both groups and checks a pair. It then queues UpdateSymbolData with BeginInvoke, so the
' reload runs after the handler returns. The span button's Tag string drives the lookups in
' GetInterval and FixChartAfterUpdate. The shared flag SeriesFailedToUpdate decides whether the
' previous pair is remembered or restored, and Updating keeps UpdateOneByOne from running twice at
' once.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmCompareChart
    Inherits System.Windows.Forms.Form

#Region "Variable"

#End Region

#Region "Functions and subs"


    ''' <summary>
    ''' Saves the checked button of each group in OldInnerButton and OldMasterButton, then clears
    ''' all fifteen buttons and checks a pair. When SeriesFailedToUpdate is True, the old buttons
    ''' are not read again, so the pair saved by an earlier call is checked instead of the requested
    ''' one. Within each group the first checked button in the ElseIf order wins. Both parameters
    ''' are typed Object, so .checked is resolved at run time.
    ''' </summary>
    Private Sub ResetButtonsToFalse(ByVal MinorP As Object, ByVal MasterP As Object)
        ' Any exception while reading either group is swallowed, and the matching Old button keeps
        ' its earlier value.
        Try
            If SeriesFailedToUpdate = False Then
                If TD1.Checked Then
                    OldInnerButton = TD1
                ElseIf TH4.Checked Then
                    OldInnerButton = TH4
                ElseIf TH1.Checked Then
                    OldInnerButton = TH1
                ElseIf TM1.Checked Then
                    OldInnerButton = TM1
                ElseIf TM5.Checked Then
                    OldInnerButton = TM5
                ElseIf TM15.Checked Then
                    OldInnerButton = TM15
                ElseIf TM30.Checked Then
                    OldInnerButton = TM30
                End If
            End If
        Catch ex As Exception

        End Try
        Try
            If SeriesFailedToUpdate = False Then
                If TPeriod1D.Checked Then
                    OldMasterButton = TPeriod1D
                ElseIf TPeriod2D.Checked Then
                    OldMasterButton = TPeriod2D
                ElseIf TPeriod5D.Checked Then
                    OldMasterButton = TPeriod5D
                ElseIf TPeriod30D.Checked Then
                    OldMasterButton = TPeriod30D
                ElseIf TPeriod3M.Checked Then
                    OldMasterButton = TPeriod3M
                ElseIf TPeriod6M.Checked Then
                    OldMasterButton = TPeriod6M
                ElseIf TPeriod1Y.Checked Then
                    OldMasterButton = TPeriod1Y
                ElseIf TPeriod2Y.Checked Then
                    OldMasterButton = TPeriod2Y
                End If
            End If
        Catch ex As Exception

        End Try

        ' The clearing runs on the form's own thread through Invoke, which returns only once it has finished.
        ' That way, the checks set below are never overwritten by a late clear.
        Me.Invoke(New Action(Sub()
                                  Me.TD1.Checked = False
                                  Me.TH4.Checked = False
                                  Me.TH1.Checked = False
                                  Me.TM1.Checked = False
                                  Me.TM5.Checked = False
                                  Me.TM15.Checked = False
                                  Me.TM30.Checked = False
                                  Me.TPeriod1D.Checked = False
                                  Me.TPeriod2D.Checked = False
                                  Me.TPeriod5D.Checked = False
                                  Me.TPeriod30D.Checked = False
                                  Me.TPeriod3M.Checked = False
                                  Me.TPeriod6M.Checked = False
                                  Me.TPeriod1Y.Checked = False
                                  Me.TPeriod2Y.Checked = False
                              End Sub))



        ' On success the requested pair is checked. On failure the pair saved by an earlier
        ' successful call is checked again, which needs OldMasterButton and OldInnerButton to have
        ' been set at least once before.
        If SeriesFailedToUpdate = False Then
            MinorP.checked = True
            MasterP.checked = True
        Else
            OldMasterButton.checked = True
            OldInnerButton.checked = True
        End If

    End Sub

    ''' <summary>
    ''' Maps a resolution and a span button's Tag to a spacing number through a nested lookup.
    ''' Across resolutions the "2 Years" value halves at each step: D1 50, H4 25, 1H 12.5, 30M 6.25,
    ''' 15M 3.125. For example, _15M with "3 Months" gives 2 / 7, about 0.286. _1M and _M5 have
    ''' empty cases, and a Tag with no match drops out of the inner Select, so those paths end the
    ''' function with the Double default of 0.
    ''' </summary>
    Private Function GetInterval(ByVal Inner As InnerPeriods, ByVal MasterP As ToolStripButton) As Double
        Select Case Inner
            Case InnerPeriods._D1
                ' Tag is an Object, so each Case compares it to the string at run time. The
                ' strings must match the span buttons' Tags exactly, including the singular "30
                ' Day".
                Select Case MasterP.Tag
                    Case "2 Years"
                        Return 50
                    Case "1 Year"
                        Return 26
                    Case "6 Months"
                        Return 14
                    Case "3 Months"
                        Return 7
                    Case "30 Day"
                        Return 4
                    Case "5 Days"
                        Return 1
                    Case "2 Days"
                        Return 0.2
                    Case "1 Day"
                        Return 0.1
                End Select
            Case InnerPeriods._H4
                Select Case MasterP.Tag
                    Case "2 Years"
                        Return 25
                    Case "1 Year"
                        Return 13
                    Case "6 Months"
                        Return 7
                    Case "3 Months"
                        Return 3
                    Case "30 Day"
                        Return 2
                    Case "5 Days"
                        Return 1
                    Case "2 Days"
                        Return 0.2
                    Case "1 Day"
                        Return 0.1
                End Select
            Case InnerPeriods._1H
                Select Case MasterP.Tag
                    Case "2 Years"
                        Return 12.5
                    Case "1 Year"
                        Return 6.5
                    Case "6 Months"
                        Return 3.5
                    Case "3 Months"
                        Return 1
                    Case "30 Day"
                        Return 0.5
                    Case "5 Days"
                        Return 0.25
                    Case "2 Days"
                        Return 0.05
                    Case "1 Day"
                        Return 0.025
                End Select
            Case InnerPeriods._30M
                Select Case MasterP.Tag
                    Case "2 Years"
                        Return 6.25
                    Case "1 Year"
                        Return 3.25
                    Case "6 Months"
                        Return 1.75
                    Case "3 Months"
                        Return 0.5
                    Case "30 Day"
                        Return 0.25
                    Case "5 Days"
                        Return 0.125
                    Case "2 Days"
                        Return 0.025
                    Case "1 Day"
                        Return 0.0125
                End Select
            ' The 15-minute row is written as fractions, mostly over 7. "2 Days" gives 1 / 10 / 7,
            ' which is evaluated left to right to about 0.0143.
            Case InnerPeriods._15M
                Select Case MasterP.Tag
                    Case "2 Years"
                        Return 3.125
                    Case "1 Year"
                        Return 13 / 7.5
                    Case "6 Months"
                        Return 1
                    Case "3 Months"
                        Return 2 / 7
                    Case "30 Day"
                        Return 1 / 7
                    Case "5 Days"
                        Return 0.5 / 7
                    Case "2 Days"
                        Return 1 / 10 / 7
                    Case "1 Day"
                        Return 0.5 / 10 / 7
                End Select
            Case InnerPeriods._1M
            Case InnerPeriods._M5
        End Select
    End Function

    ''' <summary>
    ''' Sets the X axis grid and label spacing from the span button's Tag. When called off the
    ''' chart's thread, it calls itself again through Chart1.Invoke with the same arguments, which
    ''' blocks until the chart's thread has run it. Inner is passed along but not read in the branch
    ''' that sets the axis.
    ''' </summary>
    Private Sub FixChartAfterUpdate(ByVal Inner As InnerPeriods, ByVal MasterP As ToolStripButton)
        Dim Ints As Integer
        If Chart1.InvokeRequired Then
            Chart1.Invoke(New GeneralDelegate(AddressOf FixChartAfterUpdate), Inner, MasterP)
        Else
            ' This spacing is used when the Tag matches none of the cases below.
            Ints = 12
            Select Case MasterP.Tag
                Case "2 Years"
                    Call (730).ToString()
                    Ints = 50
                Case "1 Year"
                    Ints = 26
                Case "6 Months"
                    Call (180).ToString()
                    Ints = 14
                Case "3 Months"
                    Call (90).ToString()
                    Ints = 7
                Case "30 Day"
                    Ints = 5
                Case "5 Days"
                    Ints = 1
                Case "2 Days"
                    Ints = 0
                Case "1 Day"
                    Ints = 0
            End Select
            ' The grid and the labels get the same interval, so each label falls on a grid line;
            ' "3 Months", for example, gives 7 to both. Labels are switched on every time this
            ' runs.
            Me.Chart1.ChartAreas.Item(0).AxisX.MajorGrid.Interval = Ints
            Me.Chart1.ChartAreas.Item(0).AxisX.LabelStyle.Enabled = True
            Me.Chart1.ChartAreas.Item(0).AxisX.LabelStyle.Interval = Ints
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the chart's series for the given resolution and span. A call that arrives while
    ''' Updating is True returns at once. The flag is cleared on both the normal path and the
    ''' exception path, so a failure does not block later calls.
    ''' </summary>
    Private Sub UpdateOneByOne(ByVal Inner As InnerPeriods, ByVal MasterP As ToolStripButton)
        Dim NumberOfDays As Integer
        Dim HashTemp As Hashtable
        Try
            If Updating Then Exit Sub
            Updating = True
            ' NumberOfDays is set only for the spans "2 Years", "6 Months" and "3 Months" (730,
            ' 180 and 90); other Tags leave it at 0.
            Select Case MasterP.Tag
                Case "2 Years"
                    NumberOfDays = 730
                    NumberOfDays.ToString()
                Case "1 Year"
                Case "6 Months"
                    NumberOfDays = 180
                    NumberOfDays.ToString()
                Case "3 Months"
                    NumberOfDays = 90
                    NumberOfDays.ToString()
                Case "30 Day"
                Case "5 Days"
                Case "2 Days"
                Case "1 Day"
            End Select
            GetInterval(Inner, MasterP)
            HashTemp = New Hashtable

            ' Each series' colour is saved under its key before RemoveToUpdate is called for it,
            ' so HashTemp holds the colour of every series in SeriesList.
            For Each s As String In Me.SeriesList.Keys
                HashTemp.Add(s, Me.Chart1.Series(s).Color)
                RemoveToUpdate(s)
            Next
            ' FirstToUpdate ends True only when SeriesList is empty, because any key sets it back
            ' to False.
            FirstToUpdate = True
            For Each s As String In Me.SeriesList.Keys
                FirstToUpdate = False
            Next
            Updating = False
        Catch ex As Exception
            Updating = False
            ' Errors are written through ChartMaster.Logger with the current time and the full
            ' exception text.
            ChartMaster.Logger("COmpareChart", Now, "UpdateSymbolData: " & ex.ToString)
        End Try

    End Sub


    ''' <summary>
    ''' Clicking the button that is already checked does nothing. Otherwise the choice is stored and
    ''' the buttons are reset. UpdateSymbolData is then queued with BeginInvoke, so it runs on the
    ''' form's thread only after this handler has returned and the button has been checked.
    ''' </summary>
    Private Sub TD1_Click(sender As Object, e As EventArgs) Handles TD1.Click  'change by user
        If sender.Checked Then Exit Sub
        SelectedMinorPeriod = TD1
        ResetButtonsToFalse(SelectedMinorPeriod, SelectedMasterPeriod)
        ' Resolution keeps the chosen InnerPeriods value in shared form state, and the same value
        ' is passed to the queued call.
        Resolution = InnerPeriods._D1
        BeginInvoke(New Action(Of InnerPeriods, ToolStripButton)(AddressOf UpdateSymbolData), InnerPeriods._D1, SelectedMasterPeriod)
        Me.TD1.Checked = True
    End Sub
    Private Sub TH4_Click(sender As Object, e As EventArgs) Handles TH4.Click
        ' Unlike the other resolution handlers, this one swallows any exception, so a failed reset
        ' leaves the buttons as they stood at that point.
        Try
            If sender.Checked Then Exit Sub
            SelectedMinorPeriod = TH4
            ResetButtonsToFalse(SelectedMinorPeriod, SelectedMasterPeriod)
            Resolution = InnerPeriods._H4
            BeginInvoke(New Action(Of InnerPeriods, ToolStripButton)(AddressOf UpdateSymbolData), InnerPeriods._H4, SelectedMasterPeriod)

            Me.TH4.Checked = True
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Follows the same sequence as TD1_Click, for InnerPeriods._1H.
    ''' </summary>
    Private Sub TH1_Click(sender As Object, e As EventArgs) Handles TH1.Click
        If sender.Checked Then Exit Sub
        SelectedMinorPeriod = TH1
        ResetButtonsToFalse(SelectedMinorPeriod, SelectedMasterPeriod)
        Resolution = InnerPeriods._1H
        BeginInvoke(New Action(Of InnerPeriods, ToolStripButton)(AddressOf UpdateSymbolData), InnerPeriods._1H, SelectedMasterPeriod)

        Me.TH1.Checked = True
    End Sub
    ''' <summary>
    ''' Follows the same sequence as TD1_Click, for InnerPeriods._30M.
    ''' </summary>
    Private Sub TM30_Click(sender As Object, e As EventArgs) Handles TM30.Click
        If sender.Checked Then Exit Sub
        SelectedMinorPeriod = TM30
        ResetButtonsToFalse(SelectedMinorPeriod, SelectedMasterPeriod)
        Resolution = InnerPeriods._30M
        BeginInvoke(New Action(Of InnerPeriods, ToolStripButton)(AddressOf UpdateSymbolData), InnerPeriods._30M, SelectedMasterPeriod)

        Me.TM30.Checked = True
    End Sub
    ''' <summary>
    ''' Follows the same sequence as TD1_Click, for InnerPeriods._15M, whose spacing values in
    ''' GetInterval are the fractional ones.
    ''' </summary>
    Private Sub TM15_Click(sender As Object, e As EventArgs) Handles TM15.Click
        If sender.Checked Then Exit Sub
        SelectedMinorPeriod = TM15
        ResetButtonsToFalse(SelectedMinorPeriod, SelectedMasterPeriod)
        Resolution = InnerPeriods._15M
        BeginInvoke(New Action(Of InnerPeriods, ToolStripButton)(AddressOf UpdateSymbolData), InnerPeriods._15M, SelectedMasterPeriod)

        Me.TM15.Checked = True
    End Sub
    ''' <summary>
    ''' Follows the same sequence as TD1_Click, for InnerPeriods._M5, for which GetInterval yields
    ''' 0.
    ''' </summary>
    Private Sub TM5_Click(sender As Object, e As EventArgs) Handles TM5.Click
        If sender.Checked Then Exit Sub
        SelectedMinorPeriod = TM5
        ResetButtonsToFalse(SelectedMinorPeriod, SelectedMasterPeriod)
        Resolution = InnerPeriods._M5
        BeginInvoke(New Action(Of InnerPeriods, ToolStripButton)(AddressOf UpdateSymbolData), InnerPeriods._M5, SelectedMasterPeriod)

        Me.TM5.Checked = True
    End Sub
    ''' <summary>
    ''' Follows the same sequence as TD1_Click, for InnerPeriods._1M, for which GetInterval also
    ''' yields 0.
    ''' </summary>
    Private Sub TM1_Click(sender As Object, e As EventArgs) Handles TM1.Click
        If sender.Checked Then Exit Sub
        SelectedMinorPeriod = TM1
        ResetButtonsToFalse(SelectedMinorPeriod, SelectedMasterPeriod)
        Resolution = InnerPeriods._1M
        BeginInvoke(New Action(Of InnerPeriods, ToolStripButton)(AddressOf UpdateSymbolData), InnerPeriods._1M, SelectedMasterPeriod)

        Me.TM1.Checked = True
    End Sub


    ''' <summary>
    ''' Changes the span and keeps the current resolution. The resolution button's Tag (D1, H4, H1,
    ''' M30, M15, M5 or M1) is mapped back to an InnerPeriods value, which is queued together with
    ''' the new span. If SelectedMinorPeriod.Tag matches none of these, yy keeps its default value.
    ''' </summary>
    Private Sub TPeriod3M_Click(sender As Object, e As EventArgs) Handles TPeriod3M.Click
        Dim yy As InnerPeriods
        Try
            If sender.Checked Then Exit Sub
            SelectedMasterPeriod = TPeriod3M
            ResetButtonsToFalse(SelectedMinorPeriod, SelectedMasterPeriod)
            ' Stores the row count of the first table in Dscompare before the update is queued.
            Me.NumberOfRecords = Me.Dscompare.Tables(0).Rows.Count
            Select Case SelectedMinorPeriod.Tag
                Case "D1"
                    yy = InnerPeriods._D1
                Case "H4"
                    yy = InnerPeriods._H4
                Case "H1"
                    yy = InnerPeriods._1H
                Case "M30"
                    yy = InnerPeriods._30M
                Case "M15"
                    yy = InnerPeriods._15M
                Case "M5"
                    yy = InnerPeriods._M5
                Case "M1"
                    yy = InnerPeriods._1M
            End Select
            BeginInvoke(New Action(Of InnerPeriods, ToolStripButton)(AddressOf UpdateSymbolData), yy, SelectedMasterPeriod)

            ' sender is late bound, so this checks whichever button raised the event. An exception
            ' anywhere above ends the handler without any message.
            sender.checked = True
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Takes the same steps as TPeriod3M_Click, except that NumberOfRecords is not recorded.
    ''' </summary>
    Private Sub TPeriod6M_Click(sender As Object, e As EventArgs) Handles TPeriod6M.Click
        Dim yy As InnerPeriods
        Try
            If sender.Checked Then Exit Sub
            SelectedMasterPeriod = TPeriod6M
            ResetButtonsToFalse(SelectedMinorPeriod, SelectedMasterPeriod)
            Select Case SelectedMinorPeriod.Tag
                Case "D1"
                    yy = InnerPeriods._D1
                Case "H4"
                    yy = InnerPeriods._H4
                Case "H1"
                    yy = InnerPeriods._1H
                Case "M30"
                    yy = InnerPeriods._30M
                Case "M15"
                    yy = InnerPeriods._15M
                Case "M5"
                    yy = InnerPeriods._M5
                Case "M1"
                    yy = InnerPeriods._1M
            End Select
            BeginInvoke(New Action(Of InnerPeriods, ToolStripButton)(AddressOf UpdateSymbolData), yy, SelectedMasterPeriod)

            sender.checked = True
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
