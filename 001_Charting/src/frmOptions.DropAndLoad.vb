' Hosts a StockChartX chart inside a WinForms options form, lets the user drop indicators onto it,
' and restyles it from template files and color pickers. The drop handler reads the dragged item
' in DrgItm and adds one indicator, or the MACD pair, to the price panel or a new panel. It fills
' parameters from the matching IndGrid entry, draws its reference lines and resizes the volume
' panel. Shown fills the template combo boxes and applies the template file named by myFilename.
' The color and checkbox handlers write straight to the shared _stockChartX, and the background
' handler also updates Bkcolor1, Bkcolor2 and BkGradiantColor.
Imports ModulusFE.Indicators
Imports System.Windows.Media

Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    Dim HshTemplate As New Hashtable()
    WithEvents dlk As New ModulusFE.Controls.ColorDialog
    Public IndColors As New SortedList(Of Indicator, Color)
    Dim AppliedIndicators As Integer = 0
    Dim loadFromFile As Boolean = True

    ''' <summary>
    ''' Only DrgItm items whose ItemId is 2 do anything; other ids fall through the Select Case.
    ''' Every exception, including ones from adding the indicator or resizing panels, ends up in the
    ''' outer empty Catch, so a failed drop stops silently partway through.
    ''' </summary>
    Private Sub _stockChartX_Drop(ByVal sender As Object, ByVal e As System.Windows.DragEventArgs) Handles _stockChartX.Drop
        Try
            Dim newtext As String = e.Data.GetData(GetType(String))
            With DrgItm
                ' apply modules here
                Select Case .ItemId
                    Case 2
                        Dim indct As ModulusFE.StockChartX_IndicatorsParameters.IndicatorParameters
                        Dim indct2 As ModulusFE.StockChartX_IndicatorsParameters.IndicatorParameters
                        Dim macdWholeInd As Boolean = False
                        Dim madHistInd As Indicator

                        ' This exact item name switches to combined mode. MACDindicator1 becomes
                        ' the first indicator and MACDindicator2 is added as a second indicator on
                        ' the same panel.
                        If .ItemName = "MACD + MACD Histogram" Then
                            macdWholeInd = True
                            indct = MACDindicator1
                        Else
                            indct = .ItemObj
                        End If
                        ' indct2 is set in both modes, so the check below cancels the drop
                        ' whenever MACDindicator2 is Nothing, even for a single indicator. Because
                        ' Or evaluates both sides, both references are always read.
                        indct2 = MACDindicator2

                        If indct Is Nothing Or indct2 Is Nothing Then
                            MessageBox.Show("Could not get indicator")
                            Exit Sub
                        End If

                        ' The new name is the indicator's real name plus the number of indicators
                        ' of that type already on the chart. With real name "X" and two existing,
                        ' it becomes "X2"; with none, it stays "X".
                        Dim count As Integer = _stockChartX.GetIndicatorCountByType(indct.IndicatorType)
                        Dim count2 As Integer
                        Dim newName2 As String

                        If macdWholeInd Then
                            count2 = _stockChartX.GetIndicatorCountByType(indct2.IndicatorType)
                            newName2 = indct2.IndicatorRealName & IIf(count2 > 0, count2.ToString, "")
                        End If

                        Dim newName As String
                        newName = indct.IndicatorRealName & IIf(count > 0, count.ToString, "")
                        Dim pnl As ModulusFE.ChartPanel
                        'If indicator is on top of price
                        'draw in first panel which is panel 0
                        pnl = If(_stockChartX.IsOverlayIndicator(indct.IndicatorType), _stockChartX.GetPanelByIndex(0), _stockChartX.AddChartPanel)
                        If pnl Is Nothing Then pnl = _stockChartX.GetPanelByIndex(0)
                        ' The chosen panel takes its colors from the current template, so an added
                        ' indicator matches the loaded theme.
                        pnl.Background = currntTempalte.Background
                        pnl.YAxesBackground = currntTempalte.Background
                        pnl.TitleBarBackground = currntTempalte.TitleBarColor
                        pnl.UseAliasedEdgeMode = False
                        pnl.Foreground = currntTempalte.FontForeground
                        Dim indi As ModulusFE.Indicators.Indicator = _stockChartX.AddIndicator(indct.IndicatorType, newName, pnl, False)
                        Dim indi2 As ModulusFE.Indicators.Indicator
                        If macdWholeInd Then
                            indi2 = _stockChartX.AddIndicator(indct2.IndicatorType, newName2, pnl, False)
                        End If

                        Dim ind2 As New IndicatorProperty
                        Dim ind As New IndicatorProperty
                        ' IndGrid is looked up by the indicator's CLR type name. When it has no
                        ' entry, the first parameter is pointed at the symbol's close series and
                        ' the parameters dialog is opened so the user supplies the rest.
                        ind = IndGrid(indct.CLRIndicatorType.Name)
                        If ind Is Nothing Then
                            indi.SetParameterValue(0, _stockChartX.Symbol & ".CLOSE")
                            indi.StrokeColor = currntTempalte.LineStudyColor.Color
                            indi.StrokeThickness = 2
                            indi.ShowParametersDialog()
                        Else
                            ind2.Name = ind.Name
                            ind2.hasLines = ind.hasLines
                            ind2.haspanel = ind.haspanel
                            ind2.Line1 = ind.Line1
                            ind2.Line2 = ind.Line2
                            ind2.Line3 = ind.Line3
                            ind2.Line4 = ind.Line4

                            ' The stored Properties queue is cloned so the Dequeue calls below
                            ' empty only the copy. The IndGrid entry keeps its full list for the
                            ' next drop.
                            ind2.Properties = ind.Properties.Clone

                            Try
                                ' Fills up to 12 parameter slots, one queued token per slot,
                                ' reading the front token each time. An empty front token ends the
                                ' loop. Tokens containing "close", "#symbol", "#volume" or "open"
                                ' (case-insensitive) map to the symbol's series name; any other
                                ' token is passed through Val, which turns non-numeric text into
                                ' 0. Example: a queue {"Close", "14", "3"} sets parameter 0 to
                                ' SYMBOL.CLOSE, 1 to 14 and 2 to 3.
                                For i As Integer = 0 To 11
                                    Try
                                        Dim skipde As Boolean = False
                                        If ind2.Properties.Cast(Of Object)()(0) = "" Then Exit For
                                        If InStr(LCase(ind2.Properties.Cast(Of Object)()(0)), LCase("close")) > 0 Then
                                            indi.SetParameterValue(i, _stockChartX.Symbol & ".CLOSE")
                                            skipde = True
                                        End If

                                        If InStr(LCase(ind2.Properties.Cast(Of Object)()(0)), LCase("#symbol")) > 0 Then
                                            indi.SetParameterValue(i, _stockChartX.Symbol)
                                            skipde = True
                                        End If

                                        If InStr(LCase(ind2.Properties.Cast(Of Object)()(0)), LCase("#volume")) > 0 Then
                                            indi.SetParameterValue(i, _stockChartX.Symbol & ".volume")
                                            skipde = True
                                        End If

                                        ' The checks are not exclusive, so a token matching
                                        ' several keywords gets the value of the last matching
                                        ' check.
                                        If InStr(LCase(ind2.Properties.Cast(Of Object)()(0)), LCase("open")) > 0 Then
                                            indi.SetParameterValue(i, _stockChartX.Symbol & ".open")
                                            skipde = True
                                        End If
                                        ' If SetParameterValue throws, the inner Catch swallows it
                                        ' before the Dequeue runs. The same token is then tried
                                        ' again at the next index.
                                        If skipde Then
                                            ind2.Properties.Dequeue()
                                        Else
                                            If ind2.Properties.Count = 0 Then
                                                Exit For
                                            Else
                                                indi.SetParameterValue(i, Val(ind2.Properties.Dequeue))
                                            End If

                                        End If
                                    Catch ex As Exception
                                    End Try
                                Next
                            Catch ex As Exception
                            End Try
                            indi.StrokeColor = currntTempalte.LineStudyColor.Color
                            indi.StrokeThickness = 2
                        End If
                        ' When IndGrid had no entry, ind is Nothing and reading Line1 throws into
                        ' the empty Catch, so no lines are drawn. A Line1 of 0 also means no
                        ' lines.
                        Try
                            If ind.Line1 > 0 Then
                                drawLines(pnl.Index, ind2.Line1, ind2.Line2, ind2.Line3, ind2.Line4)
                            End If
                        Catch ex As Exception

                        End Try
                        UpdateIt()
                        ' The volume panel is reset to a quarter of the form height after each
                        ' indicator is added; an 800-pixel-high form gives 200. UpdateIt runs
                        ' before and after so the resize applies to the current layout.
                        _stockChartX.SetPanelHeight(_stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").Index, Me.Height / 4)
                        UpdateIt()
                        ' The second MACD indicator repeats the same parameter, line and resize
                        ' steps with its own IndGrid entry. It uses the panel chosen for the first
                        ' indicator.
                        If macdWholeInd Then


                            Dim ind2Second As New IndicatorProperty
                            Dim indSecond As New IndicatorProperty
                            indSecond = IndGrid(indct2.CLRIndicatorType.Name)
                            If indSecond Is Nothing Then
                                indi2.SetParameterValue(0, _stockChartX.Symbol & ".CLOSE")
                                indi2.StrokeColor = currntTempalte.LineStudyColor.Color
                                indi2.StrokeThickness = 2
                                indi2.ShowParametersDialog()
                            Else
                                ind2Second.Name = indSecond.Name
                                ind2Second.hasLines = indSecond.hasLines
                                ind2Second.haspanel = indSecond.haspanel
                                ind2Second.Line1 = indSecond.Line1
                                ind2Second.Line2 = indSecond.Line2
                                ind2Second.Line3 = indSecond.Line3
                                ind2Second.Line4 = indSecond.Line4

                                ind2Second.Properties = indSecond.Properties.Clone

                                Try
                                    For i As Integer = 0 To 11
                                        Try
                                            Dim skipde As Boolean = False
                                            If ind2Second.Properties.Cast(Of Object)()(0) = "" Then Exit For
                                            If InStr(LCase(ind2Second.Properties.Cast(Of Object)()(0)), LCase("close")) > 0 Then
                                                indi2.SetParameterValue(i, _stockChartX.Symbol & ".CLOSE")
                                                skipde = True
                                            End If

                                            If InStr(LCase(ind2Second.Properties.Cast(Of Object)()(0)), LCase("#symbol")) > 0 Then
                                                indi2.SetParameterValue(i, _stockChartX.Symbol)
                                                skipde = True
                                            End If

                                            If InStr(LCase(ind2Second.Properties.Cast(Of Object)()(0)), LCase("#volume")) > 0 Then
                                                indi2.SetParameterValue(i, _stockChartX.Symbol & ".volume")
                                                skipde = True
                                            End If

                                            If InStr(LCase(ind2Second.Properties.Cast(Of Object)()(0)), LCase("open")) > 0 Then
                                                indi2.SetParameterValue(i, _stockChartX.Symbol & ".open")
                                                skipde = True
                                            End If
                                            If skipde Then
                                                ind2Second.Properties.Dequeue()
                                            Else
                                                If ind2Second.Properties.Count = 0 Then
                                                    Exit For
                                                Else
                                                    indi2.SetParameterValue(i, Val(ind2Second.Properties.Dequeue))
                                                End If

                                            End If
                                        Catch ex As Exception
                                        End Try
                                    Next
                                Catch ex As Exception
                                End Try
                                indi2.StrokeColor = currntTempalte.LineStudyColor.Color
                                indi2.StrokeThickness = 2
                            End If
                            Try
                                If indSecond.Line1 > 0 Then
                                    drawLines(pnl.Index, ind2Second.Line1, ind2Second.Line2, ind2Second.Line3, ind2Second.Line4)
                                End If
                            Catch ex As Exception

                            End Try
                            UpdateIt()
                            _stockChartX.SetPanelHeight(_stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").Index, Me.Height / 4)
                            UpdateIt()
                        End If

                End Select
                End With
            Catch ex As Exception
            End Try


    End Sub

    ''' <summary>
    ''' AllowDrop must be set for the Drop handler above to fire. Zoom-area disabling and LoadCH run
    ''' only while loadedToLoadOptions is False.
    ''' </summary>
    Private Sub frmOptions_Load(sender As Object, e As EventArgs) Handles Me.Load
        ElementHost1.Child = _stockChartX
        _stockChartX.AllowDrop = True
        If loadedToLoadOptions = False Then

            _stockChartX.DisableZoomArea = True
            LoadCH()

        End If


    End Sub

    ''' <summary>
    ''' If anything outside the inner Try fails, such as a missing Templates folder, SaveWhiteFile
    ''' runs and the whole block restarts from tryAgain. The handler keeps retrying until an attempt
    ''' gets through without an exception.
    ''' </summary>
    Private Sub frmOptions_Shown(sender As Object, e As EventArgs) Handles Me.Shown
