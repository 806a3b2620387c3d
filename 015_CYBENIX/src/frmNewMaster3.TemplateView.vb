' Applies the current WLtemplateDefault settings to this form and handles the chart toolbar clicks
' that act on the active MDI child chart. ReflictTemplateView moves itself onto the UI thread and
' skips work when the template name matches the last one applied. It then sets the background
' image, the menu renderers, and the fonts, colours, borders and filters of IGMesg, UltraGrid1 and
' iGridDailyTotals, and its outer Try swallows any exception. Each period handler follows one
' sequence: check the chart's reloading flag, call changePeriodClick, set the chart's master
' flags, save indicators, set the named period and call doall. Option Compare Text makes the
' string = / <> comparisons and the Select Case tests in this file ignore case.
Option Compare Text

Imports Infragistics.Documents.Excel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports Microsoft.Office.Interop
Imports Infragistics.Win.UltraWinDock

Namespace CYBENIX
Partial Public Class frmNewMaster3
    Inherits System.Windows.Forms.Form

#Region " nna"

    ''' <summary>
    ''' Applies the template's look to the form and its three grids. Work is split into separate Try
    ''' blocks, so a failure in one section leaves the earlier sections applied. The header font
    ''' block at the end still runs even if the middle section throws.
    ''' </summary>
    Sub ReflictTemplateView()
        'changing The theme of the skin
        Try
            ' Any call from a non-UI thread re-enters this same method through Invoke. Invoke
            ' blocks until the UI thread finishes, so every control below is touched only on the
            ' thread that owns the form.
            If Me.InvokeRequired Then
                Me.Invoke(New GeneralDelegate(AddressOf ReflictTemplateView))
            Else


                ' The name is recorded before anything is applied. If a later step throws and is
                ' swallowed, the same template is not retried until a different name has been
                ' applied in between.
                If oldTemplatename = WLtemplateDefault.PTemplateName Then Exit Sub
                oldTemplatename = WLtemplateDefault.PTemplateName 'decide to change or not

                ' Applies the template's font size to IGMesg's band-0 headers. The same value is
                ' set again in the last Try block.
                IGMesg.DisplayLayout.Bands(0).Override.HeaderAppearance.FontData.SizeInPoints = WLtemplateDefault.PWLFontSize

                Try
                    'start the changing

                    '- -   background image of the page
                    Try
                        ' The path is a plain concatenation, so SetFolder has to end with a path
                        ' separator for the file to be found.
                        Dim imagePa As String = SetFolder & WLtemplateDefault.ImageName
                        ' The image is used only when its name with ".jpg" removed is listed in
                        ' WLImageNames and is not "No Image". For example, "Sea.jpg" is checked as
                        ' "Sea". String.Replace is case-sensitive, so a ".JPG" suffix is not
                        ' stripped. And evaluates both operands.
                        If WLImageNames.Contains(WLtemplateDefault.ImageName.Replace(".jpg", "")) And
                           WLtemplateDefault.ImageName.Replace(".jpg", "") <> "No Image" Then
                            ' The old image is captured first and disposed only after the new one
                            ' is assigned, so the form never paints a disposed image. If FromFile
                            ' throws, for example on a missing file, the old background stays and
                            ' the Catch hides the error.
                            Dim oldImage As Image = Me.BackgroundImage
                            Me.BackgroundImage = Image.FromFile(imagePa)
                            If oldImage IsNot Nothing Then oldImage.Dispose()
                            Me.BackgroundImageLayout = ImageLayout.Stretch
                        End If
                    Catch ex As Exception

                    End Try


                    '- -   theme -----------------------------
                    Try
                        ' Uses the same mapping as ChangeMenuThem. ToolStripManager.Renderer
                        ' affects every ToolStrip that uses the manager's render mode, while
                        ' MnuMain gets its own instance. A theme name outside these three leaves
                        ' both renderers unchanged.
                        Select Case WLtemplateDefault.MenuTheme
                            Case "Black"
                                ToolStripManager.Renderer = New CybenixBlackTool
                                MnuMain.Renderer = New CybenixBlackTool
                            Case "Blue"
                                ToolStripManager.Renderer = New CybenixBlueTool
                                MnuMain.Renderer = New CybenixBlueTool
                            Case "Classic"
                                ToolStripManager.Renderer = New CybenixClassicTool
                                MnuMain.Renderer = New CybenixClassicTool
                        End Select
                    Catch ex As Exception

                    End Try


                    '- change blinking price

                    Try
                        Dim normalStatus As New Appearance
                        Dim blinkStatus As New Appearance
                        ' Conditions pair with appearances by array position: a value compared
                        ' greater than "0" gets normalStatus, and a value less than "0" gets
                        ' blinkStatus. A value equal to zero matches neither condition.
                        Dim compareConds As New ConditionValueAppearance(New ICondition() {
                                                                         New OperatorCondition(ConditionOperator.GreaterThan, "0", True, GetType(String)),
                                                                         New OperatorCondition(ConditionOperator.LessThan, "0", True, GetType(String))},
                                                                         New Appearance() {normalStatus, blinkStatus})


                        normalStatus.FontData.BoldAsString = "True"
                        ' The up colour goes to the greater-than appearance and the down colour to
                        ' the less-than appearance.
                        normalStatus.ForeColor = WLtemplateDefault.PBlinkingUpForeColor

                        blinkStatus.FontData.BoldAsString = "True"
                        blinkStatus.ForeColor = WLtemplateDefault.PBlinkingDownForeColor

                        ' With this False, only the first matching condition's appearance is used
                        ' instead of merging all matches.
                        compareConds.ApplyAllMatchingConditions = False
                    Catch ex As Exception

                    End Try
                    'change grid portfolio
                    ColorGridPortfolio()

                    '-------------------------------------------------------------------------------------------------------
                    'make the applty one time for all 
                    IGMesg.DisplayLayout.Bands(0).Override.RowAppearance.FontData.Name = WLtemplateDefault.PWLFontName
                    ' This block of row, border, header and background settings is repeated in the
                    ' same order for UltraGrid1 and iGridDailyTotals. Alternate rows change only
                    ' their back colour and keep the fore colour set on RowAppearance.
                    IGMesg.DisplayLayout.Bands(0).Override.RowAppearance.FontData.SizeInPoints = WLtemplateDefault.PWLFontSize
                    IGMesg.DisplayLayout.Bands(0).Override.RowAppearance.ForeColor = WLtemplateDefault.PRowForeColor
                    IGMesg.DisplayLayout.Bands(0).Override.RowAppearance.BackColor = WLtemplateDefault.PRowBackground
                    IGMesg.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor = WLtemplateDefault.PRowAlternativeBackground
                    IGMesg.DisplayLayout.Override.BorderStyleRow = UIElementBorderStyle.None
                    ' The template value is cast directly. CType on a number does not check it
                    ' against the enum, so it has to be a valid UIElementBorderStyle value.
                    IGMesg.DisplayLayout.Override.BorderStyleCell = CType(WLtemplateDefault.BorderStyle, UIElementBorderStyle)

                    'set header color
                    IGMesg.DisplayLayout.Bands(0).Override.HeaderAppearance.ForeColor = WLtemplateDefault.PRowForeColor
                    IGMesg.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor = WLtemplateDefault.PRowBackground
                    ' BackColor and BackColor2 are given the same colour, so any header gradient
                    ' renders as a solid fill.
                    IGMesg.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor2 = WLtemplateDefault.PRowBackground

                    'set area between grids
                    IGMesg.DisplayLayout.Appearance.BackColor = WLtemplateDefault.AreaBehindGrid
                    ' Two colours are set so the area behind the rows can use a gradient if the
                    ' template gives different values.
                    IGMesg.DisplayLayout.Appearance.BackColor2 = WLtemplateDefault.AreaBehindGrid2
                    '==========================================================================================================

                    UltraGrid1.DisplayLayout.Bands(0).Override.RowAppearance.FontData.Name = WLtemplateDefault.PWLFontName
                    UltraGrid1.DisplayLayout.Bands(0).Override.RowAppearance.FontData.SizeInPoints = WLtemplateDefault.PWLFontSize
                    UltraGrid1.DisplayLayout.Bands(0).Override.RowAppearance.ForeColor = WLtemplateDefault.PRowForeColor
                    UltraGrid1.DisplayLayout.Bands(0).Override.RowAppearance.BackColor = WLtemplateDefault.PRowBackground
                    UltraGrid1.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor = WLtemplateDefault.PRowAlternativeBackground
                    UltraGrid1.DisplayLayout.Override.BorderStyleRow = UIElementBorderStyle.None
                    UltraGrid1.DisplayLayout.Override.BorderStyleCell = CType(WLtemplateDefault.BorderStyle, UIElementBorderStyle)

                    'set header color
                    UltraGrid1.DisplayLayout.Bands(0).Override.HeaderAppearance.ForeColor = WLtemplateDefault.PRowForeColor
                    UltraGrid1.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor = WLtemplateDefault.PRowBackground
                    UltraGrid1.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor2 = WLtemplateDefault.PRowBackground

                    'set area between grids
                    UltraGrid1.DisplayLayout.Appearance.BackColor = WLtemplateDefault.AreaBehindGrid
                    UltraGrid1.DisplayLayout.Appearance.BackColor2 = WLtemplateDefault.AreaBehindGrid2


                    ' Column filtering is switched on for columns 0 and 1, and their existing
                    ' filter conditions are cleared. As a result, any filter the user applied is
                    ' removed whenever a new template is applied. Band 0 needs at least two
                    ' columns; otherwise the indexer throws and the rest of this block is skipped
                    ' through the Catch.
                    UltraGrid1.DisplayLayout.Bands(0).Columns(1).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
                    UltraGrid1.DisplayLayout.Bands(0).Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
                    UltraGrid1.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Clear()

                    UltraGrid1.DisplayLayout.Bands(0).Columns(0).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
                    UltraGrid1.DisplayLayout.Bands(0).ColumnFilters(0).FilterConditions.Clear()

                    '-------------------------------------------------------------------------------
                    iGridDailyTotals.DisplayLayout.Bands(0).Override.RowAppearance.FontData.Name = WLtemplateDefault.PWLFontName
                    iGridDailyTotals.DisplayLayout.Bands(0).Override.RowAppearance.FontData.SizeInPoints = WLtemplateDefault.PWLFontSize
                    iGridDailyTotals.DisplayLayout.Bands(0).Override.RowAppearance.ForeColor = WLtemplateDefault.PRowForeColor
                    iGridDailyTotals.DisplayLayout.Bands(0).Override.RowAppearance.BackColor = WLtemplateDefault.PRowBackground
                    iGridDailyTotals.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor = WLtemplateDefault.PRowAlternativeBackground
                    iGridDailyTotals.DisplayLayout.Override.BorderStyleRow = UIElementBorderStyle.None
                    iGridDailyTotals.DisplayLayout.Override.BorderStyleCell = CType(WLtemplateDefault.BorderStyle, UIElementBorderStyle)

                    'set header color
                    iGridDailyTotals.DisplayLayout.Bands(0).Override.HeaderAppearance.ForeColor = WLtemplateDefault.PRowForeColor
                    iGridDailyTotals.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor = WLtemplateDefault.PRowBackground
                    iGridDailyTotals.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor2 = WLtemplateDefault.PRowBackground

                    'set area between grids
                    iGridDailyTotals.DisplayLayout.Appearance.BackColor = WLtemplateDefault.AreaBehindGrid
                    iGridDailyTotals.DisplayLayout.Appearance.BackColor2 = WLtemplateDefault.AreaBehindGrid2


                    ' Same filter reset as for UltraGrid1, with the same requirement of at least
                    ' two band-0 columns.
                    iGridDailyTotals.DisplayLayout.Bands(0).Columns(1).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
                    iGridDailyTotals.DisplayLayout.Bands(0).Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
                    iGridDailyTotals.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Clear()

                    iGridDailyTotals.DisplayLayout.Bands(0).Columns(0).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
                    iGridDailyTotals.DisplayLayout.Bands(0).ColumnFilters(0).FilterConditions.Clear()
                    '----------------------------------------------------------------------------------------

                    Dim styleLib As New AppStyling.Runtime.ApplicationStyleLibrary()
                    ' Copies the style currently loaded in the StyleManager into a library object
                    ' that can be read and edited here.
                    styleLib.LoadFromStyleManager()

                    ' The styleLib.StyleSets collection holds all of the AppStyling.StyleSet 
                    ' instances in the style library. If a style set is set as the default style 
                    ' set for the library, the styleLib.DefaultStyleSet property will return 
                    ' a reference to it. If no style set is considered default or 
                    ' if the library contains no style sets, the styleLib.DefaultStyleSet property
                    ' will return Nothing.
                    '
                    Dim newDefaultStyleSet As AppStyling.Runtime.StyleSetSettings = Nothing

                    If styleLib.StyleSets.Count > 0 AndAlso Not styleLib.DefaultStyleSet Is Nothing Then
                        ' StyleSets is indexed by the default set's key.
                        newDefaultStyleSet = styleLib.StyleSets(styleLib.DefaultStyleSet)
                    End If

                    If newDefaultStyleSet Is Nothing Then
                        ' Runs when no default style set exists: a set keyed "Default" is created
                        ' and marked as the library default.
                        newDefaultStyleSet = styleLib.StyleSets.Add("Default")

                        styleLib.DefaultStyleSet = newDefaultStyleSet.Key
                    End If

                    ' To get a role style, call the AppStyling.Runtime.StyleSetSettings.RoleStyles.GetStyle
                    ' method. This method allows you to pass a role name and specify that
                    ' it should be created if it doesn't already exist.
                    ' 
                    Dim baseStyle As AppStyling.Runtime.StyleSettings = newDefaultStyleSet.RoleStyles.GetStyle("Base", True)

                    ' The baseStyle.States collection exposes the states for which settings
                    ' are available. Note that we check to see if the state is already defined
                    ' since the call to GetStyle above could have returned an existing style
                    ' with previously defined settings.
                    '
                    Dim baseStyleDefaultState As AppStyling.Runtime.StateSettings =
                        If(baseStyle.States.Exists(AppStyling.RoleState.Normal), baseStyle.States(AppStyling.RoleState.Normal), baseStyle.States.Add(AppStyling.RoleState.Normal))

                    Dim bk, fo As Color
                    ' These are the back and fore colours of the normal state of the "Base" role
                    ' in the default style set.
                    bk = baseStyleDefaultState.Appearance.BackColor
                    fo = baseStyleDefaultState.Appearance.ForeColor

                    ' The active row gets no special appearance, while selected rows keep theirs.
                    ' A hot-tracked cell is drawn in the template's row colours with a GlassTop20
                    ' gradient.
                    IGMesg.DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
                    IGMesg.DisplayLayout.Override.SelectedAppearancesEnabled = Infragistics.Win.DefaultableBoolean.True
                    IGMesg.DisplayLayout.Override.HotTrackRowCellAppearance.BackColor = WLtemplateDefault.PRowBackground
                    IGMesg.DisplayLayout.Override.HotTrackRowCellAppearance.ForeColor = WLtemplateDefault.PRowForeColor
                    IGMesg.DisplayLayout.Override.HotTrackRowCellAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20

                    ' NoCustomer2 uses the grid background and row text colours so it blends with
                    ' the grids.
                    NoCustomer2.Appearance.BackColor = WLtemplateDefault.AreaBehindGrid

                    NoCustomer2.Appearance.ForeColor = WLtemplateDefault.PRowForeColor

                Catch ex As Exception

                End Try


                '-----------------------------------------------------------------------------------------
                Try
                    ' This block has its own Try, so header font sizes are still applied when the
                    ' larger block above failed part way.
                    IGMesg.DisplayLayout.Bands(0).Override.HeaderAppearance.FontData.SizeInPoints = WLtemplateDefault.PWLFontSize
                    ' The loop counts UltraGrid1's columns but also indexes iGridDailyTotals with
                    ' the same ij. iGridDailyTotals therefore needs at least as many band-0
                    ' columns, or the exception ends the loop at the first missing column.
                    For ij = 0 To UltraGrid1.DisplayLayout.Bands(0).Columns.Count - 1
                        UltraGrid1.DisplayLayout.Bands(0).Columns(ij).Header.Appearance.FontData.SizeInPoints = WLtemplateDefault.PWLFontSize
                        iGridDailyTotals.DisplayLayout.Bands(0).Columns(ij).Header.Appearance.FontData.SizeInPoints = WLtemplateDefault.PWLFontSize
                    Next
                Catch ex As Exception

                End Try

            End If

        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " Change menu item - New Method of Change skin "

    ''' <summary>
    ''' Sets the minimum sizes of both panels from the current width. The initial halves are
    ''' overwritten, so Panel1 ends near three quarters of the width and Panel2 gets the rest. Any
    ''' exception from the SplitContainer is shown in a message box.
    ''' </summary>
    Sub fixExecutionSplitContainerSize()
        Try

            Dim sc1 As Integer = CInt(SplitContainer1.Width / 2)
            Dim sc2 As Integer = CInt(SplitContainer1.Width / 2)
            ' The division is floating point and CInt rounds half to even. For example, a width of
            ' 802 gives 200.5, which becomes middle = 200.
            Dim middle As Integer = CInt(SplitContainer1.Width / 4)
            sc1 = middle * 3
            sc2 = SplitContainer1.Width - sc1

            ' sc1 is always 3 * middle, so this test holds for any positive middle and
            ' Panel1MinSize becomes 2 * middle. For example, a width of 800 gives middle 200, sc1
            ' 600 and Panel1MinSize 400.
            If (middle * 2 < sc1) Then
                SplitContainer1.Panel1MinSize = sc1 - middle
            Else
                SplitContainer1.Panel1MinSize = sc1 - CInt(sc1 / 4)
            End If

            ' Continuing the width-800 example: sc2 = 200, and 400 < 200 is false, so
            ' Panel2MinSize = 200 - 50 = 150.
            If (middle * 2 < sc2) Then
                SplitContainer1.Panel2MinSize = sc2 - middle
            Else
                SplitContainer1.Panel2MinSize = sc2 - CInt(sc2 / 4)
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Maps a theme name to a renderer for both the global ToolStripManager and MnuMain. Matching
    ''' ignores case because of Option Compare Text. Any other name changes nothing.
    ''' </summary>
    Sub ChangeMenuThem(ByVal theme As String)
        Select Case theme
            Case "Black"
                ToolStripManager.Renderer = New CybenixBlackTool
                MnuMain.Renderer = New CybenixBlackTool
            Case "Blue"
                ToolStripManager.Renderer = New CybenixBlueTool
                MnuMain.Renderer = New CybenixBlueTool
            Case "Classic"
                ToolStripManager.Renderer = New CybenixClassicTool
                MnuMain.Renderer = New CybenixClassicTool
        End Select
    End Sub


    ''' <summary>
    ''' Recursively gives a tool strip item and, for menu items, all nested drop-down items the
    ''' given back and fore colours. The type check uses exact type equality, so subclasses of
    ''' ToolStripMenuItem are coloured but their drop-downs are not visited. Children are coloured
    ''' before their parent, and recursion depth equals menu nesting depth.
    ''' </summary>
    Private Sub search(ByVal tsi As ToolStripItem, ByVal bk As Color, ByVal fc As Color)

        If tsi.GetType.Equals(GetType(ToolStripMenuItem)) Then

            For Each tsmi As ToolStripItem In CType(tsi, ToolStripMenuItem).DropDownItems
                search(tsmi, bk, fc)
            Next

            tsi.BackColor = bk
            tsi.ForeColor = fc

        Else
            tsi.BackColor = bk
            tsi.ForeColor = fc
        End If


    End Sub

