' Loads conditional-order trigger rows from a CSV or Excel sheet into a grid, checks each customer
' number against the server, and posts the ticked, error-free rows to the server one at a time. An
' import fills MassTriggersDS, which the grid shows, and records the distinct customer numbers in
' FullUserNames. FillMoreInfo then fetches names for those numbers, and UpdateUserNames marks rows
' with unknown numbers through their HasError cell. The send button walks the grid rows in order,
' skips flagged or unticked rows, awaits each post and writes the server's reply into the row's
' Message cell. StopExecution, set by the pause button or by closing the form, ends the send loop
' before the next row, and a spinner beside the pause button runs while sending.
Option Compare Text
Imports Infragistics.Win.UltraWinGrid
Imports System.Text
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.IO
Imports System.Threading
Imports ZalriVio.DataStore
Imports ZalriVio.Utility
Imports ZalriVio
Imports log4net
Imports Infragistics.Win

Namespace CYBENIX
Public Class frmMassPlacingTriggers
    ''' <summary>
    ''' Grid data source, bound in the Shown handler; each import clears it before adding one item
    ''' per accepted data row, so the grid shows only the most recent import.
    ''' </summary>
    Public MassTriggersDS As New BindingList(Of MassTriggers)
    Private MyDataRows As New List(Of Dictionary(Of String, String))
    ''' <summary>
    ''' Set during an import when the file has an ISIN or BloombergCode column; the send loop uses
    ''' these flags to choose how the ticker string is built, and ISIN takes precedence over
    ''' BloombergCode.
    ''' </summary>
    Private IsBloomberg As Boolean = False
    Private IsISIN As Boolean = False
    Private IsSL As Boolean = False
    Private IsTP As Boolean = False
    ''' <summary>
    ''' Distinct customer numbers from the last import, held as keys; the value stored here is "-1",
    ''' and FillMoreInfo reads only the keys.
    ''' </summary>
    Private FullUserNames As New Dictionary(Of String, String)
    Private loadingCircle1 As New MRG.Controls.UI.LoadingCircle

    ''' <summary>
    ''' Tracks whether the spinner should be visible, so the resize handlers re-show it only while
    ''' this is set.
    ''' </summary>
    Public isShowing As Boolean = False


    Public MyUsersList As New Dictionary(Of String, String)
    ''' <summary>
    ''' Set to True by the pause button or by closing the form, and reset to False at the start of
    ''' each send; the send loop checks it before posting each row.
    ''' </summary>
    Private StopExecution As Boolean = False
    Private IsSendingTriggers As Boolean = False
    ''' <summary>
    ''' Holds "left" or "right" from the last MouseDown; any button other than left counts as
    ''' "right". ClickCell toggles Status only after a left click.
    ''' </summary>
    Private LastMouseClick As String
    ''' <summary>
    ''' Mirrors chkStopScroll; while True, the send loop does not activate each row as it is sent.
    ''' </summary>
    Private StopAutoScroll As Boolean = False

    Private Sub frmMassPlacingTriggers_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        loadingCircle1.BackColor = System.Drawing.Color.Transparent
        loadingCircle1.Color = System.Drawing.Color.LimeGreen
        loadingCircle1.ForeColor = System.Drawing.SystemColors.HotTrack
        loadingCircle1.InnerCircleRadius = 3
        ' Places the spinner 32 pixels left of btnPause and 5 pixels below its top; ShowWaiting
        ' repeats this placement, so the spinner follows the button after the form changes size.
        loadingCircle1.Location = New System.Drawing.Point(btnPause.Location.X - 32, btnPause.Location.Y + 5)
        loadingCircle1.Name = "loadingCircle1"
        loadingCircle1.NumberSpoke = 10
        loadingCircle1.OuterCircleRadius = 9
        loadingCircle1.RotationSpeed = 70
        loadingCircle1.Size = New System.Drawing.Size(19, 19)
        loadingCircle1.SpokeThickness = 2
        loadingCircle1.StylePreset = MRG.Controls.UI.LoadingCircle.StylePresets.MacOSX
        loadingCircle1.TabIndex = 14
        loadingCircle1.Text = "loadingCircle"
        Application.DoEvents()
        Me.Controls.Add(loadingCircle1)

    End Sub
    ''' <summary>
    ''' When called from another thread, re-queues itself on the UI thread with BeginInvoke;
    ''' otherwise it starts the spinner, brings it to the front and re-applies its size and position
    ''' beside btnPause. Exceptions are swallowed so a spinner problem does not interrupt the
    ''' caller.
    ''' </summary>
    Private Sub ShowWaiting()
        Try
            If loadingCircle1.InvokeRequired Then
                loadingCircle1.BeginInvoke(New System.Action(AddressOf ShowWaiting))
            Else
                isShowing = True
                loadingCircle1.Active = True
                loadingCircle1.BringToFront()
                loadingCircle1.Show()
                loadingCircle1.BackColor = System.Drawing.Color.Transparent
                loadingCircle1.InnerCircleRadius = 3
                loadingCircle1.Location = New System.Drawing.Point(btnPause.Location.X - 32, btnPause.Location.Y + 5)
                loadingCircle1.NumberSpoke = 10
                loadingCircle1.OuterCircleRadius = 9
                loadingCircle1.RotationSpeed = 70
                loadingCircle1.SpokeThickness = 2
                Application.DoEvents()

            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Counterpart of ShowWaiting with the same thread marshalling; it also clears isShowing, so
    ''' later resize events no longer bring the spinner back.
    ''' </summary>
    Private Sub HideWaiting()
        Try
            If loadingCircle1.InvokeRequired Then
                loadingCircle1.BeginInvoke(New System.Action(AddressOf HideWaiting))

            Else
                isShowing = False
                loadingCircle1.Active = False
                loadingCircle1.SendToBack()
                loadingCircle1.Hide()
            End If
        Catch ex As Exception
        End Try

    End Sub
    Private Sub frmMassPlacingTriggers_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown
        UltraGrid1.DataSource = MassTriggersDS

        ReflictTemplateView()


        ' Removing before adding keeps a single subscription to the Master template event even if
        ' this handler runs again, so each template change repaints the form once.
        RemoveHandler Master.ReflictTemplateToTabs, AddressOf ReflictTemplateView
        AddHandler Master.ReflictTemplateToTabs, AddressOf ReflictTemplateView
        ' The import button raises SetFileName with the chosen file name, and SetFname shows it in
        ' lblFileName.
        AddHandler SetFileName, AddressOf SetFname
    End Sub

    Private Event SetFileName(fname As String)
    ''' <summary>
    ''' Writes the file name into lblFileName; the import raises the event from its click handler on
    ''' the UI thread.
    ''' </summary>
    Private Sub SetFname(fname As String)
        If InvokeRequired Then
            BeginInvoke(New Action(Of String)(AddressOf SetFname))
            Exit Sub
        End If


        Try
            lblFileName.Text = fname

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The Exists checks keep the value lists from being added twice when the layout is initialized
    ''' again. The lists turn Type and T_Operator into drop-downs that offer the same values the
    ''' import accepts: BUY or SELL, and GTE, GT, LTE or LT. Any failure here, such as a missing
    ''' column key, is swallowed.
    ''' </summary>
    Private Sub UltraGrid1_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles UltraGrid1.InitializeLayout
        Try

            ' Extended selection lets Shift select a range of rows, which AfterSelectChange uses
            ' to tick them.
            e.Layout.Override.SelectTypeRow = SelectType.Extended

            If Not e.Layout.ValueLists.Exists("TypeValueList") Then

                Dim ObjValueList As ValueList = e.Layout.ValueLists.Add("TypeValueList")
                ObjValueList.ValueListItems.Add("SELL", "SELL")
                ObjValueList.ValueListItems.Add("BUY", "BUY")


            End If
            If Not e.Layout.ValueLists.Exists("OpertatorValueList") Then

                Dim ObjValueList As ValueList = e.Layout.ValueLists.Add("OpertatorValueList")
                ObjValueList.ValueListItems.Add("LTE", "LTE")
                ObjValueList.ValueListItems.Add("LT", "LT")
                ObjValueList.ValueListItems.Add("GTE", "GTE")
                ObjValueList.ValueListItems.Add("GT", "GT")


            End If

            e.Layout.Bands(0).Columns("Type").ValueList = e.Layout.ValueLists("TypeValueList")
            e.Layout.Bands(0).Columns("T_Operator").ValueList = e.Layout.ValueLists("OpertatorValueList")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' When the selection changes while Shift is held, ticks Status on every selected row;
    ''' AfterCellUpdate then sets Status back to False on rows whose HasError is "1", so flagged
    ''' rows stay unticked.
    ''' </summary>
    Private Sub UltraGrid1_AfterSelectChange(sender As Object, e As AfterSelectChangeEventArgs) Handles UltraGrid1.AfterSelectChange
        If My.Computer.Keyboard.ShiftKeyDown Then
            For i = 0 To UltraGrid1.Selected.Rows.Count - 1
                UltraGrid1.Selected.Rows(i).Cells("Status").Value = True
            Next
        Else

        End If

    End Sub

    Private Sub UltraButton1_Click(sender As Object, e As EventArgs) Handles UltraButton1.Click

        Dim MyStream As Stream = Nothing
        Dim OpenFileDialog1 As New OpenFileDialog


        Dim lc As Boolean

        Dim exFileName As String
        Dim exFileExtension As String

        Dim dsExcel As New DataSet
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls|CSV files (*.csv)|*.csv"

        ' The flags are reset for each import, so a file without ISIN or BloombergCode columns
        ' falls back to Symbol@MarketSymbol in the send loop.
        IsBloomberg = False
        IsISIN = False
        IsSL = False
        IsTP = False


        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try


                exFileName = OpenFileDialog1.FileName

                RaiseEvent SetFileName(Path.GetFileName(exFileName))

                exFileExtension = Path.GetExtension(exFileName)
                ' The lower-cased extension chooses the reader, so ".CSV" also works. Any other
                ' extension leaves dsExcel with no tables, and the Tables(0) access below throws
                ' into the catch, which shows the read-failure message.
                If exFileExtension.ToLower() = ".csv" Then

                    dsExcel = ReadFromCSVFile(exFileName)

                ElseIf exFileExtension.ToLower() = ".xls" Or exFileExtension.ToLower() = ".xlsx" Then
                    dsExcel = ReadExcelFile(exFileName)
                End If
                ' Each index stays -1 when its header is missing, and each field below is read
                ' only when its index is not -1, so columns may come in any order and optional
                ' ones may be left out.
                Dim UserColumnIndex As Integer = -1
                Dim TypeColumnIndex As Integer = -1
                Dim SymbolColumnIndex As Integer = -1
                Dim MarketSymbolColumnIndex As Integer = -1
                Dim ConditionColumnIndex As Integer = -1
                Dim MQuantityColumnIndex As Integer = -1
                Dim OperatorIndex As Integer = -1
                Dim CPriceColumnIndex As Integer = -1
                Dim SubUserColumnIndex As Integer = -1
                Dim CustodianColumnIndex As Integer = -1
                Dim ISINColumnIndex As Integer = -1
                Dim BloombergIndex As Integer = -1
                Dim TPIndex As Integer = -1
                Dim EmailIndex As Integer = -1

                ' Header names are read from the first row of the table rather than from the
                ' DataColumn names. They are matched after trimming, and because Option Compare
                ' Text is on, "userid" also matches "UserID". "Stop_Limit" feeds TPIndex.
                For colIndex As Integer = 0 To dsExcel.Tables(0).Columns.Count - 1
                    Dim rowValue As String = dsExcel.Tables(0).Rows(0).Item(colIndex).ToString.Trim
                    If rowValue = "UserID" Then
                        UserColumnIndex = colIndex
                    ElseIf rowValue = "BuySell" Then
                        TypeColumnIndex = colIndex
                    ElseIf rowValue = "Quantity" Then
                        MQuantityColumnIndex = colIndex
                    ElseIf rowValue = "Compare_Price" Then
                        CPriceColumnIndex = colIndex
                    ElseIf rowValue = "SubUserID" Then
                        SubUserColumnIndex = colIndex
                    ElseIf rowValue = "CustodianID" Then
                        CustodianColumnIndex = colIndex
                    ElseIf rowValue = "Symbol" Then
                        SymbolColumnIndex = colIndex
                    ElseIf rowValue = "MarketSymbol" Then
                        MarketSymbolColumnIndex = colIndex

                    ElseIf rowValue = "ISIN" Then
                        ISINColumnIndex = colIndex

                    ElseIf rowValue = "BloombergCode" Then
                        BloombergIndex = colIndex

                    ElseIf rowValue = "Operator" Then
                        OperatorIndex = colIndex

                    ElseIf rowValue = "Stop_Limit" Then
                        TPIndex = colIndex
                    ElseIf rowValue = "Email" Then
                        EmailIndex = colIndex
                    End If
                Next

                ' Clearing here means that if a read fails later in the loop, only the rows added
                ' so far remain.
                MassTriggersDS.Clear()
                FullUserNames.Clear()
                Dim NewBulkOrders As New Dictionary(Of String, String)
                ' The first row holds the headers already matched above, so the loop skips it.
                Dim IsFirstRow As Boolean = True

                ' Counts only rows added to the list, so rows skipped for a blank user do not
                ' advance the row number shown in the error messages.
                Dim currentRowNumber As Integer = 0
                Dim customerNum As String = ""
                Dim Symbol As String = ""
                Dim MarketSymbol As String
                Dim CondType As String
                Dim CustName As String = ""
                Dim ISIN As String
                Dim SL As String
                Dim MType As String
                Dim SecurityIDSource As String = ""
                Dim ErrorMessage As String = ""

                For Each row As DataRow In dsExcel.Tables(0).Rows
                    If IsFirstRow Then
                        IsFirstRow = False
                        Continue For
                    End If

                    Dim NewMItem As New MassTriggers

                    ' A row is skipped when its UserID is blank or Val gives 0, for example "0" or
                    ' "abc". When there is no UserID column, no row is skipped here.
                    If UserColumnIndex <> -1 AndAlso (row.Item(UserColumnIndex).ToString.Trim = "" Or Val(row.Item(UserColumnIndex).ToString.Trim) = 0) Then
                        Continue For
                    Else
                        If UserColumnIndex <> -1 Then

                            NewMItem.CustomerNo = (row.Item(UserColumnIndex).ToString.Trim)
                            ' Keeps each customer number once, so three rows for customer 101 give
                            ' one key and the name lookup sends 101 once.
                            If Not FullUserNames.ContainsKey(NewMItem.CustomerNo) Then

                                FullUserNames.Add(NewMItem.CustomerNo, "-1")
                            End If
                        End If
                    End If
                    If TypeColumnIndex <> -1 Then
                        ' The value is trimmed and upper-cased before the check, so " buy " is
                        ' accepted and stored as "BUY". The first bad value shows a message and
                        ' stops the import.
                        If row.Item(TypeColumnIndex).ToString.Trim.ToUpper = "BUY" Or row.Item(TypeColumnIndex).ToString.Trim.ToUpper = "SELL" Then
                        Else
                            MsgBox("Wrong Value at row # " & currentRowNumber + 1 & " BuySell Column , Value: " & row.Item(TypeColumnIndex).ToString.Trim.ToUpper)
                            ' Leaving the loop here keeps the rows already added in the grid, and
                            ' FillMoreInfo is still reached, so those rows get the customer-name
                            ' lookup.
                            Exit For
                        End If
                        NewMItem.Type = row.Item(TypeColumnIndex).ToString.Trim.ToUpper

                    End If

                    If MQuantityColumnIndex <> -1 Then
                        ' Val reads the leading numeric part, and CDec then ToString normalizes
                        ' it. For example, "12.50" becomes "12.5", "1,000" becomes "1" because Val
                        ' stops at the comma, and plain text becomes "0".
                        NewMItem.Quantity = CDec(Val(row.Item(MQuantityColumnIndex).ToString.Trim)).ToString
                    End If
                    If CPriceColumnIndex <> -1 Then
                        NewMItem.Compare_Price = CDec(Val(row.Item(CPriceColumnIndex).ToString.Trim)).ToString
                    End If

                    ' SubUser and Custodian default to "0" when their column is absent.
                    If SubUserColumnIndex <> -1 Then
                        NewMItem.SubUser = row.Item(SubUserColumnIndex).ToString.Trim
                    Else
                        NewMItem.SubUser = "0"
                    End If

                    If CustodianColumnIndex <> -1 Then
                        NewMItem.Custodian = row.Item(CustodianColumnIndex).ToString.Trim
                    Else
                        NewMItem.Custodian = "0"
                    End If

                    ' The flag is set as soon as one data row is read while the column exists,
                    ' whatever that cell contains.
                    If ISINColumnIndex <> -1 Then
                        Me.IsISIN = True
                        NewMItem.ISIN = row.Item(ISINColumnIndex).ToString.Trim.ToUpper
                    Else
                    End If
                    If BloombergIndex <> -1 Then
                        Me.IsBloomberg = True
                        NewMItem.BloombergCode = row.Item(BloombergIndex).ToString.Trim.ToUpper
                    Else
                    End If

                    If SymbolColumnIndex <> -1 Then
                        NewMItem.Symbol = row.Item(SymbolColumnIndex).ToString.Trim.ToUpper
                    End If
                    If MarketSymbolColumnIndex <> -1 Then
                        NewMItem.MarketSymbol = row.Item(MarketSymbolColumnIndex).ToString.Trim.ToUpper
                    End If
                    If OperatorIndex <> -1 Then
                        ' Only GTE, GT, LTE and LT are accepted after trimming and upper-casing;
                        ' the first other value stops the import, the same way a bad BuySell value
                        ' does.
                        If row.Item(OperatorIndex).ToString.Trim.ToUpper = "GTE" Or row.Item(OperatorIndex).ToString.Trim.ToUpper = "LTE" Or row.Item(OperatorIndex).ToString.Trim.ToUpper = "GT" Or row.Item(OperatorIndex).ToString.Trim.ToUpper = "LT" Then
                        Else
                            MsgBox("Wrong Value at row # " & currentRowNumber + 1 & " Operator Column , Value: " & row.Item(OperatorIndex).ToString.Trim.ToUpper & vbCrLf & " The Allowed values are (GTE, GT, LTE, LT) ")
                            Exit For
                        End If
                        NewMItem.T_Operator = row.Item(OperatorIndex).ToString.Trim.ToUpper
                    Else
                        NewMItem.T_Operator = ""
                    End If

                    ' Stop_Limit is normalized like Quantity when its column is present and left
                    ' empty otherwise; the send loop sends an empty or zero value as "0".
                    If TPIndex <> -1 Then
                        NewMItem.Stop_Limit = CDec(Val(row.Item(TPIndex).ToString.Trim)).ToString
                    Else
                        NewMItem.Stop_Limit = ""
                    End If
                    If EmailIndex <> -1 Then
                        NewMItem.Email = row.Item(EmailIndex).ToString.Trim
                    Else
                        NewMItem.Email = ""
                    End If

                    ' New rows start unticked, and the user ticks the rows to send.
                    NewMItem.Status = False
                    MassTriggersDS.Add(NewMItem)
                    currentRowNumber += 1
                Next

            Catch ex As Exception
                ' The exception text is matched to tell a file locked by another program apart
                ' from other read failures.
                If ex.Message.Contains("already opened exclusively by another user") Then
                    MessageBox.Show(Me, "Cannot read file from disk, it is already opened exclusively by another user or program.", "File can't be opened")
                Else : MessageBox.Show("Cannot read file from disk. Original error, please make sure to select the correct file! ")
                End If
            Finally
                ' Check this again, since we need to make sure we didn't throw an exception on open.
                If (MyStream IsNot Nothing) Then
                    MyStream.Close()
                End If
            End Try


            ' Resizes all columns to fit the grid width after the new rows are loaded.
            UltraGrid1.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns

            Try
                UltraGrid1.PerformAction(CType(33, UltraGridAction))
            Catch ex As Exception

            End Try

            ' Runs after the Try block, so the customer-number check starts even when the loop
            ' stopped early or the read failed.
            FillMoreInfo()
        Else
        End If
    End Sub

    ''' <summary>
    ''' Splits each line on commas with no handling of quotes, so a quoted field that contains a
    ''' comma spills into the next column. The header line gives the column names, and a duplicate
    ''' name makes Columns.Add throw. A line with more fields than the header throws when writing
    ''' past the last column, and a line with fewer fields leaves the remaining cells empty.
    ''' </summary>
    Private Function ReadFromCSVFile(ByVal exFileName As String) As DataSet
        Dim myDataSet = New DataSet
        Dim myAllText As String()
        Dim myColumns As String()
        Dim myTable As DataTable
        Dim myRowsCounter As Integer
        myAllText = File.ReadAllLines(exFileName)
        myColumns = myAllText(0).Split(",")
        myTable = New DataTable()
        myTable.TableName = "TriggersToSend"
        For myColumnsCounter = 0 To myColumns.Count - 1
            myTable.Columns.Add(myColumns(myColumnsCounter))
        Next
        myDataSet.Tables.Add(myTable)
        'make rows
        For myRowsCounter = 0 To myAllText.Count - 1
            Dim myRows() As String = myAllText(myRowsCounter).Split(",")
            myDataSet.Tables(0).Rows.Add()
            For myColumnsCounter = 0 To myRows.Count - 1
                myDataSet.Tables(0).Rows(myRowsCounter).Item(myColumnsCounter) = myRows(myColumnsCounter)
            Next
        Next

        Return myDataSet
    End Function
    ''' <summary>
    ''' Marshals to the UI thread when needed, then matches each grid row's CustomerNo against the
    ''' lookup result. A number missing from the result gets an empty name, an "Invalid Account
    ''' Number" message and HasError "1", which ClickCell, AfterCellUpdate and the send loop all use
    ''' to keep the row from being sent. When the lookup failed, FillMoreInfo passes an empty
    ''' dictionary, so every row with a customer number is flagged.
    ''' </summary>
    Private Sub UpdateUserNames(result As Dictionary(Of String, String))
        If UltraGrid1.InvokeRequired Then ' check if update is required
            UltraGrid1.BeginInvoke(New Action(Of Dictionary(Of String, String))(AddressOf UpdateUserNames), result) ' call this method on UI thread
        Else


            Try
                For Each grow As UltraGridRow In UltraGrid1.Rows
                    Dim CustomerName As String
                    If grow.Cells("CustomerNo").Value Is Nothing Then
                        Continue For
                    End If
                    Dim usernum As String = grow.Cells("CustomerNo").Value.ToString
                    If result.ContainsKey(usernum) Then
                        grow.Cells("CustomerName").Value = result(usernum)
                    Else
                        grow.Cells("CustomerName").Value = ""

                        grow.Cells("Message").Value = "Invalid Account Number"
                        grow.Cells("HasError").Value = "1"
                        grow.Cells("Message").Appearance.BackColor = Color.Red
                        grow.Cells("Message").Appearance.BackColor2 = Color.Transparent
                        grow.Cells("Message").Appearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
                        grow.Cells("Message").Appearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
                        grow.Cells("Message").Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False
                        grow.Cells("Message").Appearance.BackGradientStyle = CType(35, Infragistics.Win.GradientStyle)
                    End If
                Next
            Catch ex As Exception
                MsgBox("Please make sure that the data follows the correct format")
            End Try

        End If

    End Sub
    ''' <summary>
    ''' The request runs on the calling thread before the task is returned, so the task comes back
    ''' already completed or faulted, and awaiting it yields the result or rethrows the exception.
    ''' The first reply line is skipped as a header, and each other line counts only if it splits
    ''' into exactly two comma fields, id then name. For example, "header", "101,NAME", "205" yields
    ''' only 101. A repeated id keeps the later name.
    ''' </summary>
    Private Function GetUsernames(UserID As StringBuilder) As Task(Of Dictionary(Of String, String))
        Dim tcs As New TaskCompletionSource(Of Dictionary(Of String, String))
        Try
            ' The ids go into the query string as the comma-joined list built in FillMoreInfo, for
            ' example "101,205".
            Dim url As String = Master.ServerPath.ToString & "/api/usernamemassapi.php?userIdCSV=" & UserID.ToString
            Dim result As String = Master.GetSKPage(url, False, "", 0, "", "", "", 10000, True, True)
            Dim lst As New Dictionary(Of String, String)
            Dim res() As String = result.Split(vbLf)
            If res.Length > 1 Then
                For i As Integer = 1 To res.Length - 1
                    Dim row = res(i).Split(",")
                    If row.Length = 2 Then lst(row(0)) = row(1)
                Next
            End If
            tcs.SetResult(lst)
        Catch ex As Exception
            tcs.TrySetException(ex)
        End Try

        Return tcs.Task
    End Function
    ''' <summary>
    ''' Runs the post on a thread-pool task, so the UI thread is free while the send loop awaits the
    ''' reply. A Nothing reply becomes "No Response", and the returned text is what the send loop
    ''' stores in the row's Message cell.
    ''' </summary>
    Private Function SendMassTriggers(Values As Dictionary(Of String, String)) As Task(Of String)
        Dim tcs As New TaskCompletionSource(Of String)
        Task.Factory.StartNew(
                Sub()
                    Dim retType As String = ""
                    Dim url As String = Master.ServerPath.ToString & "/api/triggeractionapi.php"
                    Dim res As String = Master.PostSKPage(url, Values)
                    If IsNothing(res) Then res = "No Response"
                    tcs.SetResult(res)
                End Sub
                )
        Return tcs.Task
    End Function

    ''' <summary>
    ''' Reads only the first worksheet, using the .xlsx reader for that extension and the .xls
    ''' reader for any other. The caller expects the header names in the first row of the table. On
    ''' any exception this returns Nothing, which makes the caller's Tables(0) access throw into its
    ''' read-failure message.
    ''' </summary>
    Private Function ReadExcelFile(ByVal ExFileName As String) As DataSet


        Try
            Docs.Excel.ExcelWorkbook.SetLicenseCode("YOUR-LICENSE-CODE")
            Dim myDataSet = New DataSet
            Dim myTable As DataTable
            Dim myWorkBook As Docs.Excel.ExcelWorkbook
            Dim exFileExtension As String = System.IO.Path.GetExtension(ExFileName)
            If exFileExtension.ToLower() = ".xlsx" Then
                myWorkBook = Docs.Excel.ExcelWorkbook.ReadXLSX(ExFileName)

            Else
                myWorkBook = Docs.Excel.ExcelWorkbook.ReadXLS(ExFileName)

            End If

            myTable = myWorkBook.Worksheets(0).WriteToDataTable()
            myDataSet.Tables.Add(myTable)
            Return myDataSet
        Catch ex As Exception
            Exit Function
        End Try


    End Function

    ''' <summary>
    ''' Joins the properties as key=value pairs, each followed by a semicolon; HDR=Yes tells the Jet
    ''' provider that the first sheet row holds the column names.
    ''' </summary>
    Private Function GetConnectionString(ByVal fileName As String) As String
        Dim Props As New Dictionary(Of String, String)
        Dim exFileExtension As String = Path.GetExtension(fileName)
        Props("Provider") = "Microsoft.Jet.OLEDB.4.0"

        Props("Extended Properties") = "Excel 8.0;HDR=Yes;IMEX=1"

        Props("Data Source") = fileName

        Dim sb As New StringBuilder()

        For Each kvp As KeyValuePair(Of String, String) In Props
            sb.Append(kvp.Key)
            sb.Append("=")
            sb.Append(kvp.Value)
            sb.Append(";")
        Next

        Return sb.ToString()

    End Function

    ''' <summary>
    ''' Copies MassTriggers.xls from Master.MyDataPath to the desktop without overwriting any file.
    ''' If Mass_Place_Conditional_Orders_Sample.xls exists, it tries
    ''' Mass_Place_Conditional_Orders_Sample(1).xls, then (2), and so on until it finds a free name.
    ''' Any failure, such as a missing source file, shows the could-not-be-copied message.
    ''' </summary>
    Private Sub UltraButton2_Click(sender As Object, e As EventArgs) Handles UltraButton2.Click
        Try
            MessageBox.Show(Me, "Your sample will be copied to your desktop", "CybenixTrader")
            Dim num As Short = 1
            'Get the path of specified file
            Dim filePath As String = My.Computer.FileSystem.SpecialDirectories.Desktop & "\" & "Mass_Place_Conditional_Orders_Sample.xls"
            'Split the full file path into 3 separate string components
            Dim filename As String = Path.GetFileNameWithoutExtension(filePath)
            Dim extension As String = Path.GetExtension(filePath)
            Dim dirPath As String = Path.GetDirectoryName(filePath)

            Dim newFullPath As String = filePath


            While File.Exists(newFullPath)
                Dim tempFileName As String = [String].Format("{0}({1})", filename, num)
                newFullPath = Path.Combine(dirPath, tempFileName & extension)
                num += 1S
            End While

            Dim strSourceFile As String = Master.MyDataPath & "MassTriggers.xls"
            ' Using the destination file name, copy the source file to it.
            File.Copy(strSourceFile, newFullPath)
            MessageBox.Show(Me, "Your sample is copied to your desktop successfully", "CybenixTrader")

        Catch ex As Exception
            MessageBox.Show(Me, "Your sample could not be copied to your desktop", "CybenixTrader")
        End Try
    End Sub


    Private Sub UltraGrid1_MouseDown(sender As Object, e As MouseEventArgs) Handles UltraGrid1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            LastMouseClick = "left"
        Else
            LastMouseClick = "right"
        End If
    End Sub

    ''' <summary>
    ''' A left click on a Status cell flips its value, but a row whose HasError is "1" is forced
    ''' back to False, so clicking cannot tick a flagged row.
    ''' </summary>
    Private Sub UltraGrid1_ClickCell(sender As Object, e As Infragistics.Win.UltraWinGrid.ClickCellEventArgs) Handles UltraGrid1.ClickCell
        If LastMouseClick = "left" And e.Cell.Column.Key = "Status" Then
            Dim crow As UltraGridRow = e.Cell.Row
            If crow.Cells("HasError").Value.ToString = "1" Then
                e.Cell.Value = False
            Else
                e.Cell.Value = Not CType(e.Cell.Value, Boolean)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Catches Status changes from any source, including Shift-selection and direct edits, and
    ''' resets them to False on flagged rows.
    ''' </summary>
    Private Sub UltraGrid1_AfterCellUpdate(sender As Object, e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles UltraGrid1.AfterCellUpdate
        If e.Cell.Column.Key = "Status" Then
            Dim crow As UltraGridRow = e.Cell.Row
            If crow.Cells("HasError").Value.ToString = "1" Then
                e.Cell.Value = False
            End If
        End If


    End Sub

    ''' <summary>
    ''' Applies the current Master.WLtemplateDefault colours, fonts and borders to the grid and
    ''' labels; it runs on Shown and on each ReflictTemplateToTabs event. The Reset calls clear
    ''' earlier hot-track, active and selected appearances, and the last two assignments leave
    ''' selected and active appearances disabled. Errors are swallowed.
    ''' </summary>
    Public Sub ReflictTemplateView()
        Try

            With UltraGrid1
                .DisplayLayout.Override.SelectedAppearancesEnabled = DefaultableBoolean.True
                .DisplayLayout.Override.HotTrackRowCellAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
                .DisplayLayout.Override.HotTrackRowCellAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                .DisplayLayout.Override.HotTrackRowCellAppearance.BackGradientStyle = CType(11, Infragistics.Win.GradientStyle)
                .DisplayLayout.Override.ResetHotTrackCellAppearance()
                .DisplayLayout.Override.ResetHotTrackRowAppearance()
                .DisplayLayout.Override.ResetHotTrackRowSelectorAppearance()
                .DisplayLayout.Override.ResetHotTrackRowSelectorAppearance()
                .DisplayLayout.Override.ResetActiveRowAppearance()
                .DisplayLayout.Override.ResetActiveCellAppearance()
                .DisplayLayout.Override.ResetSelectedRowAppearance()
                .DisplayLayout.Override.ResetSelectedCellAppearance()
                .DisplayLayout.Override.ResetSelectedAppearancesEnabled()
                .DisplayLayout.Bands(0).Override.RowAppearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
                .DisplayLayout.Bands(0).Override.RowAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
                .DisplayLayout.Bands(0).Override.RowAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                .DisplayLayout.Bands(0).Override.RowAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
                .DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground

                .DisplayLayout.Bands(0).Override.BorderStyleRow = UIElementBorderStyle.None
                .DisplayLayout.Bands(0).Override.BorderStyleCell = Master.WLtemplateDefault.BorderStyle

                .DisplayLayout.Override.AllowRowLayoutCellSizing = RowLayoutSizing.Horizontal

                .DisplayLayout.Appearance.BackColor = Master.WLtemplateDefault.AreaBehindGrid
                .DisplayLayout.Appearance.BackColor2 = Master.WLtemplateDefault.AreaBehindGrid2
                .DisplayLayout.SelectionOverlayBorderColor = System.Drawing.SystemColors.Highlight
                .DisplayLayout.Override.SelectedAppearancesEnabled = DefaultableBoolean.False
                .DisplayLayout.Override.ActiveAppearancesEnabled = DefaultableBoolean.False

            End With
            ' A single Appearance object is shared by the five labels, so they all get the same
            ' transparent background and template fore colour.
            Dim apop As New Infragistics.Win.Appearance
            apop.BackColor = Color.Transparent
            apop.ForeColor = Master.WLtemplateDefault.PRowForeColor
            With lblFileName.Appearance
                .ForeColor = Master.WLtemplateDefault.PRowForeColor
                .BackColor = Color.Transparent
            End With

            UltraLabel1.Appearance = apop
            UltraLabel2.Appearance = apop
            UltraLabel3.Appearance = apop

            UltraLabel6.Appearance = apop
            UltraLabel7.Appearance = apop
            chkStopScroll.BackColor = Color.Transparent
            chkStopScroll.ForeColor = Master.WLtemplateDefault.PRowForeColor
            btnPause.Appearance.BorderColor = Master.WLtemplateDefault.PRowForeColor
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Re-shows the spinner and places it beside btnPause again, but only while isShowing is set.
    ''' </summary>
    Private Sub frmMassPlacingTriggers_ResizeEnd(sender As Object, e As EventArgs) Handles MyBase.ResizeEnd
        If isShowing Then
            ShowWaiting()
        End If
    End Sub

    ''' <summary>
    ''' Hides the spinner when a resize drag starts; HideWaiting also clears isShowing.
    ''' </summary>
    Private Sub frmMassPlacingTriggers_ResizeBegin(sender As Object, e As EventArgs) Handles MyBase.ResizeBegin
        If isShowing Then
            HideWaiting()
        End If
    End Sub

    ''' <summary>
    ''' Covers size changes that do not raise ResizeEnd, such as maximizing, by re-placing the
    ''' spinner while isShowing is set.
    ''' </summary>
    Private Sub frmMassPlacingTriggers_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        If isShowing Then
            ShowWaiting()
        End If
    End Sub

    ''' <summary>
    ''' Lets a running send loop end before its next row when the form closes.
    ''' </summary>
    Private Sub frmMassPlacingTriggers_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        StopExecution = True
    End Sub

    ''' <summary>
    ''' Only sets the stop flag, which takes effect once the current post returns; the next send
    ''' resets it.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnPause.Click
        StopExecution = True
    End Sub


    Private Sub chkStopScroll_CheckedChanged(sender As Object, e As EventArgs) Handles chkStopScroll.CheckedChanged
        StopAutoScroll = chkStopScroll.Checked
    End Sub

    ''' <summary>
    ''' Joins the FullUserNames keys into a comma list, so keys 101 and 205 give "101,205", then
    ''' fetches the names and applies them to the grid. If the lookup fails, it shows a message and
    ''' applies an empty result, so rows are flagged invalid rather than left unchecked. Because
    ''' this is an Async Sub, the import handler does not wait for it to finish.
    ''' </summary>
    Private Async Sub FillMoreInfo()
        Try

            Dim sb As New StringBuilder()
            Dim delim As String = ""

            sb.Clear()
            For Each UserNum In FullUserNames.Keys
                sb = sb.Append(delim).Append(UserNum)
                delim = ","
            Next
            Dim result = Await GetUsernames(sb)
            UpdateUserNames(result)

        Catch ex As Exception
            MsgBox("The customer numbers could not be checked")
            UpdateUserNames(New Dictionary(Of String, String))
        End Try
    End Sub

    Private Async Sub UltraButton3_Click(sender As System.Object, e As System.EventArgs) Handles UltraButton3.Click
        Try
            If MessageBox.Show(Me, "Are you sure you want to start sending conditional orders ?", "Start Sending", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Dim Message As String = ""
            Dim account As String = ""
            Dim stype As String = ""
            Dim matching As String = "0"
            Dim DestiationID As String = "ORDR"
            Dim securityID As String = ""
            Dim Condition As String = "LAST"
            Dim SettlementDays As String = "0"
            Dim Custodian As String = "1"
            Dim Mkt As String = "0"
            Dim Action As String = "add"
            Dim SubUSer As String = ""
            Dim expire As String = "365"

            ' Resetting the flag here lets a new send start after an earlier pause or form-closing
            ' request.
            StopExecution = False


            IsSendingTriggers = True
            ShowWaiting()
            ' Disabling the button keeps a second send from starting while this one awaits
            ' replies; Finally enables it again.
            UltraButton3.Enabled = False
            Dim SentCounter As Integer = 0
            ' Rows are read from the grid cells, so the values sent include any edits made in the
            ' grid, taken in the grid's row order.
            For i = 0 To UltraGrid1.Rows.Count - 1
                If UltraGrid1.Rows(i).Cells("CustomerNo").Value Is Nothing Then
                    Continue For
                End If

                ' Only rows whose HasError is not "1" and whose Status is ticked are sent.
                ' SentCounter is raised before the stop check, so a row reached after a pause
                ' still counts.
                If UltraGrid1.Rows(i).Cells("HasError").Value.ToString <> "1" And CBool(UltraGrid1.Rows(i).Cells("Status").Value) Then
                    SentCounter += 1
                    If StopExecution Then
                        Exit For
                    End If
                    Dim Values As New Dictionary(Of String, String)

                    Values.Add("userId", UltraGrid1.Rows(i).Cells("CustomerNo").Value.ToString)
                    ' The ticker is ISIN@MarketSymbol when the file had an ISIN column, otherwise
                    ' BloombergCode@BLOOMBERG when it had a BloombergCode column, otherwise
                    ' Symbol@MarketSymbol. For example, Symbol "ABC" on MarketSymbol "XYZ" gives
                    ' "ABC@XYZ".
                    If IsISIN Then
                        account = UltraGrid1.Rows(i).Cells("ISIN").Value.ToString & "@" & UltraGrid1.Rows(i).Cells("MarketSymbol").Value.ToString
                    Else
                        If IsBloomberg Then
                            account = UltraGrid1.Rows(i).Cells("BloombergCode").Value.ToString & "@BLOOMBERG"
                        Else
                            account = UltraGrid1.Rows(i).Cells("Symbol").Value.ToString & "@" & UltraGrid1.Rows(i).Cells("MarketSymbol").Value.ToString

                        End If
                    End If
                    ' BUY maps to "1" and SELL to "-1"; any other value ends the whole send, and
                    ' Finally still hides the spinner and enables the button again.
                    If UltraGrid1.Rows(i).Cells("Type").Value.ToString.ToUpper = "BUY" Then
                        stype = "1"
                    ElseIf UltraGrid1.Rows(i).Cells("Type").Value.ToString.ToUpper = "SELL" Then
                        stype = "-1"
                    Else
                        MsgBox("Wrong Buy Or Sell Value at row " & i + 1)
                        Exit Sub
                    End If
                    Values.Add("triggerType", "ORDR")
                    Values.Add("operator", UltraGrid1.Rows(i).Cells("T_Operator").Value.ToString)
                    Values.Add("condition", "LAST")
                    Values.Add("tradeMode", stype)
                    Values.Add("apiTickerSymbol", account)
                    Values.Add("quantity", UltraGrid1.Rows(i).Cells("Quantity").Value.ToString)
                    ' Stop_Limit is tested with Val after its commas are removed. An empty, zero
                    ' or non-numeric value sends "0"; otherwise the cell text is sent unchanged,
                    ' so "7.5" is sent as "7.5".
                    Dim SL As Decimal = Val(UltraGrid1.Rows(i).Cells("Stop_Limit").Value.ToString.Replace(",", ""))
                    If SL = 0 Then
                        Values.Add("limitAmount", "0")
                    Else
                        Values.Add("limitAmount", UltraGrid1.Rows(i).Cells("Stop_Limit").Value.ToString)
                    End If
                    Values.Add("opamount", UltraGrid1.Rows(i).Cells("Compare_Price").Value.ToString)

                    ' These fields are fixed for every trigger, whatever the file holds;
                    ' custodianId is always "0" here, so the Custodian column from the file is not
                    ' sent.
                    Values.Add("expiration", "1")
                    Values.Add("triggerAction", "add")
                    Values.Add("email", UltraGrid1.Rows(i).Cells("email").Value.ToString)
                    Values.Add("expire", "365")

                    Values.Add("custodianId", "0")
                    ' Awaiting each post in turn sends the rows one at a time and lets
                    ' StopExecution take effect between rows.
                    Message = Await SendMassTriggers(Values)
                    UltraGrid1.Rows(i).Cells("Message").SetValue(Message, False)
                    UltraGrid1.Rows(i).Cells(0).SetValue(False, False)
                    ' Activating the row scrolls the grid to follow progress unless the
                    ' stop-scroll box is ticked.
                    If Not StopAutoScroll Then UltraGrid1.Rows(i).Activate()

                End If

            Next
            ' A zero count means no row passed the filter above, not that a post failed.
            If SentCounter = 0 Then
                MessageBox.Show("Select at least one order to send.", "No rows were selected.")
            End If
        Catch ex As Exception
            ' Any exception ends the loop, so the rows after the failing one are not sent.
            MsgBox("Sending stopped because of an error. The remaining orders were not sent.")
        Finally
            HideWaiting()
            IsSendingTriggers = False
            UltraButton3.Enabled = True
        End Try
    End Sub
End Class
End Namespace