tryAgain:
        Try


10:
            ' ComboBox1 gets display names without the .SKTmp extension and ComboBox2 gets full
            ' paths, added in the same order so the two lists line up by index.
            Dim dr As New IO.DirectoryInfo(SetFolder & "Templates")
            Dim flList As IO.FileInfo() = dr.GetFiles("*.SKTmp")

            For Each fl As IO.FileInfo In flList
                ComboBox1.Items.Add(fl.Name.Replace(".SKTmp", ""))
                ComboBox2.Items.Add(fl.FullName)

            Next
            ComboBox1.Text = myTextName
            ' The selection handler is attached only after the list and text are filled, so those
            ' first assignments don't run it.
            AddHandler ComboBox1.SelectedIndexChanged, AddressOf ComboBox1_SelectedIndexChanged
            ' The template file is read only when loadedFrom is False. The XML becomes a
            ' hashtable, then a template object, which is then applied to the chart and the color
            ' labels. Read or parse errors here are swallowed without the retry.
            If loadedFrom = False Then
                Try
                    Dim filename As String = myFilename 'Path link


                    Using sr As New IO.StreamReader(filename)
                    Dim str As String = sr.ReadToEnd()
                    hs = XMLtoHashTable(str)

                    currntTempalte = XmlToTemplate(hs)
                    ' The WPF media color's channels are copied one by one into a System.Drawing
                    ' color because the WinForms label can't take the WPF type.
                    lblLineStudyColor.Appearance.BackColor = System.Drawing.Color.FromArgb(currntTempalte.LineStudyColor.Color.A, currntTempalte.LineStudyColor.Color.R, currntTempalte.LineStudyColor.Color.G, currntTempalte.LineStudyColor.Color.B)

                    implementMyTemplateold(currntTempalte, filename, False)
                    LoadColors()

                    End Using

                Catch ex As Exception

                End Try

            End If

        Catch ex As Exception
            SaveWhiteFile()
            GoTo tryAgain

        End Try
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first so that ElementHost1 exists before the chart is placed in
    ''' it.
    ''' </summary>
    Public Sub New()

        InitializeComponent()
        _stockChartX = New ModulusFE.StockChartX
        ElementHost1.Child = _stockChartX

    End Sub

    ''' <summary>
    ''' ClrDlg is given the current label color and returns the chosen one. Its ARGB channels are
    ''' copied into a WPF color because the chart's brushes use the WPF type.
    ''' </summary>
    Private Sub lblTextColor_Click(sender As Object, e As EventArgs) Handles lblTextColor.Click
        Dim colorDlg As New ClrDlg
        colorDlg.SenderLable = sender
        lblTextColor.Appearance.BackColor = colorDlg.ShowDialog(lblTextColor.Appearance.BackColor)
        Dim dm As Windows.Media.Color
        dm.A = lblTextColor.Appearance.BackColor.A
        dm.R = lblTextColor.Appearance.BackColor.R
        dm.G = lblTextColor.Appearance.BackColor.G
        dm.B = lblTextColor.Appearance.BackColor.B
        _stockChartX.FontForeground = New SolidColorBrush(dm)
        _stockChartX.Update(True)
    End Sub

    ''' <summary>
    ''' Same conversion as the text color, applied to the chart's grid stroke.
    ''' </summary>
    Private Sub lblGridColor_Click(sender As Object, e As EventArgs) Handles lblGridColor.Click
        Dim colorDlg As New ClrDlg
        colorDlg.SenderLable = sender
        lblGridColor.Appearance.BackColor = colorDlg.ShowDialog(lblGridColor.Appearance.BackColor)
        Dim dm As Windows.Media.Color
        dm.A = lblGridColor.Appearance.BackColor.A
        dm.R = lblGridColor.Appearance.BackColor.R
        dm.G = lblGridColor.Appearance.BackColor.G
        dm.B = lblGridColor.Appearance.BackColor.B
        _stockChartX.GridStroke = New SolidColorBrush(dm)
        _stockChartX.Update(True)
    End Sub



    ''' <summary>
    ''' An all-zero Bkcolor2 (transparent black) counts as unset and takes the new color, which
    ''' gives a flat background. Otherwise the new color becomes the first stop of a 90-degree
    ''' gradient ending at Bkcolor2.
    ''' </summary>
    Private Sub lblBack_Click(sender As Object, e As EventArgs) Handles lblBack.Click
        Dim colorDlg As New ClrDlg
        colorDlg.SenderLable = sender
        lblBack.Appearance.BackColor = colorDlg.ShowDialog(lblBack.Appearance.BackColor)
        Dim dm As System.Windows.Media.Color
        dm.A = lblBack.Appearance.BackColor.A
        dm.R = lblBack.Appearance.BackColor.R
        dm.G = lblBack.Appearance.BackColor.G
        dm.B = lblBack.Appearance.BackColor.B

        If Bkcolor2.A = 0 And Bkcolor2.B = 0 And Bkcolor2.R = 0 And Bkcolor2.G = 0 Then Bkcolor2 = dm

        Bkcolor1 = dm
        BkGradiantColor = New LinearGradientBrush(Bkcolor1, Bkcolor2, 90)

        _stockChartX.Background = BkGradiantColor
        _stockChartX.CalendarBackground = BkGradiantColor

        ' The gradient is applied to panels 0 and 1, the close and volume panels, and then every
        ' panel by index, including their Y-axis areas. This keeps new and existing panels the
        ' same.
        _stockChartX.GetPanelByIndex(0).Background = _stockChartX.Background
        _stockChartX.GetPanelByIndex(1).Background = _stockChartX.Background

        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Close").Background = _stockChartX.Background
        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Close").YAxesBackground = _stockChartX.Background

        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").Background = _stockChartX.Background
        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").YAxesBackground = _stockChartX.Background

        For I As Integer = 0 To _stockChartX.PanelsCount - 1
            _stockChartX.GetPanelByIndex(I).Background = _stockChartX.Background
            _stockChartX.GetPanelByIndex(I).YAxesBackground = _stockChartX.Background
        Next

        _stockChartX.Update(True)
        _stockChartX.UpdateLayout()
        ' DoEvents lets the hosted chart process its pending repaint before the handler returns.
        Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Maps the checkbox state onto XGrid and redraws.
    ''' </summary>
    Private Sub CkXgrid_CheckedChanged(sender As Object, e As EventArgs)
        If CkXGrid.CheckState = CheckState.Checked Then
            _stockChartX.XGrid = True
        Else
            _stockChartX.XGrid = False
        End If
        _stockChartX.Update(True)
    End Sub


    ''' <summary>
    ''' Loads a binary-serialized chart from a relative path, resolved against the process's current
    ''' working directory.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        _stockChartX.LoadFile("test2.scg", ModulusFE.StockChartX.SerializationTypeEnum.Binary)
        _stockChartX.Update(True)
    End Sub


    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles chk3d.CheckedChanged
        _stockChartX.ThreeDStyle = chk3d.Checked
        _stockChartX.Update(True)
    End Sub

    Private Sub CkXGrid_CheckedChanged_1(sender As Object, e As EventArgs) Handles CkXGrid.CheckedChanged
        _stockChartX.XGrid = CkXGrid.Checked
        _stockChartX.Update(True)
    End Sub

    Private Sub ChkYgrid_CheckedChanged(sender As Object, e As EventArgs) Handles ChkYgrid.CheckedChanged
        _stockChartX.YGrid = ChkYgrid.Checked
        _stockChartX.Update(True)
    End Sub
    Dim MyFile As String = "Custom"

    ''' <summary>
    ''' KeyDown, KeyPress and KeyUp are all marked handled, so typed keys don't change the indicator
    ''' combo box's text.
    ''' </summary>
    Private Sub CbIndicators_KeyDown(sender As Object, e As KeyEventArgs) Handles CbIndicators.KeyDown
        e.Handled = True

    End Sub

    Private Sub CbIndicators_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CbIndicators.KeyPress
        e.Handled = True
    End Sub

    Private Sub CbIndicators_KeyUp(sender As Object, e As KeyEventArgs) Handles CbIndicators.KeyUp
        e.Handled = True
    End Sub
End Class
