' Shows chart price rows (date, open, high, low, close, volume) in a grid and saves the grid's
' table as a spreadsheet through an OLE DB connection. ExportCSV is a second writer that produces
' semicolon-separated text. On construction the form is localized when Master.Lang is nonzero:
' resources are applied to the form, then recursively to its controls and menu items, and finally
' the grid headers are set in code. Option Compare Text makes the Select Case matches on type
' names below case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports System.IO

Namespace CYBENIX
Public Class frmViewChartData
    ''' <summary>
    ''' Suggested file name for the save dialog.
    ''' </summary>
    Public sym As String
    Public dsch As New DsChart


    ''' <summary>
    ''' Export flow: the user picks a target file, the grid's bound table is cast to the typed chart
    ''' table, ExportExcel writes it, and any failure in these steps becomes a message box.
    ''' </summary>
    Private Sub ExportToCSVToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToCSVToolStripMenuItem.Click
        Try

            Dim dlg = New SaveFileDialog()
            dlg.FileName = sym
            dlg.Filter = "Excel File(Xls)|*.Xls"
            ' Cancelling the dialog leaves without writing a file or showing a message.
            If dlg.ShowDialog() <> DialogResult.OK Then
                Return
            End If


            Dim dt As DsChart.chartDataDataTable
            ' If the grid is bound to something other than the typed chart table, this conversion
            ' throws and the Catch reports it.
            dt = grid.DataSource
            ' The spreadsheet writer runs here, not ExportCSV.
            ExportExcel(dt, dlg.FileName)
            ' This line is reached only when ExportExcel returns without throwing. Any exception
            ' skips it and is reported to the user by the Catch.
            MsgBox("File Saved Successfully")
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try


    End Sub
    ''' <summary>
    ''' Writes a fixed header line, then one line per row with cells joined by ";". Dates use the
    ''' sortable pattern, and only text containing a carriage return is quoted.
    ''' </summary>
    Public Sub ExportCSV(ByVal Table As DataTable, ByVal Location As String)
        Using sw As New StreamWriter(Location)
            ' Write the column headers
            sw.Write("Date ; Open  ; High ; Low ; Close ; Volume ")
            sw.WriteLine()

            For Each Row As DataRow In Table.Rows
                ' Loop over the columns
                For Each Column As DataColumn In Table.Columns
                    ' Grab each "cell" value from the row object
                    If Row(Column).GetType() Is GetType(DateTime) Then
                        ' SortableDateTimePattern gives the form yyyy-MM-ddTHH:mm:ss, so the
                        ' output does not depend on the user's date format.
                        sw.Write(CDate(Row(Column)).ToString(My.Computer.Info.InstalledUICulture.DateTimeFormat.SortableDateTimePattern))
                    Else
                        ' Only values containing a carriage return are wrapped in double quotes;
                        ' all other values are written unchanged.
                        If Row(Column).ToString.Contains(ControlChars.Cr) Then
                            sw.Write(Chr(34) + Row(Column).ToString + Chr(34))
                        Else
                            sw.Write(Row(Column).ToString)
                        End If
                    End If
                    ' Don't put a separator after the last column
                    If Column.Ordinal + 1 < Table.Columns.Count Then
                        sw.Write(";")
                    End If
                Next
                sw.WriteLine()
            Next
            sw.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Removes every period by deleting the first one until IndexOf returns -1. For example,
    ''' "Adj.Close" becomes "AdjClose", and a name without periods comes back unchanged.
    ''' </summary>
    Private Function OS(ByVal Word As String) As String
        Dim n As Integer
        n = Word.IndexOf(".")
        While n > -1

            Word = Word.Remove(n, 1)
            n = Word.IndexOf(".")
        End While
        Return Word
    End Function
    ''' <summary>
    ''' Deletes the target file, opens it as an OLE DB data source, and creates a table whose
    ''' columns mirror the DataTable. It then fills an empty copy through an adapter and calls
    ''' Update so that each copied row runs the INSERT command.
    ''' </summary>
    Public Sub ExportExcel(ByVal Table As DataTable, ByVal Location As String)

        ' Delete any existing file
        If My.Computer.FileSystem.FileExists(Location) Then
            ' Removing the old file first means the table is created in a fresh workbook.
            My.Computer.FileSystem.DeleteFile(Location)
        End If

        ' Get the data type for each column and convert it to the Jet DBMS.  Store
        ' this datatype for use later, when inserting data.
        Dim CreateCommand As String = ""
        Dim InsertColumnList As String = ""
        Dim InsertValuesList As String = ""
        ' HDR=YES makes the first sheet row hold the column names, which is how the created
        ' columns are later read back by name.
        Using Connection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.5.0;Data Source=" + Location + ";Extended Properties=""Excel 8.0;HDR=YES""")
            Connection.Open()

            CreateCommand = "CREATE TABLE [" + Table.TableName + "] ("
            InsertColumnList = "("
            InsertValuesList = "("
            For Each Column As DataColumn In Table.Columns
                CreateCommand &= OS(Column.ColumnName)
                ' Maps each .NET type name to a column type. For example, Decimal and Double
                ' become Number, String becomes Memo, and an unlisted type such as TimeSpan falls
                ' to Text.
                Select Case Column.DataType.Name
                    Case "SByte",
                    "Byte",
                    "Int16",
                    "Int32",
                    "Int64",
                    "Decimal",
                    "Double",
                    "Single"
                        CreateCommand &= " Number, "
                    Case "Boolean"
                        CreateCommand &= " Bit, "
                    Case "Char", "String"
                        CreateCommand &= " Memo, "
                    Case "DateTime"
                        CreateCommand &= " DateTime, "
                    Case Else
                        CreateCommand &= " Text, "
                End Select
                InsertColumnList &= OS(Column.ColumnName) + ", "
                ' One positional "?" per column, added in the same order as the column list.
                InsertValuesList &= "?,"
            Next

            ' Remove the last comma
            CreateCommand = CreateCommand.Remove(CreateCommand.Length - 2, 2)
            CreateCommand &= ")"

            InsertColumnList = InsertColumnList.Remove(InsertColumnList.Length - 2, 2)
            InsertColumnList &= ")"
            ' The values list ends in "?," without a space, so one character is cut: "(?,?,"
            ' becomes "(?,?)".
            InsertValuesList = InsertValuesList.Remove(InsertValuesList.Length - 1, 1)
            InsertValuesList &= ")"

            ' Create the table
            Using Command As New OleDbCommand(CreateCommand.ToString, Connection)
                Command.ExecuteNonQuery()
            End Using

            ' Write the data
            Using Adapter As New OleDbDataAdapter("SELECT * FROM [" + Table.TableName + "$]", Connection)
                Using Table_Dataset As New DataSet
                    Adapter.Fill(Table_Dataset, Table.TableName)

                    ' OLE DB binds "?" placeholders by position, so the parameters must be added
                    ' in the same column order as InsertValuesList.
                    Adapter.InsertCommand = New OleDbCommand("INSERT INTO [" + Table.TableName + "] " + InsertColumnList.ToString + " VALUES " + InsertValuesList.ToString, Connection)

                    ' Add the parameters to the insert command
                    For Each Column As DataColumn In Table.Columns
                        Select Case Column.DataType.Name
                            Case "SByte",
                            "Byte",
                            "Int16",
                            "Int32",
                            "Int64",
                            "Decimal",
                            "Double",
                            "Single"
                                ' The source column name is the period-stripped name, matching the
                                ' header that CREATE TABLE wrote and that Fill read back.
                                Adapter.InsertCommand.Parameters.Add("@" & OS(Column.ColumnName), OleDbType.Numeric, 100, OS(Column.ColumnName))
                            Case "Boolean"
                                Adapter.InsertCommand.Parameters.Add("@" & OS(Column.ColumnName), OleDbType.Boolean, 100, OS(Column.ColumnName))
                            Case "Char", "String"
                                Adapter.InsertCommand.Parameters.Add("@" & OS(Column.ColumnName), OleDbType.Char, 65536, OS(Column.ColumnName))
                            Case "DateTime"
                                Adapter.InsertCommand.Parameters.Add("@" & OS(Column.ColumnName), OleDbType.DBTimeStamp, 100, OS(Column.ColumnName))
                            Case Else
                                Adapter.InsertCommand.Parameters.Add("@" & OS(Column.ColumnName), OleDbType.Char, 65536, OS(Column.ColumnName))
                        End Select
                    Next

                    ' Write the rows.
                    For Each Row As DataRow In Table.Rows
                        ' Deleted rows are skipped because their current values cannot be read.
                        If Not Row.RowState = DataRowState.Deleted Then
                            Dim NewRow As DataRow = Table_Dataset.Tables(Table.TableName).NewRow
                            For i As Integer = 0 To Table.Columns.Count - 1
                                ' Copying by ordinal relies on the filled table listing columns in
                                ' the order they were created, which is the source table's order.
                                NewRow(i) = Row(i)
                            Next
                            ' New rows are in the Added state, so Update sends each of them
                            ' through InsertCommand.
                            Table_Dataset.Tables(Table.TableName).Rows.Add(NewRow)
                        End If
                    Next

                    ' Perform the insert
                    Adapter.Update(Table_Dataset, Table.TableName)
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' InitializeComponent must run before ApplyLocale, since localization needs the controls and
    ''' grid columns to exist.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        If Not Master.Lang = 0 Then
            ApplyLocale("ar-JO")
        End If
    End Sub


    ''' <summary>
    ''' Sets both thread cultures, applies form-level resources under "$this", walks every control,
    ''' then sets the grid headers.
    ''' </summary>
    Private Sub ApplyLocale(ByVal locale_name As String)
        ' Get this form resource manager.
        Dim culture_info As New Globalization.CultureInfo(locale_name)
        Dim component_resource_manager As New ComponentModel.ComponentResourceManager(Me.GetType)

        ' Set the CurrentUICulture for the current thread.
        System.Threading.Thread.CurrentThread.CurrentUICulture = culture_info
        ' CurrentCulture also changes how this thread formats numbers and dates, whereas
        ' CurrentUICulture selects resources.
        System.Threading.Thread.CurrentThread.CurrentCulture = culture_info

        ' Make sure all of my forms controls match.
        component_resource_manager.ApplyResources(Me, "$this", culture_info)
        ' Me.Controls holds only top-level controls; nested controls are reached through the
        ' recursion in ApplyLocaleToControl.
        For Each ctl As Control In Me.Controls
            ApplyLocaleToControl(ctl, component_resource_manager, culture_info)
        Next

        ' Set the texts that are not in a resx file yet.
        ChangeOthersLang()

        ' Load any messages, etc. 
        Dim string_manager As New Resources.ResourceManager("Localized.frmViewChartData", Me.GetType.Assembly)
    End Sub

    ' Display text for the control.
    Private Sub ApplyLocaleToControl(ctl As Control, _
        ByVal component_resource_manager As ComponentModel.ComponentResourceManager, ByVal culture_info As Globalization.CultureInfo)
        ' Change the text.
        component_resource_manager.ApplyResources(ctl, ctl.Name, culture_info)

        ' Recurse over any menu bar items.
        If TypeOf ctl Is MenuStrip Then
            ' Menu items are not in Controls, so a MenuStrip is walked through its Items instead
            ' of its child controls.
            Dim menu_strip_bar As MenuStrip = DirectCast(ctl, MenuStrip)
            For Each item As ToolStripMenuItem In menu_strip_bar.Items
                ApplyLocaleToToolStripItem(item, component_resource_manager, culture_info)
            Next

            ' Recurse over any child controls.
        Else
            ' Containers such as panels pass localization down to each child control.
            For Each child As Control In ctl.Controls
                ApplyLocaleToControl(child, component_resource_manager, culture_info)
            Next
        End If
    End Sub

    ' Display text for the menu strip items.
    Private Sub ApplyLocaleToToolStripItem(ByVal item As ToolStripItem, _
        ByVal component_resource_manager As ComponentModel.ComponentResourceManager, ByVal culture_info As Globalization.CultureInfo)
        ' Change the text.
        component_resource_manager.ApplyResources(item, item.Name, culture_info)

        ' Recurse.
        If TypeOf item Is ToolStripMenuItem Then
            ' Submenus are reached through DropDownItems, recursing to any depth.
            Dim menu As ToolStripMenuItem = DirectCast(item, ToolStripMenuItem)
            For Each sub_item As ToolStripItem In menu.DropDownItems
                ApplyLocaleToToolStripItem(sub_item, component_resource_manager, culture_info)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Late-bound through Object, so item.Name is resolved at run time. Any exception is swallowed,
    ''' leaving that item and its sub-items untranslated, and separators are skipped.
    ''' </summary>
    Private Sub ApplyLocaleToContextToolStripItem(ByVal item As Object, _
       ByVal component_resource_manager As ComponentModel.ComponentResourceManager, ByVal culture_info As Globalization.CultureInfo)
        ' Change the text.
        Try
            component_resource_manager.ApplyResources(item, item.Name, culture_info)

            ' Recurse.
            If TypeOf item Is ToolStripMenuItem Then
                Dim menu As ToolStripMenuItem = DirectCast(item, ToolStripMenuItem)
                For Each sub_item In menu.DropDownItems
                    If Not TypeOf sub_item Is ToolStripSeparator Then
                        ApplyLocaleToContextToolStripItem(sub_item, component_resource_manager, culture_info)
                    End If
                Next

            End If
        Catch ex As Exception

        End Try


    End Sub


    ' Put any controls here I haven't moved to resx yet.
    Private Sub ChangeOthersLang()

        ' Requires at least six grid columns, with indexes 0 to 5 in the order date, open, high,
        ' low, close, volume; fewer columns throw.
        If Master.Lang = 0 Then
            grid.Columns(0).HeaderText = "Date"
            grid.Columns(1).HeaderText = "Open Price"
            grid.Columns(2).HeaderText = "High Price"
            grid.Columns(3).HeaderText = "Low Price"
            grid.Columns(4).HeaderText = "Close Price"
            grid.Columns(5).HeaderText = "Volume"
        Else
            ' Alternate-language headers in the same column order as the first branch.
            grid.Columns(0).HeaderText = "ÇáÊÇÑíÎ"
            grid.Columns(1).HeaderText = "ÓÚÑ ÇáÇÝÊÊÇÍ"
            grid.Columns(2).HeaderText = "ÇáÓÚÑ ÇáÇÚáì"
            grid.Columns(3).HeaderText = "ÇáÓÚÑ ÇáÇÞá"
            grid.Columns(4).HeaderText = "ÓÚÑ ÇáÇÛáÇÞ"
            grid.Columns(5).HeaderText = "ÇáÍÌã"
        End If

    End Sub


End Class
End Namespace
