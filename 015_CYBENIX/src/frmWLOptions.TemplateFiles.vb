' Manages named watchlist templates on this options form. It saves the current template to a user
' folder, lists templates from a fixed folder and a user folder, and loads a selected template
' into CurrentTemplate. It can also reset to the classic template, set the per-user default, and
' pick swatch colours. A saved template is written as a .WLT XML file, compressed with WLCompress,
' and the .WLT is then deleted; loading runs WLDecompress and then reads the .WLT back. Changed,
' loading, DefaultChanged and SavedName carry state between handlers, and Option Compare Text
' makes every String "=" and "<>" here case-insensitive.
Option Compare Text
Imports Infragistics.Win.UltraWinGrid
Imports System.IO
Imports System.Data.OleDb
Imports System.Windows
Imports System.ServiceModel

Namespace CYBENIX
Partial Public Class frmWLOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Repeats the name dialog until a save succeeds, fails, or the user cancels. A name shorter
    ''' than 3 characters or containing invalid characters simply reopens the dialog, and so does
    ''' declining to overwrite. Returns True only after the compressed file is written. Cancel
    ''' restores the previous combo text and returns False, and a swallowed exception also yields
    ''' False.
    ''' </summary>
    Public Function SaveTempToFile() As Boolean
        Try

            Dim tmpName As String
            Dim tmpOldname As String
            tmpOldname = ComboBox1.Text.Trim
            Dim dg As New FileSaveDG2
            ' A fixed template's name is not offered as the default, so saving edits of a fixed
            ' template asks for a new name.
            If Me.FixedFileNames.Contains(ComboBox1.Text.Trim) Then
                dg.ComboBox1.Text = ""
            Else
                dg.ComboBox1.Text = ComboBox1.Text.Trim
            End If

            Do While True
10:
                If dg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    tmpName = dg.ComboBox1.Text.Trim
                    If tmpName.Length < 3 OrElse FileNameIsOK(tmpName) = False Then Continue Do
                    ' The template name and the combo box take the new name before the overwrite
                    ' question, so they keep it even if the user then declines.
                    CurrentTemplate.PTemplateName = tmpName
                    ComboBox1.Text = tmpName
                    WLTemplateToHash()
                    ' Only the user folder is searched, so a name that exists only among the fixed
                    ' templates gets no overwrite prompt.
                    If SearchforFile(tmpName) Then
                        If Forms.MessageBox.Show("Template name already exists.  Do you want to replace it with this template ? ", "Template", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, Forms.MessageBoxOptions.DefaultDesktopOnly) = Forms.DialogResult.No Then
                            Continue Do
                        End If
                    End If
                    If WLTemplateHashToXML(HshWLTemplate, tmpName & ".WLT") Then
                        Dim tmpfi As FileInfo
                        Dim diw As New DirectoryInfo(SetFolder & "\WLTemplates")
                        ' The .WLT just written is located by name, which is case-insensitive
                        ' under Option Compare Text, and then compressed. The uncompressed copy is
                        ' deleted afterwards, because template lists are built from .WLX files
                        ' only.
                        Dim filew() As FileInfo = diw.GetFiles()
                        For Each tmpfi In filew
                            If tmpfi.Name = tmpName & ".WLT" Then Exit For
                        Next
                        WLCompress(tmpfi)
                        ' Overwriting the user's current default marks it dirty, so btnClose_Click
                        ' pushes it to every watchlist when the form closes.
                        If WLUserTemplate = tmpName Then DefaultChanged = True
                        Try
                            If System.IO.File.Exists(tmpfi.FullName) Then
                                System.IO.File.Delete(tmpfi.FullName)
                            End If
                        Catch ex As Exception
                        End Try

                        SavedName = tmpName
                        Forms.MessageBox.Show("Template saved successfully", "Template Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Changed = False
                        Return True
                    Else
                        Forms.MessageBox.Show("Problem Saving Template !!", "Template Save Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If

                Else
                    ComboBox1.Text = tmpOldname
                    Return False
                End If
            Loop
        Catch ex As Exception
        End Try
    End Function

    Private Sub BtnCybenixTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCybenixTemplate.Click
        Try

            ' Rebuilds the classic template, works on a clone of it, copies each colour into its
            ' swatch label and each setting into its combo box, and then redraws the demo.
            CreateWLClassicTemplate()
            CurrentTemplate = WLClassicTemplate.Clone
            With CurrentTemplate
                lblRowBackground.Appearance.BackColor = .PRowBackground
                lblRowForeColor.Appearance.BackColor = .PRowForeColor
                lblRowAlternativeBackground.Appearance.BackColor = .PRowAlternativeBackground
                lblBlinkingUpBackColor.Appearance.BackColor = .PBlinkingUpBackColor
                lblBlinkingDownBackColor.Appearance.BackColor = .PBlinkingDownBackColor
                lblBlinkingUpForeColor.Appearance.BackColor = .PBlinkingUpForeColor
                lblBlinkingDownForeColor.Appearance.BackColor = .PBlinkingDownForeColor
                lblRowNoChangeForeColor.Appearance.BackColor = .PRowNoChangeForeColor
                lblBidBackColor.Appearance.BackColor = .PBidBackColor
                lblBidVolBackColor.Appearance.BackColor = .PBidVolBackColor
                lblAskBackColor.Appearance.BackColor = .PAskBackColor
                lblAskVolBackColor.Appearance.BackColor = .PAskVolBackColor
                lblHighLowBackColor.Appearance.BackColor = .PHighLowBackColor
                lblAreaBehindGrid.Appearance.BackColor = .AreaBehindGrid
                lblAreaBehindGrid2.Appearance.BackColor = .AreaBehindGrid2
                ' The name box is cleared so that a later save must supply a name and cannot
                ' overwrite the template that was loaded before.
                ComboBox1.Text = ""
                ComboBox2.Text = .PWLFontName.ToString
                ComboBox3.Text = .PWLFontSize.ToString
                ComboBox4.Text = .BorderStyle
                ComboBox6.Text = .ImageName
                coStyleLibraryFiles.Text = .SystemStyle
                CboMenuTheam.Text = .MenuTheme
                CheckBox1.Checked = .IsBidAskHaveDiffrentColor
                ChkSwitchBlinking.Checked = False
            End With
            ApplyTemplateToDemo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Offers to save unsaved edits first, then applies a changed default to all watchlists
        ' before the form closes.
        If Changed Then
            If Forms.MessageBox.Show("Template is Not Saved, Do you want to save it before closing?", "Save Template?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Forms.DialogResult.Yes Then
                BtnSave_Click(Nothing, Nothing)
            End If
        End If
        If Me.DefaultChanged Then
            WLtemplateDefault = CurrentTemplate.Clone
            CallRefilctTemplateToAllWL(WLUserTemplate)
        End If
        If OldStyle <> NewStyle Then
            If NewStyle <> WLtemplateDefault.SystemStyle Then
                GetBackMyStyle()
            End If
        End If
        ' Closing is set before Me.Close so other handlers can tell that the form is shutting down
        ' by design.
        Closing = True
        Me.Close()
    End Sub

    Public Sub GetBackMyStyle()

    End Sub
    ''' <summary>
    ''' Creates both template folders if needed, then fills the name list with fixed templates first
    ''' and user templates after them, with the .WLX extension removed.
    ''' </summary>
    Public Sub ReFillTemplates()
        Try
            ComboBox1.Items.Clear()
            If Not Directory.Exists(SetFolder & "/WLTemplates") Then Directory.CreateDirectory(SetFolder & "/WLTemplates")
            If Not Directory.Exists(SetFolder & "/WLTemplatesFixed") Then Directory.CreateDirectory(SetFolder & "/WLTemplatesFixed")

            Dim dinfo As New DirectoryInfo(SetFolder & "WLTemplates")
            Dim files() As FileInfo = dinfo.GetFiles("*.WLX")

            Dim dinfo2 As New DirectoryInfo(SetFolder & "WLTemplatesFixed")
            Dim files2() As FileInfo = dinfo2.GetFiles("*.WLX")
            Dim tmpFileINfo As FileInfo
            For Each tmpFileINfo In files2
                ComboBox1.Items.Add(tmpFileINfo.Name.Replace(".WLX", ""))
            Next

            For Each tmpFileINfo In files
                ComboBox1.Items.Add(tmpFileINfo.Name.Replace(".WLX", ""))
            Next

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rejects a name that contains any character the OS forbids in file names. An empty name
    ''' passes, since length is checked by the callers.
    ''' </summary>
    Public Function FileNameIsOK(ByVal FileName As String) As Boolean
        For Each tmpchar As Char In Path.GetInvalidFileNameChars
            If FileName.Contains(tmpchar) Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Validates the typed name before SaveTempToFile opens its own dialog, so "ab" is refused here
    ''' while "abc" goes on to the dialog.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click

        Dim tmpName As String = Trim(ComboBox1.Text)
        Dim IsSaved As Boolean = False
        If tmpName.Length < 3 Then
            Forms.MessageBox.Show("Invalid File Name, Minimum file length is 3 characters ", "INvalid File Name", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ComboBox1.Focus()
        Else
            If FileNameIsOK(tmpName) Then
                IsSaved = SaveTempToFile()
                ' The list is rebuilt and Changed is cleared whether or not the save went through.
                ReFillTemplates()
                GetNewTemplates()
                Changed = False
                Try
                    ' After the refill, the box shows the name actually saved, or the typed name
                    ' if the save was cancelled or failed.
                    If IsSaved Then
                        ComboBox1.Text = Me.SavedName
                    Else
                        ComboBox1.Text = tmpName
                    End If
                Catch ex As Exception

                End Try
            Else
                Forms.MessageBox.Show("Invalid File Name, Valid characters are [A-Z, a-z, 0-9] inaddition to [ . , _ ] ", "Invalid File Name", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ComboBox1.Focus()
            End If
        End If
    End Sub


    ''' <summary>
    ''' True when at least one file named Filename.WLX exists in the user template folder.
    ''' </summary>
    Public Function SearchforFile(ByVal Filename As String) As Boolean
        Dim dinfo As New DirectoryInfo(SetFolder & "WLTemplates")
        Dim files() As FileInfo = dinfo.GetFiles(Filename & ".WLX")
        If files.Count = 0 Then Return False Else Return True
    End Function

    ''' <summary>
    ''' Keeps the template's name in step with a typed name, but a blank box leaves the old name in
    ''' place.
    ''' </summary>
    Private Sub ComboBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.LostFocus
        If ComboBox1.Text <> "" Then
            CurrentTemplate.PTemplateName = ComboBox1.Text.Trim
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Code that sets ComboBox1 raises this event too, so the loading flag keeps the handler
        ' from running again while the save and restore below are under way.
        If loading Then Exit Sub
        Dim Selected As String = sender.text
        ' Unsaved edits are offered for saving under the current template's name first. The user's
        ' new selection is then put back.
        If Changed Then
            loading = True
            ComboBox1.Text = CurrentTemplate.PTemplateName
            BtnSave_Click(Nothing, Nothing)
            ComboBox1.Text = Selected
            loading = False
        End If
        Dim DinfoX As New DirectoryInfo(SetFolder & "WLTemplates")
        Dim DinfoXFixed As New DirectoryInfo(SetFolder & "WLTemplatesFixed")
        If Selected = "" Then Exit Sub
        Dim tmpfi As FileInfo
        Try
            Dim AbFoundX As Boolean = False
            ' The fixed folder is searched before the user folder, so on a name clash the fixed
            ' template is the one loaded.
            For Each tmpfi In DinfoXFixed.GetFiles
                If tmpfi.Name.ToUpper = (Selected & ".WLX").ToUpper Then
                    AbFoundX = True
                    Exit For
                End If
            Next
            If AbFoundX = False Then
                For Each tmpfi In DinfoX.GetFiles
                    If tmpfi.Name.ToUpper = (Selected & ".WLX").ToUpper Then
                        AbFoundX = True
                        Exit For
                    End If
                Next
            End If
            ' When no archive matches, the classic template is loaded instead.
            If AbFoundX Then
                WLDecompress(tmpfi)
            Else
                BtnCybenixTemplate_Click(Nothing, Nothing)
            End If


            ' The decompressed .WLT is then located in the same folder order and parsed into
            ' CurrentTemplate through a hash table.
            AbFoundX = False
            For Each tmpfi In DinfoXFixed.GetFiles
                If tmpfi.Name.ToUpper = (Selected & ".WLT").ToUpper Then
                    AbFoundX = True
                    Exit For
                End If
            Next
            If AbFoundX = False Then
                For Each tmpfi In DinfoX.GetFiles
                    If tmpfi.Name.ToUpper = (Selected & ".WLT").ToUpper Then
                        AbFoundX = True
                        Exit For
                    End If
                Next
            End If
            If AbFoundX Then
                Dim myfile As New StreamReader(tmpfi.FullName)
                Dim tmpstr As String
                tmpstr = myfile.ReadToEnd
                myfile.Close()
                tmpHashXML = XMLtoHashTable(tmpstr)
                Dim HshString As WLTemplates = HashToWLTemplate(tmpHashXML)
                CurrentTemplate = HashToWLTemplate(tmpHashXML)
            Else
                BtnCybenixTemplate_Click(Nothing, Nothing)
            End If

        Catch ex As Exception
        End Try
        ' These run even after a swallowed exception, so the form and demo always show whatever
        ' CurrentTemplate now holds. Changed is cleared because a freshly loaded template has no
        ' edits.
        ApplyToForm()
        ApplyTemplateToDemo()
        Changed = False
    End Sub

    ''' <summary>
    ''' Deletes every .WLT in both folders. In the fixed folder, one failed delete stops the
    ''' remaining deletes. In the user folder, each file is tried separately, so a locked file is
    ''' skipped and the rest are still deleted.
    ''' </summary>
    Public Sub ClearWLTFiles()
        Try

            Dim dinfoWLT As New DirectoryInfo(SetFolder & "WLTemplates")
            Dim filesWLT() As FileInfo = dinfoWLT.GetFiles("*.WLT")

            Dim dinfof2 As New DirectoryInfo(SetFolder & "WLTemplatesFixed")
            Dim filesF2() As FileInfo = dinfof2.GetFiles("*.WLT")
            Dim tmpFileINfo As FileInfo
            If filesF2.Length > 0 Then
                Try
                    For Each tmpFileINfo In filesF2
                        tmpFileINfo.Delete()
                    Next

                Catch ex As Exception

                End Try
            End If

            If filesWLT.Length > 0 Then
                For Each tmpFileINfo In filesWLT
                    Try
                        tmpFileINfo.Delete()
                    Catch ex As Exception

                    End Try

                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Records the selected template and the current style as this user's default. The template
    ''' must already exist as a .WLX in either folder.
    ''' </summary>
    Private Sub BtnSetAsDefault_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSetAsDefault.Click
        Try
101:
            Dim TmpTemplateName As String = ComboBox1.Text.Trim
            If TmpTemplateName = "" Then Exit Sub
            If System.IO.File.Exists(SetFolder & "WLTemplatesFixed\" & TmpTemplateName & ".WLX") Then
                ' The default is stored per user, keyed by tmpUserID. The style setting uses a
                ' single fixed key.
                SaveSetting("NORVAREL", "WLDefault", tmpUserID.ToString, TmpTemplateName)
                SaveSetting("NORVAREL", "SystemStyle", "Style2", coStyleLibraryFiles.Text)
                WLUserTemplate = TmpTemplateName
                UserStyle = coStyleLibraryFiles.Text
                Forms.MessageBox.Show("The Default template for all Watchlists will be: " & TmpTemplateName, "Set as Default", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ElseIf System.IO.File.Exists(SetFolder & "WLTemplates\" & TmpTemplateName & ".WLX") Then
                SaveSetting("NORVAREL", "WLDefault", tmpUserID.ToString, TmpTemplateName)
                SaveSetting("NORVAREL", "SystemStyle", "Style2", coStyleLibraryFiles.Text)
                WLUserTemplate = TmpTemplateName
                UserStyle = coStyleLibraryFiles.Text
                Forms.MessageBox.Show("The Default template for all Watchlists will be: " & TmpTemplateName, "Set as Default", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' After saving, control jumps back to the existence check. If that save was
                ' cancelled, the file still does not exist and the prompt appears again, until a
                ' save succeeds or the user picks Cancel.
                If Forms.MessageBox.Show("The Template must be saved before it can be set as default.", "Set as Default", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Forms.DialogResult.OK Then
                    WLTemplateToHash()
                    SaveTempToFile()
                    GoTo 101
                Else
                    Exit Sub
                End If
            End If
            ' The new default is cloned so later edits on this form do not change it, and it is
            ' then applied to all watchlists and to the window style.
            WLtemplateDefault = CurrentTemplate.Clone
            CallRefilctTemplateToAllWL(WLUserTemplate)
            CallReflictWindowStyle(CurrentTemplate.SystemStyle)

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Sets the swatch colour through late binding. A sender without an Appearance property is
    ''' ignored because the exception is swallowed.
    ''' </summary>
    Sub CheckColor(ByRef sender As Object)
        Try
            sender.Appearance.BackColor = TempPickerColor
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Any change to this swatch, whatever its source, is copied into the template and shown on the
    ''' demo grid.
    ''' </summary>
    Private Sub lblRowBackground_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRowBackground.BackColorChanged
        CurrentTemplate.PRowBackground = sender.Appearance.BackColor
        ApplyTemplateToDemo()
    End Sub

    Private Sub lblRowBackground_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRowBackground.Click

        Try

            ' The old colour is kept so that Changed is set only when the picked colour really
            ' differs. Picking the same colour again leaves Changed as it was.
            Dim tmpColor As Drawing.Color = sender.Appearance.BackColor
            Dim dlgColor As New Charting.ClrDlg
            dlgColor.SenderLable = sender
            sender.Appearance.BackColor = dlgColor.ShowDialog(sender.Appearance.BackColor)
            ' The picked colour is copied channel by channel, so the template gets the same A, R,
            ' G and B values that the label shows (not through WPF's Color, which Mono lacks).
            Dim clr As Drawing.Color = sender.Appearance.BackColor
            CurrentTemplate.PRowBackground = System.Drawing.Color.FromArgb(clr.A, clr.R, clr.G, clr.B)
            ApplyTemplateToDemo()
            If tmpColor.ToArgb <> DirectCast(sender.Appearance.BackColor, Drawing.Color).ToArgb Then Changed = True
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' One swatch sets two values: the row fore colour and the fore colour for unchanged rows.
    ''' </summary>
    Private Sub lblRowForeColor_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRowForeColor.BackColorChanged
        CurrentTemplate.PRowForeColor = sender.Appearance.BackColor
        CurrentTemplate.PRowNoChangeForeColor = sender.Appearance.BackColor
        ApplyTemplateToDemo()
    End Sub

End Class
End Namespace
