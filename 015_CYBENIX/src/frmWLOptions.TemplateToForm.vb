' Option Compare Text makes the string equality tests here case-insensitive. The code turns the
' template in CurrentTemplate into form state in three ways. WLTemplateToHash refills
' HshWLTemplate with the template's values, writing colours as strings through a TypeConverter
' while a fixed culture is in force. ApplyToForm shows the same values on the option labels, combo
' boxes and check boxes, then clears IsLoading. ApplyImage loads the template's background image
' into WlDemoGrid.
Option Compare Text

Imports System.Globalization
Imports System.Threading
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
Partial Public Class frmWLOptions
    Inherits System.Windows.Forms.Form

    Public Sub WLTemplateToHash()
        ' The caller's culture is saved here so the Finally block can put it back, even when a
        ' failure is swallowed.
        Dim oldCulture As CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        Try
            Dim tCultureInfo As New CultureInfo("en-US", False)
            ' Changes are made to a clone, so the culture object built on the line before stays
            ' unchanged.
            Dim MyTemp As CultureInfo = CType(tCultureInfo.Clone(), CultureInfo)
            MyTemp.DateTimeFormat.AMDesignator = "a.m."
            MyTemp.DateTimeFormat.DateSeparator = "/"
            MyTemp.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
            MyTemp.NumberFormat.CurrencySymbol = "$"
            MyTemp.NumberFormat.NumberDecimalDigits = 4
            ' The colour converter formats with the current culture, so fixing it first keeps the
            ' colour strings in one format. The caller's culture is put back on return.
            System.Threading.Thread.CurrentThread.CurrentCulture = MyTemp
            ' Clearing first lets repeated calls add the same keys again. Without it, the first
            ' Add of an existing key would fail, and the empty Catch would skip every later entry.
            HshWLTemplate.Clear()
            Dim MyColor As System.Drawing.Color = Color.Aquamarine
            ' Aquamarine only selects the Color type. The converter returned handles any Color
            ' value.
            Dim MyConverter As System.ComponentModel.TypeConverter = System.ComponentModel.TypeDescriptor.GetConverter(MyColor)
            Dim ColorAsString As String = MyConverter.ConvertToString(Color.GreenYellow)

            With CurrentTemplate

                ' The key names are fixed strings, so any code that reads HshWLTemplate must use
                ' the same spelling.
                HshWLTemplate.Add("TemplateName", .PTemplateName)
                HshWLTemplate.Add("RowBackground", MyConverter.ConvertToString(.PRowBackground))
                HshWLTemplate.Add("RowForeColor", MyConverter.ConvertToString(.PRowForeColor))
                HshWLTemplate.Add("RowAlternativeBackground", MyConverter.ConvertToString(.PRowAlternativeBackground))
                HshWLTemplate.Add("BlinkingUpBackColor", MyConverter.ConvertToString(.PBlinkingUpBackColor))
                HshWLTemplate.Add("BlinkingDownBackColor", MyConverter.ConvertToString(.PBlinkingDownBackColor))
                HshWLTemplate.Add("BlinkingUpForeColor", MyConverter.ConvertToString(.PBlinkingUpForeColor))
                HshWLTemplate.Add("BlinkingDownForeColor", MyConverter.ConvertToString(.PBlinkingDownForeColor))
                HshWLTemplate.Add("RowNoChangeForeColor", MyConverter.ConvertToString(.PRowNoChangeForeColor))
                HshWLTemplate.Add("BidBackColor", MyConverter.ConvertToString(.PBidBackColor))
                HshWLTemplate.Add("BidVolBackColor", MyConverter.ConvertToString(.PBidVolBackColor))
                HshWLTemplate.Add("AskBackColor", MyConverter.ConvertToString(.PAskBackColor))
                HshWLTemplate.Add("AskVolBackColor", MyConverter.ConvertToString(.PAskVolBackColor))
                HshWLTemplate.Add("HighLowBackColor", MyConverter.ConvertToString(.PHighLowBackColor))
                HshWLTemplate.Add("AreaBehindGrid", MyConverter.ConvertToString(.AreaBehindGrid))
                HshWLTemplate.Add("AreaBehindGrid2", MyConverter.ConvertToString(.AreaBehindGrid2))
                HshWLTemplate.Add("WLFontName", .PWLFontName.ToString)
                HshWLTemplate.Add("WLFontSize", .PWLFontSize.ToString)

                ' IsBidAsk and IsSwitchBlinkingBackColor are stored as the raw template values.
                ' Most of the other entries are stored as strings.
                HshWLTemplate.Add("IsBidAsk", .IsBidAskHaveDiffrentColor)
                HshWLTemplate.Add("BorderStyle", .BorderStyle.ToString)

                HshWLTemplate.Add("SystemStyle", .SystemStyle.ToString)

                HshWLTemplate.Add("ImageName", .ImageName.ToString)
                HshWLTemplate.Add("MenuTheme", .MenuTheme.ToString)
                HshWLTemplate.Add("ValueBackColor", MyConverter.ConvertToString(.PValueBackColor))
                HshWLTemplate.Add("VolumeBackColor", MyConverter.ConvertToString(.PVolumeBackColor))
                HshWLTemplate.Add("IsSwitchBlinkingBackColor", .IsSwitchBlinkingModeON)
            End With
        Catch ex As Exception

        Finally
            ' If any Add or conversion fails, the hash keeps only the entries added before the
            ' failure. The thread culture still reverts here.
            System.Threading.Thread.CurrentThread.CurrentCulture = oldCulture
        End Try
    End Sub

    Private Sub frmWLOptions_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' IsShown only becomes True once the form has actually been displayed.
        IsShown = True
    End Sub

    ''' <summary>
    ''' Apply The Selected Template To the form
    ''' </summary>
    Public Sub ApplyToForm()

        Try
            With CurrentTemplate
                ' Each label works as a swatch. Even the fore-colour settings are shown as the
                ' label's back colour.
                lblRowBackground.Appearance.BackColor = .PRowBackground
                lblRowForeColor.Appearance.BackColor = .PRowForeColor
                lblRowAlternativeBackground.Appearance.BackColor = .PRowAlternativeBackground

                lblRowNoChangeForeColor.Appearance.BackColor = .PRowNoChangeForeColor

                lblBlinkingUpBackColor.Appearance.BackColor = .PBlinkingUpBackColor
                lblBlinkingDownBackColor.Appearance.BackColor = .PBlinkingDownBackColor
                lblBlinkingUpForeColor.Appearance.BackColor = .PBlinkingUpForeColor
                lblBlinkingDownForeColor.Appearance.BackColor = .PBlinkingDownForeColor

                lblBidBackColor.Appearance.BackColor = .PBidBackColor
                lblBidVolBackColor.Appearance.BackColor = .PBidVolBackColor
                lblAskBackColor.Appearance.BackColor = .PAskBackColor
                lblAskVolBackColor.Appearance.BackColor = .PAskVolBackColor
                lblHighLowBackColor.Appearance.BackColor = .PHighLowBackColor

                lblAreaBehindGrid.Appearance.BackColor = .AreaBehindGrid
                lblAreaBehindGrid2.Appearance.BackColor = .AreaBehindGrid2


                UltraLabel1.Appearance.BackColor = .PValueBackColor
                UltraLabel2.Appearance.BackColor = .PVolumeBackColor

                ComboBox1.Text = .PTemplateName
                ComboBox2.Text = .PWLFontName 'Font Name
                ' Val reads the leading number in the size text, so "10.5" shows as 10.5.
                ComboBox3.Text = Val(.PWLFontSize) 'Font Size

                ' The loop finds the first style name whose mapped value equals the template's
                ' BorderStyle, compared as numbers through Val. If nothing matches, ComboBox4
                ' keeps its previous text.
                For Each strKey As String In Master.WLTemplatesStyles.Keys
                    If Val(Master.WLTemplatesStyles(strKey)) = Val(.BorderStyle) Then
                        ComboBox4.Text = strKey
                        Exit For
                    End If
                Next

                coStyleLibraryFiles.Text = .SystemStyle

                CboMenuTheam.Text = .MenuTheme

                ' ".jpg" is removed so the box shows the bare image name. ApplyImage strips the
                ' name the same way before its lookup.
                ComboBox6.Text = .ImageName.Replace(".jpg", "") ' Background Image

                'select check boxes
                CheckBox1.Checked = .IsBidAskHaveDiffrentColor
                ' The handler is called directly because setting Checked in code does not raise
                ' Click. The Nothing arguments mean the handler must not depend on its sender.
                CheckBox1_Click(Nothing, Nothing)
                ChkSwitchBlinking.Checked = .IsSwitchBlinkingModeON
                ' The direct call runs the handler even when Checked did not change and so raised
                ' no CheckedChanged event.
                ChkSwitchBlinking_CheckedChanged(Nothing, Nothing)
            End With
        Catch ex As Exception

        Finally
            ' IsLoading is cleared in Finally, so change tracking resumes even when applying the
            ' template fails part way.
            IsLoading = False 'set the flag to False in order to catch any further changes
        End Try
    End Sub

    Public Sub GetNewTemplates()

        Master.CallGetNewSavedTemplates()
    End Sub
    Public Sub ApplyImage()

        Dim appearance As AppearanceBase
        Dim ImageName As String
        Try
            appearance = WlDemoGrid.DisplayLayout.Appearance
            ' The folder and file name are joined directly, so SetFolder must already end with a
            ' path separator.
            ImageName = Master.SetFolder & CurrentTemplate.ImageName
            ' The grid's current image is kept so it can be disposed after the replacement is set.
            Dim oldImage As System.Drawing.Image = appearance.ImageBackground

            ' The image loads only when the name without ".jpg" is listed in WLImageNames and is
            ' not "No Image". Any other name clears the background.
            If (Master.WLImageNames.Contains(CurrentTemplate.ImageName.Replace(".jpg", "")) And CurrentTemplate.ImageName.Replace(".jpg", "") <> "No Image") Then
                'Image Direct Background Setting 

                appearance.ImageBackground = System.Drawing.Image.FromFile(ImageName)
                ' The Tag records which template file the image came from.
                appearance.ImageBackground.Tag = CurrentTemplate.ImageName
                appearance.ImageBackgroundStyle = ImageBackgroundStyle.Stretched
            Else
                appearance.ImageBackground = Nothing
            End If
            ' The old image is disposed only after the swap, so the grid never holds a disposed
            ' image. If FromFile fails, control jumps to the Catch and the old image stays in use.
            If oldImage IsNot Nothing Then oldImage.Dispose()
        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
