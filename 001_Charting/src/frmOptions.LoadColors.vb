' Fills the options form's color swatches, check boxes and radio buttons from a chart control and
' an optional template, then records the chart's resulting settings in HshTemplate. LoadControl
' stores the chart in _stockChartX and then calls LoadColors, which also depends on
' currntTempalte, Bkcolor1 and Bkcolor2 holding their values by the time it runs. Where the
' template holds a non-default color, that color is shown on its label and, for several colors,
' written back onto the chart, so opening the form can change the chart itself. Elsewhere a label
' shows the chart's current value or a fixed default. Most groups of steps sit in their own Try
' with an empty Catch, so one failing group does not stop the next, while a failure outside those
' groups ends LoadColors silently.
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exceptions are discarded here and inside LoadColors, so a failed load leaves the form partly
    ''' filled and gives the caller no sign of it.
    ''' </summary>
    Public Sub LoadControl(ByRef ctl As ModulusFE.StockChartX)
        Try

            Me._stockChartX = ctl
            ' The field must be assigned before this call, because LoadColors reads the chart
            ' through _stockChartX throughout.
            LoadColors()

        Catch ex As Exception

        End Try


    End Sub

    Public Sub LoadColors()

        Try

            ' Panel 0 supplies the background and title bar values recorded at the end of the
            ' method; if this call fails, the outer Catch skips every step that follows.
            Dim cp As ModulusFE.ChartPanel = caller._stockChartX.GetPanelByIndex(0)

            Dim brs As Windows.Media.LinearGradientBrush
            ' A background that is not a linear gradient brush makes the cast throw; the empty
            ' Catch lets the method go on with brs left as Nothing.
            Try
                brs = CType(cp.Background, Windows.Media.LinearGradientBrush)

            Catch ex As Exception

            End Try

            ' A color whose four channels are all zero counts as unset and becomes white; e.g. a
            ' default (A=0,R=0,G=0,B=0) shows as white, while opaque black (A=255) is kept because
            ' its alpha is not zero.
            If Bkcolor1.A = 0 And Bkcolor1.B = 0 And Bkcolor1.R = 0 And Bkcolor1.G = 0 Then
                Bkcolor1 = Windows.Media.Colors.White
            End If

            ' This runs after the first color has been defaulted, so when both colors are unset,
            ' both swatches show white.
            If Bkcolor2.A = 0 And Bkcolor2.B = 0 And Bkcolor2.R = 0 And Bkcolor2.G = 0 Then
                Bkcolor2 = Bkcolor1
            End If

            ' The WPF color is copied channel by channel into a GDI color, because the label's
            ' appearance takes a System.Drawing color.
            lblBack.Appearance.BackColor = Drawing.Color.FromArgb(Bkcolor1.A, Bkcolor1.R, Bkcolor1.G, Bkcolor1.B)

            lblBkcolor2.Appearance.BackColor = Drawing.Color.FromArgb(Bkcolor2.A, Bkcolor2.R, Bkcolor2.G, Bkcolor2.B)

            ' The brush's string form is parsed as an HTML color; these reads are outside any
            ' inner Try, so a failure here ends LoadColors before any later group runs.
            lblTextColor.Appearance.BackColor = Drawing.ColorTranslator.FromHtml(_stockChartX.FontForeground.ToString)

            lblGridColor.Appearance.BackColor = Drawing.ColorTranslator.FromHtml(_stockChartX.GridStroke.ToString)
            lblTitle.Appearance.BackColor = Drawing.ColorTranslator.FromHtml(_stockChartX.GetSeriesByName("Test.close").StrokeColor.ToString)

            Try


                If currntTempalte Is Nothing Then
                    lblUPColor.Appearance.BackColor = System.Drawing.Color.FromArgb(_stockChartX.UpColor.A, _stockChartX.UpColor.R, _stockChartX.UpColor.G, _stockChartX.UpColor.B)

                    lblDownColor.Appearance.BackColor = System.Drawing.Color.FromArgb(_stockChartX.DownColor.A, _stockChartX.DownColor.R, _stockChartX.DownColor.G, _stockChartX.DownColor.B)

                Else
                    ' New Windows.Media.Color is the all-zero default, so a template color equal
                    ' to it counts as unset and the chart's own color is shown instead.
                    If Not currntTempalte.UpColor = New Windows.Media.Color Then
                        lblUPColor.Appearance.BackColor = Drawing.Color.FromArgb(currntTempalte.UpColor.A, currntTempalte.UpColor.R, currntTempalte.UpColor.G, currntTempalte.UpColor.B)
                        _stockChartX.UpColor = currntTempalte.UpColor
                    Else
                        lblUPColor.Appearance.BackColor = Drawing.Color.FromArgb(_stockChartX.UpColor.A, _stockChartX.UpColor.R, _stockChartX.UpColor.G, _stockChartX.UpColor.B)

                    End If
                    If Not currntTempalte.DownColor = New Windows.Media.Color Then
                        lblDownColor.Appearance.BackColor = Drawing.Color.FromArgb(currntTempalte.DownColor.A, currntTempalte.DownColor.R, currntTempalte.DownColor.G, currntTempalte.DownColor.B)
                        _stockChartX.DownColor = currntTempalte.DownColor
                    Else
                        lblDownColor.Appearance.BackColor = Drawing.Color.FromArgb(_stockChartX.DownColor.A, _stockChartX.DownColor.R, _stockChartX.DownColor.G, _stockChartX.DownColor.B)
                    End If

                End If

            Catch ex As Exception

            End Try
            Try
                If currntTempalte IsNot Nothing Then lblPriceLineColor.Appearance.BackColor = Drawing.Color.FromArgb(currntTempalte.PlineColor.A, currntTempalte.PlineColor.R, currntTempalte.PlineColor.G, currntTempalte.PlineColor.B)
                ' The title bar swatch is read from panel 1, while the table at the end records
                ' panel 0's title bar.
                lblTitleBackColor.Appearance.BackColor = Drawing.ColorTranslator.FromHtml(_stockChartX.GetPanelByIndex(1).TitleBarBackground.ToString)
            Catch ex As Exception

            End Try


            Try
                If currntTempalte Is Nothing Then
                    ' CandleDownOutlineColor is nullable; when it has no value, .Value throws and
                    ' the Catch leaves the label unchanged.
                    lblCandelOutLine.Appearance.BackColor = Drawing.Color.FromArgb(_stockChartX.CandleDownOutlineColor.Value.A, _stockChartX.CandleDownOutlineColor.Value.R, _stockChartX.CandleDownOutlineColor.Value.G, _stockChartX.CandleDownOutlineColor.Value.B)

                Else
                    If Not currntTempalte.CandleDownOutlineColor = New Windows.Media.Color Then
                        lblCandelOutLine.Appearance.BackColor = Drawing.Color.FromArgb(currntTempalte.CandleDownOutlineColor.A, currntTempalte.CandleDownOutlineColor.R, currntTempalte.CandleDownOutlineColor.G, currntTempalte.CandleDownOutlineColor.B)
                        _stockChartX.CandleDownOutlineColor = currntTempalte.CandleDownOutlineColor
                        ' The template's down outline color is applied to both the up and the down
                        ' outlines, so this one swatch governs both.
                        _stockChartX.CandleUpOutlineColor = currntTempalte.CandleDownOutlineColor
                    Else
                        lblCandelOutLine.Appearance.BackColor = Drawing.Color.FromArgb(_stockChartX.CandleDownOutlineColor.Value.A, _stockChartX.CandleDownOutlineColor.Value.R, _stockChartX.CandleDownOutlineColor.Value.G, _stockChartX.CandleDownOutlineColor.Value.B)

                    End If


                End If


            Catch ex As Exception

            End Try

            Try
                If currntTempalte Is Nothing Then
                    lblPriceLineColor.Appearance.BackColor = System.Drawing.Color.Red
                    lblHorizantal.Appearance.BackColor = System.Drawing.Color.Red
                Else
                    lblPriceLineColor.Appearance.BackColor = Drawing.Color.FromArgb(currntTempalte.PlineColor.A, currntTempalte.PlineColor.R, currntTempalte.PlineColor.G, currntTempalte.PlineColor.B)
                    ' LineStudyColor is read through its Color property, unlike the plain colors
                    ' used above.
                    lblHorizantal.Appearance.BackColor = Drawing.Color.FromArgb(currntTempalte.LineStudyColor.Color.A, currntTempalte.LineStudyColor.Color.R, currntTempalte.LineStudyColor.Color.G, currntTempalte.LineStudyColor.Color.B)

                End If

            Catch ex As Exception

            End Try

            Try
                Try


                    ' With no template, the first line throws on the Nothing reference; this inner
                    ' Catch absorbs that, so the default colors below are still applied.
                    If currntTempalte.Indicator1Color IsNot Nothing Then lblindicator1.Appearance.BackColor = Drawing.Color.FromArgb(currntTempalte.Indicator1Color.Color.A, currntTempalte.Indicator1Color.Color.R, currntTempalte.Indicator1Color.Color.G, currntTempalte.Indicator1Color.Color.B)
                    If currntTempalte.Indicator2Color IsNot Nothing Then lblindicator2.Appearance.BackColor = Drawing.Color.FromArgb(currntTempalte.Indicator2Color.Color.A, currntTempalte.Indicator2Color.Color.R, currntTempalte.Indicator2Color.Color.G, currntTempalte.Indicator2Color.Color.B)
                    If currntTempalte.Indicator3Color IsNot Nothing Then lblindicator3.Appearance.BackColor = Drawing.Color.FromArgb(currntTempalte.Indicator3Color.Color.A, currntTempalte.Indicator3Color.Color.R, currntTempalte.Indicator3Color.Color.G, currntTempalte.Indicator3Color.Color.B)
                    If currntTempalte.Indicator4Color IsNot Nothing Then lblindicator4.Appearance.BackColor = Drawing.Color.FromArgb(currntTempalte.Indicator4Color.Color.A, currntTempalte.Indicator4Color.Color.R, currntTempalte.Indicator4Color.Color.G, currntTempalte.Indicator4Color.Color.B)
                    If currntTempalte.Indicator5Color IsNot Nothing Then lblindicator5.Appearance.BackColor = Drawing.Color.FromArgb(currntTempalte.Indicator5Color.Color.A, currntTempalte.Indicator5Color.Color.R, currntTempalte.Indicator5Color.Color.G, currntTempalte.Indicator5Color.Color.B)

                Catch ex As Exception

                End Try

                If currntTempalte Is Nothing Then
                    lblindicator1.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml("#FF133CAC")
                    lblindicator2.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml("#FFC22218")
                    lblindicator3.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml("#FF19CC10")
                    lblindicator4.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml("#FF8B009B")
                    lblindicator5.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml("#FFBAA32D")
                Else
                    ' Only the slots the template leaves as Nothing get the default, so each
                    ' indicator label ends up with either its template color or its default.
                    If currntTempalte.Indicator1Color Is Nothing Then
                        lblindicator1.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml("#FF133CAC")

                    End If
                    If currntTempalte.Indicator2Color Is Nothing Then

                        lblindicator2.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml("#FFC22218")
                    End If
                    If currntTempalte.Indicator3Color Is Nothing Then

                        lblindicator3.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml("#FF19CC10")
                    End If
                    If currntTempalte.Indicator4Color Is Nothing Then

                        lblindicator4.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml("#FF8B009B")
                    End If
                    If currntTempalte.Indicator5Color Is Nothing Then

                        lblindicator5.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml("#FFBAA32D")
                    End If
                End If

            Catch ex As Exception

            End Try


            Try
                ' Only the first indicator is used, because Exit For leaves the loop after one
                ' pass; an empty collection leaves the label as it was.
                For Each mStudy As ModulusFE.Indicators.Indicator In _stockChartX.IndicatorsCollection
                    lblLineStudyColor.Appearance.BackColor = Drawing.Color.FromArgb(mStudy.StrokeColor.A, mStudy.StrokeColor.R, mStudy.StrokeColor.G, mStudy.StrokeColor.B)
                    Exit For
                Next

            Catch ex As Exception
            End Try

            If lblLineStudyColor.Appearance.BackColor.Name = "0" Then

            Else
            End If


            ' From here on the template is read directly. With no template, the 3D box is cleared
            ' and the volume box keeps its state.
            If currntTempalte IsNot Nothing AndAlso currntTempalte.ThreeD Then
                Me.chk3d.Checked = currntTempalte.ThreeD
            Else
                chk3d.Checked = False
            End If
            ' Grid boxes mirror the chart's current flags whether or not a template is loaded.
            Me.ChkYgrid.Checked = _stockChartX.YGrid
            Me.CkXGrid.Checked = _stockChartX.XGrid

            Dim Stype As Integer = _stockChartX.GetSeriesByName("Test.Close").SeriesType

            ' Only series types 0, 2 and 4 select a radio button; any other value leaves all three
            ' unchanged.
            Select Case Stype
                Case 0
                    Me.RadioButton3.Checked = True
                Case 2
                    Me.RadioButton2.Checked = True
                Case 4
                    Me.RadioButton1.Checked = True
            End Select
            ' Without a template the volume box keeps whatever state it already had.
            If currntTempalte IsNot Nothing Then Me.CheckBox1.Checked = currntTempalte.VolVisable
            ' The height grows by one pixel and then shrinks back, ending at its original size
            ' while still making the host process two size changes.
            ElementHost1.Height = ElementHost1.Height + 1
            ElementHost1.Height = ElementHost1.Height - 1

            Dim scolor As ModulusFE.SeriesTypeEnum = _stockChartX.GetSeriesByName("Test.Close").SeriesType

            If _stockChartX.XGrid = True Then
                Me.CkXGrid.CheckState = CheckState.Checked
            End If

            ' Clearing first lets every run add the same keys again without clashing with entries
            ' from an earlier load.
            HshTemplate.Clear()
            ' These values are read after template colors were pushed onto the chart above, so
            ' they describe the chart as it now stands, not as it was before the form opened.
            HshTemplate.Add("BackGround", cp.Background.ToString)
            HshTemplate.Add("UPColor", _stockChartX.UpColor.ToString)
            HshTemplate.Add("DownColor", _stockChartX.DownColor.ToString)
            HshTemplate.Add("GridX", _stockChartX.XGrid)
            HshTemplate.Add("GridY", _stockChartX.YGrid)
            HshTemplate.Add("CandelOutLineColor", _stockChartX.CandleDownOutlineColor.ToString)
            HshTemplate.Add("TextColor", _stockChartX.FontForeground.ToString)


            ' The line color comes from the label, so it is the first indicator's stroke when one
            ' exists, otherwise whatever color the label already had.
            HshTemplate.Add("LineColor", Me.lblLineStudyColor.Appearance.BackColor.ToString)
            HshTemplate.Add("VolVisable", _stockChartX.GetPanelByIndex(1).Visible)
            HshTemplate.Add("ThreeD", _stockChartX.ThreeDStyle)
            HshTemplate.Add("TitleBarColor", cp.TitleBarBackground.ToString)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        Try
            ' The relative file name resolves against the process's current directory, and any
            ' error while saving is discarded without notice.
            _stockChartX.SaveFile("test.sco", ModulusFE.StockChartX.SerializationTypeEnum.Template)

        Catch ex As Exception

        End Try
    End Sub


End Class
