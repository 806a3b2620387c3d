' Handles the options form's template save, save-as and preview buttons, and the colour pickers
' that restyle the form's preview chart. Each colour label opens ClrDlg, copies the chosen
' System.Drawing colour channel by channel into a WPF Media colour, and then either stores it in
' form fields or applies it to _stockChartX. SaveTempTemplate captures chart colours, flags and
' per-panel height fractions in a Hashtable, writes them as XML with ChartMaster.TemplateToXML,
' and serializes the chart next to that XML. Button4 then reads the XML back, builds a ChTemplate
' from it, and applies both to the calling form's chart. Most handlers use empty Catch blocks, so
' an exception silently ends the handler at that step.
Imports Microsoft.Win32
Imports ModulusFE.LineStudies
Imports ModulusFE.Controls
Imports System.Xml
Imports ModulusFE.GraphicObjects
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Security.AccessControl

Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the current template, then has the calling form reload its template list so the saved
    ''' one shows up there.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Me.SaveFile()

        caller.RefreshTemplates()
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            ' SaveFileas returns "-1" when no name was chosen; any other value is the template
            ' name without its extension.
            Dim newname As String = SaveFileas()
            If newname = "-1" Then Exit Sub

            caller.RefreshTemplates()
            ' Both combo boxes are refilled in the same loop, so a given index names the same
            ' template in each: ComboBox1 holds the display name and ComboBox2 holds the full
            ' path.
            ComboBox1.Items.Clear()
            ComboBox2.Items.Clear()

            Dim templatesFolder As IO.DirectoryInfo = New IO.DirectoryInfo(ChartMaster.SetFolder & "Templates")
            Dim tempFiles() As IO.FileInfo = templatesFolder.GetFiles("*.SKTmp")
            Dim selid As Integer = 0
            Dim tmpcnt As Integer = 0
            For Each tf As IO.FileInfo In tempFiles
                ' The newly saved name is selected. If it is not found, selid stays 0 and the
                ' first template is selected. With no files at all, setting SelectedIndex to 0
                ' throws and the empty Catch ends the handler.
                If tf.Name.Replace(".SKTmp", "") = newname Then selid = tmpcnt
                ComboBox1.Items.Add(tf.Name.Replace(".SKTmp", ""))
                ComboBox2.Items.Add(tf.FullName)
                tmpcnt += 1
            Next
            ComboBox1.SelectedIndex = selid
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' CheckedChanged fires on the button being cleared as well as on the one being set. Reacting
    ''' only when Checked is true makes ChangeStyle run once per switch. The three buttons map to
    ''' style codes 2, 1 and 3.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked Then
            ChangeStyle(2)
        End If
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton3.Checked Then
            ChangeStyle(1)
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked Then
            ChangeStyle(3)
        End If
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub lblPriceLineColor_Click(sender As Object, e As EventArgs) Handles lblPriceLineColor.Click

        Try
            Dim dlk As New ClrDlg()
            dlk.SenderLable = CType(sender, Infragistics.Win.Misc.UltraLabel)
            ' ShowDialog receives the label's current colour and returns the chosen one. The
            ' handler reaches the label through late binding on sender, so it works for any
            ' UltraLabel wired to it.
            sender.Appearance.BackColor = dlk.ShowDialog(sender.Appearance.BackColor)


            ' The chart uses WPF Media colours while the label uses System.Drawing. The A, R, G
            ' and B bytes are therefore copied one by one.
            Dim col As New System.Windows.Media.Color
            col.A = sender.Appearance.BackColor.A
            col.R = sender.Appearance.BackColor.R
            col.G = sender.Appearance.BackColor.G
            col.B = sender.Appearance.BackColor.B
            sender.Appearance.BackColor = System.Drawing.Color.FromArgb(col.A, col.R, col.G, col.B)
            pricLineColor = col
        Catch ex As Exception

        End Try
    End Sub


    Private Sub lblHorizantal_Click(sender As Object, e As EventArgs) Handles lblHorizantal.Click

        Try
            Dim dlk As New ClrDlg()
            dlk.SenderLable = CType(sender, Infragistics.Win.Misc.UltraLabel)
            sender.Appearance.BackColor = dlk.ShowDialog(sender.Appearance.BackColor)
            Dim col As New System.Windows.Media.Color
            col.A = sender.Appearance.BackColor.A
            col.R = sender.Appearance.BackColor.R
            col.G = sender.Appearance.BackColor.G
            col.B = sender.Appearance.BackColor.B
            sender.Appearance.BackColor = System.Drawing.Color.FromArgb(col.A, col.R, col.G, col.B)
            ' The chosen colour goes to three places: the two line-colour fields and the current
            ' template's LineStudyColor brush. SaveTempTemplate later reads LineStudyColor back
            ' into lineCol.
            lblHorizantal.Appearance.BackColor = System.Drawing.Color.FromArgb(col.A, col.R, col.G, col.B)
            lineCol = col
            HricLineColor = col
            Me.currntTempalte.LineStudyColor = New Windows.Media.SolidColorBrush(col)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' This handler has no Try, so an exception here propagates to the caller. It requires at least
    ''' two panels and panels holding the Symbol &amp; ".Close" and Symbol &amp; ".volume" series.
    ''' </summary>
    Private Sub UltraLabel1_Click_1(sender As Object, e As EventArgs) Handles lblBkcolor2.Click
        Dim dlk As New ClrDlg()
        dlk.SenderLable = CType(sender, Infragistics.Win.Misc.UltraLabel)
        lblBkcolor2.Appearance.BackColor = dlk.ShowDialog(lblBkcolor2.Appearance.BackColor)


        Dim col As New System.Windows.Media.Color
        col.A = lblBkcolor2.Appearance.BackColor.A
        col.R = lblBkcolor2.Appearance.BackColor.R
        col.G = lblBkcolor2.Appearance.BackColor.G
        col.B = lblBkcolor2.Appearance.BackColor.B

        ' An all-zero Bkcolor1 means no first colour has been set yet. It is then given the same
        ' colour, so the gradient becomes a single solid colour until Bkcolor1 is changed.
        If Bkcolor1.A = 0 And Bkcolor1.B = 0 And Bkcolor1.R = 0 And Bkcolor1.G = 0 Then
            Bkcolor1 = col
        End If
        Bkcolor2 = col
        ' The angle argument is 90 degrees, so the gradient runs vertically from Bkcolor1 to
        ' Bkcolor2.
        BkGradiantColor = New Windows.Media.LinearGradientBrush(Bkcolor1, Bkcolor2, 90)

        _stockChartX.Background = BkGradiantColor
        _stockChartX.GetPanelByIndex(0).Background = _stockChartX.Background
        _stockChartX.GetPanelByIndex(1).Background = _stockChartX.Background


        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Close").Background = _stockChartX.Background
        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Close").YAxesBackground = _stockChartX.Background

        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").Background = _stockChartX.Background
        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").YAxesBackground = _stockChartX.Background
        _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".volume").StrokeColor = col

        ' Every panel's Y-axis strip gets the same brush, including panels beyond the two set
        ' explicitly above.
        For i As Integer = 0 To _stockChartX.PanelsCount - 1
            _stockChartX.GetPanelByIndex(i).YAxesBackground = _stockChartX.Background

        Next
        Try
            Dim R1 As Byte = 255 - col.R
            Dim G1 As Byte = 255 - col.G
            Dim B1 As Byte = 255 - col.B
        Catch ex As Exception

        End Try
        _stockChartX.Update(True)
        _stockChartX.UpdateLayout()

        ' DoEvents lets the WinForms message loop repaint the hosted chart before the handler
        ' returns.
        Application.DoEvents()
    End Sub

    Private Sub _stockChartX_KeyDown(sender As Object, e As Windows.Input.KeyEventArgs) Handles _stockChartX.KeyDown
        Try
            If e.Key = Windows.Input.Key.Delete Then
                ' GlineStudy is the line study most recently left-clicked on the chart, recorded
                ' by the LineStudyLeftClick handler.
                If GlineStudy IsNot Nothing Then
                    _stockChartX.RemoveObject(GlineStudy)
                End If

                ' Removes the first selected object as a series. With nothing selected, the index
                ' throws and the inner Catch ignores it, so the chart is still updated.
                Try
                    _stockChartX.RemoveSeries(CType(_stockChartX.SelectedObjectsCollection, List(Of Object))(0))
                Catch
                End Try

                UpdateIt()
            End If
        Catch

        End Try

    End Sub

    Private Sub _stockChartX_LineStudyLeftClick(sender As Object, e As ModulusFE.StockChartX.LineStudyMouseEventArgs) Handles _stockChartX.LineStudyLeftClick
        ' Records the clicked line study so the Delete key handler knows which one to remove.
        GlineStudy = e.LineStudy
    End Sub

    Private Sub _stockChartX_ToolTipOpening(sender As Object, e As Windows.Controls.ToolTipEventArgs) Handles _stockChartX.ToolTipOpening

    End Sub

    ''' <summary>
    ''' These dlk handlers are bound to the form-level dlk field. The local ClrDlg variables named
    ''' dlk in the click handlers shadow that field and do not raise these events.
    ''' </summary>
    Private Sub dlk_Activated(sender As Object, e As EventArgs) Handles dlk.Activated

    End Sub

    Private Sub dlk_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dlk.Closing

    End Sub

    Private Sub dlk_OnOK(sender As Object, e As EventArgs) Handles dlk.OnOK
        MsgBox(dlk.Resources.Keys.Count)
    End Sub

    Private Sub dlk_TextInput(sender As Object, e As Windows.Input.TextCompositionEventArgs) Handles dlk.TextInput
        MsgBox(e.ControlText)
    End Sub

    Private Sub lblTitle_Click(sender As Object, e As EventArgs) Handles lblTitle.Click
        Try
            Dim dlk As New ClrDlg()
            dlk.SenderLable = CType(sender, Infragistics.Win.Misc.UltraLabel)
            sender.Appearance.BackColor = dlk.ShowDialog(lblTitle.Appearance.BackColor)
            Dim col As New System.Windows.Media.Color
            col.A = sender.Appearance.BackColor.A
            col.R = sender.Appearance.BackColor.R
            col.G = sender.Appearance.BackColor.G
            col.B = sender.Appearance.BackColor.B

            ' The series are looked up by the fixed names "Test.close" and "Test.volume", not by
            ' the chart's Symbol. If either lookup or assignment throws, Update is skipped.
            _stockChartX.GetSeriesByName("Test.close").StrokeColor = col
            _stockChartX.GetSeriesByName("Test.volume").StrokeColor = col


            _stockChartX.Update(True)
        Catch ex As Exception

        End Try

    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' SaveTempTemplate returns Nothing when any step inside it throws, and the preview is then
        ' abandoned.
        Dim TmpName As String = SaveTempTemplate()
        If TmpName Is Nothing Then Exit Sub

        ' Inside this With block, the members with a leading dot belong to caller. The preview is
        ' therefore applied to the calling form's chart, not to this form's own chart.
        With caller
            .ShowLoading()
            Dim stmplFile As String = tempFile
            Dim sr As New System.IO.StreamReader(stmplFile)
            Dim xml As String
            Try
                xml = sr.ReadToEnd()
            Finally
                sr.Close()
            End Try
            ' hs here is the form-level field, not the local Hashtable built in SaveTempTemplate.
            ' It is filled from the XML file whose path SaveTempTemplate stored in tempFile.
            hs = (ChartMaster.XMLtoHashTable(xml))
            Dim ct As ChTemplate = XmlToTemplate(hs)
            ' XmlToTemplate is called twice, so ct and currntTempalte are built separately from
            ' the same hashtable.
            currntTempalte = XmlToTemplate(hs)
            .implementMyTemplate(ct, TmpName & ".Scg", False)
            ' This path must match the ".SKTmp.Scg.ex" file that SaveTempTemplate writes for the
            ' same name, or the load fails.
            ._stockChartX.LoadFile(ChartMaster.SetFolder & "Templates\" & TmpName & ".SKTmp" & ".Scg" & ".ex", ModulusFE.StockChartX.SerializationTypeEnum.Binary)

            .paintLineStudyByCode()
            .HideLoading()
        End With

    End Sub

    Public Function SaveTempTemplate() As String
        Try
            ' Ensures a grid colour exists before it is recorded, defaulting to white.
            If _stockChartX.GridStroke Is Nothing Then
                _stockChartX.GridStroke = Windows.Media.Brushes.White
            End If
            Dim MainPanel As ModulusFE.ChartPanel = _stockChartX.GetPanelByIndex(0)
            Dim hs As New Hashtable
            hs.Clear()


            Try
                ' If the current template or its brush is missing, the exception is ignored and
                ' lineCol keeps its previous value.
                lineCol = currntTempalte.LineStudyColor.Color
            Catch ex As Exception

            End Try

            ' Colours are stored as their ToString text, while grid, visibility, 3D and POS flags,
            ' the price style and the panel count are stored as their raw values.
            hs.Add("BackGround", Bkcolor1.ToString)
            hs.Add("BackGround2", Bkcolor2.ToString)
            hs.Add("TitleTextColor", _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".Close").StrokeColor.ToString)
            If _stockChartX.GridStroke Is Nothing Then

                hs.Add("GridColor", _stockChartX.FontForeground.ToString)
            Else
                hs.Add("GridColor", _stockChartX.GridStroke.ToString)
            End If

            hs.Add("UPColor", _stockChartX.UpColor.ToString)
            hs.Add("DownColor", _stockChartX.DownColor.ToString)

            hs.Add("GridX", _stockChartX.XGrid)
            hs.Add("GridY", _stockChartX.YGrid)
            hs.Add("CandelOutLineColor", _stockChartX.CandleDownOutlineColor.ToString)
            hs.Add("TextColor", _stockChartX.FontForeground.ToString)
            hs.Add("LineColor", lineCol.ToString)
            hs.Add("PLineColor", currntTempalte.PlineColor.ToString)
            hs.Add("VolVisable", _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").Visible)
            hs.Add("ThreeD", _stockChartX.ThreeDStyle)
            hs.Add("TitleBarColor", MainPanel.TitleBarBackground.ToString)
            hs.Add("PriceStyle", myStyle)
            hs.Add("ShowPOS", chkPos.Checked)
            hs.Add("PanelCount", _stockChartX.PanelsCount)
            Dim TotalHeight As Double = 0
            Dim KK As Integer
            Try

                ' TotalHeight is the sum of every panel's PaintableHeight, used below to turn each
                ' panel's height into a share of the whole.
                For KK = 0 To _stockChartX.PanelsCount - 1
                    TotalHeight = TotalHeight + _stockChartX.GetPanelByIndex(KK).PaintableHeight
                Next

                Dim Ind As Integer

                Try
                    For Ind = 0 To _stockChartX.PanelsCount - 1

                        ' The key is taken from the panel title: the text after the first ">", cut
                        ' at the first "=", with the symbol removed and then trimmed. For example,
                        ' with Symbol "ABC", a title "x>ABCRSI=14" gives the key "RSI".
                        Dim sss = _stockChartX.GetPanelByIndex(Ind).Title.Split(">")(1).Split("=")
                        sss(0) = sss(0).Replace(_stockChartX.Symbol, "")
                        ' The value is the panel's rounded height divided by TotalHeight; heights
                        ' of 300 and 100 give 0.75 and 0.25. A title without ">" or a repeated key
                        ' makes Split or Hashtable.Add throw, which ends the loop and leaves the
                        ' remaining panels unrecorded.
                        hs.Add(Trim(sss(0)), CInt(_stockChartX.GetPanelByIndex(Ind).PaintableHeight) / TotalHeight)
                    Next

                Catch EX As Exception

                End Try
            Catch ex As Exception

            End Try


10:
            Dim fsSave As New FileSaveDG()
            Dim MyName As String = MyFile & ".TMP"
            ' tempFile is set here so that Button4 can read back the XML written under this name.
            tempFile = ChartMaster.SetFolder & "Templates\" & MyName
            ChartMaster.TemplateToXML(hs, MyName)
            Try

                ' Any previous chart file is deleted first; the error raised when no such file
                ' exists is ignored.
                Kill(ChartMaster.SetFolder & "Templates\" & MyName & ".Scg")
            Catch ex As Exception

            End Try
            _stockChartX.SaveFile(ChartMaster.SetFolder & "Templates\" & MyName & ".Scg")
            ' A second copy is saved under the ".SKTmp.Scg.ex" name, which Button4 loads with
            ' binary serialization.
            _stockChartX.SaveFile(ChartMaster.SetFolder & "Templates\" & MyName & ".SKTmp" & ".Scg" & ".ex")
            Return MyName
        Catch ex As Exception

        End Try
    End Function

    Private Sub lblindicator1_Click(sender As Object, e As EventArgs) Handles lblindicator1.Click
        Try
            Dim dlk As New ClrDlg()
            dlk.SenderLable = CType(sender, Infragistics.Win.Misc.UltraLabel)
            lblindicator1.Appearance.BackColor = dlk.ShowDialog(lblindicator1.Appearance.BackColor)

            Dim col As New System.Windows.Media.Color
            col.A = lblindicator1.Appearance.BackColor.A
            col.R = lblindicator1.Appearance.BackColor.R
            col.G = lblindicator1.Appearance.BackColor.G
            col.B = lblindicator1.Appearance.BackColor.B
            lblindicator1.Appearance.BackColor = System.Drawing.Color.FromArgb(col.A, col.R, col.G, col.B)

            ' Both indicator labels recolour every indicator series. Whichever label was picked
            ' last sets the colour of all of them.
            For Each ser As ModulusFE.Series In _stockChartX.IndicatorsCollection
                ser.StrokeColor = col
            Next
        Catch ex As Exception

        End Try

    End Sub

    Private Sub lblindicator2_Click(sender As Object, e As EventArgs) Handles lblindicator2.Click
        Try
            Dim dlk As New ClrDlg()
            dlk.SenderLable = CType(sender, Infragistics.Win.Misc.UltraLabel)
            lblindicator2.Appearance.BackColor = dlk.ShowDialog(lblindicator2.Appearance.BackColor)

            Dim col As New System.Windows.Media.Color
            col.A = lblindicator2.Appearance.BackColor.A
            col.R = lblindicator2.Appearance.BackColor.R
            col.G = lblindicator2.Appearance.BackColor.G
            col.B = lblindicator2.Appearance.BackColor.B
            lblindicator2.Appearance.BackColor = System.Drawing.Color.FromArgb(col.A, col.R, col.G, col.B)

            ' Has the same effect as lblindicator1: every indicator series takes the colour chosen
            ' here.
            For Each ser As ModulusFE.Series In _stockChartX.IndicatorsCollection
                ser.StrokeColor = col
            Next
        Catch ex As Exception

        End Try

    End Sub
End Class