#End Region

#Region " Reflect in dock manager "

    Sub ReflectinDockManager()
        Try

        Catch ex As Exception

        End Try
    End Sub

#End Region

    Public Sub implementOurSort()
        Try

        Catch ex As Exception

        End Try
    End Sub


    Private Sub ColorGrid2()

        Try

        Catch ex As Exception

        End Try

    End Sub

#Region " Ok"


    Private Sub TChPeriodM1_Click(sender As Object, e As EventArgs)
        Try
            ' This handler sequence is shared by every period button: a chart that is reloading
            ' ignores the click; changePeriodClick saves the cache, sets the period and Days, and
            ' reruns the activation handler; then the chart is told the change comes from the
            ' master before doall runs.
            If isloading() Then Exit Sub
            changePeriodClick(1)
            Dim chart As Charting.frmMainChartWpf = CType(ActiveMdiChild, Charting.frmMainChartWpf)
            chart.calledFromMaster = True
            chart.SaveIndicators()
            chart.LoadingFromChangePeriod = True
            chart.LoadingFromChangePeriodFromMaster = True
            ' Overwrites the period that changePeriodClick set by casting the ID, so the period in
            ' effect for doall is the named member here.
            chart.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.M1
            chart.doall()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Saves the chart's cache before its period changes. The same ID is used both as a
    ''' MasterPeriods value and as Days; for example, 90 from the H1 button sets both to 90. The
    ''' form's MdiChildActivate handler is then called directly with Nothing for sender and args, so
    ''' that handler has to tolerate those.
    ''' </summary>
    Sub changePeriodClick(ByVal ID As Integer)
        If isloading() Then Exit Sub
        Dim chart As Charting.frmMainChartWpf = CType(ActiveMdiChild, Charting.frmMainChartWpf)
        chart.savecach()
        chart.MyMasterPeriod = CType(ID, Charting.frmMainChartWpf.MasterPeriods)
        chart.Days = ID
        frmNewMaster_MdiChildActivate(Nothing, Nothing)
    End Sub


    Function isloading() As Boolean
        ' Depends on the active MDI child being a frmMainChartWpf. With no active child, chart is
        ' Nothing and reading reloading throws; with another form type, the CType throws. The
        ' period handlers catch this, but the chart-style handlers have no Try.
        Dim chart As Charting.frmMainChartWpf = CType(ActiveMdiChild, Charting.frmMainChartWpf)
        Return chart.reloading
    End Function

    Private Sub TChPeriodM5_Click(sender As Object, e As EventArgs)
        Try
            If isloading() Then Exit Sub
            ' The M5 button passes 2 as the ID and calls SaveIndicators both before and after
            ' setting the loading flags.
            changePeriodClick(2)
            Dim chart As Charting.frmMainChartWpf = CType(ActiveMdiChild, Charting.frmMainChartWpf)
            chart.calledFromMaster = True
            chart.SaveIndicators()
            chart.LoadingFromChangePeriod = True
            chart.LoadingFromChangePeriodFromMaster = True
            chart.SaveIndicators()
            chart.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.M5
            chart.doall()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TChPeriodM15_Click(sender As Object, e As EventArgs)
        Try
            If isloading() Then Exit Sub
            changePeriodClick(5)
            Dim chart As Charting.frmMainChartWpf = CType(ActiveMdiChild, Charting.frmMainChartWpf)
            chart.calledFromMaster = True
            chart.SaveIndicators()
            chart.LoadingFromChangePeriod = True
            chart.LoadingFromChangePeriodFromMaster = True
            chart.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.M15
            chart.doall()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs)

    End Sub

    Private Sub TChPeriodM30_Click(sender As Object, e As EventArgs)
        Try
            If isloading() Then Exit Sub
            changePeriodClick(30)
            Dim chart As Charting.frmMainChartWpf = CType(ActiveMdiChild, Charting.frmMainChartWpf)
            chart.calledFromMaster = True
            chart.SaveIndicators()
            chart.LoadingFromChangePeriod = True
            chart.LoadingFromChangePeriodFromMaster = True
            chart.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.M30
            chart.doall()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TChPeriodH1_Click(sender As Object, e As EventArgs)
        Try
            If isloading() Then Exit Sub
            changePeriodClick(90)
            Dim chart As Charting.frmMainChartWpf = CType(ActiveMdiChild, Charting.frmMainChartWpf)
            chart.calledFromMaster = True
            chart.SaveIndicators()
            chart.LoadingFromChangePeriod = True
            chart.LoadingFromChangePeriodFromMaster = True
            chart.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.H1
            chart.doall()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TChPeriodH4_Click(sender As Object, e As EventArgs)
        Try
            If isloading() Then Exit Sub
            changePeriodClick(180)
            Dim chart As Charting.frmMainChartWpf = CType(ActiveMdiChild, Charting.frmMainChartWpf)
            chart.calledFromMaster = True
            chart.SaveIndicators()
            chart.LoadingFromChangePeriod = True
            chart.LoadingFromChangePeriodFromMaster = True
            chart.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.H4
            chart.doall()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub TChPeriodW_Click(sender As Object, e As EventArgs)
        Try
            If isloading() Then Exit Sub
            Dim chart As Charting.frmMainChartWpf = CType(ActiveMdiChild, Charting.frmMainChartWpf)
            ' OLDmasterPeriod is saved before changePeriodClick, because that call overwrites
            ' MyMasterPeriod. Reversing the order would store the new period instead of the
            ' previous one.
            chart.OLDmasterPeriod = chart.MyMasterPeriod
            changePeriodClick(720) 'W
            chart.calledFromMaster = True
            chart.SaveIndicators()

            chart.LoadingFromChangePeriod = True
            chart.LoadingFromChangePeriodFromMaster = True
            chart.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.W
            chart.doall()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub TChPeriodMN_Click(sender As Object, e As EventArgs)
        Try
            If isloading() Then Exit Sub
            Dim chart As Charting.frmMainChartWpf = CType(ActiveMdiChild, Charting.frmMainChartWpf)
            ' Same ordering as the weekly handler, except that the loading flags are set here
            ' before SaveIndicators is called.
            chart.OLDmasterPeriod = chart.MyMasterPeriod
            changePeriodClick(1500) 'M
            chart.calledFromMaster = True
            chart.LoadingFromChangePeriod = True
            chart.LoadingFromChangePeriodFromMaster = True
            chart.SaveIndicators()
            chart.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.M
            chart.doall()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub TChPeriodMN1_Click(sender As Object, e As EventArgs)
        Try
            If isloading() Then Exit Sub
            Dim chart As Charting.frmMainChartWpf = CType(ActiveMdiChild, Charting.frmMainChartWpf)
            chart.OLDmasterPeriod = chart.MyMasterPeriod
            ' Passes 365 as the ID, which also becomes Days, while the named period set afterwards
            ' is MasterPeriods.D.
            changePeriodClick(365)
            chart.calledFromMaster = True
            chart.SaveIndicators()
            chart.LoadingFromChangePeriod = True
            chart.LoadingFromChangePeriodFromMaster = True

            chart.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.D
            chart.doall()

        Catch ex As Exception

        End Try
    End Sub

