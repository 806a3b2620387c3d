' Localizes the positions user control and holds its per-instance state. When Master.Lang is 1,
' ChangeLang rewrites the captions, fonts and alignment of band 0 of UltraGrid2, addressing each
' column by its index. ApplyLocaleToControl pushes ComponentResourceManager resources onto one
' control and then onto the MenStrp context menu, with ApplyLocaleToContextToolStripItem recursing
' through nested menu items. The fields set up a one-second timer, three bitmaps copied from
' resources, a queue and several flags for each instance. The ResetGenral menu click hands off to
' ResetLayout.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports System.Timers
Imports System.ComponentModel
Imports System.Globalization
Imports System.Object
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinGrid
Imports System.Drawing
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolTip
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win.UltraWinGrid.DocumentExport
Imports System.Threading
Namespace CYBENIX
Partial Public Class UCZPositions
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Created with the control, so each UCZPositions instance gets its own DsPositions object.
    ''' </summary>
    Dim dsp As New DsPositions
    Dim portFolioCalled As Boolean = False
    Dim lastTime As Date = Now
    Dim SelectedUserID As String = ""
    Public MyPosTuype As String = ""
    Dim IsClosing As Boolean = False
    ''' <summary>
    ''' Enabled is True in the initializer, so the timer starts when the field is initialized,
    ''' before the rest of Sub New and InitializeComponent run. A System.Timers.Timer raises Elapsed
    ''' on a thread-pool thread unless SynchronizingObject is set, so any handler that touches
    ''' controls must marshal to the UI thread.
    ''' </summary>
    Private WithEvents tm As New System.Timers.Timer With {.Interval = 1000, .Enabled = True}
    ''' <summary>
    ''' The Bitmap(Image) constructor builds a separate bitmap from the resource image, so this
    ''' instance owns its own copy; the next two fields work the same way.
    ''' </summary>
    Public ImageUpi As System.Drawing.Bitmap = New Drawing.Bitmap(My.Resources.ImageUpI)
    Public ImageDowni As System.Drawing.Bitmap = New Drawing.Bitmap(My.Resources.ImageDownI)
    Public ImageEqual As System.Drawing.Bitmap = New Drawing.Bitmap(My.Resources.Equal2)
    ''' <summary>
    ''' Public so outside code can reach this instance's queue directly.
    ''' </summary>
    Public Q As clsQueue = New clsQueue()
    Dim isFiltersSet As Boolean = False
    Dim interfaceLanguageDone As Boolean = False


    Dim TemplateReflected As String = ""
    Dim IsGroup As Boolean = False
    Dim IsControlPressed As Boolean = False


    ''' <summary>
    ''' Field initializers, including the running timer and the bitmap copies, have already run when
    ''' this body starts. InitializeComponent must come first so the designer-created controls, such
    ''' as UltraGrid2 and MenStrp, exist before anything uses them.
    ''' </summary>
    Sub New()

        InitializeComponent()
        If Master.Lang = 1 Then
        End If

    End Sub
    ''' <summary>
    ''' Acts only when Master.Lang is 1; with any other value the designer captions stay as they
    ''' are. Columns are addressed by position, so band 0 needs at least 26 columns (the highest
    ''' index used is 25). If an index is out of range, the exception is caught and dropped without
    ''' a message, and every column changed before it keeps its new settings.
    ''' </summary>
    Public Sub ChangeLang()
        Try
            ' Lang value 1 selects the Arabic caption text below, set in Times New Roman, bold, 10
            ' points.
            If Master.Lang = 1 Then
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الرمز"
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Appearance.FontData.Bold = DefaultableBoolean.True
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Appearance.FontData.Name = "Times New Roman"
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Appearance.FontData.SizeInPoints = 10
                ' The width is increased relative to its current value, not set to a fixed value.
                ' Each call to ChangeLang adds another 15, so calling it twice widens column 1 by
                ' 30 in total.
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).Width += 15

                UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Caption = "السوق"
                UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Appearance.FontData.Bold = DefaultableBoolean.True
                UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Appearance.FontData.Name = "Times New Roman"
                UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Appearance.FontData.SizeInPoints = 10

                UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.Caption = "الكمية"
                UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.Appearance.FontData.Bold = DefaultableBoolean.True
                UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.Appearance.FontData.Name = "Times New Roman"
                UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.Appearance.FontData.SizeInPoints = 10

                UltraGrid2.DisplayLayout.Bands(0).Columns(4).Header.Caption = "السعر"
                UltraGrid2.DisplayLayout.Bands(0).Columns(4).Header.Appearance.FontData.Bold = DefaultableBoolean.True
                UltraGrid2.DisplayLayout.Bands(0).Columns(4).Header.Appearance.FontData.Name = "Times New Roman"
                UltraGrid2.DisplayLayout.Bands(0).Columns(4).Header.Appearance.FontData.SizeInPoints = 10
                ' From here the indexes do not run in order (7, 6, 5, then 8 and 25). Only the
                ' index decides which column gets which caption, so inserting or reordering
                ' columns in the grid's schema silently moves these captions.
                UltraGrid2.DisplayLayout.Bands(0).Columns(7).Header.Caption = "القيمة السوقية"
                UltraGrid2.DisplayLayout.Bands(0).Columns(7).Header.Appearance.FontData.Bold = DefaultableBoolean.True
                UltraGrid2.DisplayLayout.Bands(0).Columns(7).Header.Appearance.FontData.SizeInPoints = 10
                UltraGrid2.DisplayLayout.Bands(0).Columns(7).Header.Appearance.FontData.Name = "Times New Roman"
                UltraGrid2.DisplayLayout.Bands(0).Columns(6).Header.Caption = "متوسط التكلفة"
                UltraGrid2.DisplayLayout.Bands(0).Columns(6).Header.Appearance.FontData.Bold = DefaultableBoolean.True
                UltraGrid2.DisplayLayout.Bands(0).Columns(6).Header.Appearance.FontData.Name = "Times New Roman"
                UltraGrid2.DisplayLayout.Bands(0).Columns(6).Header.Appearance.FontData.SizeInPoints = 10
                UltraGrid2.DisplayLayout.Bands(0).Columns(5).Header.Caption = "التكلفة الكلية"
                UltraGrid2.DisplayLayout.Bands(0).Columns(5).Header.Appearance.FontData.Bold = DefaultableBoolean.True
                UltraGrid2.DisplayLayout.Bands(0).Columns(5).Header.Appearance.FontData.Name = "Times New Roman"
                UltraGrid2.DisplayLayout.Bands(0).Columns(5).Header.Appearance.FontData.SizeInPoints = 10
                UltraGrid2.DisplayLayout.Bands(0).Columns(8).Header.Caption = "الربح/الخسارة"
                UltraGrid2.DisplayLayout.Bands(0).Columns(8).Header.Appearance.FontData.Bold = DefaultableBoolean.True
                UltraGrid2.DisplayLayout.Bands(0).Columns(8).Header.Appearance.FontData.Name = "Times New Roman"
                UltraGrid2.DisplayLayout.Bands(0).Columns(8).Header.Appearance.FontData.SizeInPoints = 10

                ' Index 25 gets the percentage form of the profit/loss caption shown on column 8,
                ' even though it sits far from column 8 in the band.
                UltraGrid2.DisplayLayout.Bands(0).Columns(25).Header.Caption = "(%)الربح/الخسارة"
                UltraGrid2.DisplayLayout.Bands(0).Columns(25).Header.Appearance.FontData.Bold = DefaultableBoolean.True
                UltraGrid2.DisplayLayout.Bands(0).Columns(25).Header.Appearance.FontData.Name = "Times New Roman"
                UltraGrid2.DisplayLayout.Bands(0).Columns(25).Header.Appearance.FontData.SizeInPoints = 10

                UltraGrid2.DisplayLayout.Bands(0).Columns(9).Header.Caption = "المستخدم الفرعي"
                UltraGrid2.DisplayLayout.Bands(0).Columns(9).Header.Appearance.FontData.Bold = DefaultableBoolean.True
                UltraGrid2.DisplayLayout.Bands(0).Columns(9).Header.Appearance.FontData.Name = "Times New Roman"
                UltraGrid2.DisplayLayout.Bands(0).Columns(9).Header.Appearance.FontData.SizeInPoints = 10

                UltraGrid2.DisplayLayout.Bands(0).Columns(10).Header.Caption = "أمين الحفظ"
                UltraGrid2.DisplayLayout.Bands(0).Columns(10).Header.Appearance.FontData.Bold = DefaultableBoolean.True
                UltraGrid2.DisplayLayout.Bands(0).Columns(10).Header.Appearance.FontData.Name = "Times New Roman"
                UltraGrid2.DisplayLayout.Bands(0).Columns(10).Header.Appearance.FontData.SizeInPoints = 10

                ' Columns 10 and 14 receive identical caption text, so their headers look the same
                ' when both are visible.
                UltraGrid2.DisplayLayout.Bands(0).Columns(14).Header.Caption = "أمين الحفظ"
                UltraGrid2.DisplayLayout.Bands(0).Columns(14).Header.Appearance.FontData.Bold = DefaultableBoolean.True
                UltraGrid2.DisplayLayout.Bands(0).Columns(14).Header.Appearance.FontData.Name = "Times New Roman"
                UltraGrid2.DisplayLayout.Bands(0).Columns(14).Header.Appearance.FontData.SizeInPoints = 10
                UltraGrid2.DisplayLayout.Bands(0).Columns(19).Header.Caption = "أخذ الربح"
                UltraGrid2.DisplayLayout.Bands(0).Columns(19).Header.Appearance.FontData.Bold = DefaultableBoolean.True
                UltraGrid2.DisplayLayout.Bands(0).Columns(19).Header.Appearance.FontData.Name = "Times New Roman"
                UltraGrid2.DisplayLayout.Bands(0).Columns(19).Header.Appearance.FontData.SizeInPoints = 10
                UltraGrid2.DisplayLayout.Bands(0).Columns(20).Header.Caption = "إيقاف الخسارة"
                UltraGrid2.DisplayLayout.Bands(0).Columns(20).Header.Appearance.FontData.Bold = DefaultableBoolean.True
                UltraGrid2.DisplayLayout.Bands(0).Columns(20).Header.Appearance.FontData.Name = "Times New Roman"
                UltraGrid2.DisplayLayout.Bands(0).Columns(20).Header.Appearance.FontData.SizeInPoints = 10
                UltraGrid2.DisplayLayout.Bands(0).Columns(22).Header.Caption = "التغيير %"
                UltraGrid2.DisplayLayout.Bands(0).Columns(22).Header.Appearance.FontData.Bold = DefaultableBoolean.True
                UltraGrid2.DisplayLayout.Bands(0).Columns(22).Header.Appearance.FontData.Name = "Times New Roman"
                UltraGrid2.DisplayLayout.Bands(0).Columns(22).Header.Appearance.FontData.SizeInPoints = 10
                UltraGrid2.DisplayLayout.Bands(0).Columns(11).Header.Caption = "حجم العقد"
                UltraGrid2.DisplayLayout.Bands(0).Columns(11).Header.Appearance.FontData.Bold = DefaultableBoolean.True
                UltraGrid2.DisplayLayout.Bands(0).Columns(11).Header.Appearance.FontData.Name = "Times New Roman"
                UltraGrid2.DisplayLayout.Bands(0).Columns(11).Header.Appearance.FontData.SizeInPoints = 10
                UltraGrid2.DisplayLayout.Bands(0).Columns(13).Header.Caption = "الكمية المتوفره"
                UltraGrid2.DisplayLayout.Bands(0).Columns(13).Header.Appearance.FontData.Bold = DefaultableBoolean.True
                UltraGrid2.DisplayLayout.Bands(0).Columns(13).Header.Appearance.FontData.Name = "Times New Roman"
                UltraGrid2.DisplayLayout.Bands(0).Columns(13).Header.Appearance.FontData.SizeInPoints = 10
                UltraGrid2.DisplayLayout.Bands(0).Columns(21).Header.Caption = "نقطة التعادل"
                UltraGrid2.DisplayLayout.Bands(0).Columns(21).Header.Appearance.FontData.Bold = DefaultableBoolean.True
                UltraGrid2.DisplayLayout.Bands(0).Columns(21).Header.Appearance.FontData.Name = "Times New Roman"
                UltraGrid2.DisplayLayout.Bands(0).Columns(21).Header.Appearance.FontData.SizeInPoints = 10

                ' Header centering covers only columns 1 to 8, 10 and 13. Other renamed columns
                ' (9, 11, 14, 19 to 22 and 25) keep their existing header alignment.
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Appearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.Appearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(4).Header.Appearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(5).Header.Appearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(6).Header.Appearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(7).Header.Appearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(8).Header.Appearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(10).Header.Appearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(13).Header.Appearance.TextHAlign = HAlign.Center

                ' Cell centering uses a different set from the headers. It adds 11, 12, 15 and 21,
                ' and columns 12 and 15 get no caption change in this method.
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(2).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(3).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(4).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(5).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(6).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(7).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(8).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(10).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(13).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(11).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(12).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(15).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(21).CellAppearance.TextHAlign = HAlign.Center

            End If
        Catch ex As Exception
        End Try
    End Sub
    Public Sub ApplyLocale(ByVal locale_name As String)
    End Sub

    ''' <summary>
    ''' Applies resources stored under the control's Name for the given culture to ctl itself only;
    ''' its child controls are not visited. It then always localizes every item of MenStrp,
    ''' whichever control was passed, so calling it for two controls processes the menu twice.
    ''' </summary>
    Private Sub ApplyLocaleToControl(ByVal ctl As Control, _
        ByVal component_resource_manager As ComponentResourceManager, _
        ByVal culture_info As CultureInfo)

        component_resource_manager.ApplyResources(ctl, ctl.Name, _
            culture_info)


        ' Items are enumerated as Object and separators are skipped. Every other item, including
        ' menu items with drop-downs, goes to the recursive helper.
        For Each item As Object In MenStrp.Items
            If Not TypeOf (item) Is ToolStripSeparator Then
                ApplyLocaleToContextToolStripItem(item, component_resource_manager, culture_info)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Takes the item as Object, so item.Name is resolved late-bound at run time. An item type
    ''' without a Name member fails there and ends up in the Catch. Recursion depth follows the menu
    ''' nesting: a parent item gets its resources first, then each child at the next level down.
    ''' </summary>
    Private Sub ApplyLocaleToContextToolStripItem(ByVal item As Object, ByVal component_resource_manager As ComponentResourceManager, ByVal culture_info As CultureInfo)
        Try
            ' ApplyResources sets each property that has a resource entry named after the item's
            ' Name, searching from the given culture back to the neutral resources. Properties
            ' with no entry keep their current values.
            component_resource_manager.ApplyResources(item, item.Name, culture_info)
            If TypeOf (item) Is ToolStripMenuItem Then
                Dim toolMenuItem As ToolStripMenuItem = DirectCast(item, ToolStripMenuItem)
                ' Each recursive call has its own Try. A failure on one sub-item shows a message
                ' and ends processing only below that item, while its siblings at the calling
                ' level continue.
                For Each subMenuItem As Object In toolMenuItem.DropDownItems
                    If Not TypeOf (subMenuItem) Is ToolStripSeparator Then
                        ApplyLocaleToContextToolStripItem(subMenuItem, component_resource_manager, culture_info)
                    End If
                Next
            End If
        Catch ex As Exception
            ' Unlike ChangeLang, a failure here is shown to the user, once for each item that
            ' fails.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The method name does not match its event; it is wired to ResetGenral.Click and only forwards
    ''' to ResetLayout.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ResetGenral.Click
        ResetLayout()
    End Sub


End Class

End Namespace
