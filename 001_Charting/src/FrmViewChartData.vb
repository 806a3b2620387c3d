' Shows a symbol's chart rows in a grid, exports them to a file, and forwards clipboard and image
' requests to the main chart form passed to the constructor. The export menu item opens a save
' dialog filtered to .xls and hands the grid's table to ExportExcel, which builds a workbook
' through OleDb. ExportCSV writes the same rows as semicolon-separated text. When the global lang
' is nonzero, the constructor switches the thread culture, reapplies form, control and menu
' resources recursively, and then sets the grid headers in code.
Imports ZalriVio
Imports System.Globalization
Imports System.Threading
Imports System.Resources
Imports System.Linq
Imports System.Data.SqlClient
Imports System.Reflection
Imports System.ComponentModel
Imports System.IO
Imports System.Data.OleDb

Public Class frmViewChartData
    ''' <summary>
    ''' Used as the default file name in the save dialog.
    ''' </summary>
    Public sym As String
    Public dsch As DsChart = New DsChart
    ''' <summary>
    ''' Set by the constructor; the clipboard and image handlers call through it, so the form must
    ''' be built with a main chart for those menu items to work.
    ''' </summary>
    Private mainChartForm As frmMainChartWpf

    Private Sub ExportToCSVToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToCSVToolStripMenuItem.Click
        ' Any exception from the dialog, the cast or the export is swallowed without a message, so
        ' the success message appears only when ExportExcel returns normally.
        Try

            '//////////////////////////////////////////////////////////////////////////////////////////////////////////
            Dim SFD As New SaveFileDialog
            SFD.FileName = sym
            SFD.Filter = "Excel File(xls)|*.xls"
            If SFD.ShowDialog <> DialogResult.OK Then Exit Sub
            ' The implicit conversion needs the grid's DataSource to be a chartDataDataTable;
            ' anything else throws and ends in the empty Catch.
            Dim DT As DsChart.chartDataDataTable = grid.DataSource
            ExportExcel(DT, SFD.FileName)
            MsgBox("File Saved Successfully")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Writes a fixed six-name header whatever the table's columns are, then one line per row.
    ''' </summary>
    Public Sub ExportCSV(Table As DataTable, Location As String)
        Using sw As New StreamWriter(Location)
            sw.Write("Date ; Open  ; High ; Low ; Close ; Volume ")
            sw.WriteLine()

            For Each dr As DataRow In Table.Rows
                For Each dc As DataColumn In Table.Columns
                    ' DateTime values use the sortable pattern
                    ' (year-month-dayThour:minute:second), so they do not vary with the user's
                    ' date format.
                    If dr(dc).GetType = GetType(DateTime) Then
                        sw.Write(CDate(dr(dc)).ToString(My.Computer.Info.InstalledUICulture.DateTimeFormat.SortableDateTimePattern))
                    ElseIf dr(dc).ToString().Contains(vbCr) Then
                        sw.Write("""" + dr(dc).ToString() + """")
                    Else
                        sw.Write(dr(dc).ToString())
                    End If

                    ' The separator is written only between columns: with six columns, ordinals 0
                    ' to 4 get a trailing ';' and the last does not.
                    If dc.Ordinal + 1 < Table.Columns.Count Then
                        sw.Write(";")
                    End If
                Next
                sw.WriteLine()
            Next
            sw.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Removes every period, e.g. "Adj.Close" becomes "AdjClose"; the same stripped name is used in
    ''' the CREATE TABLE, the insert field list and each parameter's source column, so all three
    ''' match.
    ''' </summary>
    Private Function OS(ByVal Word As String) As String
        Dim intspot As Integer = Word.IndexOf(".")
        While (intspot > -1)
            Word = Word.Remove(intspot, 1)
            intspot = Word.IndexOf(".")
        End While
        Return Word
    End Function
    Public Sub ExportExcel(Table As DataTable, Location As String)
        ' An existing file is deleted first so CREATE TABLE starts from a fresh workbook.
        If My.Computer.FileSystem.FileExists(Location) Then My.Computer.FileSystem.DeleteFile(Location)
        Dim CreateSQL As String = ""
        Dim insertfields As String = ""
        Dim Insert As String = ""
        Using cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Location & ";Extended Properties=""Excel 8.0;HDR=YES""")
            cn.Open()
            CreateSQL = "CREATE TABLE [" & Table.TableName & "] ("
            insertfields = "("
            Insert = "("
            For Each dc As DataColumn In Table.Columns
                CreateSQL &= OS(dc.ColumnName)
                ' Maps the .NET type name to a Jet column type, e.g. Double to Number and String
                ' to Memo; any other type, such as Guid, becomes Text.
                Select Case dc.DataType.Name
                    Case "SByte", "Byte", "Int16", "Int32", "Int64", "Decimal", "Double", "Single"
                        CreateSQL &= " Number, "
                    Case "Boolean"
                        CreateSQL &= " Bit, "
                    Case "Char", "String"
                        CreateSQL &= " Memo, "
                    Case "DateTime"
                        CreateSQL &= " DateTime, "
                    Case Else
                        CreateSQL &= " Text, "
                End Select
                insertfields &= OS(dc.ColumnName) & ", "
                Insert &= "?,"
            Next
            ' Drops the trailing ", " left by the loop, e.g. "(Date DateTime, Open Number, "
            ' becomes "(Date DateTime, Open Number)".
            CreateSQL = CreateSQL.Remove(CreateSQL.Length - 2, 2)
            CreateSQL &= ")"

            insertfields = insertfields.Remove(insertfields.Length - 2, 2)
            insertfields &= ")"

            ' Only "," is trimmed here, so six columns give "(?,?,?,?,?,?)".
            Insert = Insert.Remove(Insert.Length - 1, 1)
            Insert &= ")"

            Using cm As New OleDbCommand(CreateSQL.ToString, cn)
                cm.ExecuteNonQuery()
            End Using

            ' Reading the new, empty sheet gives the DataSet a table whose columns carry the
            ' stripped names, so new rows get the sheet's schema.
            Using da As New OleDbDataAdapter("SELECT * FROM [" + Table.TableName + "$]", cn)
                Using ds As New DataSet
                    da.Fill(ds, Table.TableName)
                    ' OleDb binds "?" placeholders by position, so the parameters below must be
                    ' added in the same column order as insertfields; their names do not affect
                    ' binding.
                    da.InsertCommand = New OleDbCommand("INSERT INTO [" & Table.TableName & "] " & insertfields.ToString() & " VALUES " + Insert.ToString(), cn)

                    For Each dc As DataColumn In Table.Columns

                        Select Case dc.DataType.Name
                            Case "SByte", "Byte", "Int16", "Int32", "Int64", "Decimal", "Double", "Single"
                                ' Each parameter's SourceColumn is the stripped column name, so
                                ' Update reads the matching column of each added row.
                                da.InsertCommand.Parameters.Add("@" & OS(dc.ColumnName), OleDbType.Numeric, 100, OS(dc.ColumnName))
                            Case "Boolean"
                                da.InsertCommand.Parameters.Add("@" & OS(dc.ColumnName), OleDbType.Boolean, 100, OS(dc.ColumnName))
                            Case "Char", "String"
                                da.InsertCommand.Parameters.Add("@" & OS(dc.ColumnName), OleDbType.Char, 65536, OS(dc.ColumnName))
                            Case "DateTime"
                                da.InsertCommand.Parameters.Add("@" & OS(dc.ColumnName), OleDbType.DBTimeStamp, 100, OS(dc.ColumnName))
                            Case Else
                                da.InsertCommand.Parameters.Add("@" & OS(dc.ColumnName), OleDbType.Char, 65536, OS(dc.ColumnName))
                        End Select

                    Next

                    For Each r As DataRow In Table.Rows
                        ' Deleted rows are skipped because reading their values throws.
                        If r.RowState <> DataRowState.Deleted Then
                            Dim NewRow As DataRow = ds.Tables(Table.TableName).NewRow

                            For i As Integer = 0 To Table.Columns.Count - 1
                                ' Copies by index, which relies on the sheet table's columns being
                                ' in the source table's order.
                                NewRow(i) = r(i)
                            Next

                            ds.Tables(Table.TableName).Rows.Add(NewRow)
                        End If
                    Next

                    ' Update runs the InsertCommand once for each row added above, which writes
                    ' the rows into the workbook.
                    da.Update(ds, Table.TableName)
                End Using
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' lang is read before the main chart reference is stored; any nonzero value selects the ar-JO
    ''' culture.
    ''' </summary>
    Public Sub New(Optional mainChart As frmMainChartWpf = Nothing)
        ' This call is required by the designer.
        InitializeComponent()
        If lang <> 0 Then ApplyLocale("ar-JO")
        mainChartForm = mainChart
    End Sub

   
    Private Sub ApplyLocale(locale_name As String)
        Dim culture_info As New CultureInfo(locale_name)
        Dim component_resource_manager As _
    New ComponentResourceManager(Me.GetType())

        ' Set the thread's CurrentUICulture. This
        ' affects string resources like menus.
        Thread.CurrentThread.CurrentUICulture = culture_info
        ' CurrentCulture is set as well, so number and date formatting on this thread follows the
        ' chosen locale too.
        Thread.CurrentThread.CurrentCulture = culture_info

        ' Apply resources to the form.
        component_resource_manager.ApplyResources(Me,
            "$this", culture_info)

        ' Apply resources to the MenuStrip and
        ' its contained ToolStripMenuItems.
        For Each ctl As Control In Me.Controls
            ' Each top-level control is handled recursively, including menu items that are not in
            ' the Controls collection.
            ApplyLocaleToControl(ctl,
                component_resource_manager, culture_info)
        Next ctl
        ' Runs after the resources are applied, so the header texts it sets are the ones the grid
        ' shows.
        ChangeOthersLang()
        Dim resources As New System.Resources.ResourceManager("Localized.frmViewChartData", Me.GetType().Assembly)
    End Sub

    ' Apply resources to the control's children and,
    ' if ctl is a MenuStrip, the ToolStripMenuItems
    ' it contains.
    Private Sub ApplyLocaleToControl( _
        ctl As Control,
        component_resource_manager As ComponentResourceManager,
        culture_info As CultureInfo)
        component_resource_manager.ApplyResources(ctl,
            ctl.Name, culture_info)

        ' Check whether this is a MenuStrip.
        If TypeOf ctl Is MenuStrip Then
            ' ToolStripItem are not children of the
            ' containing control, so apply their resources
            ' explicitly.
            Dim menu_strip1 = DirectCast(ctl, MenuStrip)
            ' Top-level menu items are passed on so their drop-down items are also reached.
            For Each item As ToolStripMenuItem In menu_strip1.Items
                ApplyLocaleToToolStripItem(item,
                    component_resource_manager, _
                    culture_info)
            Next item
        Else
            ' Recursively apply the children's resources.
            For Each child_ctl As Control In ctl.Controls
                ApplyLocaleToControl(child_ctl,
                    component_resource_manager, culture_info)
            Next child_ctl
        End If
    End Sub

    ' Apply resources to the item.
    ' If item is a ToolStripMenuItem, apply resources
    ' to its DropDownItems.
    Private Sub ApplyLocaleToToolStripItem( _
        item As ToolStripItem,
        component_resource_manager As ComponentResourceManager,
        culture_info As CultureInfo)
        component_resource_manager.ApplyResources(item,
            item.Name, culture_info)
        ' Only menu items have drop-down items, so recursion stops at other ToolStripItem kinds.
        If TypeOf item Is ToolStripMenuItem Then
            Dim toolstrip_menu_item1 = DirectCast(item, ToolStripMenuItem)
            For Each sub_item As ToolStripItem In
                toolstrip_menu_item1.DropDownItems
                ApplyLocaleToToolStripItem(sub_item, _
                    component_resource_manager, culture_info)
            Next sub_item
        End If
    End Sub

    ''' <summary>
    ''' Takes Object, so item.Name is resolved late-bound; separators are skipped and any error
    ''' during the walk is swallowed.
    ''' </summary>
    Private Sub ApplyLocaleToContextToolStripItem(
        item As Object,
        component_resource_manager As ComponentResourceManager,
        culture_info As CultureInfo)
        Try
            component_resource_manager.ApplyResources(item,
                item.Name, culture_info)
            If TypeOf item Is ToolStripMenuItem Then
                Dim toolstrip_menu_item1 = DirectCast(item, ToolStripMenuItem)
                For Each sub_item As Object In
                    toolstrip_menu_item1.DropDownItems
                    If Not TypeOf sub_item Is ToolStripSeparator Then
                        ApplyLocaleToContextToolStripItem(sub_item,
                            component_resource_manager, culture_info)
                    End If
                Next sub_item
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ChangeOthersLang()

        ' Relies on the grid having at least six columns (indexes 0 to 5). A value of 0 gives
        ' English headers; any other value gives the other-language texts for the same six
        ' columns.
        If lang = 0 Then
            grid.Columns(0).HeaderText = "Date"
            grid.Columns(1).HeaderText = "Open Price"
            grid.Columns(2).HeaderText = "High Price"
            grid.Columns(3).HeaderText = "Low Price"
            grid.Columns(4).HeaderText = "Close Price"
            grid.Columns(5).HeaderText = "Volume"
        Else
            grid.Columns(0).HeaderText = "التاريخ"
            grid.Columns(1).HeaderText = "سعر الافتتاح"
            grid.Columns(2).HeaderText = "السعر الاعلى"
            grid.Columns(3).HeaderText = "السعر الاقل"
            grid.Columns(4).HeaderText = "سعر الاغلاق"
            grid.Columns(5).HeaderText = "الحجم"
        End If

    End Sub

    Private Sub ClipboardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClipboardToolStripMenuItem.Click
        ' Copying the data is delegated to the main chart form.
        mainChartForm.DataToClipboard()
    End Sub

    Private Sub ImageToClipboardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        mainChartForm.ImageToClipboard()
    End Sub

    Private Sub ImageFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImageFileToolStripMenuItem.Click
        ' The main form's handler is invoked with Nothing for sender and e, so that handler must
        ' not rely on either argument.
        mainChartForm.ToolStripMenuItem7_Click(Nothing, Nothing)
    End Sub
End Class
