' Fills the options form's preview grid with a fixed sample watchlist and keeps that grid's layout
' in a file. PopulateDemoWL builds the WLDT table of string cells and binds it to WlDemoGrid. It
' picks an arrow image for each row from its +/- cell, then calls LoadLayoutFormatFromFile, which
' reads TEMP.WLT from Master.SetFolder or, failing that, a per-language default layout. Resizing a
' column region writes the current layout back to TEMP.WLT through SaveWLLayoutOnFile, so the next
' load reproduces it. Master.Lang chooses between Arabic and English descriptions and between the
' two default layout files.
Option Compare Text

Imports log4net

Imports Infragistics.Win.UltraWinGrid
Imports ZalriVio
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinChart
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Documents.Excel
Imports CookComputing.XmlRpc
Namespace CYBENIX
Partial Public Class frmWLOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds WLDT from scratch on each call, so earlier rows are discarded. Any failure is
    ''' swallowed by the outer Catch, which leaves the grid in whatever state it had reached.
    ''' </summary>
    Public Sub PopulateDemoWL()
        Dim I As Integer


        Try
            WLDT = New DataTable
            ' Columns are added by name only, so every cell is a String. The indexes used below
            ' follow this order: 2 is the blank-headed image column, 16 is "+/-", 17 is TickerID
            ' and 18 is Avg.Price.
            WLDT.Columns.Add("Symbol ID")
            WLDT.Columns.Add("Symbol")
            WLDT.Columns.Add(" ")
            WLDT.Columns.Add("Description")
            WLDT.Columns.Add("P.Close")
            WLDT.Columns.Add("High")
            WLDT.Columns.Add("Low")
            WLDT.Columns.Add("Bid")
            WLDT.Columns.Add("Bid Vol")
            WLDT.Columns.Add("Ask")
            WLDT.Columns.Add("Ask Vol")
            WLDT.Columns.Add("Last")
            WLDT.Columns.Add("Trades")
            WLDT.Columns.Add("%")
            WLDT.Columns.Add("Volume")
            WLDT.Columns.Add("Value")
            WLDT.Columns.Add("+/-")
            ' TickerID must be distinct across rows. Assigning a repeated value to a row already
            ' in the table throws and aborts the whole fill.
            WLDT.Columns.Add("TickerID").Unique = True
            WLDT.Columns.Add("Avg.Price")

            WLDT.TableName = "WL"
            I = 0


            WLDT.Rows.Add(New Object() {})


            WLDT.Rows(I)(0) = ("^DFMGI")
            WLDT.Rows(I)(1) = ("^DFM")
            WLDT.Rows(I)(2) = (" ")
            ' Lang 1 selects the Arabic description, and any other value gives English.
            If Master.Lang = 1 Then

                WLDT.Rows(I)(3) = ("مؤشر سوق دبي المالي")
            Else
                WLDT.Rows(I)(3) = ("Dubai Financial Market Index")

            End If
            WLDT.Rows(I)(4) = ("1,610.48")
            WLDT.Rows(I)(5) = ("1,687.11")
            WLDT.Rows(I)(6) = ("1,610.48")
            WLDT.Rows(I)(7) = ("1,686.66")
            WLDT.Rows(I)(8) = ("")
            WLDT.Rows(I)(9) = ("1,687.11")
            WLDT.Rows(I)(10) = ("")
            WLDT.Rows(I)(11) = ("1,686.66")
            WLDT.Rows(I)(12) = ("7,212")
            WLDT.Rows(I)(13) = ("4.730")
            WLDT.Rows(I)(14) = ("502,959,652")
            WLDT.Rows(I)(15) = ("602,895,180")
            WLDT.Rows(I)(16) = ("76.18")
            WLDT.Rows(I)(17) = ("1182")
            WLDT.Rows(I)(18) = ("76.18")
            I = I + 1
            WLDT.Rows.Add(New Object() {})
            WLDT.Rows(I)(0) = ("EMAAR")
            WLDT.Rows(I)(1) = ("EMAAR")
            WLDT.Rows(I)(2) = (" ")
            If Master.Lang = 1 Then
                WLDT.Rows(I)(3) = ("إعمار العقارية")
            Else
                WLDT.Rows(I)(3) = ("Emaar Properties")

            End If
            WLDT.Rows(I)(4) = ("2.87")
            WLDT.Rows(I)(5) = ("3.02")
            WLDT.Rows(I)(6) = ("2.92")
            WLDT.Rows(I)(7) = ("3.00")
            WLDT.Rows(I)(8) = ("374,680")
            WLDT.Rows(I)(9) = ("3.02")
            WLDT.Rows(I)(10) = ("921,712")
            WLDT.Rows(I)(11) = ("3.00")
            WLDT.Rows(I)(12) = ("640")
            WLDT.Rows(I)(13) = ("4.530")
            WLDT.Rows(I)(14) = ("28,095,836")
            WLDT.Rows(I)(15) = ("83,488,225")
            WLDT.Rows(I)(16) = ("0.13")
            WLDT.Rows(I)(17) = ("2")
            WLDT.Rows(I)(18) = ("2.94")
            I = I + 1
            WLDT.Rows.Add(New Object() {})
            WLDT.Rows(I)(0) = ("HITSTELEC")
            WLDT.Rows(I)(1) = ("HITSTELEC")
            WLDT.Rows(I)(2) = (" ")
            If Master.Lang = 1 Then
                WLDT.Rows(I)(3) = ("هيتس تيليكوم القابضة")
            Else
                WLDT.Rows(I)(3) = ("HITS TELECOM HOLDING")

            End If
            WLDT.Rows(I)(4) = ("1.040")
            WLDT.Rows(I)(5) = ("1.030")
            WLDT.Rows(I)(6) = ("0.970")
            WLDT.Rows(I)(7) = ("1.000")
            WLDT.Rows(I)(8) = ("103,000")
            WLDT.Rows(I)(9) = ("1.030")
            WLDT.Rows(I)(10) = ("39,667")
            WLDT.Rows(I)(11) = ("1.030")
            WLDT.Rows(I)(12) = ("80")
            WLDT.Rows(I)(13) = ("-0.962")
            WLDT.Rows(I)(14) = ("2,415,793")
            WLDT.Rows(I)(15) = ("2,387,095")
            WLDT.Rows(I)(16) = ("-0.01")
            WLDT.Rows(I)(17) = ("10732")
            WLDT.Rows(I)(18) = ("1.020")
            I = I + 1
            WLDT.Rows.Add(New Object() {})
            WLDT.Rows(I)(0) = ("GULFA")
            WLDT.Rows(I)(1) = ("GULFA")
            WLDT.Rows(I)(2) = (" ")
            If Master.Lang = 1 Then
                WLDT.Rows(I)(3) = ("شركة غلفا للمياه المعدنية و الصناعات التحويلية")
            Else
                WLDT.Rows(I)(3) = ("Gulfa Mineral WAter Processing Industries Co. PLC")


            End If
            WLDT.Rows(I)(4) = ("2.50")
            WLDT.Rows(I)(5) = ("2.50")
            WLDT.Rows(I)(6) = ("2.50")
            WLDT.Rows(I)(7) = ("2.50")
            WLDT.Rows(I)(8) = ("14,967")
            WLDT.Rows(I)(9) = ("")
            WLDT.Rows(I)(10) = ("")
            WLDT.Rows(I)(11) = ("2.50")
            WLDT.Rows(I)(12) = ("1")
            WLDT.Rows(I)(13) = ("")
            WLDT.Rows(I)(14) = ("1,000")
            WLDT.Rows(I)(15) = ("2,500")
            WLDT.Rows(I)(16) = ("")
            WLDT.Rows(I)(17) = ("10677")
            WLDT.Rows(I)(18) = ("")
            I = I + 1
            WLDT.Rows.Add(New Object() {})
            WLDT.Rows(I)(0) = ("DU")
            WLDT.Rows(I)(1) = ("DU")
            WLDT.Rows(I)(2) = (" ")
            If Master.Lang = 1 Then
                WLDT.Rows(I)(3) = ("الإمارات للإتصالات المتكاملة")
            Else
                WLDT.Rows(I)(3) = ("Emirate Integrated Telecommunications Company")

            End If
            WLDT.Rows(I)(4) = ("3.11")
            WLDT.Rows(I)(5) = ("3.16")
            WLDT.Rows(I)(6) = ("3.10")
            WLDT.Rows(I)(7) = ("3.12")
            WLDT.Rows(I)(8) = ("237,805")
            WLDT.Rows(I)(9) = ("3.14")
            WLDT.Rows(I)(10) = ("19,903")
            WLDT.Rows(I)(11) = ("3.10")
            WLDT.Rows(I)(12) = ("52")
            WLDT.Rows(I)(13) = ("-0.322")
            WLDT.Rows(I)(14) = ("1,656,495")
            WLDT.Rows(I)(15) = ("5,175,005")
            WLDT.Rows(I)(16) = ("-0.01")
            WLDT.Rows(I)(17) = ("10731")
            WLDT.Rows(I)(18) = ("3.11")
            I = I + 1
            WLDT.Rows.Add(New Object() {})
            WLDT.Rows(I)(0) = ("DIB")
            WLDT.Rows(I)(1) = ("DIB")
            WLDT.Rows(I)(2) = (" ")
            If Master.Lang = 1 Then
                WLDT.Rows(I)(3) = ("بنك دبي الإسلامي")
            Else
                WLDT.Rows(I)(3) = ("Dubai Islamic Bank")


            End If
            WLDT.Rows(I)(4) = ("2.18")
            WLDT.Rows(I)(5) = ("2.26")
            WLDT.Rows(I)(6) = ("2.18")
            WLDT.Rows(I)(7) = ("2.22")
            WLDT.Rows(I)(8) = ("406,545")
            WLDT.Rows(I)(9) = ("2.23")
            WLDT.Rows(I)(10) = ("260,007")
            WLDT.Rows(I)(11) = ("0.721")
            WLDT.Rows(I)(12) = ("269")
            WLDT.Rows(I)(13) = ("1.835")
            WLDT.Rows(I)(14) = ("12,297,243")
            WLDT.Rows(I)(15) = ("27,379,866")
            WLDT.Rows(I)(16) = ("0.04")
            WLDT.Rows(I)(17) = ("26")
            WLDT.Rows(I)(18) = ("2.18")
            I = I + 1
            ' The final row sets only its description, so every other cell, TickerID included,
            ' stays DBNull.
            WLDT.Rows.Add(New Object() {})
            If Master.Lang = 1 Then
                WLDT.Rows(I)(3) = ("سطر فارغ")
            Else
                WLDT.Rows(I)(3) = "Empty Row"
            End If
            ' The image loop below reads WlDemoGrid rows, so the table has to be bound first.
            WlDemoGrid.DataSource = WLDT
            Dim AA As Integer
            ' An exception here ends the image loop early. It is caught locally, so the layout
            ' below is still loaded.
            Try
            For AA = 0 To WlDemoGrid.Rows.Count - 1
                ' The +/- cell drives the arrow. A single space, "0", an empty string or DBNull
                ' (whose ToString is empty, as in the last row) give ImageEqual. Otherwise Val
                ' decides: "-0.01" gives -0.01 and ImageDown, and "0.13" gives ImageUp. Or
                ' evaluates all four tests rather than stopping at the first true one.
                If WlDemoGrid.Rows(AA).Cells(16).Value.ToString = " " _
             Or IsNothing(WlDemoGrid.Rows(AA).Cells(16).Value) _
             Or WlDemoGrid.Rows(AA).Cells(16).Value.ToString = "0" _
             Or WlDemoGrid.Rows(AA).Cells(16).Value.ToString = "" _
             Then
                    WlDemoGrid.Rows(AA).Cells(2).Appearance.Image = Definitions.ImageEqual
                ElseIf Val(WlDemoGrid.Rows(AA).Cells(16).Value) < 0 Then
                    WlDemoGrid.Rows(AA).Cells(2).Appearance.Image = Definitions.ImageDown
                ElseIf Val(WlDemoGrid.Rows(AA).Cells(16).Value) > 0 Then
                    WlDemoGrid.Rows(AA).Cells(2).Appearance.Image = Definitions.ImageUp
                End If
                Next
            Catch ex As Exception

            End Try

            ' The layout is loaded after binding so its column settings apply to the bound
            ' columns. The three settings that follow are set after it, so they take effect over
            ' whatever the loaded layout held.
            LoadLayoutFormatFromFile()
            WlDemoGrid.DisplayLayout.Bands(0).Columns(2).AutoSizeMode = ColumnAutoSizeMode.Default
            WlDemoGrid.DisplayLayout.Override.HeaderClickAction = HeaderClickAction.Select
            WlDemoGrid.DisplayLayout.Override.SelectTypeCol = SelectType.None

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Tries the saved layout first. Any failure opening or loading it, such as a missing file or
    ''' unreadable content, falls back to a default file. An error in the fallback is not caught
    ''' here and reaches the caller.
    ''' </summary>
    Public Sub LoadLayoutFormatFromFile()
        Dim stream As System.IO.FileStream = Nothing
        Try
            ' Master.SetFolder is joined by plain concatenation, so it has to end with a path
            ' separator.
            stream = New System.IO.FileStream(Master.SetFolder + "TEMP.WLT", System.IO.FileMode.Open)
            stream.Seek(0, System.IO.SeekOrigin.Begin)

            WlDemoGrid.DisplayLayout.Load(stream)

            'You should always close a stream when you are done using it.
            stream.Close()
        Catch ex As Exception
            ' Closes the stream from the failed attempt before a new one is opened, so its file
            ' handle is not left open.
            If stream IsNot Nothing Then stream.Close()

            ' Only Lang 0 uses DEFWL.SET; every other value, not just 1, takes DEFWLAR.SET.
            If Master.Lang = 0 Then
                stream = New System.IO.FileStream(Master.SetFolder + "DEFWL.SET", System.IO.FileMode.Open)
            Else
                stream = New System.IO.FileStream(Master.SetFolder + "DEFWLAR.SET", System.IO.FileMode.Open)
            End If
            stream.Seek(0, System.IO.SeekOrigin.Begin)
            WlDemoGrid.DisplayLayout.Load(stream)
            stream.Close()
        End Try
    End Sub
    ''' <summary>
    ''' FileMode.Create replaces any earlier TEMP.WLT. PropertyCategories.All stores every layout
    ''' category, so LoadLayoutFormatFromFile restores the full look. Exceptions propagate to the
    ''' caller.
    ''' </summary>
    Public Sub SaveWLLayoutOnFile()
        Dim stream = New System.IO.FileStream(Master.SetFolder + "TEMP.WLT", System.IO.FileMode.Create)
        WlDemoGrid.DisplayLayout.Save(stream, PropertyCategories.All)
        stream.Close()
    End Sub
    ''' <summary>
    ''' The demo takes the default template's look, as the watchlists it previews do.
    ''' </summary>
    Private Sub WlDemoGrid_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles WlDemoGrid.InitializeLayout
        e.Layout.Bands(0).Override.RowAlternateAppearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
        ' Row borders are turned off and cells take the template's border style instead.
        WlDemoGrid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        WlDemoGrid.DisplayLayout.Override.BorderStyleCell = Master.WLtemplateDefault.BorderStyle
        ' With selected appearances off, a selected row looks like any other row in the preview.
        e.Layout.Override.SelectedAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
    End Sub
    ''' <summary>
    ''' A resized column region keeps the demo's layout in TEMP.WLT, as the consoles keep theirs.
    ''' </summary>
    Private Sub WlDemoGrid_AfterColRegionSize(sender As Object, e As ColScrollRegionEventArgs) Handles WlDemoGrid.AfterColRegionSize
        ' Save failures are ignored so that resizing never raises an error to the user.
        Try
            SaveWLLayoutOnFile()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub frmWLOptions_FormClosing(sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When Closing is not set and Changed is, the close is cancelled and handed to
        ' btnClose_Click instead.
        If Not Closing Then
            If Changed Then
                e.Cancel = True
                btnClose_Click(Nothing, Nothing)
            End If

            ' The picked-color handler is detached only on this path; when Closing is set it stays
            ' attached.
            RemoveHandler Master.TryPickedColor, AddressOf CheckColor

        Else
        End If

        ' These two steps run whether or not the close was cancelled above, so IsShown becomes
        ' False on every close attempt.
        GetNewTemplates()
        IsShown = False
    End Sub
    ''' <summary>
    ''' Switches the current thread to locale_name for both UI text and number and date formatting,
    ''' then reapplies the form's localized resources. An unknown name makes the CultureInfo
    ''' constructor throw before anything is changed.
    ''' </summary>
    Private Sub ApplyLocale(locale_name As String)
        Dim culture_info As New System.Globalization.CultureInfo(locale_name)

        Dim resources As New System.ComponentModel.ComponentResourceManager(Me.GetType())

        ' Make the thread use these values.
        System.Threading.Thread.CurrentThread.CurrentUICulture = culture_info
        System.Threading.Thread.CurrentThread.CurrentCulture = culture_info

        ' Apply resources to the form and its controls.
        resources.ApplyResources(Me, "$this", culture_info)
        ' Only the form's direct children are visited here; any deeper controls depend on what
        ' ApplyLocaleToControl does.
        For Each ctl As Control In Me.Controls
            ApplyLocaleToControl(ctl, resources, culture_info)
        Next ctl

        Dim rm As System.Resources.ResourceManager
        rm = New System.Resources.ResourceManager("Localized.frmWLOptions", Me.GetType.Assembly)
    End Sub
#Region "Design"
#End Region
End Class
End Namespace
