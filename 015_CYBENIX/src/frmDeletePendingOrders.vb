' Shows a grid of orders taken from the comma-separated Orders field and cancels them through
' server API calls, writing each order's outcome into its row. Load fills the grid and hooks the
' grid styling to a Master template event, and FormClosing unhooks it. Three cancel paths exist:
' btncan cancels every row with one request each, and Button1 either sends the selected IDs of a
' multi-order to CancelMultiOrderAPI (when IsMultiOrder) or posts the selected list to
' CancelOrdersCSV. All three paths test the shared out flag, which btnstop clears to end their
' loops early, and they choose English or Arabic text by Master.Lang.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win

Namespace CYBENIX
Public Class frmDeletePendingOrders
    ''' <summary>
    ''' Comma-separated order IDs that Load turns into grid rows; it must be set before the form
    ''' loads.
    ''' </summary>
    Public Orders As String
    ''' <summary>
    ''' Starts True. Only the btnstop handler sets it to False, and the Cancel All, SendCancelRequest and
    ''' CancelMultipleOrders loops stop once it is False.
    ''' </summary>
    Public out As Boolean = True
    Public allowexit As Boolean
    ''' <summary>
    ''' Sent as the concealedOrderId query value by SendCancelRequest.
    ''' </summary>
    Public MultiOrderID As String
    ''' <summary>
    ''' Chooses the Button1 path: True goes to SendCancelRequest, False to CancelMultipleOrders.
    ''' </summary>
    Public IsMultiOrder As Boolean = False
    Private Sub frmDeletePendingOrders_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Unsubscribing here pairs with the AddHandler in Load, so the Master event stops calling
        ' ReflictTemplateView once the form is closing.
        RemoveHandler Master.ReflictTemplateToMO, AddressOf ReflictTemplateView

        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Copies fonts, colours and cell borders from Master.WLtemplateDefault onto band 0 and the
    ''' grid background; if any read fails, the Catch skips the remaining settings.
    ''' </summary>
    Public Sub ReflictTemplateView()
        Try

            Me.UltraGrid1.DisplayLayout.Bands(0).Override.RowAppearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
            Me.UltraGrid1.DisplayLayout.Bands(0).Override.RowAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
            Me.UltraGrid1.DisplayLayout.Bands(0).Override.RowAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            Me.UltraGrid1.DisplayLayout.Bands(0).Override.RowAppearance.BackColor = Master.WLtemplateDefault.PRowBackground

            Me.UltraGrid1.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground

            ' Row borders are always None, whatever the template says, while cell borders follow
            ' the template.
            Me.UltraGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
            Me.UltraGrid1.DisplayLayout.Override.BorderStyleCell = Master.WLtemplateDefault.BorderStyle


            Me.UltraGrid1.DisplayLayout.Bands(0).Override.HeaderAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            Me.UltraGrid1.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
            Me.UltraGrid1.DisplayLayout.Appearance.BackColor = Master.WLtemplateDefault.AreaBehindGrid
            Me.UltraGrid1.DisplayLayout.Appearance.BackColor2 = Master.WLtemplateDefault.AreaBehindGrid2
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmDeletePendingOrders_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The icon has its own Try, so a failure here does not stop the rows from loading.
            Me.Icon = Master.frm.Icon
        Catch ex As Exception

        End Try
        Try
            ' Split yields one more piece than there are comma-terminated entries, and the loop
            ' stops at Length - 2, so the last piece is never added: "101,102," gives "101",
            ' "102", "" and adds rows 101 and 102. If Orders is Nothing, Split throws, and neither
            ' the rows nor the template handler are set up.
            Dim arrOrder() = Orders.Split(",")

            If arrOrder.Length > 0 Then

                For i As Integer = 0 To arrOrder.Length - 2
                    Dim newrow(3) As Object
                    ' Each row starts with its ID, "Waiting..." in the next two columns and True
                    ' in the fourth, so every loaded order starts ticked.
                    newrow(0) = arrOrder(i).ToString
                    newrow(1) = "Waiting..."
                    newrow(2) = "Waiting..."
                    newrow(3) = True

                    Me.UltraDataSource1.Rows.Add(newrow)
                Next
            End If

            ' The event keeps the grid in step with later template changes, and the direct call
            ' applies the current template once.
            AddHandler Master.ReflictTemplateToMO, AddressOf ReflictTemplateView
            ReflictTemplateView()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UltraGrid1_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles UltraGrid1.InitializeLayout
        ' Turns off row selection so that clicking a row does not select it.
        UltraGrid1.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnstop.Click
        ' The cancel loops test out before each row, so clearing it stops further requests, but
        ' rows already sent keep their results.
        out = False
        Me.Close()

        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Cancels every row in row order, whatever its Selected cell holds, with one
    ''' ChangeOrderStatusAPI request per order. Answering No to the confirmation leaves the buttons
    ''' and rows unchanged. Any exception silently ends the loop, and the later rows keep their
    ''' current status.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btncan.Click
        Try
            If Master.Lang = Charting.Language.en_US Then
                If MsgBox("Are You Sure ? ", MsgBoxStyle.YesNo, "Cancel All Pending/ Active Orders") = MsgBoxResult.No Then

                    Exit Sub
                End If
            Else
                If MsgBox("هل أنت متأكد ؟ ", MsgBoxStyle.YesNo, "إلغاء جميع الطلبات الفعالة / قيد التنفيذ") = MsgBoxResult.No Then

                    Exit Sub
                End If


            End If
            ' Enables btnstop so the run can be stopped, and disables btncan so it cannot be
            ' started a second time.
            btnstop.Enabled = True
            btncan.Enabled = False

            If Master.Lang = Charting.Language.en_US Then
                For i = 0 To UltraGrid1.Rows.Count - 1
                    ' Once btnstop has cleared out, the remaining rows stay at "Waiting...".
                    If out = False Then Exit Sub
                    UltraGrid1.Rows(i).Cells(1).Value = "Cancelling"

                    UltraGrid1.Rows(i).Cells(1).Appearance.ForeColor = Color.Blue

                    ' Only the text before the first "-" of the ID cell is sent: "5531-2" sends
                    ' orderId 5531, and an ID with no "-" is sent whole.
                    Dim ords() = UltraGrid1.Rows(i).Cells(0).Value.ToString.Split("-")
                    Dim canStr As String = GetSKPage(Master.ServerPath & "/api/ChangeOrderStatusAPI.php?orderId=" & ords(0) & "&mode=cancel", False, "", 0, "", "", "", 10000, False, False)
                    ' Success is a case-insensitive substring match on the raw reply. In both
                    ' outcomes the whole reply is shown in the description column.
                    If InStr(canStr, "Success", CompareMethod.Text) > 0 Then
                        UltraGrid1.Rows(i).Cells(1).Value = "Cancelled"

                        ' ForeColor here is the form's Color property, so ForeColor.Red resolves
                        ' to the shared Color.Red.
                        UltraGrid1.Rows(i).Cells(1).Appearance.ForeColor = ForeColor.Red

                        UltraGrid1.Rows(i).Cells(2).Appearance.ForeColor = ForeColor.Red
                        UltraGrid1.Rows(i).Cells(2).Value = canStr
                    Else
                        ' A failure is marked with blue bold text in the status and description
                        ' cells, unlike the red plain text used for success.
                        UltraGrid1.Rows(i).Cells(1).Value = "Not Cancelled"

                        UltraGrid1.Rows(i).Cells(1).Appearance.ForeColor = Color.Blue

                        UltraGrid1.Rows(i).Cells(1).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                        UltraGrid1.Rows(i).Cells(2).Appearance.ForeColor = Color.Blue
                        UltraGrid1.Rows(i).Cells(2).Value = canStr
                        UltraGrid1.Rows(i).Cells(2).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                    End If
                Next
            Else
                ' Repeats the English loop with Arabic status texts. Success is detected by the
                ' Arabic word for "successfully" in the reply.
                For i = 0 To UltraGrid1.Rows.Count - 1
                    If out = False Then Exit Sub
                    UltraGrid1.Rows(i).Cells(1).Value = "قيد الإلغاء"

                    UltraGrid1.Rows(i).Cells(1).Appearance.ForeColor = Color.Blue

                    Dim ords() = UltraGrid1.Rows(i).Cells(0).Value.ToString.Split("-")
                    Dim canStr As String = GetSKPage(Master.ServerPath & "/api/ChangeOrderStatusAPI.php?orderId=" & ords(0) & "&mode=cancel", False, "", 0, "", "", "", 10000, False, False)
                    If InStr(canStr, "بنجاح", CompareMethod.Text) > 0 Then

                        UltraGrid1.Rows(i).Cells(1).Value = "ملغى"

                        UltraGrid1.Rows(i).Cells(1).Appearance.ForeColor = Color.Red

                        UltraGrid1.Rows(i).Cells(2).Appearance.ForeColor = Color.Red
                        UltraGrid1.Rows(i).Cells(2).Value = canStr
                    Else
                        UltraGrid1.Rows(i).Cells(1).Value = "غير ملغى"

                        UltraGrid1.Rows(i).Cells(1).Appearance.ForeColor = Color.Blue

                        UltraGrid1.Rows(i).Cells(1).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                        UltraGrid1.Rows(i).Cells(2).Appearance.ForeColor = Color.Blue
                        UltraGrid1.Rows(i).Cells(2).Value = canStr

                        UltraGrid1.Rows(i).Cells(2).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                    End If
                Next
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Turns the multi-order cancel reply into a map from order ID to status flag. If parsing
    ''' fails, the Catch swallows the error and the function returns Nothing, which the caller then
    ''' dereferences inside its own Try.
    ''' </summary>
    Private Function AnalyzeResponse(Str As String) As Dictionary(Of String, String)
        Try
            Dim canceledOrders As New Dictionary(Of String, String)

            Dim responseArr() As String = Str.Split("{")
            ' Only the third "{"-separated piece is read. A reply with fewer than two "{" causes
            ' an index error, and the function returns Nothing.
            Dim canceledContentArr() As String = responseArr(2).Split(",")

            For i As Integer = 0 To canceledContentArr.Length - 1
                Dim canceldorderitem() As String = canceledContentArr(i).Split("|")
                ' Each item keeps only its text before "|", drops all double quotes and splits at
                ' ":". For example, "101":"1" becomes key 101 with value 1.
                Dim canceldorderitemArr() As String = canceldorderitem(0).Replace("""", "").Split(":")
                ' A repeated key makes Add throw, and so does an item with no ":" (through the
                ' index), so either case returns Nothing. Only CR+LF pairs are stripped, not lone
                ' CR or LF.
                canceledOrders.Add(canceldorderitemArr(0).Replace(vbCrLf, ""), canceldorderitemArr(1).Replace(vbCrLf, ""))
            Next

            Return canceledOrders
        Catch ex As Exception

        End Try
    End Function
    Private Sub UltraGrid1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles UltraGrid1.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Delete Then
            ' Marking Delete as handled stops the grid's own Delete-key processing.
            e.Handled = True
        End If
    End Sub

    Public Sub New()
        InitializeComponent()
        ' The headers are switched in the constructor, before Load adds any rows.
        If Lang = Charting.Language.ar_JO Then
            Change_lang()
        End If

    End Sub
    ''' <summary>
    ''' Sets Arabic captions for the order number, status and description columns, and centres them.
    ''' </summary>
    Private Sub Change_lang()
        Me.UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "رقم الطلب"
        Me.UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Appearance.TextHAlign = HAlign.Center

        Me.UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الحالة"
        Me.UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextHAlign = HAlign.Center

        Me.UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "الوصف"
        Me.UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Appearance.TextHAlign = HAlign.Center

    End Sub
    Private Sub UltraGrid1_AfterCellUpdate(sender As System.Object, e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles UltraGrid1.AfterCellUpdate
        ' Option Compare Text already makes string comparison case-insensitive. Any change in this
        ' column re-enables Button1, including after a cancel run has disabled it.
        If e.Cell.Column.Key.ToLower = "selected" Then
            Button1.Enabled = True
        End If

    End Sub

    Private Sub frmDeletePendingOrders_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Closes without clearing out. Only the btnstop path and its CancelButton binding clear
        ' out.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmDeletePendingOrders_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' With btnstop as CancelButton, Esc runs the btnstop handler, which clears out before
        ' closing.
        CancelButton = btnstop
    End Sub

    Private Sub TableLayoutPanel1_KeyDown(sender As Object, e As KeyEventArgs) Handles TableLayoutPanel1.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The confirmation, the request and the parsing run inside a Task.Factory.StartNew task on
    ''' the form's thread, where its controls live. Exceptions are caught inside the task, so the
    ''' Await never faults.
    ''' </summary>
    Private Async Sub SendCancelRequest()
        ' The box is created before the task starts and shown from inside it.
        Dim topMostMsgBox As New Master.TopMostMsgBox

        Await Task.Factory.StartNew(Sub()
                                        Try
                                            If Master.Lang = Charting.Language.en_US Then
                                                If topMostMsgBox.Show("Are You Sure ? ", "Cancel All Pending/ Active Orders", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                                                    ' Exit Sub leaves only the lambda, so the task
                                                    ' finishes normally and nothing in the grid changes.
                                                    Exit Sub
                                                End If

                                            Else
                                                If topMostMsgBox.Show("هل أنت متأكد ؟ ", "إلغاء جميع الطلبات الفعالة / قيد التنفيذ", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                                                    Exit Sub
                                                End If
                                            End If

                                            ' Button1 stays disabled after an early exit, such as
                                            ' an empty selection, until a Selected cell changes
                                            ' and AfterCellUpdate enables it again.
                                            btnstop.Enabled = True
                                            btncan.Enabled = False
                                            Button1.Enabled = False

                                            Dim selectedOrderIds As String = ""
                                            Dim delimiter As String = ""
                                            Dim orderid As String
                                            If Master.Lang = Charting.Language.en_US Then
                                                For i = 0 To UltraGrid1.Rows.Count - 1
                                                    If CBool(UltraGrid1.Rows(i).Cells("Selected").Value) Then
                                                        ' Selected IDs are joined in row order: with rows A,
                                                        ' B, C where only B is unticked, the result is
                                                        ' "A,C".
                                                        selectedOrderIds = selectedOrderIds & delimiter & UltraGrid1.Rows(i).Cells(0).Value.ToString
                                                        delimiter = ","
                                                    End If

                                                    ' A stop cleared during the scan ends the run before
                                                    ' any request is sent.
                                                    If out = False Then Exit Sub
                                                Next

                                                If out = False Then Exit Sub

                                                If selectedOrderIds.Length > 0 Then
                                                    ' The ID list goes into the query string as it is
                                                    ' built, and skipCancelReq is always 1.
                                                    Dim link As String = Master.ServerPath & "/API/CancelMultiOrderAPI.php?concealedOrderId=" & MultiOrderID & "&orderIds=" & selectedOrderIds & "&skipCancelReq=1"

                                                    Dim Str As String = GetSKPage(link, False, "", 0, "", "", "", 10000, False, False)
                                                    ' When parsing fails, canceledResponse is Nothing,
                                                    ' so ContainsKey throws. The task's Catch then ends
                                                    ' the update, and btnstop keeps its text.
                                                    Dim canceledResponse As Dictionary(Of String, String) = AnalyzeResponse(Str)
                                                    For i = 0 To UltraGrid1.Rows.Count - 1

                                                        ' Rows are matched by their ID column. Rows missing
                                                        ' from the reply keep their current text.
                                                        If canceledResponse.ContainsKey(UltraGrid1.Rows(i).Cells("ID").Value.ToString) Then
                                                            ' Only the flag "1" counts as cancelled; a success
                                                            ' shows in the description column with a red
                                                            ' background on the ID and description cells.
                                                            If canceledResponse.Item(UltraGrid1.Rows(i).Cells("ID").Value.ToString) = "1" Then
                                                                UltraGrid1.Rows(i).Cells(2).Value = "Cancelled Successfully"
                                                                UltraGrid1.Rows(i).Cells(1).Appearance.ForeColor = Color.White
                                                                UltraGrid1.Rows(i).Cells(2).Appearance.ForeColor = Color.White

                                                                With UltraGrid1.Rows(i)
                                                                    .Cells(0).Appearance.BackColor = Color.Red
                                                                    .Cells(0).Appearance.BackColor2 = Color.Red
                                                                    .Cells(0).Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalCenter
                                                                    .Cells(2).Appearance.BackColor = Color.Red
                                                                    .Cells(2).Appearance.BackColor2 = Color.Transparent
                                                                    .Cells(2).Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalCenter
                                                                End With
                                                            Else
                                                                ' A failed row changes only its description text,
                                                                ' with no colour change.
                                                                UltraGrid1.Rows(i).Cells(2).Value = "Not Cancelled ....."

                                                            End If

                                                        End If


                                                    Next

                                                    ' The stop button's label changes to Exit once the
                                                    ' reply has been applied.
                                                    btnstop.Text = "Exit"
                                                Else
                                                    ' With nothing ticked, no request is sent.
                                                    MessageBox.Show("At least one order must be selected")

                                                    Exit Sub
                                                End If
                                            Else
                                                ' Same steps as the English branch, with Arabic
                                                ' result and button texts.
                                                For i = 0 To UltraGrid1.Rows.Count - 1
                                                    If CBool(UltraGrid1.Rows(i).Cells("Selected").Value) Then
                                                        selectedOrderIds = selectedOrderIds & delimiter & UltraGrid1.Rows(i).Cells(0).Value.ToString
                                                        delimiter = ","
                                                    End If

                                                    If out = False Then Exit Sub
                                                Next

                                                If out = False Then Exit Sub

                                                If selectedOrderIds.Length > 0 Then
                                                    Dim link As String = Master.ServerPath & "/API/CancelMultiOrderAPI.php?concealedOrderId=" & MultiOrderID & "&orderIds=" & selectedOrderIds & "&skipCancelReq=1"

                                                    Dim Str As String = GetSKPage(link, False, "", 0, "", "", "", 10000, False, False)
                                                    Dim canceledResponse As Dictionary(Of String, String) = AnalyzeResponse(Str)
                                                    For i = 0 To UltraGrid1.Rows.Count - 1

                                                        If canceledResponse.ContainsKey(UltraGrid1.Rows(i).Cells("ID").Value.ToString) Then
                                                            If canceledResponse.Item(UltraGrid1.Rows(i).Cells("ID").Value.ToString) = "1" Then
                                                                UltraGrid1.Rows(i).Cells(2).Value = "ملغى"
                                                                UltraGrid1.Rows(i).Cells(1).Appearance.ForeColor = Color.White
                                                                UltraGrid1.Rows(i).Cells(2).Appearance.ForeColor = Color.White

                                                                With UltraGrid1.Rows(i)
                                                                    .Cells(0).Appearance.BackColor = Color.Red
                                                                    .Cells(0).Appearance.BackColor2 = Color.Red
                                                                    .Cells(0).Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalCenter
                                                                    .Cells(2).Appearance.BackColor = Color.Red
                                                                    .Cells(2).Appearance.BackColor2 = Color.Transparent
                                                                    .Cells(2).Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalCenter
                                                                End With
                                                            Else
                                                                UltraGrid1.Rows(i).Cells(2).Value = "غير ملغى"

                                                            End If

                                                        End If


                                                    Next

                                                    btnstop.Text = "خروج"

                                                Else
                                                    MessageBox.Show("يجب اختيار أمر واحد على الأقل")

                                                    Exit Sub
                                                End If
                                            End If
                                        Catch ex As Exception

                                        End Try
                                    End Sub, Threading.CancellationToken.None, TaskCreationOptions.None, TaskScheduler.FromCurrentSynchronizationContext())
    End Sub

    ''' <summary>
    ''' Neither call is awaited. Both are Async Sub, so this handler returns as soon as the called
    ''' method reaches its first Await.
    ''' </summary>
    Private Async Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        If (IsMultiOrder) Then
            SendCancelRequest()
        Else
            CancelMultipleOrders()
        End If
    End Sub

    ''' <summary>
    ''' Builds the list of ticked IDs, posts it once to CancelOrdersCSV, and then marks each row
    ''' from the line-per-order reply. Answering No returns right after BroadCastBackRequest, so
    ''' BroadCastFrontRequiest runs only when the user confirms.
    ''' </summary>
    Private Async Sub CancelMultipleOrders()
        BroadCastBackRequest()
        If Master.Lang = Charting.Language.en_US Then
            If MsgBox("Are You Sure ? ", MsgBoxStyle.YesNo, "Cancel All Pending/ Active Orders") = MsgBoxResult.No Then
                Exit Sub
            End If
        Else
            If MsgBox("هل أنت متأكد ؟ ", MsgBoxStyle.YesNo, "إلغاء جميع الطلبات الفعالة / قيد التنفيذ") = MsgBoxResult.No Then
                Exit Sub
            End If


        End If

        BroadCastFrontRequiest()

        ' The lambda runs on the form's synchronization context, where its controls live. Its
        ' exceptions are caught inside, so the Await does not fault.
        Await Task.Factory.StartNew(Sub()
                                        Try
                                            btnstop.Enabled = True
                                            Button1.Enabled = False
                                            Dim selectedOrderIds As String = ""
                                            Dim delimiter As String = ""
                                            Dim orderid As String
                                                ' Every row is marked "Cancelling", ticked or not,
                                                ' but only ticked rows are added to the request.
                                                For i = 0 To UltraGrid1.Rows.Count - 1
                                                    ' A stop before the last row ends the run, and
                                                    ' nothing is posted.
                                                    If out = False Then Exit Sub

                                                    UltraGrid1.Rows(i).Cells(1).Value = If(Master.Lang = Charting.Language.en_US, "Cancelling", "قيد الإلغاء")
                                                    UltraGrid1.Rows(i).Cells(1).Appearance.ForeColor = WLtemplateDefault.PRowForeColor

                                                    orderid = UltraGrid1.Rows(i).Cells(0).Value.ToString

                                                    If CBool(UltraGrid1.Rows(i).Cells("selected").Value) Then
                                                        ' Each new ID is put in front of the list, so ticked
                                                        ' rows A, B, C give "A", then "B,A", then "C,B,A".
                                                        ' The order is the reverse of the rows.
                                                        selectedOrderIds = orderid & delimiter & selectedOrderIds
                                                        delimiter = ","
                                                    End If

                                                Next

                                                Dim urlgetorders
                                                urlgetorders = ServerPath.ToString & "/api/CancelOrdersCSV.php?orderIds=" & selectedOrderIds

                                                Dim url As String = ServerPath.ToString & "/api/CancelOrdersCSV.php"


                                                Dim data = New Dictionary(Of String, String)
                                                ' The list is sent as the orderIds form field, even
                                                ' when it is empty because nothing was ticked.
                                                data.Add("orderIds", selectedOrderIds)


                                                Dim response = PostSKPage(url, data)
                                                ' Splits on CR and LF characters and drops empty
                                                ' entries, so "1|101|ok\r\n0|102|err" gives two
                                                ' lines.
                                                Dim arrresult() = response.Split(vbCrLf.ToCharArray, StringSplitOptions.RemoveEmptyEntries)


                                                If arrresult.Length > 0 Then
                                                    For i = 0 To arrresult.Count - 1
                                                        ' Each line is read as flag|ID|message. A line with
                                                        ' fewer than three parts throws, and the Catch ends
                                                        ' processing, leaving later lines unapplied and
                                                        ' btnstop unrenamed.
                                                        Dim arrItem = arrresult(i).Split("|")

                                                        ' The reply line is matched to a row by the row's ID
                                                        ' column; when no row matches, rowtochek is Nothing.
                                                        Dim rowtochek As UltraGridRow = UltraGrid1.Rows.Where(Function(r) r.Cells("ID").Value.ToString = arrItem(1)).FirstOrDefault

                                                        If arrItem(0) = "1" Then
                                                            ' A success line for an ID that is not in the grid
                                                            ' is skipped.
                                                            If rowtochek Is Nothing Then Continue For

                                                            rowtochek.Cells(1).Value = If(Master.Lang = Charting.Language.en_US, "Cancelled", "ملغى")
                                                            rowtochek.Cells(1).Appearance.ForeColor = Color.White
                                                            rowtochek.Cells(2).Appearance.ForeColor = Color.White
                                                            rowtochek.Cells(2).Value = arrItem(2)

                                                            With rowtochek
                                                                ' A cancelled row is shown with an orange
                                                                ' background, while a failed row is shown in red.
                                                                .Cells(0).Appearance.BackColor = Color.Orange
                                                                .Cells(0).Appearance.BackColor2 = Color.Orange
                                                                .Cells(0).Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalCenter
                                                                .Cells(2).Appearance.BackColor = Color.Orange
                                                                .Cells(2).Appearance.BackColor2 = Color.Transparent
                                                                .Cells(2).Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalCenter
                                                            End With
                                                        Else

                                                            ' A failed row shows the localized "Not Cancelled"
                                                            ' status and the server message in bold.
                                                            rowtochek.Cells(1).Value = If(Master.Lang = Charting.Language.en_US, "Not Cancelled", "غير ملغى")
                                                            rowtochek.Cells(1).Appearance.ForeColor = Color.White
                                                            rowtochek.Cells(1).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True


                                                            rowtochek.Cells(2).Appearance.ForeColor = Color.Red

                                                            rowtochek.Cells(2).Appearance.ForeColor = Color.Red

                                                            rowtochek.Cells(2).Value = arrItem(2)
                                                            rowtochek.Cells(2).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True


                                                            With rowtochek
                                                                .Cells(0).Appearance.BackColor = Color.Red
                                                                .Cells(0).Appearance.BackColor2 = Color.Red
                                                                .Cells(0).Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalCenter
                                                                .Cells(2).Appearance.BackColor = Color.Red
                                                                .Cells(2).Appearance.BackColor2 = Color.Transparent
                                                                .Cells(2).Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalCenter
                                                            End With
                                                        End If
                                                    Next
                                                End If
                                                ' The stop button's label changes to Exit only after
                                                ' every reply line has been applied.
                                                btnstop.Text = If(Master.Lang = Charting.Language.en_US, "Exit", "خروج")
                                        Catch ex As Exception

                                        End Try


                                    End Sub, Threading.CancellationToken.None, TaskCreationOptions.None, TaskScheduler.FromCurrentSynchronizationContext())
    End Sub

End Class
End Namespace
