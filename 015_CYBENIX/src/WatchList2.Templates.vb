' Manages the watch list's display templates: it builds the template menu, loads a chosen
' template, restyles this control's grid from it, and copies the grid's table into a shared
' snapshot. GetNewlySaved fills the menu. Picking an item runs WLTemplateHandler, which reads the
' template file into Master.WLtemplateDefault and asks Master to broadcast it. ReflictTemplate is
' this control's handler for that broadcast and ends in implementWLTemplate, which applies the
' template and records it in AppliedTemplate. Option Compare Text makes every string = and <> here
' case-insensitive, including the template-name and table-name checks.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports System.IO
Imports CYBENIX.CashMapUserControl
Imports Newtonsoft.Json
Imports System.Windows.Media.Animation
Imports System.Threading
Imports CYBENIX.WhiteLabeMng

Namespace CYBENIX
Partial Public Class WatchList2
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The Static flag lives for the whole life of this control, so the first call only arms it and
    ''' every later call reconnects through ConnectToSolvovia.
    ''' </summary>
    Public Sub con()
        Static firstCallDone As Boolean
        If Not firstCallDone Then
            firstCallDone = True
        Else
            ConnectToSolvovia()
        End If
    End Sub

    ''' <summary>
    ''' Detaches this watch list from shared objects when the control is disposed. Master and its
    ''' connection manager hold the events, so any handler left attached would keep this disposed
    ''' control reachable and would keep being called.
    ''' </summary>
    Private Sub WatchList_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        Master.objfrmConnectionManager.RemoveMkt(MarketName, False)

        ' Either timer may never have been created. Change(-1, -1) stops further callbacks before
        ' the timer is released.
        If OneMinuteTimer IsNot Nothing Then
            OneMinuteTimer.Change(-1, -1)
            OneMinuteTimer.Dispose()
        End If

        If RestCellsTimer IsNot Nothing Then
            RestCellsTimer.Change(-1, -1)
            RestCellsTimer.Dispose()
        End If

        RemoveHandler Master.objfrmConnectionManager.WatchlistData, AddressOf ExtraWL
        RemoveHandler Master.objfrmConnectionManager.connectionStatus, AddressOf Checkstat
        RemoveHandler Master.frm.PlsUpdate, AddressOf Updating
        RemoveHandler Master.RefilctTemplateToAllWL, AddressOf ReflictTemplate
        RemoveHandler Master.GetNewSavedTemplates, AddressOf GetNewlySaved

    End Sub
    ''' <summary>
    ''' Rebuilds the template menu from scratch: fixed templates come first, then a separator, then
    ''' user templates. Each group is in the order returned by Master.SortHashtable. Every item
    ''' shares one click handler, WLTemplateHandler. The separator is added even when one or both
    ''' groups are empty.
    ''' </summary>
    Public Sub GetNewlySaved()
        TemplatesToolStripMenuItem.DropDownItems.Clear()
        Dim h As New EventHandler(AddressOf WLTemplateHandler)
        Dim fixedTemplateFilesTable As DataView = Master.SortHashtable(Master.WLFixedTemplateFiles)
        Dim UserTemplateFilesTable As DataView = Master.SortHashtable(Master.WLUserTemplateFiles)
        For P2 = 0 To fixedTemplateFilesTable.Count - 1
            Dim filename As String = fixedTemplateFilesTable(P2)("key").ToString
            Dim fil As FileInfo = New FileInfo(fixedTemplateFilesTable(P2)("value").ToString())
            TemplatesToolStripMenuItem.DropDownItems.Add(filename, Nothing, h)
            ' The tag is the value stored in the hashtable under the item's name.
            ' WLTemplateHandler later builds a FileInfo from this tag, so it must be a file path.
            TemplatesToolStripMenuItem.DropDownItems(TemplatesToolStripMenuItem.DropDownItems.Count - 1).Tag = Master.WLFixedTemplateFiles(filename)
            ' The current default template gets the selected image. The name match ignores case,
            ' so a fixed and a user template with the same name would both be marked.
            If Master.WLtemplateDefault.PTemplateName = filename Then TemplatesToolStripMenuItem.DropDownItems(TemplatesToolStripMenuItem.DropDownItems.Count - 1).Image = My.Resources.selected
        Next
        Dim ToolStripSeparator3 As New ToolStripSeparator()
        TemplatesToolStripMenuItem.DropDownItems.Add(ToolStripSeparator3)
        For P2 = 0 To UserTemplateFilesTable.Count - 1
            Dim filename As String = UserTemplateFilesTable(P2)("key").ToString
            Dim fil As FileInfo = New FileInfo(UserTemplateFilesTable(P2)("value").ToString())
            TemplatesToolStripMenuItem.DropDownItems.Add(filename, Nothing, h)
            TemplatesToolStripMenuItem.DropDownItems(TemplatesToolStripMenuItem.DropDownItems.Count - 1).Tag = Master.WLUserTemplateFiles(filename)
            If Master.WLtemplateDefault.PTemplateName = filename Then TemplatesToolStripMenuItem.DropDownItems(TemplatesToolStripMenuItem.DropDownItems.Count - 1).Image = My.Resources.selected
        Next
    End Sub
    ''' <summary>
    ''' Handles a click on a template menu item. The sender is used late-bound through its Text, Tag
    ''' and Image. Clicking the template that is already applied does nothing. Otherwise the choice
    ''' is saved for the current user, and the template file is decompressed, parsed and made the
    ''' default. Master is then asked to push the new style and template to every window.
    ''' </summary>
    Public Sub WLTemplateHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            If AppliedTemplate = sender.text Then Exit Sub

            Dim WLTemplateHash As New Hashtable
            Dim fileInfo As FileInfo
            Dim templateContent As StreamReader

            ' Every item is unmarked, separator included, so that only the clicked item ends up
            ' with the selected image.
            For i = 0 To TemplatesToolStripMenuItem.DropDownItems.Count - 1
                TemplatesToolStripMenuItem.DropDownItems(i).Image = Nothing
            Next
            sender.Image = My.Resources.selected
            fileInfo = New FileInfo(sender.tag)
            ' The choice is stored per user, keyed by Master.tmpUserID, in the Visual Basic
            ' application-settings store. This lets it survive a restart.
            SaveSetting("NORVAREL", "WLDefault", Master.tmpUserID.ToString, sender.text)
            Master.WLUserTemplate = sender.text
            Master.WLDecompress(fileInfo)
            ' The decompressed content is read from the file with the same path and a .WLT
            ' extension. The last four characters of the tagged path are replaced, for example
            ' "Blue.abc" becomes "Blue.WLT", so the tag must end in a dot plus three characters.
            templateContent = New StreamReader(fileInfo.FullName.Remove(fileInfo.FullName.Length - 4, 4) + ".WLT")
            Dim content = templateContent.ReadToEnd
            ' Closed at once: the next decompress of the same template (the main window's) rewrites this file.
            templateContent.Close()

            ' The XML text becomes a hashtable and then a template object. From here on,
            ' Master.WLtemplateDefault is what every watch list applies.
            WLTemplateHash = Master.XMLtoHashTable(content)

            Master.WLtemplateDefault = Master.HashToWLTemplate(WLTemplateHash)
            Master.UserStyle = Master.WLtemplateDefault.SystemStyle
            ' The template's system style is also persisted, separately from the template name.
            SaveSetting("NORVAREL", "SystemStyle", "Style2", Master.UserStyle)

            Master.CallReflictWindowStyle(Master.WLtemplateDefault.SystemStyle)
            ' Every subscribed watch list, including this one, handles this through
            ' ReflictTemplate and restyles itself.
            Master.CallRefilctTemplateToAllWL(Master.WLUserTemplate)
        Catch
            ' Any failure, such as a missing file or unreadable XML, makes Master rebuild its
            ' default template. The menu images changed above are not restored.
            Master.CreateWLDefaultTemplate()
        End Try

    End Sub

    ''' <summary>
    ''' Restyles this watch list after a template broadcast. It runs RestByClass, re-marks the menu
    ''' against Master.WLtemplateDefault.PTemplateName and clears Master's template files. It then
    ''' clears StyleIsSet before implementWLTemplate applies the template. The menu is marked from
    ''' the shared default, not from the TemplateName argument. Separators are skipped by the type
    ''' check. Any error is swallowed.
    ''' </summary>
    Public Sub ReflictTemplate(ByVal TemplateName As String)
        Try

            RestByClass()

            For Each item As System.Windows.Forms.ToolStripItem In TemplatesToolStripMenuItem.DropDownItems

                If TypeOf item Is System.Windows.Forms.ToolStripMenuItem Then
                    If item.Text = Master.WLtemplateDefault.PTemplateName Then
                        item.Image = My.Resources.selected
                    Else
                        item.Image = Nothing
                    End If
                End If
            Next

            Master.ClearWLTFiles()
            Master.StyleIsSet = False
            implementWLTemplate()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Applies Master.WLtemplateDefault to the grid: global style, fonts, colours, background
    ''' image, per-cell bid/ask colours, borders and progress bars. Optional parts sit in their own
    ''' Try blocks, so their failure does not stop the rest. A failure in an unguarded step jumps to
    ''' the outer Catch and skips everything after it, including the AppliedTemplate update. The two
    ''' group-by header colours at the end are set in every case.
    ''' </summary>
    Public Sub implementWLTemplate()
        Try
            Master.IsSwitchBlinkingModeON = Master.WLtemplateDefault.IsSwitchBlinkingModeON
            Try
                ' The style file is looked up by the template's SystemStyle name in the
                ' StyleLibraries folder under the application's startup path. A failure to load it
                ' is ignored.
                Dim file As FileInfo = New FileInfo(Application.StartupPath + "\StyleLibraries\" + Master.WLtemplateDefault.SystemStyle)
                Master.ChangeCybenixStyle(file)
            Catch ex As Exception
            End Try

            ' With application styling off, the grid uses the appearance values set below instead
            ' of the application-wide style.
            Me.WlGrid.UseAppStyling = False
            Me.WlGrid.DisplayLayout.Bands(0).Override.RowAppearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
            Me.WlGrid.DisplayLayout.Bands(0).Override.RowAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
            Me.WlGrid.DisplayLayout.Bands(0).Override.RowAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            Me.WlGrid.DisplayLayout.Bands(0).Override.RowAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
            Me.WlGrid.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground

            Me.WlGrid.DisplayLayout.Bands(0).Override.HeaderAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
            Me.WlGrid.DisplayLayout.Appearance.BackColor = Master.WLtemplateDefault.AreaBehindGrid
            Me.WlGrid.DisplayLayout.Appearance.BackColor2 = Master.WLtemplateDefault.AreaBehindGrid2

            Me.WlGrid.DisplayLayout.Bands(0).Override.HeaderAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            Me.WlGrid.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
            ' Both header back colours are the same, so the header shows a plain colour rather
            ' than a gradient.
            Me.WlGrid.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor2 = Master.WLtemplateDefault.PRowBackground
            Try
                With WlGrid.DisplayLayout.Appearance

                    Dim imagePath As String = Master.SetFolder & Master.WLtemplateDefault.ImageName
                    Dim oldImage As System.Drawing.Image = .ImageBackground
                    ' An image is shown only when its name without ".jpg" (for example "Blue.jpg"
                    ' gives "Blue") is in Master.WLImageNames and is not "No Image". Any other
                    ' name clears the background.
                    If Master.WLImageNames.Contains(Master.WLtemplateDefault.ImageName.Replace(".jpg", "")) And Master.WLtemplateDefault.ImageName.Replace(".jpg", "") <> "No Image" Then
                        .ImageBackground = System.Drawing.Image.FromFile(imagePath)
                        .ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
                    Else
                        .ImageBackground = Nothing
                    End If
                    ' The previous image is disposed once it is no longer the grid's background.
                    ' Image.FromFile keeps its file open until the image is disposed, so each new
                    ' load would otherwise hold another file.
                    If oldImage IsNot Nothing AndAlso oldImage IsNot .ImageBackground Then
                        oldImage.Dispose()
                    End If

                End With
            Catch ex As Exception

            End Try

            Me.WlGrid.DisplayLayout.Override.GroupByRowAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor

            ' In a grouped grid, Rows holds group-by rows, so the data rows are gathered with
            ' GetAllNonGroupByRows. Both branches apply the same cell work to different row sets.
            If IsGroup Then

                Dim rows As UltraGridRow() = WlGrid.Rows.GetAllNonGroupByRows
                If Master.WLtemplateDefault.IsBidAskHaveDiffrentColor = True Then

                    For Each row As UltraGridRow In rows

                        ' Columns 7 to 10 get separate colours from the template's bid, ask,
                        ' bid-volume and ask-volume fields.
                        row.Cells(7).Appearance.BackColor = Master.WLtemplateDefault.PBidBackColor
                        row.Cells(9).Appearance.BackColor = Master.WLtemplateDefault.PAskBackColor
                        row.Cells(8).Appearance.BackColor = Master.WLtemplateDefault.PBidVolBackColor
                        row.Cells(10).Appearance.BackColor = Master.WLtemplateDefault.PAskVolBackColor
                        row.Cells("CMAP").Appearance.ForeColor = Color.White
                        ' Cells 14 and 15 are guarded together. If cell 14 fails, cell 15 of that
                        ' row is also skipped, and the loop goes on to the next row.
                        Try
                            row.Cells(14).Appearance.BackColor = Master.WLtemplateDefault.PValueBackColor
                            row.Cells(15).Appearance.BackColor = Master.WLtemplateDefault.PVolumeBackColor
                        Catch ex As Exception
                        End Try

                    Next

                Else

                    For Each row As UltraGridRow In rows
                        ' When the template uses no separate bid/ask colours, Reset drops per-cell
                        ' settings so the cells fall back to the row appearance set above.
                        row.Cells(7).Appearance.Reset()
                        row.Cells(9).Appearance.Reset()
                        row.Cells(8).Appearance.Reset()
                        row.Cells(10).Appearance.Reset()
                        Try
                            row.Cells(14).Appearance.Reset()
                            row.Cells(15).Appearance.Reset()
                        Catch ex As Exception
                        End Try

                    Next

                End If

                ' Columns 1, 2, 11 and 16 take the template's font size directly. Column 18 is
                ' guarded, so a grid without it still gets the rest.
                Me.WlGrid.DisplayLayout.Bands(0).Columns(1).CellAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize

                Me.WlGrid.DisplayLayout.Bands(0).Columns(2).CellAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
                Me.WlGrid.DisplayLayout.Bands(0).Columns(11).CellAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
                Me.WlGrid.DisplayLayout.Bands(0).Columns(16).CellAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize

                Try
                    Me.WlGrid.DisplayLayout.Bands(0).Columns(18).CellAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
                Catch ex As Exception

                End Try

            Else
                If Master.WLtemplateDefault.IsBidAskHaveDiffrentColor = True Then
                    ' This is the ungrouped path, where Rows holds only data rows and can be
                    ' indexed directly.
                    For i = 0 To Me.WlGrid.Rows.Count - 1
                        Me.WlGrid.Rows(i).Cells(7).Appearance.BackColor = Master.WLtemplateDefault.PBidBackColor
                        Me.WlGrid.Rows(i).Cells(9).Appearance.BackColor = Master.WLtemplateDefault.PAskBackColor
                        Me.WlGrid.Rows(i).Cells(8).Appearance.BackColor = Master.WLtemplateDefault.PBidVolBackColor
                        Me.WlGrid.Rows(i).Cells(10).Appearance.BackColor = Master.WLtemplateDefault.PAskVolBackColor
                        Me.WlGrid.Rows(i).Cells("CMAP").Appearance.ForeColor = Color.White
                        Try
                            Me.WlGrid.Rows(i).Cells(14).Appearance.BackColor = Master.WLtemplateDefault.PValueBackColor
                            Me.WlGrid.Rows(i).Cells(15).Appearance.BackColor = Master.WLtemplateDefault.PVolumeBackColor
                        Catch ex As Exception
                        End Try

                    Next
                Else
                    For i = 0 To Me.WlGrid.Rows.Count - 1
                        Me.WlGrid.Rows(i).Cells(7).Appearance.Reset()
                        Me.WlGrid.Rows(i).Cells(9).Appearance.Reset()
                        Me.WlGrid.Rows(i).Cells(8).Appearance.Reset()
                        Me.WlGrid.Rows(i).Cells(10).Appearance.Reset()

                        Try
                            Me.WlGrid.Rows(i).Cells(14).Appearance.Reset()
                            Me.WlGrid.Rows(i).Cells(15).Appearance.Reset()
                        Catch ex As Exception
                        End Try
                    Next
                End If
                Me.WlGrid.DisplayLayout.Bands(0).Columns(1).CellAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
                Me.WlGrid.DisplayLayout.Bands(0).Columns(2).CellAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
                Me.WlGrid.DisplayLayout.Bands(0).Columns(11).CellAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
                Me.WlGrid.DisplayLayout.Bands(0).Columns(16).CellAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize

                Try
                    Me.WlGrid.DisplayLayout.Bands(0).Columns(18).CellAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
                Catch ex As Exception
                End Try

            End If

            Try
                Me.WlGrid.DisplayLayout.Bands(0).Override.HeaderAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
            Catch ex As Exception
            End Try

            ' Row borders are removed, and cell borders follow the template.
            Me.WlGrid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
            Me.WlGrid.DisplayLayout.Override.BorderStyleCell = Master.WLtemplateDefault.BorderStyle
            Me.WlGrid.DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False

            ' AppliedTemplate is recorded only after formatting succeeds. WLTemplateHandler
            ' compares against it to skip re-applying the same template.
            FormatAfterImplemantWLTemplate()
            AppliedTemplate = Master.WLtemplateDefault.PTemplateName

            ' Active and selected highlighting is reset and disabled so that the template's cell
            ' colours stay visible on the current row. A selection is still shown by the overlay
            ' border in the system highlight colour.
            Me.WlGrid.DisplayLayout.Override.ResetActiveRowAppearance()
            Me.WlGrid.DisplayLayout.Override.ResetActiveCellAppearance()
            Me.WlGrid.DisplayLayout.Override.ResetSelectedRowAppearance()
            Me.WlGrid.DisplayLayout.Override.ResetSelectedCellAppearance()
            Me.WlGrid.DisplayLayout.Override.ResetSelectedAppearancesEnabled()
            Me.WlGrid.DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
            Me.WlGrid.DisplayLayout.SelectionOverlayBorderColor = SystemColors.Highlight

            Me.WlGrid.DisplayLayout.Override.SelectedAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
            Me.WlGrid.DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False

            Try
                Try
                    If IsGroup Then
                        Dim rows As UltraGridRow() = WlGrid.Rows.GetAllNonGroupByRows
                        For Each row As UltraGridRow In rows
                            ' If the CMAP editor is not a progress bar, the assignment throws and
                            ' the inner Catch ends the loop. A missing editor calls
                            ' CreateCashMapProgressBar once for each such row.
                            Dim _cellCMAPProgressBar As Infragistics.Win.UltraWinProgressBar.UltraProgressBar = row.Cells("CMAP").EditorComponent
                            If _cellCMAPProgressBar IsNot Nothing Then
                                CMAPProgressBarSettings(_cellCMAPProgressBar)
                            Else
                                CreateCashMapProgressBar()
                            End If
                        Next
                    Else
                        For Each row As UltraGridRow In WlGrid.Rows
                            Dim _cellCMAPProgressBar As Infragistics.Win.UltraWinProgressBar.UltraProgressBar = row.Cells("CMAP").EditorComponent
                            If _cellCMAPProgressBar IsNot Nothing Then
                                CMAPProgressBarSettings(_cellCMAPProgressBar)
                            Else
                                CreateCashMapProgressBar()
                            End If
                        Next
                    End If
                Catch
                End Try
            Catch
            End Try

        Catch
        End Try
        ' These colours sit outside the outer Try, so group-by headers get them even when the
        ' template fails partway.
        WlGrid.DisplayLayout.Override.GroupByColumnHeaderAppearance.BackColor = System.Drawing.Color.CadetBlue
        WlGrid.DisplayLayout.Override.GroupByColumnHeaderAppearance.ForeColor = System.Drawing.Color.GhostWhite
    End Sub
    ''' <summary>
    ''' Stores a copy of this watch list's table in Master.objWlSnap under MarketName. An existing
    ''' table with that name is replaced; otherwise one is added. WlGrid.UpdateData first commits
    ''' pending grid edits to WLDT, so the copy includes them. DataTable.Copy gives an independent
    ''' table, so later grid changes do not alter the snapshot. Errors are swallowed, and the
    ''' snapshot is left as it was at the point of failure.
    ''' </summary>
    Public Sub UpdateCash()
        Try
            Dim i As Integer
            For i = 0 To Master.objWlSnap.Tables.Count - 1
                If Master.objWlSnap.Tables(i).TableName = Me.MarketName Then
                    ' The method exits right after replacing the table. Removing it shrinks
                    ' Tables, so continuing the indexed loop would run past the end.
                    Master.objWlSnap.Tables.Remove(Me.MarketName)

                    Dim dt As New DataTable(Me.MarketName)
                    WlGrid.UpdateData()
                    dt = Me.WLDT.Clone

                    dt = Me.WLDT.Copy
                    dt.TableName = Me.MarketName
                    Master.objWlSnap.Tables.Add(dt)

                    Exit Sub
                End If
            Next

            ' This is reached only when no table matched MarketName, so this market's snapshot is
            ' added for the first time.
            Dim dtab As New DataTable(Me.MarketName)
            WlGrid.UpdateData()
            dtab = Me.WLDT.Clone
            dtab = Me.WLDT.Copy
            dtab.TableName = Me.MarketName
            Master.objWlSnap.Tables.Add(dtab)

        Catch ex As Exception
        End Try
    End Sub


End Class
End Namespace
