' Moves chart appearance settings between the StockChartX control, this form's color labels and
' check boxes, and the form-level Hashtable HshTemplate. ChartMaster.TemplateToXML writes that
' Hashtable as a ".SKTmp" template, and the chart writes its own ".Scg" layout beside it in the
' Templates folder. XmlToTemplateX goes the other way: it turns such a Hashtable into a ChTemplate
' and updates the form fields Bkcolor1, Bkcolor2 and lineCol, which the save methods later read.
' Every save method clears HshTemplate before filling it, so the table holds one template at a
' time. SaveFileas asks for a name through FileSaveDG and checks it with SearchforFile. SaveFile
' uses the ComboBox1 text, and the two White methods write under the fixed name "White".
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a ChTemplate from template entries, parsing color strings with WPF's ColorConverter.
    ''' BackGround2, TitleTextColor, GridColor, PriceStyle, PLineColor and PanelCount have
    ''' fallbacks. Any other conversion that throws ends in the empty outer Catch, so the function
    ''' then returns Nothing and callers must allow for that.
    ''' </summary>
    Public Function XmlToTemplateX(ByVal HshTemplate As Hashtable) As ChTemplate
        Try
            Dim CTemplate As New ChTemplate()
            ' ConvertFromInvariantString returns an Object; here it is converted implicitly to a
            ' Color, or wrapped in a SolidColorBrush when a brush is needed.
            Dim converter As New System.Windows.Media.ColorConverter
            CTemplate.Background = New System.Windows.Media.SolidColorBrush(converter.ConvertFromInvariantString(HshTemplate.Item("BackGround")))
            ' BackGround2 is written only by SaveFileas. For templates from the other save methods
            ' this parse fails, and the second background takes the first one's brush.
            Try
                CTemplate._Background2 = New System.Windows.Media.SolidColorBrush(converter.ConvertFromInvariantString(HshTemplate.Item("BackGround2")))
            Catch aa As Exception
                CTemplate._Background2 = CTemplate.Background
            End Try
            ' TitleTextColor is also written only by SaveFileas. When it is missing or
            ' unparseable, the title text takes the background brush.
            Try
                CTemplate.TitleTextColor = New System.Windows.Media.SolidColorBrush(converter.ConvertFromInvariantString(HshTemplate.Item("TitleTextColor")))
            Catch aa As Exception
                CTemplate.TitleTextColor = CTemplate.Background
            End Try
            ' SaveFileas writes these two fields back as BackGround and BackGround2, so a loaded
            ' template's backgrounds carry over into the next Save As.
            Bkcolor1 = CTemplate.Background.Color
            Bkcolor2 = CTemplate._Background2.Color
            ' One TextColor entry drives both FontForeground and Foreground. The same string is
            ' parsed again below into a separate TextColor brush.
            CTemplate.FontForeground = New System.Windows.Media.SolidColorBrush(converter.ConvertFromInvariantString(HshTemplate.Item("TextColor")))
            CTemplate.Foreground = CTemplate.FontForeground

            ' The GridColor fallback matches the save methods, which store the text color under
            ' GridColor when GridStroke is Nothing.
            If HshTemplate.ContainsKey("GridColor") Then
                CTemplate.GridColor = New System.Windows.Media.SolidColorBrush(converter.ConvertFromInvariantString(HshTemplate.Item("GridColor")))
            Else
                CTemplate.GridColor = CTemplate.FontForeground
            End If
            CTemplate.GridStroke = CTemplate.GridColor
            CTemplate.UpColor = converter.ConvertFromInvariantString(HshTemplate.Item("UPColor"))
            CTemplate.DownColor = converter.ConvertFromInvariantString(HshTemplate.Item("DownColor"))
            CTemplate.CandleUpOutlineColor = converter.ConvertFromInvariantString(HshTemplate.Item("CandelOutLineColor"))
            CTemplate.TextColor = New System.Windows.Media.SolidColorBrush(converter.ConvertFromInvariantString(HshTemplate.Item("TextColor")))

            ' GridX, GridY, ThreeD and VolVisable are stored as Boolean values, not strings, and
            ' are assigned through implicit conversion.
            CTemplate.GridX = HshTemplate.Item("GridX")
            CTemplate.GridY = HshTemplate.Item("GridY")
            CTemplate.ThreeD = HshTemplate.Item("ThreeD")
            CTemplate.TitleBarColor = New System.Windows.Media.SolidColorBrush(converter.ConvertFromInvariantString(HshTemplate.Item("TitleBarColor")))

            CTemplate.VolVisable = HshTemplate.Item("VolVisable")
            ' PriceStyle holds the form's myStyle at save time. Older templates without it get
            ' style 3.
            If HshTemplate.ContainsKey("PriceStyle") Then
                CTemplate.Mystyle = HshTemplate.Item("PriceStyle")
            Else
                CTemplate.Mystyle = 3
            End If

            ' SaveFile does not write PLineColor, so its templates reach the red default here.
            If (HshTemplate.ContainsKey("PLineColor")) Then
                CTemplate.PlineColor = converter.ConvertFromInvariantString(HshTemplate.Item("PLineColor"))
            Else
                CTemplate.PlineColor = System.Windows.Media.Colors.Red
            End If

            CTemplate.LineStudyColor = New System.Windows.Media.SolidColorBrush(converter.ConvertFromInvariantString(HshTemplate.Item("LineColor")))
            If CTemplate.LineStudyColor Is Nothing Then
                CTemplate.LineStudyColor = New System.Windows.Media.SolidColorBrush(System.Windows.Media.Colors.Red)
            End If
            ' A title bar the same color as the background is replaced with black. For example,
            ' "#FFFFFFFF" for both gives a black title bar on white.
            If CTemplate.TitleBarColor.Color = CTemplate.Background.Color Then
                CTemplate.TitleBarColor = New System.Windows.Media.SolidColorBrush(System.Windows.Media.Colors.Black)
            End If
            ' lineCol is the form field that SaveWhiteFile and SaveWhiteFile2 store under
            ' LineColor.
            lineCol = CTemplate.LineStudyColor.Color
            ' A color whose A, R, G and B are all 0 (for example "#00000000") is treated as unset
            ' and becomes red.
            If CTemplate.PlineColor.A = 0 And CTemplate.PlineColor.R = 0 And CTemplate.PlineColor.G = 0 And CTemplate.PlineColor.B = 0 Then
                CTemplate.PlineColor = System.Windows.Media.Colors.Red
            End If

            ' PanelCount is read in its own Try, so a bad value here still lets the rest of the
            ' template be returned.
            Try
                If HshTemplate.ContainsKey("PanelCount") Then
                    CTemplate.panelcount = HshTemplate.Item("PanelCount")
                    For ff As Integer = 0 To CTemplate.panelcount - 1
                    Next
                End If
            Catch sss As Exception

            End Try
            Return CTemplate
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Saves the chart's current look under the name in ComboBox1, overwriting without asking. It
    ''' first refreshes the form controls from the chart. It writes fewer keys than SaveFileas: no
    ''' BackGround2, PLineColor, TitleTextColor, ShowPOS or indicator colors. Errors are shown in a
    ''' message box.
    ''' </summary>
    Public Sub SaveFile()
        Try
            ' Gives GridStroke a white brush when it is unset, so the GridStroke.ToString calls
            ' below have a brush to read.
            If _stockChartX.GridStroke Is Nothing Then
                _stockChartX.GridStroke = System.Windows.Media.Brushes.White

            End If
            ' Panel 0 supplies the background and the title bar entry, but the title label reads
            ' panel 1, so this method needs at least two panels.
            Dim PP As ModulusFE.ChartPanel = _stockChartX.GetPanelByIndex(0)

            ' The WPF brush's string form is handed to ColorTranslator.FromHtml to get a
            ' System.Drawing color for the Infragistics label.
            lblBack.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml(CType(PP, System.Windows.Controls.Control).Background.ToString)

            lblTextColor.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml(_stockChartX.FontForeground.ToString)

            lblGridColor.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml(_stockChartX.GridStroke.ToString)

            ' WPF Color bytes are copied one by one into a System.Drawing.Color, because the label
            ' appearance takes the WinForms type.
            lblUPColor.Appearance.BackColor = System.Drawing.Color.FromArgb(_stockChartX.UpColor.A, _stockChartX.UpColor.R, _stockChartX.UpColor.G, _stockChartX.UpColor.B)

            lblDownColor.Appearance.BackColor = System.Drawing.Color.FromArgb(_stockChartX.DownColor.A, _stockChartX.DownColor.R, _stockChartX.DownColor.G, _stockChartX.DownColor.B)
            lblCandelOutLine.Appearance.BackColor = System.Drawing.Color.FromArgb(_stockChartX.CandleDownOutlineColor.Value.A, _stockChartX.CandleDownOutlineColor.Value.R, _stockChartX.CandleDownOutlineColor.Value.G, _stockChartX.CandleDownOutlineColor.Value.B)
            lblTitleBackColor.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml(_stockChartX.GetPanelByIndex(1).TitleBarBackground.ToString)
            chk3d.Checked = _stockChartX.ThreeDStyle
            ChkYgrid.Checked = _stockChartX.YGrid
            CkXGrid.Checked = _stockChartX.XGrid
            ' The volume check box follows the "Test.Volume" series, while VolVisable below is
            ' taken from panel 1's visibility.
            CheckBox1.Checked = _stockChartX.GetSeriesByName("Test.Volume").Visible
            If _stockChartX.XGrid Then
                CkXGrid.CheckState = CheckState.Checked
            End If


            ' Hashtable.Add throws on a duplicate key, so entries from an earlier save must be
            ' removed first.
            HshTemplate.Clear()
            HshTemplate.Add("BackGround", CType(PP, System.Windows.Controls.Control).Background.ToString)
            If _stockChartX.GridStroke Is Nothing Then
                HshTemplate.Add("GridColor", _stockChartX.FontForeground.ToString)
            Else
                HshTemplate.Add("GridColor", _stockChartX.GridStroke.ToString)
            End If


            HshTemplate.Add("UPColor", _stockChartX.UpColor.ToString)
            HshTemplate.Add("DownColor", _stockChartX.DownColor.ToString)
            HshTemplate.Add("GridX", _stockChartX.XGrid)
            HshTemplate.Add("GridY", _stockChartX.YGrid)
            HshTemplate.Add("CandelOutLineColor", _stockChartX.CandleDownOutlineColor.ToString)
            HshTemplate.Add("TextColor", _stockChartX.FontForeground.ToString)
            ' LineColor comes from the line-study label's color, converted to a WPF Color so its
            ' string has the same "#AARRGGBB" form as the other entries.
            HshTemplate.Add("LineColor", System.Windows.Media.Color.FromArgb(lblLineStudyColor.Appearance.BackColor.A, lblLineStudyColor.Appearance.BackColor.R, lblLineStudyColor.Appearance.BackColor.G, lblLineStudyColor.Appearance.BackColor.B).ToString)
            HshTemplate.Add("VolVisable", _stockChartX.GetPanelByIndex(1).Visible)
            HshTemplate.Add("ThreeD", _stockChartX.ThreeDStyle)
            HshTemplate.Add("TitleBarColor", PP.TitleBarBackground.ToString)
            HshTemplate.Add("PriceStyle", myStyle)
            Dim myTemplate As New FileSaveDG()
            Dim FileName As String = ComboBox1.Text
            ' Panel heights follow under Integer keys 0 to PanelsCount - 1, which cannot clash
            ' with the String keys. With three panels this adds keys 0, 1 and 2 and a PanelCount
            ' of 3.
            HshTemplate.Add("PanelCount", _stockChartX.PanelsCount)

            For ff As Integer = 0 To _stockChartX.PanelsCount - 1
                HshTemplate.Add(ff, _stockChartX.GetPanelByIndex(ff).Height)
            Next

            ' TemplateToXML receives only the file name. The chart layout path is built explicitly
            ' under SetFolder & "Templates\".
            ChartMaster.TemplateToXML(HshTemplate, FileName & ".SKTmp")
            Dim DirName As String = ChartMaster.SetFolder & "Templates\" & FileName & ".Scg"
            ' UIOnly serialization saves the chart's look without its data.
            _stockChartX.SaveFile(CType(ChartMaster.SetFolder & "Templates\" & FileName & ".Scg", String), ModulusFE.StockChartX.SerializationTypeEnum.UIOnly)
            MsgBox("Saved")
        Catch ee As Exception
            MsgBox(ee.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Works like SaveFile, but takes the backgrounds from Bkcolor1 and Bkcolor2 and adds more
    ''' keys. It then asks for a name and checks for an existing template. It returns the chosen
    ''' name, or Nothing when the dialog is not confirmed or an error is reported.
    ''' </summary>
    Public Function SaveFileas() As String
        Try
            If _stockChartX.GridStroke Is Nothing Then
                _stockChartX.GridStroke = System.Windows.Media.Brushes.White

            End If
            Dim PP As ModulusFE.ChartPanel = _stockChartX.GetPanelByIndex(0)
            ' Bkcolor1 and Bkcolor2 are WPF Colors, whose ToString gives "#AARRGGBB", the form fed
            ' to FromHtml here and stored in the Hashtable below.
            lblBack.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml(Bkcolor1.ToString)
            lblBkcolor2.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml(Bkcolor2.ToString)
            lblTextColor.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml(_stockChartX.FontForeground.ToString)

            lblGridColor.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml(_stockChartX.GridStroke.ToString)

            lblUPColor.Appearance.BackColor = System.Drawing.Color.FromArgb(_stockChartX.UpColor.A, _stockChartX.UpColor.R, _stockChartX.UpColor.G, _stockChartX.UpColor.B)

            lblDownColor.Appearance.BackColor = System.Drawing.Color.FromArgb(_stockChartX.DownColor.A, _stockChartX.DownColor.R, _stockChartX.DownColor.G, _stockChartX.DownColor.B)
            lblCandelOutLine.Appearance.BackColor = System.Drawing.Color.FromArgb(_stockChartX.CandleDownOutlineColor.Value.A, _stockChartX.CandleDownOutlineColor.Value.R, _stockChartX.CandleDownOutlineColor.Value.G, _stockChartX.CandleDownOutlineColor.Value.B)
            lblTitleBackColor.Appearance.BackColor = System.Drawing.ColorTranslator.FromHtml(_stockChartX.GetPanelByIndex(1).TitleBarBackground.ToString)
            chk3d.Checked = _stockChartX.ThreeDStyle
            ChkYgrid.Checked = _stockChartX.YGrid
            CkXGrid.Checked = _stockChartX.XGrid
            If _stockChartX.GetPanelBySeriesName("Test.volume").Visible = True Then
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If
            If _stockChartX.XGrid Then
                CkXGrid.CheckState = CheckState.Checked
            End If

            HshTemplate.Clear()
            HshTemplate.Add("BackGround", Bkcolor1.ToString)
            HshTemplate.Add("BackGround2", Bkcolor2.ToString)
            If _stockChartX.GridStroke Is Nothing Then
                HshTemplate.Add("GridColor", _stockChartX.FontForeground.ToString)
            Else
                HshTemplate.Add("GridColor", _stockChartX.GridStroke.ToString)
            End If

            HshTemplate.Add("UPColor", _stockChartX.UpColor.ToString)
            HshTemplate.Add("DownColor", _stockChartX.DownColor.ToString)
            HshTemplate.Add("GridX", _stockChartX.XGrid)
            HshTemplate.Add("GridY", _stockChartX.YGrid)
            HshTemplate.Add("CandelOutLineColor", _stockChartX.CandleDownOutlineColor.ToString)
            HshTemplate.Add("TextColor", _stockChartX.FontForeground.ToString)
            ' HricLineColor and pricLineColor are form fields, so this saves whatever they last
            ' held rather than a value read from the chart.
            HshTemplate.Add("LineColor", HricLineColor.ToString)
            HshTemplate.Add("PLineColor", pricLineColor.ToString)
            HshTemplate.Add("VolVisable", _stockChartX.GetPanelBySeriesName("Test.volume").Visible)
            HshTemplate.Add("ThreeD", _stockChartX.ThreeDStyle)
            HshTemplate.Add("TitleBarColor", PP.TitleBarBackground.ToString)
            HshTemplate.Add("PriceStyle", myStyle)
            HshTemplate.Add("PanelCount", _stockChartX.PanelsCount)
            ' The "Test.Close" series stroke becomes TitleTextColor, which XmlToTemplateX loads
            ' back into the template's title text brush.
            HshTemplate.Add("TitleTextColor", _stockChartX.GetSeriesByName("Test.Close").StrokeColor.ToString)
            HshTemplate.Add("ShowPOS", chkPos.Checked)
            ' The five indicator colors are converted from System.Drawing to WPF Color, so they
            ' are stored in the same string format as the other colors.
            Dim iC As Drawing.Color = lblindicator1.Appearance.BackColor
            Dim mC As System.Windows.Media.Color = System.Windows.Media.Color.FromArgb(iC.A, iC.R, iC.G, iC.B)
            HshTemplate.Add("IndColor1", mC.ToString)
            iC = lblindicator2.Appearance.BackColor
            mC = System.Windows.Media.Color.FromArgb(iC.A, iC.R, iC.G, iC.B)
            HshTemplate.Add("IndColor2", mC.ToString)
            iC = lblindicator3.Appearance.BackColor
            mC = System.Windows.Media.Color.FromArgb(iC.A, iC.R, iC.G, iC.B)
            HshTemplate.Add("IndColor3", mC.ToString)
            iC = lblindicator4.Appearance.BackColor
            mC = System.Windows.Media.Color.FromArgb(iC.A, iC.R, iC.G, iC.B)
            HshTemplate.Add("IndColor4", mC.ToString)
            iC = lblindicator5.Appearance.BackColor
            mC = System.Windows.Media.Color.FromArgb(iC.A, iC.R, iC.G, iC.B)
            HshTemplate.Add("IndColor5", mC.ToString)
            For ff As Integer = 0 To _stockChartX.PanelsCount - 1
                HshTemplate.Add(ff, _stockChartX.GetPanelByIndex(ff).Height)
            Next
            Dim myTemplate As New FileSaveDG()
            ' The dialog opens with the trimmed ComboBox1 text as its suggested name.
            myTemplate.fileName = ComboBox1.Text.Trim
10:
            ' Label 10 leads back here. Declining to overwrite, or entering "-1", reopens the
            ' dialog with HshTemplate already filled, so the table is not rebuilt.
            If myTemplate.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim FileName As String = myTemplate.fileName
                If SearchforFile(FileName) Then
                    Dim result As Integer = System.Windows.MessageBox.Show("Template name already exist’s." & "  Do you want to replace it with this template ? ", "Template", System.Windows.MessageBoxButton.YesNo, System.Windows.MessageBoxImage.Question, System.Windows.MessageBoxResult.Yes, System.Windows.MessageBoxOptions.DefaultDesktopOnly)
                    ' The WPF result is compared with VB constants. MessageBoxResult.No and vbNo
                    ' are both 7, and MessageBoxResult.OK and vbOK are both 1.
                    If result = vbNo Then
                        GoTo 10
                    End If
                Else
                    ' "-1" is refused only when no template of that name exists, because this
                    ' check sits in the Else branch.
                    If FileName = "-1" Then
                        Dim result As Integer = System.Windows.MessageBox.Show("The template name " & """ -1 """ & " is not allowed, please try another name.", "Template", System.Windows.MessageBoxButton.OK, System.Windows.MessageBoxImage.Asterisk, System.Windows.MessageBoxResult.OK, System.Windows.MessageBoxOptions.DefaultDesktopOnly)
                        If result = vbOK Then
                            GoTo 10
                        End If
                    End If
                End If
                ' For the name "Blue" this writes Blue.SKTmp through TemplateToXML. It also writes
                ' Templates\Blue.Scg with chart data and Templates\Blue.SKTmp.Scg.ex with the look
                ' only.
                ChartMaster.TemplateToXML(HshTemplate, FileName & ".SKTmp")
                _stockChartX.SaveFile(CType(ChartMaster.SetFolder & "Templates\" & FileName & ".Scg", String), ModulusFE.StockChartX.SerializationTypeEnum.AllIncludingData)
                _stockChartX.SaveFile(CType(ChartMaster.SetFolder & "Templates\" & FileName & ".SKTmp" & ".Scg" & ".ex", String), ModulusFE.StockChartX.SerializationTypeEnum.UIOnly)

                MsgBox("Template saved successfully")
                Return FileName
            End If
        Catch ee As Exception
            MsgBox(ee.Message)
        End Try
    End Function
    ''' <summary>
    ''' Sets the form controls to fixed colors: white up and down, black title and text, 3D and Y
    ''' grid on, X grid off unless the chart shows it. The Hashtable, however, is filled from the
    ''' chart's current state and saved as "White", UI-only. Errors are silently ignored.
    ''' </summary>
    Public Sub SaveWhiteFile2()
        Try
            If _stockChartX.GridStroke Is Nothing Then
                _stockChartX.GridStroke = System.Windows.Media.Brushes.White
            End If
            Dim PP As ModulusFE.ChartPanel = _stockChartX.GetPanelByIndex(0)
            lblUPColor.Appearance.BackColor = Color.White
            lblDownColor.Appearance.BackColor = Color.White
            lblCandelOutLine.Appearance.BackColor = System.Drawing.Color.FromArgb(_stockChartX.CandleDownOutlineColor.Value.A, _stockChartX.CandleDownOutlineColor.Value.R, _stockChartX.CandleDownOutlineColor.Value.G, _stockChartX.CandleDownOutlineColor.Value.B)
            lblTitleBackColor.Appearance.BackColor = Color.Black
            lblTextColor.Appearance.BackColor = Color.Black

            chk3d.Checked = True
            ChkYgrid.Checked = True
            CkXGrid.Checked = False
            If _stockChartX.XGrid Then
                CkXGrid.CheckState = CheckState.Checked
            End If
            HshTemplate.Clear()
            ' If lineCol was never given a color (all four bytes 0), both lineCol and
            ' pricLineColor become red before they are stored.
            If lineCol.A = 0 And lineCol.B = 0 And lineCol.R = 0 And lineCol.G = 0 Then
                lineCol = System.Windows.Media.Colors.Red
                pricLineColor = System.Windows.Media.Colors.Red
            End If
            HshTemplate.Add("BackGround", CType(PP, System.Windows.Controls.Control).Background.ToString)
            If _stockChartX.GridStroke Is Nothing Then
                HshTemplate.Add("GridColor", _stockChartX.FontForeground.ToString)
            Else
                HshTemplate.Add("GridColor", _stockChartX.GridStroke.ToString)
            End If

            HshTemplate.Add("UPColor", _stockChartX.UpColor.ToString)
            HshTemplate.Add("DownColor", _stockChartX.DownColor.ToString)
            HshTemplate.Add("GridX", _stockChartX.XGrid)
            HshTemplate.Add("GridY", _stockChartX.YGrid)
            HshTemplate.Add("CandelOutLineColor", _stockChartX.CandleDownOutlineColor.ToString)
            HshTemplate.Add("TextColor", _stockChartX.FontForeground.ToString)
            HshTemplate.Add("LineColor", lineCol.ToString)
            HshTemplate.Add("PLineColor", pricLineColor.ToString)
            HshTemplate.Add("VolVisable", _stockChartX.GetPanelBySeriesName("Test.volume").Visible)
            HshTemplate.Add("ThreeD", _stockChartX.ThreeDStyle)
            HshTemplate.Add("TitleBarColor", PP.TitleBarBackground.ToString)
            HshTemplate.Add("PriceStyle", myStyle)
            Dim myTemplate As New FileSaveDG()
            Dim FileName As String = "White"
            ChartMaster.TemplateToXML(HshTemplate, FileName & ".SKTmp")
            Dim DirName As String = ChartMaster.SetFolder & "Templates\" & FileName & ".Scg"
            _stockChartX.SaveFile(CType(ChartMaster.SetFolder & "Templates\" & FileName & ".Scg", String), ModulusFE.StockChartX.SerializationTypeEnum.UIOnly)

        Catch ee As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same as SaveWhiteFile2, but the form labels and check boxes mirror the chart's current
    ''' colors and grid settings instead of fixed defaults. Both methods overwrite the same "White"
    ''' files.
    ''' </summary>
    Public Sub SaveWhiteFile()
        Try
            If _stockChartX.GridStroke Is Nothing Then
                _stockChartX.GridStroke = System.Windows.Media.Brushes.White
            End If
            Dim PP As ModulusFE.ChartPanel = _stockChartX.GetPanelByIndex(0)
            lblUPColor.Appearance.BackColor = System.Drawing.Color.FromArgb(_stockChartX.UpColor.A, _stockChartX.UpColor.R, _stockChartX.UpColor.G, _stockChartX.UpColor.B)

            lblDownColor.Appearance.BackColor = System.Drawing.Color.FromArgb(_stockChartX.DownColor.A, _stockChartX.DownColor.R, _stockChartX.DownColor.G, _stockChartX.DownColor.B)
            lblCandelOutLine.Appearance.BackColor = System.Drawing.Color.FromArgb(_stockChartX.CandleDownOutlineColor.Value.A, _stockChartX.CandleDownOutlineColor.Value.R, _stockChartX.CandleDownOutlineColor.Value.G, _stockChartX.CandleDownOutlineColor.Value.B)


            chk3d.Checked = _stockChartX.ThreeDStyle
            ChkYgrid.Checked = _stockChartX.YGrid
            CkXGrid.Checked = _stockChartX.XGrid
            If _stockChartX.XGrid Then
                CkXGrid.CheckState = CheckState.Checked
            End If
            HshTemplate.Clear()
            ' Same all-zero test as in SaveWhiteFile2: an unset lineCol sends red to both
            ' LineColor and PLineColor.
            If lineCol.A = 0 And lineCol.B = 0 And lineCol.R = 0 And lineCol.G = 0 Then
                lineCol = System.Windows.Media.Colors.Red
                pricLineColor = System.Windows.Media.Colors.Red
            End If
            HshTemplate.Add("BackGround", CType(PP, System.Windows.Controls.Control).Background.ToString)
            If _stockChartX.GridStroke Is Nothing Then
                HshTemplate.Add("GridColor", _stockChartX.FontForeground.ToString)
            Else
                HshTemplate.Add("GridColor", _stockChartX.GridStroke.ToString)
            End If
            HshTemplate.Add("UPColor", _stockChartX.UpColor.ToString)
            HshTemplate.Add("DownColor", _stockChartX.DownColor.ToString)
            HshTemplate.Add("GridX", _stockChartX.XGrid)
            HshTemplate.Add("GridY", _stockChartX.YGrid)
            HshTemplate.Add("CandelOutLineColor", _stockChartX.CandleDownOutlineColor.ToString)
            HshTemplate.Add("TextColor", _stockChartX.FontForeground.ToString)
            HshTemplate.Add("LineColor", lineCol.ToString)
            HshTemplate.Add("PLineColor", pricLineColor.ToString)
            HshTemplate.Add("VolVisable", _stockChartX.GetPanelBySeriesName("Test.volume").Visible)
            HshTemplate.Add("ThreeD", _stockChartX.ThreeDStyle)
            HshTemplate.Add("TitleBarColor", PP.TitleBarBackground.ToString)

            HshTemplate.Add("PriceStyle", myStyle)
            Dim myTemplate As New FileSaveDG()
            Dim FileName As String = "White"
            ChartMaster.TemplateToXML(HshTemplate, FileName & ".SKTmp")
            Dim DirName As String = ChartMaster.SetFolder & "Templates\" & FileName & ".Scg"
            _stockChartX.SaveFile(CType(ChartMaster.SetFolder & "Templates\" & FileName & ".Scg", String), ModulusFE.StockChartX.SerializationTypeEnum.UIOnly)

        Catch ee As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reports whether Templates holds a file matching Filename &amp; ".SKTmp". The name is used as
    ''' a GetFiles search pattern, so a wildcard such as "a*" matches any template starting with
    ''' "a". A missing Templates folder makes GetFiles throw, not return False.
    ''' </summary>
    Public Function SearchforFile(ByVal Filename As String) As Boolean
        Dim MyDirectory As New System.IO.DirectoryInfo(ChartMaster.SetFolder & "Templates")
        If MyDirectory.GetFiles(Filename & ".SKTmp").Count = 0 Then
            Return False
        Else
            Return True
        End If
    End Function
End Class