#End Region


    Private Sub ToolStripButton29_Click(sender As Object, e As EventArgs)
        ' The chart is cast before the reloading check here. Only the reloading check decides
        ' whether the style change goes ahead.
        Dim chart As Charting.frmMainChartWpf = CType(ActiveMdiChild, Charting.frmMainChartWpf)
        If isloading() Then Exit Sub
        chart.ChangeStyle(Charting.frmMainChartWpf.chartType.pkodat)
    End Sub

    Private Sub ToolStripButton30_Click(sender As Object, e As EventArgs)
        Dim chart As Charting.frmMainChartWpf = CType(ActiveMdiChild, Charting.frmMainChartWpf)
        If isloading() Then Exit Sub
        chart.ChangeStyle(Charting.frmMainChartWpf.chartType.cndle)
    End Sub

    Private Sub ToolStripButton31_Click(sender As Object, e As EventArgs)
        If isloading() Then Exit Sub
        Dim chart As Charting.frmMainChartWpf = CType(ActiveMdiChild, Charting.frmMainChartWpf)
        chart.ChangeStyle(Charting.frmMainChartWpf.chartType.rahod)

        ' After the style change, the chart icons are redrawn; this button is the only one of the
        ' three that does so.
        DrawChartIcons()
    End Sub

End Class
End Namespace
