' Applies a saved watchlist template (fonts, colours, background image, bid/ask cell colours and
' the CMAP progress bar look) to the WlGrid of this control. A menu click goes to
' WLTemplateHandler, which decompresses the chosen template file, parses its XML into a hashtable
' and turns it into WLtemplateDefault. It saves the choice and style to settings, then passes the
' name on through CallRefilctTemplateToAllWL. ReflictTemplate updates the menu marker and queues
' implementWLTemplate on the UI thread, and that method reads the shared WLtemplateDefault field
' when it runs. AppliedTemplate records the last template fully applied, so choosing it again does
' nothing; Option Compare Text makes those name checks case-insensitive.
Option Compare Text
Option Explicit On
Imports System.Data.SqlClient
Imports System.IO
Imports MeldeTo.ServerMessageDefs
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports log4net
Imports MeldeTo


Namespace CYBENIX
Partial Public Class LineWatchlist
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The sender is late-bound as Object, so Text, Tag and Image are resolved at run time. Tag
    ''' must hold the path of the compressed template file.
    ''' </summary>
    Public Sub WLTemplateHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            ' Clicking the template already in force returns at once, before any menu, settings or
            ' file work.
            If AppliedTemplate = sender.text Then
                Exit Sub

            End If
            Dim WLT As New Hashtable
            ' Every entry's marker is cleared so that only the clicked one gets the selected image
            ' below.
            For k = 0 To TemplatesToolStripMenuItem.DropDownItems.Count - 1
                TemplatesToolStripMenuItem.DropDownItems(k).Image = Nothing
            Next


            sender.Image = My.Resources.selected
            Dim WLTmp As FileInfo = New FileInfo(sender.tag)
            ' SaveSetting writes to the per-user VB settings store, with the template name keyed
            ' by the user ID under section WLDefault.
            SaveSetting("NORVAREL", "WLDefault", tmpUserID.ToString, sender.text)
            WLUserTemplate = sender.text
            ' WLDecompress must leave a .WLT file beside the source before the read below.
            WLDecompress(WLTmp)

            ' The last four characters of the path are swapped for ".WLT", so a three-letter
            ' extension is assumed; for example C:\T\Blue.dat becomes C:\T\Blue.WLT.
            Dim srTemplate As New System.IO.StreamReader(WLTmp.FullName.Remove(WLTmp.FullName.Length - 4, 4) + ".WLT")
            Dim strToTemplate As String = srTemplate.ReadToEnd()
            srTemplate.Close()
            WLT = XMLtoHashTable(strToTemplate)
            ' HashToWLTemplate's result replaces the shared WLtemplateDefault that the other two
            ' methods read.
            WLtemplateDefault = HashToWLTemplate(WLT)

            UserStyle = WLtemplateDefault.SystemStyle
            SaveSetting("NORVAREL", "SystemStyle", "Style2", UserStyle)

            ' The window style is applied before the template goes out to the watchlists.
            CallReflictWindowStyle(WLtemplateDefault.SystemStyle)
            CallRefilctTemplateToAllWL(WLUserTemplate)

        Catch ex As Exception
            ' Any failure (missing file, bad XML, bad sender) falls back to the default template.
            ' By then the menu marker, saved setting and WLUserTemplate may already have changed.
            CreateWLDefaultTemplate()
        End Try

    End Sub

    ''' <summary>
    ''' Marks the menu entry whose text equals WLtemplateDefault.PTemplateName and clears the rest.
    ''' The type check skips separators and other non-menu items.
    ''' </summary>
    Public Sub ReflictTemplate(ByVal TemplateName As String)
        Try
            RestAfterColoring(True)
            For Each MNUITEM As ToolStripItem In TemplatesToolStripMenuItem.DropDownItems
                If TypeOf MNUITEM Is ToolStripMenuItem Then
                    If MNUITEM.Text = WLtemplateDefault.PTemplateName Then
                        MNUITEM.Image = My.Resources.selected
                    Else
                        MNUITEM.Image = Nothing
                    End If
                End If
            Next
            ClearWLTFiles()

            StyleIsSet = False

            ' VB's relaxed delegates let the parameterless implementWLTemplate bind to Action(Of
            ' WLTemplates), so the passed argument is dropped. BeginInvoke queues the call on the
            ' control's thread and returns at once.
            Dim callSub As New Action(Of WLTemplates)(AddressOf implementWLTemplate)
            BeginInvoke(callSub, WLtemplateDefault)

        Catch ex As Exception
        End Try
    End Sub
    Sub implementWLTemplate()
        Try

            ' The blinking flag is copied before the guard, so it updates even when the template
            ' is already applied.
            IsSwitchBlinkingModeON = WLTemplateDefault.IsSwitchBlinkingModeON


            ' AppliedTemplate is set only near the end, after styling succeeds. An exception part
            ' way through leaves it unchanged, so a later call tries again.
            If AppliedTemplate = WLtemplateDefault.PTemplateName Then
                Exit Sub
            End If

            Dim i As Integer
            Try
                ' The style file is looked up in StyleLibraries under the startup folder. If
                ' loading fails, the error is ignored and grid styling goes on.
                Dim styleFile As New System.IO.FileInfo(Application.StartupPath & "\StyleLibraries\" & WLtemplateDefault.SystemStyle)
                ChangeCybenixStyle(styleFile)
            Catch ex As Exception

            End Try

            ' App styling is turned off so that the explicit appearances below take effect.
            WlGrid.UseAppStyling = False
            WlGrid.DisplayLayout.Bands(0).Override.RowAppearance.FontData.Name = WLtemplateDefault.PWLFontName
            WlGrid.DisplayLayout.Bands(0).Override.RowAppearance.FontData.SizeInPoints = WLtemplateDefault.PWLFontSize
            WlGrid.DisplayLayout.Bands(0).Override.RowAppearance.ForeColor = WLtemplateDefault.PRowForeColor
            WlGrid.DisplayLayout.Bands(0).Override.RowAppearance.BackColor = WLtemplateDefault.PRowBackground
            WlGrid.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor = WLtemplateDefault.PRowAlternativeBackground
            WlGrid.DisplayLayout.Bands(0).Override.HeaderAppearance.FontData.SizeInPoints = WLtemplateDefault.PWLFontSize
            ' BackColor and BackColor2 give the area behind the grid its two colours.
            WlGrid.DisplayLayout.Appearance.BackColor = WLtemplateDefault.AreaBehindGrid
            WlGrid.DisplayLayout.Appearance.BackColor2 = WLtemplateDefault.AreaBehindGrid2





            ' Headers reuse the row colours. Both header back colours are the same, so they show a
            ' flat fill.
            WlGrid.DisplayLayout.Bands(0).Override.HeaderAppearance.ForeColor = WLtemplateDefault.PRowForeColor
            WlGrid.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor = WLtemplateDefault.PRowBackground
            WlGrid.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor2 = WLtemplateDefault.PRowBackground

            Try


                With Me.WlGrid.DisplayLayout.Appearance

                    ' SetFolder is joined by plain concatenation, so it must end with a path
                    ' separator.
                    Dim sImageName As String = SetFolder & WLtemplateDefault.ImageName
                    Dim oldImage As Image = .ImageBackground
                    ' The image is loaded only when the name without ".jpg" is in WLImageNames and
                    ' is not "No Image". For example, "Sky.jpg" is checked as "Sky". Otherwise the
                    ' background is cleared.
                    If WLImageNames.Contains(WLtemplateDefault.ImageName.Replace(".jpg", "")) And WLtemplateDefault.ImageName.Replace(".jpg", "") <> "No Image" Then
                        .ImageBackground = Image.FromFile(sImageName)

                        .ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched

                    Else
                        .ImageBackground = Nothing
                    End If
                    ' The old image is disposed only once it is no longer the background, which
                    ' releases the file that Image.FromFile keeps locked.
                    If oldImage IsNot Nothing AndAlso oldImage IsNot .ImageBackground Then
                        oldImage.Dispose()
                    End If

                End With
            Catch ex As Exception

            End Try

            WlGrid.DisplayLayout.Override.GroupByRowAppearance.ForeColor = WLtemplateDefault.PRowForeColor
            ' In grouped mode the top-level rows are group-by rows, so the data rows come from
            ' GetAllNonGroupByRows.
            If IsGroup Then

                Dim CorrectRows As UltraGridRow() = WlGrid.Rows.GetAllNonGroupByRows

                If WLtemplateDefault.IsBidAskHaveDiffrentColor Then

                    For Each A As UltraGridRow In CorrectRows

                        ' Cells are set by index: 7 and 9 get the bid and ask colours, and 8 and
                        ' 10 get the bid and ask volume colours.
                        A.Cells(7).Appearance.BackColor = WLtemplateDefault.PBidBackColor
                        A.Cells(9).Appearance.BackColor = WLtemplateDefault.PAskBackColor
                        A.Cells(8).Appearance.BackColor = WLtemplateDefault.PBidVolBackColor
                        A.Cells(10).Appearance.BackColor = WLtemplateDefault.PAskVolBackColor

                        A.Cells("CMAP").Appearance.ForeColor = Color.White

                        ' Columns 14 and 15 may be absent. An error on 14 also skips 15 for that
                        ' row, but the loop continues.
                        Try
                            A.Cells(14).Appearance.BackColor = WLtemplateDefault.PValueBackColor
                            A.Cells(15).Appearance.BackColor = WLtemplateDefault.PVolumeBackColor
                        Catch ex As Exception

                        End Try

                    Next
                Else

                    For Each A As UltraGridRow In CorrectRows
                        ' Reset removes cell-level appearance so that the row appearance shows
                        ' through.
                        A.Cells(7).Appearance.Reset()
                        A.Cells(9).Appearance.Reset()
                        A.Cells(8).Appearance.Reset()
                        A.Cells(10).Appearance.Reset()

                        Try
                            A.Cells(14).Appearance.Reset()
                            A.Cells(15).Appearance.Reset()
                        Catch ex As Exception

                        End Try
                    Next

                End If

                ' Column font sizes are set apart from the row font. Column 18 has its own try, so
                ' its absence does not stop the rest.
                WlGrid.DisplayLayout.Bands(0).Columns(1).CellAppearance.FontData.SizeInPoints = WLtemplateDefault.PWLFontSize
                WlGrid.DisplayLayout.Bands(0).Columns(2).CellAppearance.FontData.SizeInPoints = WLtemplateDefault.PWLFontSize
                WlGrid.DisplayLayout.Bands(0).Columns(11).CellAppearance.FontData.SizeInPoints = WLtemplateDefault.PWLFontSize
                WlGrid.DisplayLayout.Bands(0).Columns(16).CellAppearance.FontData.SizeInPoints = WLtemplateDefault.PWLFontSize

                Try
                    WlGrid.DisplayLayout.Bands(0).Columns(18).CellAppearance.FontData.SizeInPoints = WLtemplateDefault.PWLFontSize
                Catch ex As Exception

                End Try

            Else
                If WLtemplateDefault.IsBidAskHaveDiffrentColor Then
                    ' In ungrouped mode the top-level rows are the data rows and are walked by
                    ' index.
                    For i = 0 To (WlGrid.Rows.Count - 1)

                        WlGrid.Rows(i).Cells(7).Appearance.BackColor = WLtemplateDefault.PBidBackColor
                        WlGrid.Rows(i).Cells(9).Appearance.BackColor = WLtemplateDefault.PAskBackColor
                        WlGrid.Rows(i).Cells(8).Appearance.BackColor = WLtemplateDefault.PBidVolBackColor
                        WlGrid.Rows(i).Cells(10).Appearance.BackColor = WLtemplateDefault.PAskVolBackColor
                        WlGrid.Rows(i).Cells("CMAP").Appearance.ForeColor = Color.White
                        Try
                            WlGrid.Rows(i).Cells(14).Appearance.BackColor = WLtemplateDefault.PValueBackColor
                            WlGrid.Rows(i).Cells(15).Appearance.BackColor = WLtemplateDefault.PVolumeBackColor
                        Catch ex As Exception

                        End Try
                    Next
                Else

                    For i = 0 To (WlGrid.Rows.Count - 1)
                        WlGrid.Rows(i).Cells(7).Appearance.Reset()
                        WlGrid.Rows(i).Cells(9).Appearance.Reset()
                        WlGrid.Rows(i).Cells(8).Appearance.Reset()
                        WlGrid.Rows(i).Cells(10).Appearance.Reset()

                        Try
                            WlGrid.Rows(i).Cells(14).Appearance.Reset()
                            WlGrid.Rows(i).Cells(15).Appearance.Reset()
                        Catch ex As Exception

                        End Try
                    Next

                End If

                WlGrid.DisplayLayout.Bands(0).Columns(1).CellAppearance.FontData.SizeInPoints = WLtemplateDefault.PWLFontSize
                WlGrid.DisplayLayout.Bands(0).Columns(2).CellAppearance.FontData.SizeInPoints = WLtemplateDefault.PWLFontSize
                WlGrid.DisplayLayout.Bands(0).Columns(11).CellAppearance.FontData.SizeInPoints = WLtemplateDefault.PWLFontSize
                WlGrid.DisplayLayout.Bands(0).Columns(16).CellAppearance.FontData.SizeInPoints = WLtemplateDefault.PWLFontSize

                Try
                    WlGrid.DisplayLayout.Bands(0).Columns(18).CellAppearance.FontData.SizeInPoints = WLtemplateDefault.PWLFontSize
                Catch ex As Exception

                End Try
            End If
            Try
                WlGrid.DisplayLayout.Bands(0).Override.HeaderAppearance.FontData.SizeInPoints = WLtemplateDefault.PWLFontSize
            Catch ex As Exception

            End Try
            ' Row borders are removed, and the cell border style comes from the template.
            WlGrid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None

            WlGrid.DisplayLayout.Override.BorderStyleCell = WLtemplateDefault.BorderStyle
            WlGrid.DisplayLayout.Override.ActiveAppearancesEnabled = DefaultableBoolean.False

            ' FormatAfterImplemantWLTemplate runs before the template is recorded as applied.
            FormatAfterImplemantWLTemplate()


            AppliedTemplate = WLtemplateDefault.PTemplateName

            ' Active and selected appearances are reset and disabled so that selection does not
            ' override the template colours. Only the overlay border in the system highlight
            ' colour marks the selection.
            WlGrid.DisplayLayout.Override.ResetActiveRowAppearance()
            WlGrid.DisplayLayout.Override.ResetActiveCellAppearance()
            WlGrid.DisplayLayout.Override.ResetSelectedRowAppearance()
            WlGrid.DisplayLayout.Override.ResetSelectedCellAppearance()
            WlGrid.DisplayLayout.Override.ResetSelectedAppearancesEnabled()
            WlGrid.DisplayLayout.Override.ActiveAppearancesEnabled = DefaultableBoolean.False
            WlGrid.DisplayLayout.SelectionOverlayBorderColor = SystemColors.Highlight
            WlGrid.DisplayLayout.Override.SelectedAppearancesEnabled = DefaultableBoolean.False
            WlGrid.DisplayLayout.Override.ActiveAppearancesEnabled = DefaultableBoolean.False

            'Check Changes CMAP

            Try
                Try

                    ' The editor of each CMAP cell is cast to UltraProgressBar. A green fill on a
                    ' red background shows the filled part green and the rest red, with the text
                    ' showing the value plus a percent sign.
                    If IsGroup Then

                        Dim CorrectRows As UltraGridRow() = WlGrid.Rows.GetAllNonGroupByRows
                        For Each A As UltraGridRow In CorrectRows

                            Dim CMAPROGRESS As UltraWinProgressBar.UltraProgressBar = A.Cells("CMAP").EditorComponent
                            CMAPROGRESS.Text = "[Value] %"
                            CMAPROGRESS.UseOsThemes = DefaultableBoolean.False
                            CMAPROGRESS.UseAppStyling = False
                            CMAPROGRESS.FillAppearance.BackColor = Color.Green
                            CMAPROGRESS.Appearance.BackColor = Color.Red
                            CMAPROGRESS.Appearance.ForeColor = Color.White

                            A.Cells("CMAP").Appearance.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
                            A.Cells("CMAP").Appearance.BackColor = Color.Red
                            A.Cells("CMAP").Appearance.BorderColor = Color.White
                            A.Cells("CMAP").Appearance.ForeColor = Color.White
                            CMAPROGRESS.Appearance.BackColor = Color.Red

                            ' The styled bar is assigned back as the cell's editor. A cell with no
                            ' such editor throws, which the inner catch swallows, and the
                            ' remaining rows are skipped.
                            A.Cells("CMAP").EditorComponent = CMAPROGRESS

                        Next


                    Else
                        ' In ungrouped mode the same progress bar styling is applied to each
                        ' top-level row.
                        For Each VARROW As UltraGridRow In WlGrid.Rows

                            Dim CMAPROGRESS As UltraWinProgressBar.UltraProgressBar = VARROW.Cells("CMAP").EditorComponent
                            CMAPROGRESS.Text = "[Value] %"
                            CMAPROGRESS.UseOsThemes = DefaultableBoolean.False
                            CMAPROGRESS.UseAppStyling = False
                            CMAPROGRESS.FillAppearance.BackColor = Color.Green
                            CMAPROGRESS.Appearance.BackColor = Color.Red
                            CMAPROGRESS.Appearance.ForeColor = Color.White

                            VARROW.Cells("CMAP").Appearance.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
                            VARROW.Cells("CMAP").Appearance.BackColor = Color.Red
                            VARROW.Cells("CMAP").Appearance.BorderColor = Color.White
                            VARROW.Cells("CMAP").Appearance.ForeColor = Color.White

                            CMAPROGRESS.Appearance.BackColor = Color.Red
                            VARROW.Cells("CMAP").EditorComponent = CMAPROGRESS


                        Next
                    End If

                Catch ex As Exception
                End Try
            Catch ex As Exception
            End Try
        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
