' Holds the watchlist look templates and their helpers for the Master module. Built-in looks
' (Classic, Chalk, Twilight, Black, Flight In Space) are written into shared module-level template
' objects. Lookup lists for fonts, background images and border styles are filled once. Template
' files (*.WLX) in the settings folder are indexed into two name-keyed lists, fixed and user.
' Small Call wrappers raise the module's events so code outside the module can tell listening
' windows to reapply a style, color or template. Option Compare Text makes the = string tests here
' case-insensitive, which matters for the file-name check in ReadSystemTemplates.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing.Printing
Namespace CYBENIX
Partial Module Master
    ''' <summary>
    ''' The Win32 close message value, 0x0010 (16), declared as a Short literal and widened to
    ''' Integer.
    ''' </summary>
    Public Const WM_CLOSE As Integer = &H10S

    ''' <summary>
    ''' RaiseEvent is only allowed inside the type that declares the event, so these public wrappers
    ''' are how other code fires the module's events; the argument is passed to handlers unchanged.
    ''' </summary>
    Public Sub CallReflictWindowStyle(ByVal Style As String)
        RaiseEvent ReflictTheWindoStyle(Style)
    End Sub

    ''' <summary>
    ''' The sender is passed straight through to the TryPickedColor handlers.
    ''' </summary>
    Public Sub TrytheColor(ByRef sender As Object)
        RaiseEvent TryPickedColor(sender)
    End Sub

    Public Sub CallReflictTemplatesToTabs()
        RaiseEvent ReflictTemplateToTabs()
    End Sub

    ''' <summary>
    ''' The template folders are rescanned before the event is raised, so handlers that read
    ''' WLFixedTemplateFiles or WLUserTemplateFiles see the current files on disk.
    ''' </summary>
    Public Sub CallGetNewSavedTemplates()
        ReadSystemTemplates()
        RaiseEvent GetNewSavedTemplates()
    End Sub

    ''' <summary>
    ''' The two events are raised in this order, so ChangeTemplateName handlers have run before any
    ''' RefilctTemplateToAllWL handler applies the template by name.
    ''' </summary>
    Public Sub CallRefilctTemplateToAllWL(ByVal tempName As String)
        RaiseEvent ChangeTemplateName(tempName)
        RaiseEvent RefilctTemplateToAllWL(tempName)
    End Sub
    ''' <summary>
    ''' Overwrites every listed setting of the shared WLClassicTemplate and returns that object; if
    ''' an assignment throws, the exception is swallowed and the function ends without a Return,
    ''' giving the default value of WLTemplates.
    ''' </summary>
    Public Function CreateWLClassicTemplate() As WLTemplates
        Try
            With WLClassicTemplate
                .PTemplateName = "Classic"
                .PRowBackground = Drawing.Color.White
                .PRowForeColor = Drawing.Color.Black
                .PRowAlternativeBackground = Drawing.Color.Lavender
                .PBlinkingUpBackColor = Drawing.Color.LightGreen
                .PBlinkingDownBackColor = Drawing.Color.FromArgb(255, 192, 192)
                .PBlinkingDownForeColor = Drawing.Color.Red
                .PBlinkingUpForeColor = Drawing.Color.Green
                .PRowNoChangeForeColor = Drawing.Color.Black
                .PBidBackColor = Drawing.Color.FromArgb(229, 241, 250)
                .PBidVolBackColor = Drawing.Color.FromArgb(229, 241, 250)
                .PAskBackColor = Drawing.Color.FromArgb(250, 237, 236)
                .PAskVolBackColor = Drawing.Color.FromArgb(250, 237, 236)
                .PHighLowBackColor = Drawing.Color.LightYellow
                .PWLFontName = "Arial"
                .PWLFontSize = 8
                .IsBidAskHaveDiffrentColor = True
                ' The border code matches the WLTemplatesStyles table filled in
                ' FillWLBorderStyles: 2 is "Dotted".
                .BorderStyle = 2
                .AreaBehindGrid = Drawing.Color.DarkGray
                .AreaBehindGrid2 = Drawing.Color.DarkGray
                .SystemStyle = "Windows7.isl"
                ' "No Image" is also the first value in WLImageNames, so this look has no
                ' background picture.
                .ImageName = "No Image"
                .MenuTheme = "Classic"
                .IsSwitchBlinkingModeON = False
            End With
            Return WLClassicTemplate
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Unlike the Classic builder, this one returns nothing and has no error handling; callers read
    ''' the result from WLChalkTemplate afterwards.
    ''' </summary>
    Public Sub CreateWLChalkTemplate()
        With WLChalkTemplate
            .PTemplateName = "Chalk"
            .PRowBackground = Drawing.Color.FromArgb(255, 255, 255)
            .PRowForeColor = Drawing.Color.Black
            .PRowAlternativeBackground = Drawing.Color.FromArgb(229, 232, 235)
            .PBlinkingUpBackColor = Drawing.Color.FromArgb(178, 224, 178)
            .PBlinkingDownBackColor = Drawing.Color.FromArgb(237, 162, 164)
            .PBlinkingDownForeColor = Drawing.Color.FromArgb(198, 28, 32)
            .PBlinkingUpForeColor = Drawing.Color.FromArgb(12, 115, 13)
            .PRowNoChangeForeColor = Drawing.Color.Black
            .PBidBackColor = Drawing.Color.FromArgb(229, 241, 250)
            .PBidVolBackColor = Drawing.Color.FromArgb(229, 241, 250)
            .PAskBackColor = Drawing.Color.FromArgb(250, 237, 236)
            .PAskVolBackColor = Drawing.Color.FromArgb(250, 237, 236)
            .PHighLowBackColor = Drawing.Color.FromArgb(213, 215, 132)
            .PWLFontName = "Arial"
            .PWLFontSize = 8
            ' With this False, the bid and ask back colors set above are still stored, though the
            ' flag marks them as not meant to differ.
            .IsBidAskHaveDiffrentColor = False
            .BorderStyle = 2
            .AreaBehindGrid = Drawing.Color.DarkGray
            .AreaBehindGrid2 = Drawing.Color.DarkGray
            .SystemStyle = "ModClay.isl"
            .ImageName = "chalk.jpg"
            .MenuTheme = "Classic"
            .IsSwitchBlinkingModeON = False
        End With
    End Sub
    Public Sub CreateWLTwiliteTemplate()
        With WLTwiliteTemplate
            .PTemplateName = "Twilight"
            .PRowBackground = Drawing.Color.FromArgb(31, 66, 129)
            .PRowForeColor = Drawing.Color.White
            .PRowAlternativeBackground = Drawing.Color.FromArgb(0, 48, 101)
            .PBlinkingUpBackColor = Drawing.Color.FromArgb(57, 162, 46)
            .PBlinkingDownBackColor = Drawing.Color.FromArgb(181, 61, 61)
            .PBlinkingDownForeColor = Drawing.Color.FromArgb(246, 101, 101)
            .PBlinkingUpForeColor = Drawing.Color.FromArgb(57, 228, 51)
            .PRowNoChangeForeColor = Drawing.Color.White
            .PBidBackColor = Drawing.Color.FromArgb(229, 241, 250)
            .PBidVolBackColor = Drawing.Color.FromArgb(229, 241, 250)
            .PAskBackColor = Drawing.Color.FromArgb(250, 237, 236)
            .PAskVolBackColor = Drawing.Color.FromArgb(250, 237, 236)
            .PHighLowBackColor = Drawing.Color.FromArgb(143, 141, 69)
            .PWLFontName = "Arial"
            .PWLFontSize = 8
            .IsBidAskHaveDiffrentColor = False
            ' Border code 8 is "RaisedSoft" in the WLTemplatesStyles table.
            .BorderStyle = 8
            .AreaBehindGrid = Drawing.Color.FromArgb(0, 48, 101)
            .AreaBehindGrid2 = Drawing.Color.FromArgb(0, 48, 101)
            .SystemStyle = "Nautilus.isl"
            .ImageName = "Twilight.jpg"
            .MenuTheme = "Blue"
            .IsSwitchBlinkingModeON = False
        End With
    End Sub

    Public Sub CreateWLBlackTemplate()
        With WLBlackTemplate
            .PTemplateName = "Black"
            .PRowBackground = Drawing.Color.FromArgb(0, 0, 0)
            .PRowForeColor = Drawing.Color.White
            .PRowAlternativeBackground = Drawing.Color.FromArgb(36, 36, 36)
            .PBlinkingUpBackColor = Drawing.Color.FromArgb(34, 118, 24)
            .PBlinkingDownBackColor = Drawing.Color.FromArgb(157, 27, 27)
            .PBlinkingDownForeColor = Drawing.Color.FromArgb(242, 16, 16)
            .PBlinkingUpForeColor = Drawing.Color.FromArgb(57, 235, 30)
            .PRowNoChangeForeColor = Drawing.Color.White
            .PBidBackColor = Drawing.Color.FromArgb(229, 241, 250)
            .PBidVolBackColor = Drawing.Color.FromArgb(229, 241, 250)
            .PAskBackColor = Drawing.Color.FromArgb(250, 237, 236)
            .PAskVolBackColor = Drawing.Color.FromArgb(250, 237, 236)
            .PHighLowBackColor = Drawing.Color.FromArgb(154, 159, 13)
            .PWLFontName = "Arial"
            .PWLFontSize = 8
            .IsBidAskHaveDiffrentColor = False
            .BorderStyle = 8
            .AreaBehindGrid = Drawing.Color.Black
            .AreaBehindGrid2 = Drawing.Color.Black
            ' The image file name matches the "Black" entry in WLImageNames.
            .ImageName = "Black.jpg"
            .SystemStyle = "NoirModerne.isl"
            .MenuTheme = "Black"
            .IsSwitchBlinkingModeON = False
        End With
    End Sub
    ''' <summary>
    ''' Uses the same colors, font and border as the Black template. It differs only in its name,
    ''' system style file, background image and the field order.
    ''' </summary>
    Public Sub CreateWLFlightInSpaceTemplate()
        With WLFlightInSpaceTemplate
            .PTemplateName = "Flight In Space"
            .PRowBackground = Drawing.Color.FromArgb(0, 0, 0)
            .PRowForeColor = Drawing.Color.White
            .PRowAlternativeBackground = Drawing.Color.FromArgb(36, 36, 36)
            .PBlinkingUpBackColor = Drawing.Color.FromArgb(34, 118, 24)
            .PBlinkingDownBackColor = Drawing.Color.FromArgb(157, 27, 27)
            .PBlinkingDownForeColor = Drawing.Color.FromArgb(242, 16, 16)
            .PBlinkingUpForeColor = Drawing.Color.FromArgb(57, 235, 30)
            .PRowNoChangeForeColor = Drawing.Color.White
            .PBidBackColor = Drawing.Color.FromArgb(229, 241, 250)
            .PBidVolBackColor = Drawing.Color.FromArgb(229, 241, 250)
            .PAskBackColor = Drawing.Color.FromArgb(250, 237, 236)
            .PAskVolBackColor = Drawing.Color.FromArgb(250, 237, 236)
            .PHighLowBackColor = Drawing.Color.FromArgb(154, 159, 13)
            .PWLFontName = "Arial"
            .PWLFontSize = 8
            .IsBidAskHaveDiffrentColor = False
            .BorderStyle = 8
            .AreaBehindGrid = Drawing.Color.Black
            .AreaBehindGrid2 = Drawing.Color.Black
            .SystemStyle = "RubberBlack.isl"
            .ImageName = "Flight In Space.jpg"
            .MenuTheme = "Black"
            .IsSwitchBlinkingModeON = False
        End With
    End Sub
    ''' <summary>
    ''' The default template is always rebuilt from the Black look, so any earlier changes to
    ''' WLBlackTemplate are reset here too.
    ''' </summary>
    Public Sub CreateWLDefaultTemplate()
        CreateWLBlackTemplate()
        ' WLtemplateDefault is assigned from Clone, so later edits to WLtemplateDefault go to the
        ' clone and not to WLBlackTemplate.
        WLtemplateDefault = WLBlackTemplate.Clone
        ' The event carries WLUserTemplate, not the default just built, so handlers apply whatever
        ' WLUserTemplate holds.
        RaiseEvent RefilctTemplateToAllWL(WLUserTemplate)
    End Sub
    ''' <summary>
    ''' Fills the font choice list, keyed and valued by the same font name.
    ''' </summary>
    Public Sub FillWLFonts()
        Try
            ' The list counts as already filled once it holds all 19 names, so repeat calls add
            ' nothing. If Add throws partway, the catch drops the remaining names.
            If WLTemplateFonts.Count < 19 Then
                WLTemplateFonts.Add("Arial", "Arial")
                WLTemplateFonts.Add("Arial Black", "Arial Black")
                WLTemplateFonts.Add("Segoe UI", "Segoe UI")
                WLTemplateFonts.Add("Times New Roman", "Times New Roman")
                WLTemplateFonts.Add("Arial Narrow", "Arial Narrow")
                WLTemplateFonts.Add("Tahoma", "Tahoma")
                WLTemplateFonts.Add("Microsoft Sans Serif", "Microsoft Sans Serif")
                WLTemplateFonts.Add("Cambria", "Cambria")
                WLTemplateFonts.Add("Consolas", "Consolas")
                WLTemplateFonts.Add("Simplified Arabic", "Simplified Arabic")
                WLTemplateFonts.Add("Courier New", "Courier New")
                WLTemplateFonts.Add("Comic Sans MS", "Comic Sans MS")
                WLTemplateFonts.Add("verdana", "verdana")
                WLTemplateFonts.Add("aharoni", "aharoni")
                WLTemplateFonts.Add("Bodoni MT Black", "Bodoni MT Black")
                WLTemplateFonts.Add("Cooper Black", "Cooper Black")
                WLTemplateFonts.Add("Eras Bold ITC", "Eras Bold ITC")
                WLTemplateFonts.Add("Arial Rounded MT Bold", "Arial Rounded MT Bold")
                WLTemplateFonts.Add("NEO TECH ALT MEDIUM", "NEO TECH ALT MEDIUM")
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The keys are display names and the values are the image file names stored in a template's
    ''' ImageName, e.g. "chalk" maps to "chalk.jpg".
    ''' </summary>
    Public Sub FillWLImageNames()
        Try
            ' A guard of 5 matches the five entries added below; once filled, repeat calls do
            ' nothing.
            If WLImageNames.Count < 5 Then
                WLImageNames.Add("No Image", "No Image")
                WLImageNames.Add("Black", "Black.jpg")
                WLImageNames.Add("chalk", "chalk.jpg")
                WLImageNames.Add("Flight In Space", "Flight In Space.jpg")
                WLImageNames.Add("Twilight", "Twilight.jpg")
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Maps border style names to the numeric codes stored in a template's BorderStyle. The codes
    ''' are not in order and some numbers are skipped, so look them up by name rather than by
    ''' position.
    ''' </summary>
    Public Sub FillWLBorderStyles()
        Try
            ' A guard of 12 matches the twelve entries added; an exception from Add is swallowed
            ' and stops the rest of the list.
            If WLTemplatesStyles.Count < 12 Then
                WLTemplatesStyles.Add("Default", 0)
                WLTemplatesStyles.Add("Dotted", 2)
                WLTemplatesStyles.Add("Dashed", 3)
                WLTemplatesStyles.Add("InsetSoft", 7)
                WLTemplatesStyles.Add("None", 1)
                WLTemplatesStyles.Add("RaisedSoft", 8)
                WLTemplatesStyles.Add("Rounded1", 10)
                WLTemplatesStyles.Add("Etched", 9)
                WLTemplatesStyles.Add("Rounded1Etched", 11)
                WLTemplatesStyles.Add("Solid", 4)
                WLTemplatesStyles.Add("TwoColor", 14)
                WLTemplatesStyles.Add("WindowsVista", 15)
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds both template indexes from disk. Both lists are cleared first, so files removed
    ''' since the last scan disappear from them.
    ''' </summary>
    Public Sub ReadSystemTemplates()
        WLFixedTemplateFiles.Clear()
        WLUserTemplateFiles.Clear()
        ' Both folders are created if absent, so the GetFiles calls below find an existing folder
        ' on a first run.
        If (Not Directory.Exists(SetFolder & "/WLTemplates")) Then
            Directory.CreateDirectory(SetFolder & "/WLTemplates")
        End If
        If (Not Directory.Exists(SetFolder & "/WLTemplatesFixed")) Then
            Directory.CreateDirectory(SetFolder & "/WLTemplatesFixed")
        End If
        Dim file As FileInfo

        ' Each fixed *.WLX file is registered under its file name without extension, and the first
        ' file seen for a name wins.
        Dim directorys As New DirectoryInfo(SetFolder & "WLTemplatesFixed")
        Dim files As FileInfo() = directorys.GetFiles("*.WLX")
        For Each file In files
            ' Because of Option Compare Text this matches "Bloomberg" in any letter case. Such a
            ' file is copied to Gold.WLX and registered as "Gold".
            If Path.GetFileNameWithoutExtension(file.Name) = "Bloomberg" Then
                If WLFixedTemplateFiles.Contains("Gold") = False Then
                    Try
                        ' File.Copy does not overwrite. If Gold.WLX already exists, the copy
                        ' throws and the catch skips the Add and Delete, so the Bloomberg file
                        ' stays on disk and is not registered.
                        IO.File.Copy(file.FullName, SetFolder & "/WLTemplatesFixed/Gold.WLX")
                        WLFixedTemplateFiles.Add("Gold", SetFolder & "/WLTemplatesFixed/Gold.WLX")
                        ' The source is deleted only after the copy and the Add succeed, so a
                        ' failed copy never loses the file.
                        IO.File.Delete(file.FullName)
                    Catch ex As Exception
                    End Try
                End If

            Else
                ' The Contains check keeps a second file with the same name from causing a
                ' duplicate-key Add.
                If WLFixedTemplateFiles.Contains(Path.GetFileNameWithoutExtension(file.Name)) = False Then
                    Try
                        WLFixedTemplateFiles.Add(Path.GetFileNameWithoutExtension(file.Name), file.FullName)
                    Catch ex As Exception
                    End Try
                End If
            End If
        Next
        ' User templates are indexed the same way, with no renaming.
        Dim directoryu As New DirectoryInfo(SetFolder & "WLTemplates")
        Dim filesu As FileInfo() = directoryu.GetFiles("*.WLX")
        For Each file In filesu
            ' Names already in the list are skipped, and any Add failure is swallowed.
            If WLUserTemplateFiles.Contains(Path.GetFileNameWithoutExtension(file.Name)) = False Then
                Try
                    WLUserTemplateFiles.Add(Path.GetFileNameWithoutExtension(file.Name), file.FullName)
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub


    ''' <summary>
    ''' Lists the *.WLT files in both template folders. Any exception, such as a missing folder, is
    ''' caught and ignored.
    ''' </summary>
    Public Sub ClearWLTFiles()
        Try
            Dim directoryu As New DirectoryInfo(SetFolder & "WLTemplates")
            Dim filesu As FileInfo() = directoryu.GetFiles("*.WLT")
            Dim directoryf As New DirectoryInfo(SetFolder & "WLTemplatesFixed")
            Dim filesf As FileInfo() = directoryf.GetFiles("*.WLT")

        Catch ex As Exception

        End Try

    End Sub

End Module
End Namespace
