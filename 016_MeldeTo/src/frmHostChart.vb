' Hosts chart windows as MDI children and drives the first one, MdiChildren(0) cast to
' Charting.frmMainChartWpf, from a shared toolbar of period, bar-size, style, drawing, crosshair,
' zoom and scroll buttons. SetData must fill the shared Master and Definitions tables first.
' CallChart or CallChart2 then builds a chart child, and the form can be shown only once one
' exists. After each change, frmHostChart_MdiChildActivate rebuilds the toolbar's enabled and
' checked state from the child's fields. The child raises events back here for the loading ring (a
' WPF window on its own STA thread), for chart replacement or comparison, and for icon refresh.
Option Compare Text

Imports System.ComponentModel
Imports System.Threading
Imports WindowsProgressRingSample
Imports System.Windows.Forms.Integration
Imports ModulusFE

Public Class frmHostChart

    ''' <summary>
    ''' Text written into the colour picker's combo during Load, so it must be assigned before the
    ''' form loads; an exception from that assignment is swallowed.
    ''' </summary>
    Public txtcol As String
    ''' <summary>
    ''' Colour picker hosted in the TLM1mm toolbar; WithEvents lets stand_colorchanged handle its
    ''' colorchanged event.
    ''' </summary>
    Private WithEvents stand As New mycolorpicker
    Private MyToolHost As ToolStripControlHost

    ''' <summary>
    ''' Guards frmHostChart_FormClosing so settings are saved at most once; it becomes True after
    ''' the first closing attempt, whether or not the save succeeded.
    ''' </summary>
    Public done As Boolean = False


    ''' <summary>
    ''' Loading-ring window, created by the thread in ThreadStartingPoint; it is typed Object and
    ''' converted to MainWindow when passed to CloseWindowSafe.
    ''' </summary>
    Dim test As Object
    ' Set once the ring thread has put its new window in test.
    Dim testAssigned As New ManualResetEvent(False)
    ''' <summary>
    ''' Symbol and ticker of the chart most recently opened or targeted, recorded before a child is
    ''' closed or replaced so the values outlive the old window.
    ''' </summary>
    Public mycurrentsymbol As String
    Public mycurrentticker As String
    ''' <summary>
    ''' Set when a colour change started in this window; broadcastinglesner then skips the matching
    ''' broadcast and clears the flag.
    ''' </summary>
    Public isme As Boolean = False
    ''' <summary>
    ''' Reports the first MDI child's reloading flag; toolbar handlers call it first so clicks are
    ''' dropped while a chart is still loading. Needs at least one MDI child of type
    ''' frmMainChartWpf, otherwise the index or the cast throws.
    ''' </summary>
    Public Function isloading() As Boolean
        Dim childForm As Charting.frmMainChartWpf
        childForm = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)
        Return childForm.reloading
    End Function

    ''' <summary>
    ''' Stores the day count in both MyMasterPeriod and Days after saving the child's cache, then
    ''' refreshes the toolbar. Callers overwrite MyMasterPeriod with an enum value right after, so
    ''' the integer stays only in Days; the three-month button passes 90, leaving Days = 90 and
    ''' MyMasterPeriod = MasterPeriods.M90.
    ''' </summary>
    Public Sub changePeriodClick(ByVal ID As Integer)
        If isloading() Then Return


        Dim childForm As Charting.frmMainChartWpf
        childForm = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)
        ' The save runs while the child still holds the period being left, before either period
        ' field changes.
        childForm.savecach()
        childForm.MyMasterPeriod = ID
        childForm.Days = ID
        ' Rebuilds the toolbar from the child's fields as they stand now, before the caller sets
        ' the final master period and calls doall.
        frmHostChart_MdiChildActivate(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Each period button follows one sequence: drop the click while loading, store the day count
    ''' through changePeriodClick, mark the child as driven by the host (calledFromMaster and both
    ''' LoadingFromChangePeriod flags), save its indicators, set the MasterPeriods value, then call
    ''' doall to reload. Exceptions are swallowed, so a click with no chart open does nothing.
    ''' </summary>
    Private Sub TChPeriodM1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TChPeriodN1Day.Click
        Try
            If isloading() Then Return
            changePeriodClick(1)
            Dim childForm As Charting.frmMainChartWpf
            childForm = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)
            childForm.calledFromMaster = True
            childForm.SaveIndicators()
            childForm.LoadingFromChangePeriod = True
            childForm.LoadingFromChangePeriodFromMaster = True
            ' One-day button: Days becomes 1 and the master period MasterPeriods.DayFOne.
            childForm.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.DayFOne
            childForm.doall()

        Catch ex As Exception

        End Try
    End Sub
    Private Sub TChPeriodM5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TChPeriodN2Day.Click
        Try
            If isloading() Then Return
            changePeriodClick(2)
            Dim childForm As Charting.frmMainChartWpf
            childForm = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)
            childForm.calledFromMaster = True
            childForm.SaveIndicators()
            childForm.LoadingFromChangePeriod = True
            childForm.LoadingFromChangePeriodFromMaster = True
            childForm.SaveIndicators()
            ' Two-day button: Days becomes 2 and the master period MasterPeriods.DayTwo.
            childForm.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.DayTwo
            childForm.doall()

        Catch ex As Exception

        End Try
    End Sub
    Private Sub TChPeriodM15_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TChPeriodN5Day.Click
        Try
            If isloading() Then Return
            changePeriodClick(5)
            Dim childForm As Charting.frmMainChartWpf
            childForm = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)
            childForm.calledFromMaster = True
            childForm.SaveIndicators()
            childForm.LoadingFromChangePeriod = True
            childForm.LoadingFromChangePeriodFromMaster = True
            ' The five-day button stores Days = 5 but the enum value MasterPeriods.M15;
            ' frmHostChart_MdiChildActivate maps M15 back to this button.
            childForm.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.M15
            childForm.doall()

        Catch ex As Exception

        End Try
    End Sub
    Private Sub TChPeriodN14Day_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TChPeriodN14Day.Click
        Try
            If isloading() Then Return
            changePeriodClick(14)
            Dim childForm As Charting.frmMainChartWpf
            childForm = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)
            childForm.calledFromMaster = True
            childForm.SaveIndicators()
            childForm.LoadingFromChangePeriod = True
            childForm.LoadingFromChangePeriodFromMaster = True
            ' Fourteen-day button: Days becomes 14 and the master period MasterPeriods.M14.
            childForm.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.M14
            childForm.doall()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub TChPeriodM30_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TChPeriodn30Day.Click
        Try
            If isloading() Then Return
            changePeriodClick(30)
            Dim childForm As Charting.frmMainChartWpf
            childForm = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)
            childForm.calledFromMaster = True
            childForm.SaveIndicators()
            childForm.LoadingFromChangePeriod = True
            childForm.LoadingFromChangePeriodFromMaster = True
            ' Thirty-day button: Days becomes 30 and the master period MasterPeriods.M30.
            childForm.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.M30
            childForm.doall()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TChPeriodH1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TChPeriodN3Months.Click
        Try
            If isloading() Then Return
            changePeriodClick(90)
            Dim childForm As Charting.frmMainChartWpf
            childForm = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)
            childForm.calledFromMaster = True
            childForm.SaveIndicators()
            childForm.LoadingFromChangePeriod = True
            childForm.LoadingFromChangePeriodFromMaster = True
            ' The three-month button passes 90 days and MasterPeriods.M90.
            childForm.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.M90
            childForm.doall()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TChPeriodH4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TChPeriodn6Months.Click
        Try
            If isloading() Then Return
            changePeriodClick(180)
            Dim childForm As Charting.frmMainChartWpf
            childForm = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)
            childForm.calledFromMaster = True
            childForm.SaveIndicators()
            childForm.LoadingFromChangePeriod = True
            childForm.LoadingFromChangePeriodFromMaster = True
            ' The six-month button passes 180 days and MasterPeriods.M180.
            childForm.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.M180
            childForm.doall()

        Catch ex As Exception

        End Try
    End Sub
    Private Sub TChPeriodW_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TcPeriod2Year.Click
        Try
            If isloading() Then Return
            Dim childForm As Charting.frmMainChartWpf
            childForm = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)
            ' The two-year, maximum and one-year buttons record the current master period in
            ' OLDmasterPeriod before changePeriodClick overwrites it; TLm1_Click falls back to
            ' that value when MyMasterPeriod is -1.
            childForm.OLDmasterPeriod = childForm.MyMasterPeriod
            changePeriodClick(720)
            childForm.calledFromMaster = True
            childForm.SaveIndicators()
            childForm.LoadingFromChangePeriod = True
            childForm.LoadingFromChangePeriodFromMaster = True
            ' Two years is 720 days with MasterPeriods.W, which the toolbar refresh shows on
            ' TcPeriod2Year.
            childForm.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.W
            childForm.doall()

        Catch ex As Exception

        End Try
    End Sub
    Private Sub TChPeriodMN_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TChPeriodnMax.Click
        Try
            If isloading() Then Return
            Dim childForm As Charting.frmMainChartWpf
            childForm = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)
            childForm.OLDmasterPeriod = childForm.MyMasterPeriod
            ' Maximum history uses 1500 days and MasterPeriods.MAX.
            changePeriodClick(1500)
            childForm.calledFromMaster = True
            childForm.LoadingFromChangePeriod = True
            childForm.LoadingFromChangePeriodFromMaster = True
            childForm.SaveIndicators()
            childForm.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.MAX
            childForm.doall()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub tclPeriod1Year_Click(sender As Object, e As EventArgs) Handles tclPeriod1Year.Click
        Try
            If isloading() Then Return
            Dim childForm As Charting.frmMainChartWpf
            childForm = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)
            childForm.OLDmasterPeriod = childForm.MyMasterPeriod
            ' One year uses 365 days and MasterPeriods.Y1.
            changePeriodClick(365)
            childForm.calledFromMaster = True
            childForm.SaveIndicators()
            childForm.LoadingFromChangePeriod = True
            childForm.LoadingFromChangePeriodFromMaster = True
            childForm.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.Y1
            childForm.doall()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Changing the bar size rebuilds the chart rather than updating it. The child saves its cache
    ''' and a temporary template, then closes, and CallChart2 opens a new child with the same
    ''' symbol, the chosen periods and the template file. The clicked button's Tag supplies the
    ''' minor period, so every button in the Handles list needs a Tag holding an InerPeriods value.
    ''' </summary>
    Private Sub TLm1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TLD1.Click, TLH1.Click, TLH4.Click, TLm1.Click, TLm15.Click, TLm30.Click, TLW1.Click, TL1M.Click, TLM5.Click
        If isloading() Then Return
        Try
            Dim myforchild As Charting.frmMainChartWpf
            myforchild = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)
            myforchild.LoadingFromChangePeriodFromMaster = True
            myforchild.savecach()
            myforchild.SaveTempTemplate()
            ' The template path is read after SaveTempTemplate so the new child receives the file
            ' just written.
            Dim filetoken As String = myforchild.myTmpFile
            ' A master period of -1 is first replaced by the one saved in OLDmasterPeriod; if that
            ' is also -1, a default is picked from the bar size below.
            If myforchild.MyMasterPeriod = -1 Then myforchild.MyMasterPeriod = myforchild.OLDmasterPeriod
            myforchild.MyMinorPeriod = sender.tag
            If myforchild.MyMasterPeriod = -1 Then
                ' Bar sizes up to InerPeriods.H4 get a one-day master period, larger ones three
                ' months; an H4 click with no saved period opens with DayFOne.
                Select Case myforchild.MyMinorPeriod
                    Case Is <= Charting.frmMainChartWpf.InerPeriods.H4
                        myforchild.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.DayFOne
                    Case Else
                        myforchild.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.M90
                End Select
            End If
            Dim x As Integer = myforchild.MyMasterPeriod
            Dim y As Integer = myforchild.MyMinorPeriod
            ' Symbol and ticker are copied before Close, since the child is gone afterwards.
            mycurrentsymbol = myforchild.symb
            mycurrentticker = myforchild.tickId

            myforchild.Close()
            ' True marks the new child as loaded from a period change, and the saved template
            ' travels as its file name.
            CallChart2(mycurrentticker, mycurrentsymbol, x, y, True, filetoken)
            frmHostChart_MdiChildActivate(Nothing, Nothing)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TLZoomIn.Click

        Dim myforchild As Charting.frmMainChartWpf
        myforchild = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)

        ' Turns on zoom-area selection in the chart; DrawChartIcons reads the same property to
        ' keep TLZoomIn checked.
        myforchild._stockChartX.DisableZoomArea = False
        TLZoomIn.Checked = True
    End Sub
    Private Sub ToolStripButton29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TLOHLC.Click
        Dim myforchild As Charting.frmMainChartWpf
        myforchild = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)
        If isloading() Then Return
        ' Style codes shared with the priceStyle check in frmHostChart_MdiChildActivate: 1 lines,
        ' 2 OHLC bars, 3 candles. The three style buttons act as a group with exactly one checked.
        myforchild.ChangeStyle(2)
        TLOHLC.Checked = True


        TLCandel.Checked = False


        TLLines.Checked = False

    End Sub

    Private Sub ToolStripButton30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TLCandel.Click
        Dim myforchild As Charting.frmMainChartWpf
        myforchild = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)
        If isloading() Then Return
        myforchild.ChangeStyle(3)

        TLOHLC.Checked = False
        TLCandel.Checked = True


        TLLines.Checked = False

    End Sub
    Private Sub ToolStripButton31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TLLines.Click
        If isloading() Then Return
        Dim myforchild As Charting.frmMainChartWpf
        myforchild = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)
        myforchild.ChangeStyle(1)
        Dim mypanel As ChartPanel
        ' Line style also switches the panel at index 0 to aliased edge mode.
        mypanel = myforchild._stockChartX.GetPanelByIndex(0)
        mypanel.UseAliasedEdgeMode = True
        TLOHLC.Checked = False
        TLCandel.Checked = False
        TLLines.Checked = True
    End Sub

    Private Sub TL_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TL.Click
        If isloading() Then Return
        Dim childForm As Charting.frmMainChartWpf
        childForm = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)
        ' The check state before the click decides the action. Checked turns auto-scroll off;
        ' unchecked turns it on and calls ForcScroll at once. The check is then inverted to match.
        If TL.Checked Then
            childForm.AutoLeftScroll = False


            childForm.isAutoScroll = False
        Else

            childForm.AutoLeftScroll = True


            childForm.isAutoScroll = True
            childForm.ForcScroll()
        End If

        TL.Checked = Not TL.Checked
    End Sub

    Private Sub TLleft_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TLleft.Click
        If isloading() Then Return
        Dim childForm As Charting.frmMainChartWpf
        childForm = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)
        ' IncreaseRightValue runs on every click, then IsRightSpace and the button check are both
        ' inverted. The toolbar refresh later takes this check from IsIncreased instead.
        childForm.IncreaseRightValue()
        childForm.IsRightSpace = Not childForm.IsRightSpace
        TLleft.Checked = Not TLleft.Checked
    End Sub

    Private Sub ToolStripButton18_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
        TlFibonacciRetracements.Click, TLEzoons.Click, TLFZoons.Click, TLHorLine.Click,
         TLVirticalLine.Click, TlLine.Click
        If isloading() Then Return
        Dim childForm As Charting.frmMainChartWpf
        childForm = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)
        childForm.Draw(sender, e)
        childForm.Isline = False
        childForm.IsHorizantal = False
        childForm.IsVertical = False
        childForm.IsError = False
        childForm.IsFBC1 = False
        childForm.isFBC2 = False
        ' All six flags are cleared first, then exactly one is set from the button's Tag. The
        ' match ignores case under Option Compare Text, and an unknown Tag leaves all six False.
        ' Draw has already received the original sender and event arguments.
        Select Case sender.tag
            Case "TrendLine"
                childForm.Isline = True
            Case "HorizontalLine"
                childForm.IsHorizantal = True
            Case "VerticalLine"
                childForm.IsVertical = True
            Case "ErrorChannel"
                childForm.IsError = True
            Case "FibonacciTimeZones"

                childForm.isFBC2 = True
            Case "FibonacciRetracements"
                childForm.IsFBC1 = True
        End Select
        ' Re-syncs the drawing buttons with the flag just set.
        DrawChartIcons()
    End Sub


    ''' <summary>
    ''' Mirrors the child's state onto the toolbar checks: each drawing flag onto its button (IsFBC1
    ''' onto TLFZoons, isFBC2 onto TlFibonacciRetracements), zoom-area enabled onto TLZoomIn, and
    ''' isAutoScroll onto TL. CallChart and CallChart2 also attach DrawChartIcons to the child's
    ''' event of the same name, so the child can ask for a refresh.
    ''' </summary>
    Public Sub DrawChartIcons()
        If isloading() Then Return
        Dim childForm As Charting.frmMainChartWpf
        childForm = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)
        If childForm.IsHorizantal Then
            TLHorLine.Checked = True
        Else
            TLHorLine.Checked = False
        End If
        If childForm.IsVertical Then
            TLVirticalLine.Checked = True

        Else
            TLVirticalLine.Checked = False
        End If


        If childForm.Isline Then
            TlLine.Checked = True

        Else
            TlLine.Checked = False
        End If

        If childForm.IsVertical Then
            TLVirticalLine.Checked = True

        Else
            TLVirticalLine.Checked = False
        End If

        If childForm.IsError Then
            TLEzoons.Checked = True

        Else
            TLEzoons.Checked = False
        End If

        If childForm.IsFBC1 Then
            TLFZoons.Checked = True

        Else
            TLFZoons.Checked = False
        End If
        If childForm.isFBC2 Then
            TlFibonacciRetracements.Checked = True

        Else
            TlFibonacciRetracements.Checked = False
        End If
        If childForm._stockChartX.DisableZoomArea = False Then
            TLZoomIn.Checked = True
        Else
            TLZoomIn.Checked = False
        End If
        TL.Checked = childForm.isAutoScroll
    End Sub

    ''' <summary>
    ''' Sets the same checks from the child's own fields as the parameterless overload, and also
    ''' returns early while loading.
    ''' </summary>
    Public Sub DrawChartIcons(ByVal IsError As Boolean, ByVal Isline As Boolean, ByVal IsVertical As Boolean, ByVal IsHorizantal As Boolean, ByVal IsFBC1 As Boolean, ByVal isFBC2 As Boolean)
        If isloading() Then Return
        Dim childForm As Charting.frmMainChartWpf
        childForm = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)
        If childForm.IsHorizantal Then
            TLHorLine.Checked = True
        Else
            TLHorLine.Checked = False
        End If
        If childForm.IsVertical Then
            TLVirticalLine.Checked = True

        Else
            TLVirticalLine.Checked = False
        End If


        If childForm.Isline Then
            TlLine.Checked = True

        Else
            TlLine.Checked = False
        End If

        If childForm.IsVertical Then
            TLVirticalLine.Checked = True
        Else
            TLVirticalLine.Checked = False
        End If

        If childForm.IsError Then
            TLEzoons.Checked = True
        Else
            TLEzoons.Checked = False
        End If

        If childForm.IsFBC1 Then
            TLFZoons.Checked = True
        Else
            TLFZoons.Checked = False
        End If
        If childForm.isFBC2 Then
            TlFibonacciRetracements.Checked = True
        Else
            TlFibonacciRetracements.Checked = False
        End If
        If childForm._stockChartX.DisableZoomArea = False Then
            TLZoomIn.Checked = True
        Else
            TLZoomIn.Checked = False
        End If
        TL.Checked = childForm.isAutoScroll
    End Sub
    ''' <summary>
    ''' Empty handler that frmHostChart_Shown attaches in place of the child's own FormClosing
    ''' handler.
    ''' </summary>
    Private Sub frmHostChart_FormClosing2(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)

    End Sub

    ''' <summary>
    ''' Disables the chart-dependent buttons, leaving ChrItems, TLNewOrder and TLshowInfoPnel
    ''' enabled; frmHostChart_MdiChildActivate calls it just before EnableChartIcons.
    ''' </summary>
    Public Sub DisableChartIcons()

        TLOHLC.Enabled = False


        TLCandel.Enabled = False


        TLLines.Enabled = False

        TLcroosHair.Enabled = False
        TlFibonacciRetracements.Enabled = False
        TChPeriodN14Day.Enabled = False

        TLCursor.Enabled = False

        TChPeriodN1Day.Enabled = False
        TChPeriodN2Day.Enabled = False
        TChPeriodN5Day.Enabled = False
        TChPeriodn30Day.Enabled = False
        TChPeriodN3Months.Enabled = False
        TChPeriodn6Months.Enabled = False
        TcPeriod2Year.Enabled = False


        TChPeriodnMax.Enabled = False
        tclPeriod1Year.Enabled = False

        TLOHLC.Enabled = False


        TLCandel.Enabled = False


        TLLines.Enabled = False

        ChrItems.Enabled = True
        TLNewOrder.Enabled = True
        TLshowInfoPnel.Enabled = True


        TLindicators.Enabled = False
        TLEzoons.Enabled = False
        TLcroosHair.Enabled = False
        TLCursor.Enabled = False
        TLFZoons.Enabled = False
        TLHorLine.Enabled = False
        TlLine.Enabled = False
        TL.Enabled = False

        TLleft.Enabled = False

        TLOHLC.Enabled = False


        TLCandel.Enabled = False


        TLLines.Enabled = False
        TLZoomIn.Enabled = False
        TlZoomOut.Enabled = False
        TLVirticalLine.Enabled = False
        TChPeriodN1Day.Enabled = False
        TChPeriodN2Day.Enabled = False
        TChPeriodN5Day.Enabled = False
        TChPeriodn30Day.Enabled = False
        TChPeriodN3Months.Enabled = False
        TChPeriodn6Months.Enabled = False
        TcPeriod2Year.Enabled = False
        TChPeriodnMax.Enabled = False

        tclPeriod1Year.Enabled = False

        TLm1.Enabled = False
        TLM5.Enabled = False
        TLm15.Enabled = False
        TLm30.Enabled = False
        TLH1.Enabled = False
        TLH4.Enabled = False
        TLD1.Enabled = False
        TLW1.Enabled = False
        TL1M.Enabled = False
        TLCustom.Enabled = False
    End Sub


    ''' <summary>
    ''' Marks the next colour broadcast as started here by setting isme; the colour argument is not
    ''' read.
    ''' </summary>
    Public Sub mytoolcolorchanged(ByVal x As Color)
        Try
            isme = True
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Saves every chart layout on the first close only; done blocks repeats, and save errors are
    ''' swallowed, so they never cancel the close.
    ''' </summary>
    Private Sub frmHostChart_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Not done Then
            Try
                savemysettings()
                If MdiChildren.Length > 0 Then
                    Dim myforchild As Charting.frmMainChartWpf
                    myforchild = DirectCast(ActiveMdiChild, Charting.frmMainChartWpf)
                End If

            Catch ex As Exception

            End Try
        End If

        done = True
    End Sub
    Private Sub frmHostChart_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Wraps the colour picker in a ToolStripControlHost 450 pixels wide so it can sit in the
        ' TLM1mm toolbar; layout is suspended while it is added.
        MyToolHost = New ToolStripControlHost(stand)
        MyToolHost.Width = 450

        Try
            stand.UltraComboEditor1.Text = txtcol
        Catch ex As Exception

        End Try
        TLM1mm.SuspendLayout()
        TLM1mm.Items.Add(MyToolHost)
        TLM1mm.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Builds a chart child for a ticker id and symbol name, wires its events to this form, titles
    ''' both windows and shows the child, which the MDI activation handler then maximizes. symbolId
    ''' must parse as an integer for the precision and market lookups; otherwise CInt throws and the
    ''' empty Catch skips the whole call. Unlike CallChart, it sets the periods, the template file
    ''' and the period-change flag before showing.
    ''' </summary>
    Public Sub CallChart2(ByVal symbolId As String, ByVal SymbolName As String, ByVal masterperiod As Integer, ByVal minorperiod As Integer, Optional ByVal loadingFromChangingPeriod As Boolean = False, Optional ByVal filename As String = "")

        Try

            Dim PrecisionX As Integer
            PrecisionX = Definitions.TickerIdVsPrecision(CInt(symbolId))
            Dim userid As String
            ' For broker users userid stays unassigned and reaches the constructor as Nothing;
            ' other users pass the mapped user id.
            If Definitions.usertype = "broker" Then
            Else
                userid = Master.mappeduserid
            End If
            Dim IsCrypto As Boolean
            ' The result of IsSymbolRALMETEC becomes the child's last constructor argument;
            ' SetData must have created the connection manager first.
            If Definitions.objfrmConnectionManager.IsSymbolRALMETEC(symbolId) Then
                IsCrypto = True
            Else
                IsCrypto = False
            End If

            Dim childForm As New Charting.frmMainChartWpf(Master.lang, Definitions.TidVsMKT(CInt(symbolId)), SymbolName, symbolId, Definitions.DiffTime, Definitions.SetFolder, Definitions.ServerPath, Definitions.PHPSK, SortOrder.Ascending, PrecisionX, Definitions.usertype, Definitions.IndGrid, Definitions.ServerTime, userid, True, True, IsCrypto)
            childForm.LoadedFromChaningPeriod = loadingFromChangingPeriod

            childForm.SName = SymbolName
            childForm.SID = symbolId

            ' The same name goes to both myTmpFile and MyFile; the empty default means no template
            ' is carried over.
            childForm.myTmpFile = filename
            childForm.MyFile = filename
            ' Child events routed here: ReplaceMeOrJustAdd to the replace-or-compare dialog, the
            ' two loader events to the ring window, and the activation request to the toolbar
            ' refresh.
            AddHandler childForm.ReplaceMeOrJustAdd, AddressOf KillChildFormByHandler
            AddHandler childForm.showloader, AddressOf showloader
            AddHandler childForm.HideLoader, AddressOf hideloader
            AddHandler childForm.frmNewMaster_MdiChildActivate, AddressOf frmHostChart_MdiChildActivate
            RemoveHandler childForm.DrawChartIcons, AddressOf DrawChartIcons
            RemoveHandler childForm.DrawChartIcons, AddressOf DrawChartIcons
            RemoveHandler childForm.DrawChartIcons, AddressOf DrawChartIcons
            RemoveHandler childForm.DrawChartIcons, AddressOf DrawChartIcons
            AddHandler childForm.DrawChartIcons, AddressOf DrawChartIcons
            AddHandler childForm.DrawChartIcons, AddressOf DrawChartIcons
            ' lang 0 gives the English "(chart)" suffix, any other value the Arabic one; the same
            ' title, symbol@market from TidVsMKT, goes on the child and on this host.
            If Master.lang = 0 Then
                childForm.Text = SymbolName & "@" & Definitions.TidVsMKT(CInt(symbolId)) & " (chart)"
            Else
                childForm.Text = SymbolName & "@" & Definitions.TidVsMKT(CInt(symbolId)) & " - رسم بياني -"
            End If

            If Master.lang = 0 Then
                Me.Text = SymbolName & "@" & Definitions.TidVsMKT(CInt(symbolId)) & " (chart)"
            Else
                Me.Text = SymbolName & "@" & Definitions.TidVsMKT(CInt(symbolId)) & " - رسم بياني -"
            End If

            ' The child becomes an MDI child here, and DoEvents lets pending messages run before
            ' the periods are assigned and the child is shown.
            childForm.MdiParent = Me
            Application.DoEvents()
            childForm.MyMasterPeriod = masterperiod
            childForm.MyMinorPeriod = minorperiod

            childForm.Show()

            Application.DoEvents()
            ' A newly shown chart starts with the zoom-area button unchecked.
            TLZoomIn.Checked = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Switches the child to crosshair mode and sets its InfoPanelPosition from the integer 1. The
    ''' crosshair and cursor buttons form a pair with exactly one checked.
    ''' </summary>
    Private Sub TLcroosHair_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TLcroosHair.Click
        If isloading() Then Return
        Dim childForm As Charting.frmMainChartWpf
        childForm = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)
        childForm.DrawCrossHair(True)
        childForm._stockChartX.InfoPanelPosition = CType(1, ModulusFE.InfoPanelPositionEnum)
        TLcroosHair.Checked = True
        TLCursor.Checked = False
        childForm.isCross = True
        childForm.IsMouse = False
    End Sub

    ''' <summary>
    ''' The toolstrip takes the picked colour first. Only a colour that differs from TLM1mm's
    ''' background then marks the change as started here and records the active chart's symbol and
    ''' ticker.
    ''' </summary>
    Private Sub stand_colorchanged(ByVal mycolor As Color) Handles stand.colorchanged
        ToolStrip1.BackColor = mycolor

        If mycolor = TLM1mm.BackColor Then Exit Sub
        isme = True
        Dim childForm As Charting.frmMainChartWpf
        childForm = DirectCast(ActiveMdiChild, Charting.frmMainChartWpf)
        mycurrentsymbol = childForm.symb
        mycurrentticker = childForm.tickId

    End Sub
    ''' <summary>
    ''' Writes one .CHR file per child whose Tag equals "Chart", compared without case. Each file
    ''' holds the symbol, periods, ticker, toolbar colour and colour name, plus the host window's
    ''' position and size (not the child's). Recoreds, the visible record count, is added only when
    ''' the master period is -1. Errors are caught per child, so one failing chart does not stop the
    ''' rest.
    ''' </summary>
    Public Sub savemysettings()
        Try
            Dim myhash As New Hashtable
            Dim chForm As Form
            For Each chForm In MdiChildren
                Try


                    If chForm.Tag = "Chart" Then
                        Dim childForm As Charting.frmMainChartWpf
                        childForm = DirectCast(chForm, Charting.frmMainChartWpf)
                        Dim myhash2 As New Hashtable
                        myhash2.Add("Symbol", childForm.symb)
                        myhash2.Add("MasterPeriod", Val(childForm.MyMasterPeriod))
                        myhash2.Add("MinorPeriod", Val(childForm.MyMinorPeriod))
                        myhash2.Add("X", Me.Location.X)
                        myhash2.Add("Y", Me.Location.Y)
                        myhash2.Add("W", Me.Width)
                        myhash2.Add("H", Me.Height)
                        myhash2.Add("TID", childForm.tickId)
                        myhash2.Add("color", ToolStrip1.BackColor.ToArgb)
                        myhash2.Add("colorname", stand.UltraComboEditor1.Text)
                        If childForm.MyMasterPeriod = -1 Then
                            myhash2.Add("Recoreds", childForm._stockChartX.VisibleRecordCount)
                        End If
                        Dim myfilename As String
                        ' The file name joins the chart's symbol with the window handle: symbol
                        ' "ABC" with handle 1312 gives "ABC1312". SaveFile1 runs with MyFile
                        ' already updated, and the table is then written to "ABC1312.CHR".
                        myfilename = childForm._stockChartX.Symbol & childForm.Handle.ToString
                        childForm.MyFile = myfilename
                        myhash2.Add("File", myfilename)
                        childForm.SaveFile1()
                        Master.HashToXML(myhash2, Trim(childForm.MyFile) & ".CHR")
                    End If


                Catch ex As Exception
                End Try
            Next

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Reacts to a colour broadcast from another window. When the colour's RGB matches this
    ''' toolbar's, with alpha ignored, the active chart is closed and a chart for the broadcast
    ''' ticker opens in its place. A call that needs Invoke does nothing.
    ''' </summary>
    Public Sub broadcastinglesner(ByVal mycolor As Color, ByVal symbol As String, ByVal tickerid As Integer)
        If Me.InvokeRequired Then

        Else

            ' A colour equal to TLM1mm's background returns before isme is cleared, so a pending
            ' flag survives it.
            If mycolor = TLM1mm.BackColor Then Exit Sub
            Try

                ' isme True means the change began in this window, so this broadcast is skipped;
                ' isme is reset after the check either way.
                If Not isme Then
                    If (mycolor.R = ToolStrip1.BackColor.R) And (mycolor.G = ToolStrip1.BackColor.G) And (mycolor.B = ToolStrip1.BackColor.B) Then

                        Try
                            ' Close errors, such as having no active child, are ignored so the new
                            ' chart still opens.
                            ActiveMdiChild.Close()
                        Catch
                        End Try
                        mycurrentsymbol = symbol
                        mycurrentticker = tickerid
                        ' tickerid is an Integer and is converted to the String symbolId that
                        ' CallChart expects.
                        CallChart(tickerid, symbol)
                    End If
                End If
            Catch ex As Exception


            End Try


            isme = False

        End If
    End Sub

    ''' <summary>
    ''' Unlike CallChart2, this sets no periods and no template file, so the new chart opens with
    ''' the child's own defaults.
    ''' </summary>
    ''' <summary>
    ''' Opened inside 015, the window reads MeldeTo's tables: 015 hands them its session and lists, as
    ''' it does to the depth controls with SuperMDP.SetData.
    ''' </summary>
    Public Sub SetData(lang As Integer, spath As String, php As String, utype As String, folder As String, diff As Integer, userid As String, ticks As List(Of ZalriVio.Tickers), mk As List(Of ZalriVio.Markets))
        ' Copies the caller's session values and ticker and market lists into the shared Master
        ' and Definitions fields that CallChart, CallChart2 and the lookups read, so it must run
        ' before any chart opens.
        Master.lang = lang
        Definitions.ServerPath = spath
        Definitions.PHPSK = php
        Definitions.usertype = utype
        Definitions.SetFolder = folder
        Definitions.DiffTime = diff
        ' ServerTime is local time shifted by diff minutes; diff = 120 gives a time two hours
        ' ahead.
        Definitions.ServerTime = Now.AddMinutes(diff)
        Master.mappeduserid = userid
        Definitions.MyTickers = ticks
        Definitions.MyMarkets = mk
        ' An existing connection manager is kept, and one is created only when none exists, since
        ' both chart builders call IsSymbolRALMETEC on it.
        If Definitions.objfrmConnectionManager Is Nothing Then Definitions.objfrmConnectionManager = New frmConnectionManager()
        ' Runs last, after the ticker and market lists are stored.
        Master.BulidHashAtRunTime()
    End Sub

    ''' <summary>
    ''' Used by KillChildFormByHandler and broadcastinglesner to open a replacement chart; a
    ''' non-numeric symbolId or any other error is swallowed, as in CallChart2.
    ''' </summary>
    Public Sub CallChart(ByVal symbolId As String, ByVal SymbolName As String)
        Try

            Dim PrecisionX As Integer
            PrecisionX = Definitions.TickerIdVsPrecision(CInt(symbolId))
            Dim userid As String
            If Definitions.usertype = "broker" Then
            Else
                userid = Master.mappeduserid
            End If
            Dim IsCrypto As Boolean
            If Definitions.objfrmConnectionManager.IsSymbolRALMETEC(symbolId) Then
                IsCrypto = True
            Else
                IsCrypto = False
            End If

            Dim childForm As New Charting.frmMainChartWpf(Master.lang, Definitions.TidVsMKT(CInt(symbolId)), SymbolName, symbolId, Definitions.DiffTime, Definitions.SetFolder, Definitions.ServerPath, Definitions.PHPSK, SortOrder.Ascending, PrecisionX, Definitions.usertype, Definitions.IndGrid, Definitions.ServerTime, userid, True, True, IsCrypto)

            childForm.SName = SymbolName
            childForm.SID = symbolId
            AddHandler childForm.ReplaceMeOrJustAdd, AddressOf KillChildFormByHandler
            AddHandler childForm.showloader, AddressOf showloader
            AddHandler childForm.HideLoader, AddressOf hideloader
            AddHandler childForm.frmNewMaster_MdiChildActivate, AddressOf frmHostChart_MdiChildActivate
            RemoveHandler childForm.DrawChartIcons, AddressOf DrawChartIcons
            RemoveHandler childForm.DrawChartIcons, AddressOf DrawChartIcons
            RemoveHandler childForm.DrawChartIcons, AddressOf DrawChartIcons
            RemoveHandler childForm.DrawChartIcons, AddressOf DrawChartIcons
            AddHandler childForm.DrawChartIcons, AddressOf DrawChartIcons
            AddHandler childForm.DrawChartIcons, AddressOf DrawChartIcons
            If Master.lang = 0 Then
                childForm.Text = SymbolName & "@" & Definitions.TidVsMKT(CInt(symbolId)) & " (chart)"
            Else
                childForm.Text = SymbolName & "@" & Definitions.TidVsMKT(CInt(symbolId)) & " - رسم بياني -"
            End If

            If Master.lang = 0 Then
                Me.Text = SymbolName & "@" & Definitions.TidVsMKT(CInt(symbolId)) & " (chart)"
            Else
                Me.Text = SymbolName & "@" & Definitions.TidVsMKT(CInt(symbolId)) & " - رسم بياني -"
            End If

            childForm.MdiParent = Me
            Application.DoEvents()

            childForm.Show()

            Application.DoEvents()
            TLZoomIn.Checked = False
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Closes the ring window stored by the last showanmi.
    ''' </summary>
    Public Sub hideAnmi()

        CloseWindowSafe(test)
    End Sub
    Public Sub showanmi()

        ' WPF windows need an STA thread, and IsBackground keeps the ring thread from holding the
        ' process open.
        Dim thr2 As New Thread(New ThreadStart(AddressOf ThreadStartingPoint))
        thr2.SetApartmentState(ApartmentState.STA)

        thr2.IsBackground = True

        ' The event is reset before the thread starts so WaitOne waits for this ring, not for a
        ' signal left by an earlier one.
        testAssigned.Reset()
        thr2.Start()
        ' Waits for the new ring to be in test, so that a hideAnmi right after closes it.
        testAssigned.WaitOne()
    End Sub
    Private Sub ThreadStartingPoint()
        Try
            ' The window is created on this thread, so its Dispatcher belongs here. Set runs as
            ' soon as test holds the window, releasing showanmi before the window is shown.
            test = New WindowsProgressRingSample.MainWindow
            testAssigned.Set()
            ' Lets the WPF window receive keyboard input while the WinForms message loop is
            ' running.
            ElementHost.EnableModelessKeyboardInterop(test)
            test.Topmost = True
            test.Show()
            ' Runs this thread's dispatcher loop, which keeps the ring window responsive; the
            ' thread stays inside Run until the dispatcher shuts down.
            System.Windows.Threading.Dispatcher.Run()

        Catch ex As ThreadAbortException
            ' On a thread abort the window is closed from its own thread.
            test.Close()
        End Try

    End Sub

    ''' <summary>
    ''' A WPF window may be closed only on its dispatcher's thread. A call from that thread closes
    ''' it directly; any other thread marshals Close there with Invoke and waits for it to finish.
    ''' </summary>
    Private Sub CloseWindowSafe(w As MainWindow)

        If w.Dispatcher.CheckAccess Then
            w.Close()
        Else
            w.Dispatcher.Invoke(System.Windows.Threading.DispatcherPriority.Normal, New ThreadStart(AddressOf w.Close))
        End If


    End Sub


    ''' <summary>
    ''' Shows the ring, then lets pending WinForms messages run so the UI updates at once.
    ''' </summary>
    Public Sub showloader()

        showanmi()
        Try
            Application.DoEvents()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Counterpart to showloader, attached to the child's HideLoader event.
    ''' </summary>
    Public Sub hideloader()

        hideAnmi()
        Try

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Handles a child's request to replace or compare. An empty symbol or ticker does nothing.
    ''' Otherwise the CompareOrReplaceChart dialog decides: OK means replace, Yes means compare, and
    ''' any other result does nothing.
    ''' </summary>
    Public Sub KillChildFormByHandler(ByVal SymbolX As String, ByVal TickerIDX As String, ByVal ActionX As String, ByVal hwnd As IntPtr, ByVal CurrentSymbol As String, ByVal CurrentTickID As String)
        If SymbolX = "" Or TickerIDX = "" Then Exit Sub


        Dim fcompare As New CompareOrReplaceChart
        Dim result As DialogResult = fcompare.ShowDialog()
        If (result = DialogResult.OK) Then
            ' Replace Chart: WM_CLOSE (&H10) closes the old chart window before the new one opens
            SendMessage(hwnd, &H10, IntPtr.Zero, IntPtr.Zero)
            ' isme is set so a colour broadcast arriving during the replacement is skipped once.
            mycurrentsymbol = SymbolX
            mycurrentticker = TickerIDX
            isme = True
            CallChart(TickerIDX, SymbolX)
        ElseIf (result = DialogResult.Yes) Then
            ' Compare Chart
            Try
                ' Comparing a ticker with itself is refused with a message and nothing opens.
                If CurrentTickID = TickerIDX Then
                    MessageBox.Show("You can't compare chart to itself, please select another symbol to compare with.", "Compare Charts", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Exit Sub
                End If
                ' Both compare labels take the form symbol@market, the market coming from TidVsMKT
                ' for each ticker id.
                Dim tempfrmCompare As New Charting.frmCompareChart(CurrentSymbol & "@" & Definitions.TidVsMKT(CurrentTickID).ToString(), CurrentTickID, Definitions.SetFolder)
                tempfrmCompare.TicId2 = TickerIDX
                tempfrmCompare.Symbol2 = SymbolX & "@" & Definitions.TidVsMKT(TickerIDX).ToString()
                tempfrmCompare.Show()
            Catch ex As Exception

            End Try

        End If


    End Sub
    ''' <summary>
    ''' Win32 SendMessage, which returns only after the target window has handled the message.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Auto)> _
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As UInt32, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Function
    ''' <summary>
    ''' Rebuilds the toolbar from the first child. It maximizes the child, disables and then
    ''' re-enables the chart buttons, and clears every period check before checking those matching
    ''' MyMasterPeriod and MyMinorPeriod. It then sets the price style, crosshair or cursor, drawing
    ''' tools and right-space state. changePeriodClick, TLm1_Click and the child's
    ''' frmNewMaster_MdiChildActivate event also call it with Nothing arguments, and errors are
    ''' swallowed.
    ''' </summary>
    Public Sub frmHostChart_MdiChildActivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MdiChildActivate

        Try
            Dim childForm As Charting.frmMainChartWpf
            childForm = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)
            childForm.WindowState = FormWindowState.Maximized
            DisableChartIcons()
            ToolStrip1.Enabled = True
            EnableChartIcons()
            TChPeriodN1Day.Checked = False
            TChPeriodN2Day.Checked = False
            TChPeriodN5Day.Checked = False
            TChPeriodn30Day.Checked = False
            TChPeriodN3Months.Checked = False
            TChPeriodn6Months.Checked = False
            TChPeriodN14Day.Checked = False
            TcPeriod2Year.Checked = False
            TChPeriodnMax.Checked = False

            tclPeriod1Year.Checked = False

            TLm1.Checked = False
            TLM5.Checked = False
            TLm15.Checked = False
            TLm30.Checked = False
            TLH1.Checked = False
            TLH4.Checked = False
            TLD1.Checked = False
            TLW1.Checked = False
            TL1M.Checked = False
            TLCustom.Checked = False
            TLcroosHair.Checked = False

            ' Master period values map to buttons not always by name: W checks the two-year
            ' button, M15 the five-day button and N the custom button. A value with no case leaves
            ' every period button unchecked.
            Select Case childForm.MyMasterPeriod
                Case Charting.frmMainChartWpf.MasterPeriods.MAX
                    TChPeriodnMax.Checked = True
                Case Charting.frmMainChartWpf.MasterPeriods.W
                    TcPeriod2Year.Checked = True
                Case Charting.frmMainChartWpf.MasterPeriods.M90
                    TChPeriodN3Months.Checked = True
                Case Charting.frmMainChartWpf.MasterPeriods.M30
                    TChPeriodn30Day.Checked = True
                Case Charting.frmMainChartWpf.MasterPeriods.M15
                    TChPeriodN5Day.Checked = True
                Case Charting.frmMainChartWpf.MasterPeriods.M14
                    TChPeriodN14Day.Checked = True
                Case Charting.frmMainChartWpf.MasterPeriods.DayFOne
                    TChPeriodN1Day.Checked = True
                Case Charting.frmMainChartWpf.MasterPeriods.DayTwo
                    TChPeriodN2Day.Checked = True
                Case Charting.frmMainChartWpf.MasterPeriods.M180
                    TChPeriodn6Months.Checked = True

                Case Charting.frmMainChartWpf.MasterPeriods.Y1
                    tclPeriod1Year.Checked = True
                Case Charting.frmMainChartWpf.MasterPeriods.N
                    TLCustom.Checked = True
            End Select

            Select Case childForm.MyMinorPeriod
                Case Charting.frmMainChartWpf.InerPeriods.M1
                    TLm1.Checked = True
                Case Charting.frmMainChartWpf.InerPeriods.M5
                    TLM5.Checked = True
                Case Charting.frmMainChartWpf.InerPeriods.M15
                    TLm15.Checked = True
                Case Charting.frmMainChartWpf.InerPeriods.M30
                    TLm30.Checked = True
                Case Charting.frmMainChartWpf.InerPeriods.H1
                    TLH1.Checked = True
                Case Charting.frmMainChartWpf.InerPeriods.H4
                    TLH4.Checked = True
                Case Charting.frmMainChartWpf.InerPeriods.D1
                    TLD1.Checked = True
                Case Charting.frmMainChartWpf.InerPeriods.W1
                    TLW1.Checked = True
                Case Charting.frmMainChartWpf.InerPeriods.MN1
                    TL1M.Checked = True
            End Select
            TLOHLC.Checked = False
            TLCandel.Checked = False
            TLLines.Checked = False

            ' 1, 2 and 3 are the codes ChangeStyle receives from the Lines, OHLC and Candle
            ' buttons.
            Select Case childForm.priceStyle
                Case 1
                    TLLines.Checked = True
                Case 2
                    TLOHLC.Checked = True

                Case 3
                    TLCandel.Checked = True

            End Select
            If childForm.Iscrosshaired Then
                TLcroosHair.Checked = True
                TLCursor.Checked = False
            Else
                TLcroosHair.Checked = False
                TLCursor.Checked = True
            End If
            ' DrawChartIcons sets the drawing-tool, zoom and auto-scroll checks.
            DrawChartIcons()
            ' TLleft's check follows IsIncreased here, not IsRightSpace, which TLleft_Click
            ' toggles.
            TLleft.Checked = childForm.IsIncreased
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Re-enables the chart buttons; TLindicators is the one button it sets disabled.
    ''' </summary>
    Public Sub EnableChartIcons()

        TLOHLC.Enabled = True


        TLCandel.Enabled = True


        TLLines.Enabled = True

        TLcroosHair.Enabled = True
        TLCursor.Enabled = True
        TChPeriodN1Day.Enabled = True
        TChPeriodN2Day.Enabled = True
        TlFibonacciRetracements.Enabled = True
        TChPeriodN14Day.Enabled = True
        TChPeriodN5Day.Enabled = True
        TChPeriodn30Day.Enabled = True
        TChPeriodN3Months.Enabled = True
        TChPeriodn6Months.Enabled = True
        TcPeriod2Year.Enabled = True
        TChPeriodnMax.Enabled = True

        tclPeriod1Year.Enabled = True

        TLOHLC.Enabled = True


        TLCandel.Enabled = True


        TLLines.Enabled = True

        ChrItems.Enabled = True
        TLNewOrder.Enabled = True
        TLshowInfoPnel.Enabled = True
        TLindicators.Enabled = False
        TLEzoons.Enabled = True

        TLcroosHair.Enabled = True
        TLCursor.Enabled = True
        TLFZoons.Enabled = True
        TLHorLine.Enabled = True
        TlLine.Enabled = True
        TL.Enabled = True

        TLleft.Enabled = True

        TLOHLC.Enabled = True

        TLCandel.Enabled = True
        TLLines.Enabled = True

        TLZoomIn.Enabled = True
        TlZoomOut.Enabled = True

        TLVirticalLine.Enabled = True

        TLm1.Enabled = True

        TLM5.Enabled = True

        TLm15.Enabled = True

        TLm30.Enabled = True

        TLH1.Enabled = True

        TLH4.Enabled = True

        TLD1.Enabled = True

        TLW1.Enabled = True

        TL1M.Enabled = True

        TLCustom.Enabled = True

    End Sub

    ''' <summary>
    ''' Needs a chart child to exist already. It refreshes the drawing icons, then detaches the
    ''' child's own frmMainChartWpf_FormClosing handler and attaches the empty
    ''' frmHostChart_FormClosing2 in its place.
    ''' </summary>
    Private Sub frmHostChart_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        DrawChartIcons()
        Dim myform As Charting.frmMainChartWpf
        myform = DirectCast(MdiChildren(0), Charting.frmMainChartWpf)
        RemoveHandler myform.FormClosing, AddressOf myform.frmMainChartWpf_FormClosing
        AddHandler myform.FormClosing, AddressOf frmHostChart_FormClosing2
    End Sub

#Region "Position and size of the form"
    ''' <summary>
    ''' Low 16 bits of a 32-bit value: &amp;H00320064 gives &amp;H64, which is 100.
    ''' </summary>
    Public Shared Function LoWord(dwValue As Integer) As Integer
        Return dwValue And &HFFFF
    End Function

    ''' <summary>
    ''' High 16 bits: &amp;H00320064 gives &amp;H32, which is 50. The mask removes the sign bits
    ''' copied in by the arithmetic shift, so -1 gives 65535 rather than -1.
    ''' </summary>
    Public Shared Function HiWord(dwValue As Integer) As Integer
        Return (dwValue >> 16) And &HFFFF
    End Function

#End Region

    Public Property AeroEnabled() As Boolean
        Get
            Return _aeroEnabled
        End Get
        Set(value As Boolean)

        End Set
    End Property
    Private _marginOk As Boolean
    Private _aeroEnabled As Boolean
    ''' <summary>
    ''' InitializeComponent creates the toolbar buttons that every handler here reads, so it must
    ''' run before anything else.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
