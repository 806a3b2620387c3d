' Restyles the preview grid WlDemoGrid so it shows how the settings in CurrentTemplate will look,
' by writing fonts, colors, borders and the background image into band, column and single-cell
' appearances. ApplyTemplateToDemo works in layers. First comes band-wide row styling, then a pass
' over every row that resets the price cells to their plain striped look, then fixed demo cells
' tinted by two template switches, and finally borders and headers. Cell appearances persist
' between calls, so the later layers rely on the earlier resets to clear colors a previous
' template left behind. Any exception ends the styling silently, and ClearWLTFiles runs afterwards
' unless the form is still loading.
Option Compare Text

Namespace CYBENIX

Partial Public Class frmWLOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each call writes every styled cell again from CurrentTemplate, so calling it twice with the
    ''' same template gives the same grid. The grid must have at least seven rows and seventeen
    ''' cells per row, because fixed indexes up to Rows(6) and Cells(16) are used. With fewer, the
    ''' outer Catch swallows the index error and all styling after that point is skipped.
    ''' </summary>
    Public Sub ApplyTemplateToDemo()
        Try
            ' While IsLoading is set the method returns before touching the grid. Because Exit Sub
            ' leaves the method from inside the Try, ClearWLTFiles at the end is skipped as well.
            If IsLoading Then Exit Sub
            ' Band-level Override settings are the defaults every row inherits; the per-cell
            ' appearances set further down are layered on top of them for the demo cells.
            WlDemoGrid.DisplayLayout.Bands(0).Override.RowAppearance.FontData.Name = CurrentTemplate.PWLFontName
            WlDemoGrid.DisplayLayout.Bands(0).Override.RowAppearance.FontData.SizeInPoints = CurrentTemplate.PWLFontSize
            WlDemoGrid.DisplayLayout.Bands(0).Override.RowAppearance.ForeColor = CurrentTemplate.PRowForeColor
            WlDemoGrid.DisplayLayout.Bands(0).Override.RowAppearance.BackColor = CurrentTemplate.PRowBackground
            ' The loops below stripe single cells with i Mod 2, so indexes 0, 2, 4 and 6 take
            ' PRowBackground and 1, 3 and 5 take PRowAlternativeBackground.
            WlDemoGrid.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor = CurrentTemplate.PRowAlternativeBackground

            'apply background image
            WlDemoGrid.DisplayLayout.Appearance.BackColor = CurrentTemplate.AreaBehindGrid
            ' The area colors are set before the image check, so they still apply if ApplyImage
            ' throws inside the inner Try.
            WlDemoGrid.DisplayLayout.Appearance.BackColor2 = CurrentTemplate.AreaBehindGrid2
            Try
                ' Option Compare Text makes this comparison case-insensitive, so a name differing
                ' only in case does not reload the image. If there is no image or Tag yet,
                ' ApplyImage is called. If it throws, the inner Catch swallows it and the
                ' rest still runs.
                If WlDemoGrid.DisplayLayout.Appearance.ImageBackground Is Nothing OrElse WlDemoGrid.DisplayLayout.Appearance.ImageBackground.Tag Is Nothing OrElse WlDemoGrid.DisplayLayout.Appearance.ImageBackground.Tag.ToString() <> CurrentTemplate.ImageName Then
                    ApplyImage()
                End If
            Catch ex As Exception

            End Try


            ' Resets cells 7, 9 and 11 on every row to the plain stripe and the row fore color.
            ' The branches below repaint only some of these cells, and a previous call may have
            ' left blinking, bid or ask colors on the others. Row 3's cell 11 background, for
            ' example, is set only here.
            For i As Integer = 0 To WlDemoGrid.Rows.Count - 1
                If i Mod 2 = 0 Then
                    WlDemoGrid.Rows(i).Cells(7).Appearance.BackColor = CurrentTemplate.PRowBackground
                    WlDemoGrid.Rows(i).Cells(9).Appearance.BackColor = CurrentTemplate.PRowBackground
                    WlDemoGrid.Rows(i).Cells(11).Appearance.BackColor = CurrentTemplate.PRowBackground
                Else
                    WlDemoGrid.Rows(i).Cells(7).Appearance.BackColor = CurrentTemplate.PRowAlternativeBackground
                    WlDemoGrid.Rows(i).Cells(9).Appearance.BackColor = CurrentTemplate.PRowAlternativeBackground
                    WlDemoGrid.Rows(i).Cells(11).Appearance.BackColor = CurrentTemplate.PRowAlternativeBackground
                End If
                ' Fore colors are reset here for every row. The blinking-off branches set only
                ' back colors, so they leave these cells in PRowForeColor; only the blinking-on
                ' branches replace them.
                WlDemoGrid.Rows(i).Cells(7).Appearance.ForeColor = CurrentTemplate.PRowForeColor
                WlDemoGrid.Rows(i).Cells(9).Appearance.ForeColor = CurrentTemplate.PRowForeColor
                WlDemoGrid.Rows(i).Cells(11).Appearance.ForeColor = CurrentTemplate.PRowForeColor
            Next

            ' Rows 1 and 2 each get one highlighted cell, in columns 5 and 6. Nothing else in the
            ' method writes these two cells, so only the color value changes from one template to
            ' the next.
            WlDemoGrid.Rows(1).Cells(5).Appearance.BackColor = CurrentTemplate.PHighLowBackColor
            WlDemoGrid.Rows(2).Cells(6).Appearance.BackColor = CurrentTemplate.PHighLowBackColor

            ' The two branches differ in how cells 7 to 10, 14 and 15 are colored. With separate
            ' bid and ask colors, rows 3 and 6 show the resting bid and ask backgrounds, and the
            ' volume and value columns get their own colors. Otherwise all of these fall back to
            ' the row stripes.
            If CurrentTemplate.IsBidAskHaveDiffrentColor Then
                ' Rows 3 and 6 are never given blinking colors, so here they show PBidBackColor in
                ' cell 7 and PAskBackColor in cell 9 in either blinking mode.
                WlDemoGrid.Rows(3).Cells(7).Appearance.BackColor = CurrentTemplate.PBidBackColor
                WlDemoGrid.Rows(3).Cells(9).Appearance.BackColor = CurrentTemplate.PAskBackColor
                WlDemoGrid.Rows(6).Cells(7).Appearance.BackColor = CurrentTemplate.PBidBackColor
                WlDemoGrid.Rows(6).Cells(9).Appearance.BackColor = CurrentTemplate.PAskBackColor

                ' Volume and value columns use one fixed color per column on every row, ignoring
                ' the stripes. The else branch stripes these same four cells, which is what clears
                ' these colors once the option is off.
                For i As Integer = 0 To WlDemoGrid.Rows.Count - 1
                    WlDemoGrid.Rows(i).Cells(8).Appearance.BackColor = CurrentTemplate.PBidVolBackColor
                    WlDemoGrid.Rows(i).Cells(10).Appearance.BackColor = CurrentTemplate.PAskVolBackColor
                    WlDemoGrid.Rows(i).Cells(15).Appearance.BackColor = CurrentTemplate.PVolumeBackColor
                    WlDemoGrid.Rows(i).Cells(14).Appearance.BackColor = CurrentTemplate.PValueBackColor
                Next

                ' With blinking mode off, ticks are shown by background color. Rows 0, 1 and 4 get
                ' the up color and rows 2 and 5 the down color across cells 7, 9 and 11, replacing
                ' the bid, ask and stripe backgrounds. Their text stays in PRowForeColor from the
                ' first loop.
                If CurrentTemplate.IsSwitchBlinkingModeON = False Then
                    WlDemoGrid.Rows(0).Cells(7).Appearance.BackColor = CurrentTemplate.PBlinkingUpBackColor
                    WlDemoGrid.Rows(0).Cells(9).Appearance.BackColor = CurrentTemplate.PBlinkingUpBackColor
                    WlDemoGrid.Rows(0).Cells(11).Appearance.BackColor = CurrentTemplate.PBlinkingUpBackColor
                    WlDemoGrid.Rows(1).Cells(7).Appearance.BackColor = CurrentTemplate.PBlinkingUpBackColor
                    WlDemoGrid.Rows(1).Cells(9).Appearance.BackColor = CurrentTemplate.PBlinkingUpBackColor
                    WlDemoGrid.Rows(1).Cells(11).Appearance.BackColor = CurrentTemplate.PBlinkingUpBackColor
                    WlDemoGrid.Rows(2).Cells(7).Appearance.BackColor = CurrentTemplate.PBlinkingDownBackColor
                    WlDemoGrid.Rows(2).Cells(9).Appearance.BackColor = CurrentTemplate.PBlinkingDownBackColor
                    WlDemoGrid.Rows(2).Cells(11).Appearance.BackColor = CurrentTemplate.PBlinkingDownBackColor

                    WlDemoGrid.Rows(4).Cells(7).Appearance.BackColor = CurrentTemplate.PBlinkingUpBackColor
                    WlDemoGrid.Rows(4).Cells(9).Appearance.BackColor = CurrentTemplate.PBlinkingUpBackColor
                    WlDemoGrid.Rows(4).Cells(11).Appearance.BackColor = CurrentTemplate.PBlinkingUpBackColor
                    WlDemoGrid.Rows(5).Cells(7).Appearance.BackColor = CurrentTemplate.PBlinkingDownBackColor
                    WlDemoGrid.Rows(5).Cells(9).Appearance.BackColor = CurrentTemplate.PBlinkingDownBackColor
                    WlDemoGrid.Rows(5).Cells(11).Appearance.BackColor = CurrentTemplate.PBlinkingDownBackColor

                Else  ' mode on
                    ' With blinking mode on, ticks are shown by text color instead, and the
                    ' backgrounds go back to their resting values: cell 11 to its stripe, and
                    ' cells 7 and 9 to bid and ask. Row 0 is even, so its cell 11 takes
                    ' PRowBackground, while row 1 is odd and takes the alternative.
                    WlDemoGrid.Rows(0).Cells(7).Appearance.ForeColor = CurrentTemplate.PBlinkingUpForeColor
                    WlDemoGrid.Rows(0).Cells(9).Appearance.ForeColor = CurrentTemplate.PBlinkingUpForeColor
                    WlDemoGrid.Rows(0).Cells(11).Appearance.ForeColor = CurrentTemplate.PBlinkingUpForeColor
                    WlDemoGrid.Rows(0).Cells(11).Appearance.BackColor = CurrentTemplate.PRowBackground

                    WlDemoGrid.Rows(0).Cells(7).Appearance.BackColor = CurrentTemplate.PBidBackColor
                    WlDemoGrid.Rows(0).Cells(9).Appearance.BackColor = CurrentTemplate.PAskBackColor

                    WlDemoGrid.Rows(1).Cells(7).Appearance.ForeColor = CurrentTemplate.PBlinkingUpForeColor
                    WlDemoGrid.Rows(1).Cells(9).Appearance.ForeColor = CurrentTemplate.PBlinkingUpForeColor
                    WlDemoGrid.Rows(1).Cells(11).Appearance.ForeColor = CurrentTemplate.PBlinkingUpForeColor
                    WlDemoGrid.Rows(1).Cells(11).Appearance.BackColor = CurrentTemplate.PRowAlternativeBackground

                    WlDemoGrid.Rows(1).Cells(7).Appearance.BackColor = CurrentTemplate.PBidBackColor
                    WlDemoGrid.Rows(1).Cells(9).Appearance.BackColor = CurrentTemplate.PAskBackColor

                    WlDemoGrid.Rows(2).Cells(7).Appearance.ForeColor = CurrentTemplate.PBlinkingDownForeColor
                    WlDemoGrid.Rows(2).Cells(9).Appearance.ForeColor = CurrentTemplate.PBlinkingDownForeColor
                    WlDemoGrid.Rows(2).Cells(11).Appearance.ForeColor = CurrentTemplate.PBlinkingDownForeColor
                    WlDemoGrid.Rows(2).Cells(11).Appearance.BackColor = CurrentTemplate.PRowBackground

                    WlDemoGrid.Rows(2).Cells(7).Appearance.BackColor = CurrentTemplate.PBidBackColor
                    WlDemoGrid.Rows(2).Cells(9).Appearance.BackColor = CurrentTemplate.PAskBackColor

                    WlDemoGrid.Rows(4).Cells(7).Appearance.ForeColor = CurrentTemplate.PBlinkingUpForeColor
                    WlDemoGrid.Rows(4).Cells(9).Appearance.ForeColor = CurrentTemplate.PBlinkingUpForeColor
                    WlDemoGrid.Rows(4).Cells(11).Appearance.ForeColor = CurrentTemplate.PBlinkingUpForeColor
                    ' Row 4 is even, so its cell 11 goes back to PRowBackground; row 5 below is
                    ' odd and gets PRowAlternativeBackground.
                    WlDemoGrid.Rows(4).Cells(11).Appearance.BackColor = CurrentTemplate.PRowBackground

                    WlDemoGrid.Rows(4).Cells(7).Appearance.BackColor = CurrentTemplate.PBidBackColor
                    WlDemoGrid.Rows(4).Cells(9).Appearance.BackColor = CurrentTemplate.PAskBackColor

                    WlDemoGrid.Rows(5).Cells(7).Appearance.ForeColor = CurrentTemplate.PBlinkingDownForeColor
                    WlDemoGrid.Rows(5).Cells(9).Appearance.ForeColor = CurrentTemplate.PBlinkingDownForeColor
                    WlDemoGrid.Rows(5).Cells(11).Appearance.ForeColor = CurrentTemplate.PBlinkingDownForeColor
                    WlDemoGrid.Rows(5).Cells(11).Appearance.BackColor = CurrentTemplate.PRowAlternativeBackground

                    WlDemoGrid.Rows(5).Cells(7).Appearance.BackColor = CurrentTemplate.PBidBackColor
                    WlDemoGrid.Rows(5).Cells(9).Appearance.BackColor = CurrentTemplate.PAskBackColor
                End If
            Else
                ' Without separate bid and ask colors, rows 3 and 6 return to plain stripes. Row 3
                ' is odd and gets the alternative background; row 6 is even and gets
                ' PRowBackground, including its cells 14 and 15.
                WlDemoGrid.Rows(3).Cells(7).Appearance.BackColor = CurrentTemplate.PRowAlternativeBackground
                WlDemoGrid.Rows(3).Cells(9).Appearance.BackColor = CurrentTemplate.PRowAlternativeBackground

                WlDemoGrid.Rows(6).Cells(7).Appearance.BackColor = CurrentTemplate.PRowBackground
                WlDemoGrid.Rows(6).Cells(9).Appearance.BackColor = CurrentTemplate.PRowBackground
                WlDemoGrid.Rows(6).Cells(14).Appearance.BackColor = CurrentTemplate.PRowBackground
                WlDemoGrid.Rows(6).Cells(15).Appearance.BackColor = CurrentTemplate.PRowBackground

                ' These are the same parity values the first loop wrote for rows 0, 1, 2, 4 and 5.
                ' When blinking mode is off, the block below then overwrites them.
                WlDemoGrid.Rows(0).Cells(7).Appearance.BackColor = CurrentTemplate.PRowBackground
                WlDemoGrid.Rows(1).Cells(7).Appearance.BackColor = CurrentTemplate.PRowAlternativeBackground
                WlDemoGrid.Rows(2).Cells(7).Appearance.BackColor = CurrentTemplate.PRowBackground
                WlDemoGrid.Rows(4).Cells(7).Appearance.BackColor = CurrentTemplate.PRowBackground
                WlDemoGrid.Rows(5).Cells(7).Appearance.BackColor = CurrentTemplate.PRowAlternativeBackground
                WlDemoGrid.Rows(0).Cells(9).Appearance.BackColor = CurrentTemplate.PRowBackground
                WlDemoGrid.Rows(1).Cells(9).Appearance.BackColor = CurrentTemplate.PRowAlternativeBackground
                WlDemoGrid.Rows(2).Cells(9).Appearance.BackColor = CurrentTemplate.PRowBackground
                WlDemoGrid.Rows(4).Cells(9).Appearance.BackColor = CurrentTemplate.PRowBackground
                WlDemoGrid.Rows(5).Cells(9).Appearance.BackColor = CurrentTemplate.PRowAlternativeBackground

                ' Stripes cells 8, 10, 14 and 15 on every row, replacing the per-column volume and
                ' value colors that the other branch applies.
                For i As Integer = 0 To WlDemoGrid.Rows.Count - 1
                    If i Mod 2 = 0 Then
                        WlDemoGrid.Rows(i).Cells(8).Appearance.BackColor = CurrentTemplate.PRowBackground
                        WlDemoGrid.Rows(i).Cells(10).Appearance.BackColor = CurrentTemplate.PRowBackground
                        WlDemoGrid.Rows(i).Cells(14).Appearance.BackColor = CurrentTemplate.PRowBackground
                        WlDemoGrid.Rows(i).Cells(15).Appearance.BackColor = CurrentTemplate.PRowBackground
                    Else
                        WlDemoGrid.Rows(i).Cells(8).Appearance.BackColor = CurrentTemplate.PRowAlternativeBackground
                        WlDemoGrid.Rows(i).Cells(10).Appearance.BackColor = CurrentTemplate.PRowAlternativeBackground
                        WlDemoGrid.Rows(i).Cells(14).Appearance.BackColor = CurrentTemplate.PRowAlternativeBackground
                        WlDemoGrid.Rows(i).Cells(15).Appearance.BackColor = CurrentTemplate.PRowAlternativeBackground
                    End If

                Next

                ' Same background scheme as the blinking-off case of the other branch, here
                ' painted over the stripes.
                If CurrentTemplate.IsSwitchBlinkingModeON = False Then
                    WlDemoGrid.Rows(0).Cells(7).Appearance.BackColor = CurrentTemplate.PBlinkingUpBackColor
                    WlDemoGrid.Rows(0).Cells(9).Appearance.BackColor = CurrentTemplate.PBlinkingUpBackColor
                    WlDemoGrid.Rows(0).Cells(11).Appearance.BackColor = CurrentTemplate.PBlinkingUpBackColor
                    WlDemoGrid.Rows(1).Cells(7).Appearance.BackColor = CurrentTemplate.PBlinkingUpBackColor
                    WlDemoGrid.Rows(1).Cells(9).Appearance.BackColor = CurrentTemplate.PBlinkingUpBackColor
                    WlDemoGrid.Rows(1).Cells(11).Appearance.BackColor = CurrentTemplate.PBlinkingUpBackColor
                    WlDemoGrid.Rows(2).Cells(7).Appearance.BackColor = CurrentTemplate.PBlinkingDownBackColor
                    WlDemoGrid.Rows(2).Cells(9).Appearance.BackColor = CurrentTemplate.PBlinkingDownBackColor
                    WlDemoGrid.Rows(2).Cells(11).Appearance.BackColor = CurrentTemplate.PBlinkingDownBackColor

                    WlDemoGrid.Rows(4).Cells(7).Appearance.BackColor = CurrentTemplate.PBlinkingUpBackColor
                    WlDemoGrid.Rows(4).Cells(9).Appearance.BackColor = CurrentTemplate.PBlinkingUpBackColor
                    WlDemoGrid.Rows(4).Cells(11).Appearance.BackColor = CurrentTemplate.PBlinkingUpBackColor
                    WlDemoGrid.Rows(5).Cells(7).Appearance.BackColor = CurrentTemplate.PBlinkingDownBackColor
                    WlDemoGrid.Rows(5).Cells(9).Appearance.BackColor = CurrentTemplate.PBlinkingDownBackColor
                    WlDemoGrid.Rows(5).Cells(11).Appearance.BackColor = CurrentTemplate.PBlinkingDownBackColor
                Else  ' mode on
                    ' Only fore colors change here. Cells 7, 9 and 11 keep the stripe backgrounds
                    ' written above, so unlike the other branch no background is restored.
                    WlDemoGrid.Rows(0).Cells(7).Appearance.ForeColor = CurrentTemplate.PBlinkingUpForeColor
                    WlDemoGrid.Rows(0).Cells(9).Appearance.ForeColor = CurrentTemplate.PBlinkingUpForeColor
                    WlDemoGrid.Rows(0).Cells(11).Appearance.ForeColor = CurrentTemplate.PBlinkingUpForeColor

                    WlDemoGrid.Rows(1).Cells(7).Appearance.ForeColor = CurrentTemplate.PBlinkingUpForeColor
                    WlDemoGrid.Rows(1).Cells(9).Appearance.ForeColor = CurrentTemplate.PBlinkingUpForeColor
                    WlDemoGrid.Rows(1).Cells(11).Appearance.ForeColor = CurrentTemplate.PBlinkingUpForeColor

                    WlDemoGrid.Rows(2).Cells(7).Appearance.ForeColor = CurrentTemplate.PBlinkingDownForeColor
                    WlDemoGrid.Rows(2).Cells(9).Appearance.ForeColor = CurrentTemplate.PBlinkingDownForeColor
                    WlDemoGrid.Rows(2).Cells(11).Appearance.ForeColor = CurrentTemplate.PBlinkingDownForeColor

                    WlDemoGrid.Rows(4).Cells(7).Appearance.ForeColor = CurrentTemplate.PBlinkingUpForeColor
                    WlDemoGrid.Rows(4).Cells(9).Appearance.ForeColor = CurrentTemplate.PBlinkingUpForeColor
                    WlDemoGrid.Rows(4).Cells(11).Appearance.ForeColor = CurrentTemplate.PBlinkingUpForeColor

                    WlDemoGrid.Rows(5).Cells(7).Appearance.ForeColor = CurrentTemplate.PBlinkingDownForeColor
                    WlDemoGrid.Rows(5).Cells(9).Appearance.ForeColor = CurrentTemplate.PBlinkingDownForeColor
                    WlDemoGrid.Rows(5).Cells(11).Appearance.ForeColor = CurrentTemplate.PBlinkingDownForeColor
                End If
            End If

            ' Cells 13 and 16 always show up or down by text color, whatever the two switches say.
            ' Their pattern differs from cells 7 to 11: here row 4 gets the down color and row 5
            ' the up color, while in the tick cells row 4 is up and row 5 down.
            WlDemoGrid.Rows(0).Cells(13).Appearance.ForeColor = CurrentTemplate.PBlinkingUpForeColor
            WlDemoGrid.Rows(0).Cells(16).Appearance.ForeColor = CurrentTemplate.PBlinkingUpForeColor
            WlDemoGrid.Rows(1).Cells(13).Appearance.ForeColor = CurrentTemplate.PBlinkingUpForeColor
            WlDemoGrid.Rows(1).Cells(16).Appearance.ForeColor = CurrentTemplate.PBlinkingUpForeColor
            WlDemoGrid.Rows(2).Cells(13).Appearance.ForeColor = CurrentTemplate.PBlinkingDownForeColor
            WlDemoGrid.Rows(2).Cells(16).Appearance.ForeColor = CurrentTemplate.PBlinkingDownForeColor
            WlDemoGrid.Rows(4).Cells(13).Appearance.ForeColor = CurrentTemplate.PBlinkingDownForeColor
            WlDemoGrid.Rows(4).Cells(16).Appearance.ForeColor = CurrentTemplate.PBlinkingDownForeColor
            WlDemoGrid.Rows(5).Cells(13).Appearance.ForeColor = CurrentTemplate.PBlinkingUpForeColor
            WlDemoGrid.Rows(5).Cells(16).Appearance.ForeColor = CurrentTemplate.PBlinkingUpForeColor

            ' Overrides the PRowForeColor the first loop gave this cell, and nothing after this
            ' line changes it, so row 3 shows the no-change color in column 11.
            WlDemoGrid.Rows(3).Cells(11).Appearance.ForeColor = CurrentTemplate.PRowNoChangeForeColor

            'apply row fonts
            Try
            Catch ex As Exception

            End Try
            ' Only columns 1, 2, 11 and 16 get a column-level font size. It uses the same
            ' PWLFontSize as the band row font, so these columns follow the template size too; the
            ' font name is not set at column level.
            WlDemoGrid.DisplayLayout.Bands(0).Columns(1).CellAppearance.FontData.SizeInPoints = CurrentTemplate.PWLFontSize
            WlDemoGrid.DisplayLayout.Bands(0).Columns(2).CellAppearance.FontData.SizeInPoints = CurrentTemplate.PWLFontSize
            WlDemoGrid.DisplayLayout.Bands(0).Columns(11).CellAppearance.FontData.SizeInPoints = CurrentTemplate.PWLFontSize

            WlDemoGrid.DisplayLayout.Bands(0).Columns(16).CellAppearance.FontData.SizeInPoints = CurrentTemplate.PWLFontSize

            ' Row borders are always turned off, whatever the template holds; only the cell border
            ' style comes from CurrentTemplate.
            WlDemoGrid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
            WlDemoGrid.DisplayLayout.Override.BorderStyleCell = CurrentTemplate.BorderStyle

            'header color
            WlDemoGrid.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
            ' Header colors come from Master.WLtemplateDefault, not CurrentTemplate, so the
            ' preview header looks the same whichever template is being edited. BackColor2 is
            ' given the same value as BackColor, so a gradient header still shows one solid color.
            WlDemoGrid.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor2 = Master.WLtemplateDefault.PRowBackground
            WlDemoGrid.DisplayLayout.Bands(0).Override.HeaderAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor

        Catch ex As Exception
        End Try
        ' Runs after the outer Try whether or not an exception occurred, but not when the method
        ' returned early because IsLoading was set.
        ClearWLTFiles()

    End Sub

End Class
End Namespace
