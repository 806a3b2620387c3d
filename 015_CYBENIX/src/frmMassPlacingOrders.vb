' Imports an order list from a CSV or Excel file into a grid, checks the account numbers against
' the server, and then posts the ticked rows as basket orders. Import and sending share state.
' MassOrdersDS is the grid's data source. FullUserNames collects the account ids for the name
' lookup. The IsISIN, IsBloomberg, IsSL and IsTP flags are set from the file's headers and later
' decide how each order's fields are built. Sending runs on background tasks. Each reply is raised
' as UpdateResult, gathered in ResultList, and written back to the grid once the count reaches
' CountOFSelectedToPlace. Release then sends the resulting order ids back to the server. With
' Option Compare Text, every "=" string comparison in this file ignores case, so a header "userid"
' matches "UserID" and "buy" matches "BUY".
Option Compare Text

Imports System.ServiceModel
Imports System.Text
Imports System.IO
Imports System.Data.OleDb
Imports MRG.Controls.UI
Imports Newtonsoft.Json
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinCombo
Imports System.Threading

Namespace CYBENIX
Public Class frmMassPlacingOrders
#Region "Define Variables and loading circle"

    ''' <summary>
    ''' The spinner is built here but only shown while orders are being sent. Load adds it to the
    ''' form, and ShowWaiting/HideWaiting toggle and reposition it.
    ''' </summary>
    Private loadingCircle1 As MRG.Controls.UI.LoadingCircle = New MRG.Controls.UI.LoadingCircle()
    ''' <summary>
    ''' Bound to UltraGrid1 in Shown. Each import clears it and refills it with one MassOrders per
    ''' accepted file row, and the grid cells read later by key ("CustomerNo", "Type", "Status",
    ''' ...) are the bound properties.
    ''' </summary>
    Public MassOrdersDS As System.ComponentModel.BindingList(Of MassOrders) = New System.ComponentModel.BindingList(Of MassOrders)
    Private MyDataRows As New List(Of Dictionary(Of String, String))
    ''' <summary>
    ''' These four flags are reset at the start of each import. Each is set as soon as its column
    ''' exists in the file, not per row. The send step reads them for every row, so a present ISIN
    ''' column switches the symbol form for the whole batch.
    ''' </summary>
    Private IsBloomberg As Boolean = False
    Private IsISIN As Boolean = False
    Private IsSL As Boolean = False
    Private IsTP As Boolean = False
    ''' <summary>
    ''' Keys are the distinct account ids of the current import. The "-1" values are placeholders,
    ''' because FillMoreInfo only reads the keys to build the lookup request.
    ''' </summary>
    Private FullUserNames As New Dictionary(Of String, String)
    ''' <summary>
    ''' Tracks whether the spinner should be visible, so the resize handlers know whether to
    ''' re-place it.
    ''' </summary>
    Public isShowing As Boolean = False


    ''' <summary>
    ''' Configures the spinner and adds it to the form. It is placed beside btnPause here, but stays
    ''' inactive until ShowWaiting moves it beside BtnSendToBasket and starts it.
    ''' </summary>
    Private Sub frmMassPlacingOrders_Load(sender As Object, e As EventArgs) Handles Me.Load
        loadingCircle1.BackColor = Color.Transparent
        loadingCircle1.Color = Color.LimeGreen
        loadingCircle1.ForeColor = SystemColors.HotTrack
        loadingCircle1.InnerCircleRadius = 3
        loadingCircle1.Location = New System.Drawing.Point(btnPause.Location.X - 32, btnPause.Location.Y + 5)
        loadingCircle1.Name = "loadingCircle1"
        loadingCircle1.NumberSpoke = 10
        loadingCircle1.OuterCircleRadius = 9
        loadingCircle1.RotationSpeed = 70
        loadingCircle1.Size = New System.Drawing.Size(19, 19)
        loadingCircle1.SpokeThickness = 2
        loadingCircle1.StylePreset = LoadingCircle.StylePresets.MacOSX
        loadingCircle1.TabIndex = 14
        loadingCircle1.Text = "loadingCircle"
        Application.DoEvents()
        Me.Controls.Add(loadingCircle1)
    End Sub

    ''' <summary>
    ''' Background callers are redirected to the UI thread with BeginInvoke. On the UI thread it
    ''' starts the spinner, raises it above the grid and recomputes its position on each call. Any
    ''' error is swallowed, so a failure here never interrupts sending.
    ''' </summary>
    Private Sub ShowWaiting()
        Try
            If loadingCircle1.InvokeRequired Then
                loadingCircle1.BeginInvoke(New Action(AddressOf ShowWaiting)) 'Asynchronously execute the ShowWaiting sub procedure. '
            Else
                isShowing = True
                loadingCircle1.Active = True
                loadingCircle1.BringToFront()
                loadingCircle1.Show()
                loadingCircle1.BackColor = Color.Transparent
                loadingCircle1.InnerCircleRadius = 3
                ' The position comes from the send button's current location (32 px to the left, 5
                ' px down), so calling this again after a resize moves the spinner with the
                ' button.
                loadingCircle1.Location = New System.Drawing.Point(BtnSendToBasket.Location.X - 32, BtnSendToBasket.Location.Y + 5)
                loadingCircle1.NumberSpoke = 10
                loadingCircle1.OuterCircleRadius = 9
                loadingCircle1.RotationSpeed = 70
                loadingCircle1.SpokeThickness = 2
                Application.DoEvents()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ' Hides Waiting Cursor from GUI.
    Private Sub HideWaiting()
        ' Clearing isShowing here also stops the resize handlers from bringing the spinner back.
        Try
            If loadingCircle1.InvokeRequired Then
                loadingCircle1.BeginInvoke(New Action(AddressOf HideWaiting)) 'Asynchronously execute the HideWaiting sub procedure.'
            Else
                isShowing = False
                loadingCircle1.Active = False
                loadingCircle1.SendToBack()
                loadingCircle1.Hide()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Binding happens on Shown rather than Load, and the template is applied once right away. The
    ''' handler is removed before it is added, so the form holds a single subscription to
    ''' Master.ReflictTemplateToTabs.
    ''' </summary>
    Private Sub frmMassPlacingOrders_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        UltraGrid1.DataSource = MassOrdersDS
        ReflictTemplateView()
        RemoveHandler Master.ReflictTemplateToTabs, AddressOf ReflictTemplateView
        AddHandler Master.ReflictTemplateToTabs, AddressOf ReflictTemplateView
        AddHandler SetFileName, AddressOf SetFname
    End Sub

    ''' <summary>
    ''' A private event the import raises with the chosen file's name; SetFname is its only handler.
    ''' </summary>
    Private Delegate Sub SetFileNameEventHandler(ByVal fname As String)
    Private Event SetFileName As SetFileNameEventHandler
    ''' <summary>
    ''' Shows the imported file's name, without its folder, in lblFileName.
    ''' </summary>
    Private Sub SetFname(ByVal fname As String)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(Of String)(AddressOf SetFname))
        Else
            Try
                lblFileName.Text = fname

            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Import flow: pick a file, read it into a DataTable, map the header row to field indexes, and
    ''' turn each data row into a MassOrders entry. Then the grid is autosized and FillMoreInfo
    ''' starts the account name lookup. Read errors are reported in the Catch, but the grid resize
    ''' and the name lookup still run afterwards.
    ''' </summary>
    Private Sub UltraButton1_Click(sender As Object, e As EventArgs) Handles UltraButton1.Click
        Dim myStream As Stream = Nothing
        Dim openFileDialog1 As OpenFileDialog = New OpenFileDialog()

        Dim exportTo As DataSet = New DataSet
        openFileDialog1.Filter = "Excel files (*.xls)|*.xls|CSV files (*.csv)|*.csv"
        IsBloomberg = False
        IsISIN = False
        IsSL = False
        IsTP = False
        ' Ticks divided by 10,000 is the current time in milliseconds. Its text is appended to
        ' every basket name from this import, so two imports made a moment apart get different
        ' basket names.
        Dim exportNamePattern As String = CStr((DateTime.Now.Ticks / 10000))

        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try

                Dim excelFileName As String = openFileDialog1.FileName
                RaiseEvent SetFileName(Path.GetFileName(excelFileName))
                Dim extension As String = Path.GetExtension(excelFileName)
                ' Any other extension leaves exportTo with no tables, so the Tables(0) access
                ' below throws and the Catch reports it.
                If extension.ToLower = ".csv" Then
                    exportTo = ReadFromCSVFile(excelFileName)
                ElseIf extension.ToLower = ".xls" Or extension.ToLower = ".xlsx" Then
                    exportTo = ReadExcelFile(excelFileName)
                End If

                ' A value of -1 means the column is absent; each field below is read only when its
                ' index was found.
                Dim UserIDInd As Integer = -1
                Dim BuySellInd As Integer = -1
                Dim QtyInd As Integer = -1
                Dim PriceInd As Integer = -1
                Dim SUserInd As Integer = -1
                Dim CustodianInd As Integer = -1
                Dim ISINInd As Integer = -1
                Dim symbolInd As Integer = -1
                Dim MarketSymbolInd As Integer = -1
                Dim BloombergInd As Integer = -1
                Dim SLInd As Integer = -1
                Dim TPInd As Integer = -1
                Dim SL_LimitInd As Integer = -1
                Dim TP_LimitInd As Integer = -1
                Dim BasketInd As Integer = -1

                ' Column names come from the first row's cell text, trimmed. Unknown headers are
                ' ignored, and if a header appears twice, the later column wins.
                For colc As Integer = 0 To exportTo.Tables(0).Columns.Count - 1
                    Dim ColName As String = exportTo.Tables(0).Rows(0).Item(colc).ToString().Trim
                    If ColName = "UserID" Then
                        UserIDInd = colc
                    ElseIf ColName = "BuySell" Then
                        BuySellInd = colc
                    ElseIf ColName = "Quantity" Then
                        QtyInd = colc
                    ElseIf ColName = "Price" Then
                        PriceInd = colc
                    ElseIf ColName = "SubUserID" Then
                        SUserInd = colc
                    ElseIf ColName = "CustodianID" Then
                        CustodianInd = colc
                    ElseIf ColName = "Symbol" Then
                        symbolInd = colc
                    ElseIf ColName = "MarketSymbol" Then
                        MarketSymbolInd = colc

                    ElseIf ColName = "ISIN" Then
                        ISINInd = colc

                    ElseIf ColName = "BloombergCode" Then
                        BloombergInd = colc
                    ElseIf ColName = "SL" Then
                        SLInd = colc
                    ElseIf ColName = "TP" Then
                        TPInd = colc
                    ElseIf ColName = "SL_Limit" Then
                        SL_LimitInd = colc
                    ElseIf ColName = "TP_Limit" Then
                        TP_LimitInd = colc
                    ElseIf ColName = "BasketName" Then
                        BasketInd = colc
                    End If

                Next
                ' Clears the previous import's rows and account ids, so a new file replaces the
                ' grid rather than adding to it.
                MassOrdersDS.Clear()
                FullUserNames.Clear()
                ' The first row holds the headers that were just matched, so it is skipped as
                ' data.
                Dim IsFirstRowIndex As Boolean = True
                Dim MatRowIndex As Integer = 0
                Dim NewUserNames As New Dictionary(Of String, String)
                For Each colw As DataRow In exportTo.Tables(0).Rows
                    If IsFirstRowIndex Then
                        IsFirstRowIndex = False
                    Else
                        Dim TMOD As New MassOrders
                        '1- Read Customer
                        If UserIDInd <> -1 AndAlso (colw(UserIDInd).ToString().Trim() = "" Or Val(colw(UserIDInd).ToString().Trim()) = 0) Then
                            Continue For
                        Else
                            If UserIDInd <> -1 Then
                                TMOD.CustomerNo = colw(UserIDInd).ToString().Trim()
                                ' Each account id is registered once, so the name lookup asks for
                                ' it only once, however many rows use it.
                                If Not FullUserNames.ContainsKey(TMOD.CustomerNo) Then
                                    FullUserNames.Add(TMOD.CustomerNo, "-1")
                                End If
                            End If

                            '2- Read BuySell
                            If BuySellInd <> -1 Then
                                If colw(BuySellInd).ToString().Trim().ToUpper() = "BUY" Or colw(BuySellInd).ToString().Trim().ToUpper() = "SELL" Then
                                Else
                                    ' MatRowIndex counts accepted rows, not file lines. Exit For
                                    ' leaves the rows added so far in the grid, and FillMoreInfo
                                    ' still looks them up.
                                    MsgBox("Wrong Value at row # " & MatRowIndex + 1 & " BuySell Column , Value: " & colw(BuySellInd).ToString().Trim().ToUpper())
                                    Exit For
                                End If
                                ' Stored in upper case, so the send step's BUY/SELL test always
                                ' sees one of the two accepted words.
                                TMOD.Type = colw(BuySellInd).ToString().Trim().ToUpper()
                            End If
                            '3- Read Qty
                            If QtyInd <> -1 Then
                                ' Val reads only the leading number, and CDec turns it into
                                ' decimal text. "1,000" becomes "1" because Val stops at the
                                ' comma, and "abc" becomes "0".
                                TMOD.Quantity = CDec(Val(colw(QtyInd).ToString().Trim())).ToString()
                            End If

                            '4- Read Price
                            If PriceInd <> -1 Then
                                TMOD.Price = CDec(Val(colw(PriceInd).ToString().Trim())).ToString()
                            End If

                            ' When the SubUserID or CustodianID column is missing, "0" is stored,
                            ' and that is what gets posted as apiSubUserId or apiCustodianId.
                            If SUserInd <> -1 Then
                                TMOD.SubUser = colw(SUserInd).ToString().Trim()
                            Else
                                TMOD.SubUser = "0"
                            End If
                            If CustodianInd <> -1 Then
                                TMOD.Custodian = colw(CustodianInd).ToString().Trim()
                            Else
                                TMOD.Custodian = "0"
                            End If

                            ' Setting the flag on any row is enough, because its column is the
                            ' same for all rows.
                            If ISINInd <> -1 Then
                                IsISIN = True
                                TMOD.ISIN = colw(ISINInd).ToString().Trim().ToUpper()
                            End If
                            '6-  Read BloombergCode
                            If BloombergInd <> -1 Then
                                IsBloomberg = True
                                TMOD.BloombergCode = colw(BloombergInd).ToString().Trim().ToUpper()
                            Else
                            End If
                            If symbolInd <> -1 Then
                                TMOD.Symbol = colw(symbolInd).ToString().Trim().ToUpper()
                            End If
                            If MarketSymbolInd <> -1 Then
                                TMOD.MarketSymbol = colw(MarketSymbolInd).ToString().Trim().ToUpper()
                            End If
                            '5-Read SL
                            If SLInd <> -1 Then
                                IsSL = True
                                TMOD.SL = CDec(Val(colw(SLInd).ToString().Trim())).ToString()
                            Else
                                TMOD.SL = ""
                            End If
                            If TPInd <> -1 Then
                                IsTP = True
                                TMOD.TP = CDec(Val(colw(TPInd).ToString().Trim())).ToString()
                            Else
                                TMOD.TP = ""
                            End If

                            If SL_LimitInd <> -1 Then
                                IsSL = True
                                TMOD.SL_Limit = CDec(Val(colw(SL_LimitInd).ToString().Trim())).ToString()
                            Else
                                TMOD.SL_Limit = ""
                            End If
                            If TP_LimitInd <> -1 Then
                                IsTP = True
                                TMOD.TP_Limit = CDec(Val(colw(TP_LimitInd).ToString().Trim())).ToString()
                            Else
                                TMOD.TP_Limit = ""
                            End If
                            ' A file basket "Tech" becomes "Tech_" plus the import tag. Without
                            ' the column, every row gets "_" plus the tag, so the whole import
                            ' lands in one basket.
                            If BasketInd <> -1 Then
                                TMOD.BasketName = colw(BasketInd).ToString().Trim().ToString() & "_" & exportNamePattern.ToString
                            Else
                                TMOD.BasketName = "_" & exportNamePattern.ToString
                            End If

                            ' Rows start unticked; the user must tick Status before a row is sent.
                            TMOD.Status = False

                            MassOrdersDS.Add(TMOD)
                            MatRowIndex += 1
                        End If

                    End If
                Next
            Catch Ex As Exception

                ' An exclusive lock is recognised by the error text alone; any other failure shows
                ' the full exception.
                If Ex.Message.Contains("already opened exclusively by another user") Then
                    MessageBox.Show(Me, "Cannot read file from disk, it is already opened exclusively by another user or program.", "File can't be opened")
                Else
                    MessageBox.Show("Cannot read file from disk. Original error: " & Ex.ToString())

                End If
            Finally
                If myStream IsNot Nothing Then
                    myStream.Close()
                End If
            End Try
            ' Columns are fitted to the new data after each import attempt, and a sizing error is
            ' ignored.
            UltraGrid1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
            Try
                UltraGrid1.PerformAction(UltraGridAction.AutoSizeColumns)
            Catch ex As Exception
            End Try
            ' This runs whenever the Try block completes, including after an error it caught.
            FillMoreInfo()
        End If
    End Sub


    ''' <summary>
    ''' The first line, split on commas, gives the column names. Every line, the first included, is
    ''' then added as a row, so Rows(0) repeats the headers as the import expects. For
    ''' "UserID,BuySell" then "101,buy", row 0 is the header text and row 1 is the data. Commas
    ''' inside quotes are split like any other comma, and a line with more fields than the header
    ''' throws.
    ''' </summary>
    Private Function ReadFromCSVFile(ByVal exFileName As String) As System.Data.DataSet
        Dim ReturnTable As DataSet = New DataSet
        Dim allRows() As String = File.ReadAllLines(exFileName)
        Dim colStrings() As String = allRows(0).Split(","c)

        Dim secondTabel As DataTable = New DataTable()
        secondTabel.TableName = "OrdersToSend"
        For j As Integer = 0 To colStrings.Count() - 1
            secondTabel.Columns.Add(colStrings(j))
        Next
        ReturnTable.Tables.Add(secondTabel)
        For i As Integer = 0 To allRows.Count() - 1
            Dim row() As String = allRows(i).Split(","c)
            ReturnTable.Tables(0).Rows.Add()
            For j = 0 To row.Count - 1
                ReturnTable.Tables(0).Rows(i)(j) = row(j)
            Next
        Next
        Return ReturnTable
    End Function

    ''' <summary>
    ''' Runs on the grid's thread. For each row with an account id, it fills CustomerName from the
    ''' lookup. Ids not found are marked with HasError "1" and a red "Invalid Account Number"
    ''' message. That flag stops the row from being ticked (ClickCell, AfterCellUpdate) and from
    ''' being sent or released.
    ''' </summary>
    Private Sub UpdateUserNames(ByVal result As Dictionary(Of String, String))
        If UltraGrid1.InvokeRequired Then
            UltraGrid1.BeginInvoke(New Action(Of Dictionary(Of String, String))(AddressOf UpdateUserNames), result)
        Else
            Try
                Dim tmpEnumRow As Infragistics.Win.UltraWinGrid.RowEnumerator = UltraGrid1.Rows.GetEnumerator()
                While tmpEnumRow.MoveNext()
                    Dim TempRowS As Infragistics.Win.UltraWinGrid.UltraGridRow = tmpEnumRow.Current
                    If TempRowS.Cells("CustomerNo").Value Is Nothing Then
                        Continue While
                    End If
                    Dim UsID As String = TempRowS.Cells("CustomerNo").Value.ToString()

                    ' This is an exact, case-sensitive string match against the ids as the server
                    ' returned them, so "0101" in the file does not match a server key "101".
                    If result.ContainsKey(UsID) Then
                        TempRowS.Cells("CustomerName").Value = result.Item(UsID)
                    Else
                        TempRowS.Cells("CustomerName").Value = ""
                        TempRowS.Cells("Message").Value = "Invalid Account Number"
                        TempRowS.Cells("HasError").Value = "1"
                        TempRowS.Cells("Message").Appearance.BackColor = Color.Red
                        TempRowS.Cells("Message").Appearance.BackColor2 = Color.Transparent
                        TempRowS.Cells("Message").Appearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
                        TempRowS.Cells("Message").Appearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
                        TempRowS.Cells("OrderID").Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.[False]
                        TempRowS.Cells("Message").Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.GlassBottom

                    End If
                End While
            Catch ex As Exception
                MsgBox("Please make sure that the data follows the correct format")
            End Try

        End If
    End Sub
    ''' <summary>
    ''' The request goes through Master.GetSKPage on the calling thread, and the result is wrapped
    ''' in an already finished task. Any error is stored on the task, so the caller's Await rethrows
    ''' it.
    ''' </summary>
    Private Function GetUsernames(UserID As StringBuilder) As Task(Of Dictionary(Of String, String))
        Dim tcs As New TaskCompletionSource(Of Dictionary(Of String, String))
        Try
            Dim postData = (Master.ServerPath.ToString + "/api/usernamemassapi.php" + "?userIdCSV=" + UserID.ToString)
            Dim test As String = Master.GetSKPage(postData, False, "", 0, "", "", "", 10000, True, True)
            Dim UserNames As New Dictionary(Of String, String)

            ' The first line of the reply is treated as a header and skipped. Each later line must
            ' split into exactly two comma fields, so "101,NameA" maps 101 to NameA, while a name
            ' containing a comma is dropped.
            Dim rows() = test.Split(vbLf)
            If rows.Length > 1 Then
                For index = 1 To rows.Length - 1
                    Dim values() = rows(index).Split(","c)
                    If values.Length = 2 Then
                        UserNames(values(0)) = values(1)
                    End If
                Next
            End If


            tcs.SetResult(UserNames)
        Catch ex As Exception
            tcs.SetException(ex)
        End Try
        Return tcs.Task

    End Function
    ''' <summary>
    ''' Maps a grid row index to "OrderID|Message" for each reply received. It is cleared just
    ''' before dispatch.
    ''' </summary>
    Private ResultList As New Dictionary(Of Integer, String)
    ''' <summary>
    ''' Number of rows queued in the current send. UpdateResultHandler compares it with
    ''' ResultList.Count to know when every reply has arrived.
    ''' </summary>
    Private CountOFSelectedToPlace As Integer = 0
    ''' <summary>
    ''' Raised from worker threads in SendMassOrders and redirected to the UI thread, so replies are
    ''' added one at a time. Results reach the grid only when every queued row has reported. Before
    ''' that nothing is written, and a duplicate index makes Add throw, which is swallowed.
    ''' </summary>
    Private Sub UpdateResultHandler(ByVal RWIndex As Integer, ByVal OrderID As String, ByVal Msg As String) Handles Me.UpdateResult
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(Of Integer, String, String)(AddressOf UpdateResultHandler), RWIndex, OrderID, Msg)
        Else
            Try
                SyncLock ResultList
                    ResultList.Add(RWIndex, OrderID + "|" + Msg)
                End SyncLock

                If CountOFSelectedToPlace = ResultList.Count Then
                    UpdateTheGridWithResults(ResultList)
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub


    ''' <summary>
    ''' Writes each stored reply to the row at its recorded index: "5012|Order placed" puts 5012 in
    ''' OrderID and "Order placed" in Message. Status is unticked so the row is not sent again by
    ''' accident, and the spinner is hidden. Setting OrderID also fires AfterCellUpdate, which
    ''' colours the message.
    ''' </summary>
    Private Sub UpdateTheGridWithResults(ByVal resultList As Dictionary(Of Integer, String))
        If UltraGrid1.InvokeRequired Then
            UltraGrid1.BeginInvoke(New Action(Of Dictionary(Of Integer, String))(AddressOf UpdateTheGridWithResults), resultList)
        Else
            For Each Key As Integer In resultList.Keys
                Dim Values = resultList.Item(Key).Split("|"c)
                UltraGrid1.Rows(Key).Cells("OrderID").SetValue(Values(0), False)
                UltraGrid1.Rows(Key).Cells("Message").SetValue(Values(1), False)
                UltraGrid1.Rows(Key).Cells("Status").SetValue(False, False)
            Next
            HideWaiting()
        End If
    End Sub

    ''' <summary>
    ''' Links a finished post to UpdateResultHandler (declared with Handles Me.UpdateResult),
    ''' carrying the row index with the reply.
    ''' </summary>
    Private Delegate Sub UpdateResultEventHandler(RWIndex As Integer, OrderID As String, Msg As String)
    Private Event UpdateResult As UpdateResultEventHandler

    ''' <summary>
    ''' Posts one order on a thread-pool task and reads the reply by removing double quotes and
    ''' splitting on ':'. A reply shaped like {"orderId":"5012","message":"Done"} becomes the parts
    ''' "{orderId", "5012,message" and "Done}". The id is then taken from before the comma in the
    ''' second part, and the message is the third part without "}". With fewer than three parts,
    ''' both id and message stay empty.
    ''' </summary>
    Private Function SendMassOrders(ByVal ValuesWithIndex As KeyValuePair(Of Dictionary(Of String, String), Integer)) As Task(Of String)
        Dim tcs As New TaskCompletionSource(Of String)

        Dim PushTask As Task = Task.Factory.StartNew(
            Sub()
                Dim res = ""
                Dim responseDATA As String = Master.PostSKPage(Master.ServerPath.ToString + "/API/PlaceOrderAPI.php", ValuesWithIndex.Key)
                Dim SV = responseDATA.Replace("""", "").Split(":"c)

                Dim OrderID As String = ""
                Dim Msg As String = ""

                If SV.Length > 2 Then
                    Dim Sv1 = SV(1).Split(","c)
                    OrderID = Sv1(0)
                    Msg = SV(2).Replace("}", "").Replace("<br>", "")
                End If

                ' The result reaches the grid through this event, independent of whether anyone
                ' observes the returned task.
                RaiseEvent UpdateResult(ValuesWithIndex.Value, OrderID, Msg)
                tcs.SetResult(OrderID + "|" + Msg)
            End Sub)
        ' A failed post is passed on to the returned task; in that case UpdateResult is never
        ' raised for that row.
        PushTask.ContinueWith(Sub(t) tcs.TrySetException(t.Exception.InnerExceptions), TaskContinuationOptions.OnlyOnFaulted)

        Return tcs.Task

    End Function

    ''' <summary>
    ''' Reads only the first worksheet. On any failure the error is passed to the caller.
    ''' </summary>
    Private Function ReadExcelFile(ByVal ExFileName As String) As System.Data.DataSet
        Try
            Docs.Excel.ExcelWorkbook.SetLicenseCode("YOUR-LICENSE-CODE")
            Dim myds As New DataSet
            Dim extension As String = Path.GetExtension(ExFileName)
            Dim wb As Docs.Excel.ExcelWorkbook
            ' .xlsx files use the XLSX reader and every other extension uses the XLS reader.
            If extension.ToLower = ".xlsx" Then
                wb = Docs.Excel.ExcelWorkbook.ReadXLSX(ExFileName)
            Else
                wb = Docs.Excel.ExcelWorkbook.ReadXLS(ExFileName)
            End If
            ' Only the first worksheet is read into the data table
            Dim mydt As System.Data.DataTable = wb.Worksheets(0).WriteToDataTable()
            myds.Tables.Add(mydt)
            Return myds
        Catch ex As Exception
            ' The exception is rethrown unchanged, so the import's Catch decides what message the
            ' user sees.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Joins the entries into "key=value;" pairs, giving a Jet OLE DB string for an Excel 8.0 file
    ''' with a header row (HDR=Yes) and mixed columns read as text (IMEX=1).
    ''' </summary>
    Private Function GetConnectionString(ByVal fileName As String) As String

        Dim Extension As String = Path.GetExtension(fileName)
        Dim propDictionary As Dictionary(Of String, String) = New Dictionary(Of String, String)()

        propDictionary("Provider") = "Microsoft.Jet.OLEDB.4.0"
        propDictionary("Extended Properties") = "Excel 8.0;HDR=Yes;IMEX=1"

        propDictionary("Data Source") = fileName

        Dim sb As StringBuilder = New StringBuilder()

        For Each entry In propDictionary
            sb.Append(entry.Key)
            sb.Append("="c)
            sb.Append(entry.Value)
            sb.Append(";"c)
        Next

        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Opens the sample-file form without blocking this one.
    ''' </summary>
    Private Sub UltraButton2_Click(sender As Object, e As EventArgs) Handles UltraButton2.Click
        Dim frm As New frmDownloadSample
        frm.Show()

    End Sub

    ''' <summary>
    ''' Records which button was pressed, so ClickCell toggles Status only on left clicks.
    ''' </summary>
    Private LastMouseClick As String
    Private Sub UltraGrid1_MouseDown(sender As Object, e As MouseEventArgs) Handles UltraGrid1.MouseDown
        If e.Button = MouseButtons.Left Then
            LastMouseClick = "left"
        Else
            LastMouseClick = "right"
        End If
    End Sub
    ''' <summary>
    ''' A left click on a Status cell flips its value, but rows with HasError "1" are always forced
    ''' back to False.
    ''' </summary>
    Private Sub UltraGrid1_ClickCell(sender As Object, e As Infragistics.Win.UltraWinGrid.ClickCellEventArgs) Handles UltraGrid1.ClickCell
        If LastMouseClick = "left" And e.Cell.Column.Key = "Status" Then
            Dim TempRowS As Infragistics.Win.UltraWinGrid.UltraGridRow = e.Cell.Row
            If (TempRowS.Cells("HasError").Value).ToString() = "1" Then
                e.Cell.Value = False
            Else
                If (e.Cell.Value) Then
                    e.Cell.Value = False
                Else
                    e.Cell.Value = True
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' This guard applies however Status changes, whether by click, by shift-selection or by
    ''' editing, so an error row can never stay ticked. For OrderID, a value Val reads above 0 (such
    ''' as "5012") gets a green message and a bold id, while "" or "0" gets red.
    ''' </summary>
    Private Sub UltraGrid1_AfterCellUpdate(sender As Object, e As CellEventArgs) Handles UltraGrid1.AfterCellUpdate
        If e.Cell.Column.Key = "Status" Then
            Dim TempRowS As Infragistics.Win.UltraWinGrid.UltraGridRow = e.Cell.Row
            If (TempRowS.Cells("HasError").Value).ToString() = "1" Then
                e.Cell.Value = False
            End If
        ElseIf e.Cell.Column.Key = "OrderID" Then
            Dim TempRowS As Infragistics.Win.UltraWinGrid.UltraGridRow = e.Cell.Row
            If Val(e.Cell.Value) > 0 Then
                TempRowS.Cells("Message").Appearance.BackColor = Color.Green
                TempRowS.Cells("Message").Appearance.BackColor2 = Color.Transparent
                TempRowS.Cells("Message").Appearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
                TempRowS.Cells("Message").Appearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
                TempRowS.Cells("OrderID").Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.[True]
                TempRowS.Cells("Message").Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.GlassBottom
            Else
                TempRowS.Cells("Message").Appearance.BackColor = Color.Red
                TempRowS.Cells("Message").Appearance.BackColor2 = Color.Transparent
                TempRowS.Cells("Message").Appearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
                TempRowS.Cells("Message").Appearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
                TempRowS.Cells("OrderID").Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.[False]
                TempRowS.Cells("Message").Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.GlassBottom
            End If
        End If

    End Sub
    ''' <summary>
    ''' Applies Master's shared display template (fonts, row colours, grid background) to this form.
    ''' It runs on Shown and whenever Master raises ReflictTemplateToTabs. The BasketName column
    ''' setup is in a separate Try, so it still runs if the styling fails.
    ''' </summary>
    Public Sub ReflictTemplateView()
        Try
            Dim B As Infragistics.Win.Appearance
            Dim G As Infragistics.Win.UltraWinGrid.UltraGrid

            G = UltraGrid1
            G.DisplayLayout.Override.SelectedAppearancesEnabled = Infragistics.Win.DefaultableBoolean.True
            G.DisplayLayout.Override.HotTrackRowCellAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
            G.DisplayLayout.Override.HotTrackRowCellAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            G.DisplayLayout.Override.HotTrackRowCellAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
            G.DisplayLayout.Override.ResetHotTrackCellAppearance()
            G.DisplayLayout.Override.ResetHotTrackRowAppearance()
            G.DisplayLayout.Override.ResetHotTrackRowSelectorAppearance()
            G.DisplayLayout.Override.ResetHotTrackRowSelectorAppearance()
            G.DisplayLayout.Override.ResetActiveRowAppearance()
            G.DisplayLayout.Override.ResetActiveCellAppearance()
            G.DisplayLayout.Override.ResetSelectedRowAppearance()
            G.DisplayLayout.Override.ResetSelectedCellAppearance()
            G.DisplayLayout.Override.ResetSelectedAppearancesEnabled()
            G.DisplayLayout.Bands(0).Override.RowAppearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
            G.DisplayLayout.Bands(0).Override.RowAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
            G.DisplayLayout.Bands(0).Override.RowAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            G.DisplayLayout.Bands(0).Override.RowAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
            G.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
            G.DisplayLayout.Bands(0).Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
            G.DisplayLayout.Bands(0).Override.BorderStyleCell = Master.WLtemplateDefault.BorderStyle
            G.DisplayLayout.Override.AllowRowLayoutCellSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.Horizontal
            G.DisplayLayout.Appearance.BackColor = Master.WLtemplateDefault.AreaBehindGrid
            G.DisplayLayout.Appearance.BackColor2 = Master.WLtemplateDefault.AreaBehindGrid2

            G.DisplayLayout.SelectionOverlayBorderColor = SystemColors.Highlight
            ' This overrides the True set at the top of the method, so selected and active rows
            ' end up without a special appearance.
            G.DisplayLayout.Override.SelectedAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
            G.DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
            G = Nothing
            B = New Infragistics.Win.Appearance

            B.BackColor = Color.Transparent
            B.ForeColor = Master.WLtemplateDefault.PRowForeColor
            lblFileName.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            lblFileName.Appearance.BackColor = Color.Transparent

            ' All these labels and buttons share the single Appearance object B, so they show the
            ' same transparent background and template fore colour.
            UltraLabel2.Appearance = B
            UltraLabel3.Appearance = B
            UltraLabel4.Appearance = B
            UltraLabel5.Appearance = B
            UltraLabel6.Appearance = B
            UltraLabel7.Appearance = B
            BtnExportExcel.Appearance = B
            UltraButton2.Appearance = B
            chkStopScroll.BackColor = Color.Transparent
            chkStopScroll.ForeColor = Master.WLtemplateDefault.PRowForeColor
            btnPause.Appearance.BorderColor = Master.WLtemplateDefault.PRowForeColor
        Catch ex As Exception

        End Try
        Try
            With UltraGrid1.DisplayLayout.Bands(0).Columns("BasketName")
                .CellClickAction = CellClickAction.RowSelect
                .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                .CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
                .Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                ' Language 0 gets the English caption; any other value gets the other-language
                ' caption.
                If Master.Lang = 0 Then .Header.Caption = "Basket Name" Else .Header.Caption = "اسم السلة"

            End With
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' ResizeBegin and ResizeEnd fire only for a user drag. SizeChanged also covers maximize and
    ''' restore, and re-places the spinner while it is meant to be visible.
    ''' </summary>
    Private Sub frmMassPlacingOrders_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        If isShowing Then
            ShowWaiting()
        End If
    End Sub

    Private Sub frmMassPlacingOrders_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        If isShowing Then
            HideWaiting()
        End If

    End Sub

    Private Sub frmMassPlacingOrders_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If isShowing Then
            ShowWaiting()
        End If


    End Sub
    Public MyUsersList As New Dictionary(Of String, String)
    ''' <summary>
    ''' Set by closing the form or by btnPause. It is checked only while the send batch is being
    ''' built, before dispatch, so posts already handed to Parallel.ForEach are not stopped by it.
    ''' </summary>
    Private StopExecution As Boolean = False
    Private IsSendingOrders As Boolean = False

    Private Sub frmMassPlacingOrders_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        StopExecution = True
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnPause.Click
        StopExecution = True
    End Sub
    Private StopAutoScroll As Boolean = False
    Private Sub chkStopScroll_CheckedChanged(sender As Object, e As EventArgs) Handles chkStopScroll.CheckedChanged
        StopAutoScroll = chkStopScroll.Checked
    End Sub

    ''' <summary>
    ''' Column 0 is hidden so it is left out of the file, and ".xls" is always appended, so "orders"
    ''' becomes "orders.xls" and "orders.xls" becomes "orders.xls.xls". The file is then opened with
    ''' its default program. The column visibility and the Status colour are restored after the Try
    ''' even if the export failed.
    ''' </summary>
    Private Sub BtnExportExcel_Click(sender As Object, e As EventArgs) Handles BtnExportExcel.Click
        If UltraGrid1.Rows.Count = 0 Then
            MessageBox.Show(Me, "No Date To Export!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim RowsBackColor As Object = UltraGrid1.DisplayLayout.Bands(0).Columns("Status").CellAppearance.ForeColor
        Dim result As DialogResult
        Try
            result = SaveFileDialog1.ShowDialog(Me)
            If (result = Windows.Forms.DialogResult.Cancel) Then
                Return
            End If
            Dim str As String = SaveFileDialog1.FileName & ".xls"
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Hidden = True
            UltraGridExcelExporter1.Export(UltraGrid1, str)
            Process.Start(str)
        Catch ex As Exception

        End Try
        UltraGrid1.DisplayLayout.Bands(0).Columns(0).Hidden = False
        UltraGrid1.DisplayLayout.Bands(0).Columns("Status").CellAppearance.ForeColor = RowsBackColor
        If UltraGrid1.DisplayLayout.Bands.Count > 1 Then
            UltraGrid1.DisplayLayout.Bands(1).Columns("Status").CellAppearance.ForeColor = RowsBackColor
        End If
    End Sub
    ''' <summary>
    ''' Extended selection allows shift and ctrl multi-select, which AfterSelectChange uses to tick
    ''' rows in bulk.
    ''' </summary>
    Private Sub UltraGrid1_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid1.InitializeLayout
        e.Layout.Override.SelectTypeRow = SelectType.Extended
    End Sub

    ''' <summary>
    ''' The column chooser opens modally between Master's back and front requests.
    ''' </summary>
    Private Sub ShowHideColumnsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ShowHideColumnsToolStripMenuItem.Click
        Master.BroadCastBackRequest()
        Dim DLG = New dlgColumnCh
        DLG.colCh.SourceGrid = UltraGrid1
        DLG.ShowDialog()
        Master.BroadCastFrontRequiest()
    End Sub
#End Region
    ''' <summary>
    ''' With Shift held, every selected row gets Status ticked (this never unticks a row).
    ''' AfterCellUpdate then resets any error row to False.
    ''' </summary>
    Private Sub UltraGrid1_AfterSelectChange(sender As Object, e As AfterSelectChangeEventArgs) Handles UltraGrid1.AfterSelectChange
        If My.Computer.Keyboard.ShiftKeyDown Then
            For index = 0 To UltraGrid1.Selected.Rows.Count - 1
                UltraGrid1.Selected.Rows(index).Cells("Status").Value = True
            Next
        End If

    End Sub

    ''' <summary>
    ''' Joins the distinct account ids as CSV, for example 101 and 102 become "101,102", and awaits
    ''' the name lookup. On failure it shows the error and passes an empty dictionary, so
    ''' UpdateUserNames then marks every row as an invalid account. Being Async Sub, the import
    ''' handler does not wait for it.
    ''' </summary>
    Private Async Sub FillMoreInfo()
        Dim UserIDs As New StringBuilder
        Dim del As String = ""
        UserIDs.Clear()
        For Each oneID In FullUserNames.Keys
            UserIDs.Append(del).Append(oneID)
            del = ","
        Next

        Dim NewUserNames As New Dictionary(Of String, String)
        Try
            NewUserNames = Await GetUsernames(UserIDs)
        Catch ex As Exception
            MsgBox("Could not load the account names: " & ex.Message)
        End Try

        UpdateUserNames(NewUserNames)


    End Sub

    ''' <summary>
    ''' Builds one field dictionary per ticked, error-free row and hands the batch to a background
    ''' task that posts them. The handler returns as soon as the task starts, so Finally re-enables
    ''' the button while posts are still running. OrdersDispatched leaves the spinner for
    ''' UpdateTheGridWithResults to hide. An early exit (cancel, stop, or a bad BUY/SELL value)
    ''' still runs Finally, which re-enables the button and hides the spinner.
    ''' </summary>
    Private Sub BtnSendToBasket_Click(sender As Object, e As EventArgs) Handles BtnSendToBasket.Click
        Dim OrdersDispatched As Boolean = False
        Try
            If MessageBox.Show(Me, "Are you sure you want to start sending orders?", "Start Sending",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No _
            Then
                Exit Sub
            End If
            Dim CustomerSymbol As String = ""
            Dim Operation As String = ""
            Dim SubUserID As String = "0"
            Dim Quantity As String = "0"
            Dim CustodianID As String = "0"
            Dim Price As String = "0"

            StopExecution = False
            ' The counter is reset here, before counting, and ResultList is cleared later, just
            ' before dispatch, so the completion check starts from zero.
            CountOFSelectedToPlace = 0
            IsSendingOrders = True
            ShowWaiting()
            BtnSendToBasket.Enabled = False
            Dim CountRowsSelected = 0
            Dim values As New Dictionary(Of Dictionary(Of String, String), Integer)
            Dim PostingList As New List(Of Dictionary(Of Dictionary(Of String, String), Integer))
            Dim PostingTaskList As New List(Of Task)

            For RowsIndex = 0 To UltraGrid1.Rows.Count - 1
                If UltraGrid1.Rows(RowsIndex).Cells("CustomerNo").Value Is Nothing Then
                    Continue For
                End If
                ' A row qualifies only when HasError is not "1" and Status is ticked.
                If (Not (UltraGrid1.Rows(RowsIndex).Cells("HasError").Value).ToString() = "1") And
                        CBool(UltraGrid1.Rows(RowsIndex).
                                           Cells("Status").Value) Then

                    'Find Symbol And MarketSymbol
                    If StopExecution Then
                        Exit For
                    End If

                    Dim tmpValue As New Dictionary(Of String, String)
                    tmpValue.Add("apiUserId", UltraGrid1.Rows(RowsIndex).Cells("CustomerNo").Value.ToString())

                    ' ISIN takes precedence, then Bloomberg, then Symbol. Symbol "ABC" with
                    ' MarketSymbol "XYZ" gives "ABC@XYZ", and Bloomberg code "ABC" gives
                    ' "ABC@BLOOMBERG". Because the flags are file-wide, a row with an empty ISIN
                    ' cell still takes the ISIN form.
                    If IsISIN Then
                        CustomerSymbol = UltraGrid1.Rows(RowsIndex).Cells("ISIN").Value.ToString() & "@" & UltraGrid1.Rows(RowsIndex).Cells("MarketSymbol").Value.ToString()
                    ElseIf IsBloomberg Then
                        CustomerSymbol = UltraGrid1.Rows(RowsIndex).Cells("BloombergCode").Value.ToString() & "@BLOOMBERG"
                    Else
                        CustomerSymbol = UltraGrid1.Rows(RowsIndex).Cells("Symbol").Value.ToString() & "@" &
                                         UltraGrid1.Rows(RowsIndex).Cells("MarketSymbol").Value.ToString()
                    End If


                    ' BUY maps to "1" and SELL to "-1". Any other value stops the whole send
                    ' before anything is dispatched, even rows already prepared.
                    If UltraGrid1.Rows(RowsIndex).Cells("Type").Value.ToString().ToUpper() = "BUY" Then
                        Operation = "1"
                    ElseIf UltraGrid1.Rows(RowsIndex).Cells("Type").Value.ToString().ToUpper() = "SELL" Then
                        Operation = "-1"
                    Else
                        MsgBox("Wrong Buy Or Sell Value at row " & (RowsIndex + 1))
                        Exit Sub
                    End If
                    tmpValue.Add("apiTickerSymbol", CustomerSymbol)
                    tmpValue.Add("apiOrderType", Operation)
                    tmpValue.Add("apiPlacedFrom", "Mass Placing Orders Import Page")
                    tmpValue.Add("apiSubUserId", UltraGrid1.Rows(RowsIndex).Cells("SubUser").Value.ToString())


                    tmpValue.Add("apiQuantity", UltraGrid1.Rows(RowsIndex).Cells("Quantity").Value.ToString())


                    tmpValue.Add("apiCustodianId", UltraGrid1.Rows(RowsIndex).Cells("Custodian").Value.ToString())

                    tmpValue.Add("apiPrice", UltraGrid1.Rows(RowsIndex).Cells("Price").Value.ToString())

                    ' Every order is posted with apiBasketOrder "1" and the basket name built at
                    ' import, which includes that import's tag.
                    tmpValue.Add("apiBasketOrder", "1")
                    tmpValue.Add("apiBasketName", UltraGrid1.Rows(RowsIndex).Cells("BasketName").Value.ToString())

                    Dim SL As String = ""
                    Dim TP As String = ""
                    Dim SL_Limit As String = ""
                    Dim TP_Limit As String = ""

                    ' When the file had no SL or TP columns, these fields are posted as empty
                    ' strings.
                    If IsSL Then
                        SL = UltraGrid1.Rows(RowsIndex).Cells("SL").Value.ToString()
                        SL_Limit = UltraGrid1.Rows(RowsIndex).Cells("SL_Limit").Value.ToString()
                    End If

                    If IsTP Then
                        TP = UltraGrid1.Rows(RowsIndex).Cells("TP").Value.ToString()
                        TP_Limit = UltraGrid1.Rows(RowsIndex).Cells("TP_Limit").Value.ToString()
                    End If

                    tmpValue.Add("apiTriggerStopLossPx", SL)
                    tmpValue.Add("apiTriggerTakeProfitPx", TP)
                    tmpValue.Add("apiSLLimit", SL_Limit)
                    tmpValue.Add("apiTPLimit", TP_Limit)
                    Try
                        tmpValue.Add("DesktopVersion", Application.ProductVersion.ToString)
                        tmpValue.Add("ConsoleType", "MassPlacing")

                    Catch ex As Exception
                    End Try
                    ' Each key is a new dictionary instance, so keys never collide. The counter
                    ' rises only after a successful Add, which keeps it equal to the number of
                    ' queued rows.
                    Try
                        values.Add(tmpValue, RowsIndex)
                        CountOFSelectedToPlace += 1
                    Catch ex As Exception

                    End Try


                    CountRowsSelected += 1
                End If

            Next

            ' Exit Try skips dispatch, and Finally then hides the spinner because OrdersDispatched
            ' is still False.
            If StopExecution Then
                Exit Try
            Else
                ResultList.Clear()
                Dim MaxTasks As Integer = 0

                Dim po As New ParallelOptions()
                ' At most two posts run at once, and each worker sleeps 500 ms after its post. Ten
                ' rows therefore take at least five rounds of half a second plus request time.
                po.MaxDegreeOfParallelism = 2
                OrdersDispatched = CountOFSelectedToPlace > 0
                ' Not awaited: the loop runs on the thread pool while the UI stays responsive, and
                ' results come back through the UpdateResult event.
                Task.Run(Sub()
                             Parallel.ForEach(values, po, Sub(currentValues As KeyValuePair(Of Dictionary(Of String, String), Integer), state As ParallelLoopState)
                                                              Try
                                                                  ' An error from one post is swallowed so the other
                                                                  ' rows keep going; that row then never gets a
                                                                  ' result.
                                                                  SendMassOrders(currentValues).Wait()
                                                              Catch ex As Exception
                                                              End Try

                                                              Task.Factory.StartNew(Sub()
                                                                                        System.Threading.Thread.Sleep(500)

                                                                                    End Sub).Wait()


                                                          End Sub)
                         End Sub)

                ' The message is shown only when no row qualified.
                If CountRowsSelected = 0 Then
                    MessageBox.Show("Select at least one order to send.",
                                    "No rows were selected.")
                End If
            End If


        Catch ex As Exception
            ' Errors are logged under the parent form's name rather than shown.
            Master.Logger(Me.ParentForm.Name, Now, ex.ToString())
        Finally
            IsSendingOrders = False
            BtnSendToBasket.Enabled = True
            If Not OrdersDispatched Then HideWaiting()
        End Try

    End Sub
    ''' <summary>
    ''' Collects the OrderID of every ticked, error-free row whose id Val reads as nonzero, for
    ''' example "5012,5013", and asks the server to release them. Writing results unticks Status, so
    ''' rows must be ticked again after sending before they can be released. If no row qualifies, an
    ''' empty list is still sent.
    ''' </summary>
    Private Async Sub BtnRelease_Click(sender As Object, e As EventArgs) Handles BtnRelease.Click
        Try
            Dim MBox As Master.TopMostMsgBox = New Master.TopMostMsgBox

            If MBox.Show("Are You Sure you wish to release the selected orders of this basket to the market ? ",
                           "Release Orders From Basket", MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                 = Windows.Forms.DialogResult.No _
                 Then
                Exit Sub
            End If

            Dim customerSymbol = ""
            Dim delimt = ""
            For RowsIndex = 0 To UltraGrid1.Rows.Count - 1
                If UltraGrid1.Rows(RowsIndex).Cells("CustomerNo").Value Is Nothing Then
                    Continue For
                End If
                If (Not (UltraGrid1.Rows(RowsIndex).Cells("HasError").Value).ToString() = "1") And
                        CBool(UltraGrid1.Rows(RowsIndex).Cells("Status").Value) Then
                    ' Rows without an order id, or with "0" or "", are skipped.
                    If UltraGrid1.Rows(RowsIndex).Cells("OrderID").Value Is Nothing Then
                        Continue For
                    End If
                    If Val(UltraGrid1.Rows(RowsIndex).Cells("OrderID").Value.ToString()) <> 0 Then
                        customerSymbol = customerSymbol & delimt &
                                         UltraGrid1.Rows(RowsIndex).Cells("OrderID").Value.ToString()
                        delimt = ","
                    End If
                End If
            Next

            ' A reply of "1|text" is shown as success and any other first field as an error. A
            ' reply without '|' ends in the Catch, which shows the error.
            Dim reponseData = Await Master.ReleaseBasketOrders(customerSymbol)
            Dim PostResult = reponseData.Split("|"c)
            If PostResult(0) = "1" Then
                MBox.Show(PostResult(1), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MBox.Show(PostResult(1), "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Release Orders From Basket", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub
End Class
End Namespace
