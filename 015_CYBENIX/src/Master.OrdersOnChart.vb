' Keeps the charts' order lines in step with the order list, alongside helpers for template XML,
' page fetching and number formatting. OrdersForChart2 loads a whole order list and
' UpdateOrdersOnChart applies one order change. Each resolves the ticker, goes on only when
' OpenChartsForOrders reports a chart for it and the order belongs to the current user, stores the
' order in OrdersOnChart as a pipe-joined line keyed by OrderID, and raises FireOrderToChart with
' code 1, 2 or 3. OrdersOnChart is the shared state that picks the code, and
' RemoveShadowOrderFromChart reads it too. TemplateToXML writes the Key/Value layout that both
' XMLtoHashTable functions read back. Option Compare Text makes the = string tests here
' case-insensitive.
Option Compare Text
Imports System.Data
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.CompilerServices
Imports System.Text
Imports System.Threading
Imports System.Threading.Tasks
Imports Excel
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Text.Encoding
Imports ZalriVio
Imports CYBENIX.ModAll
Namespace CYBENIX
Partial Module Master

    ''' <summary>
    ''' Saves a hashtable as a DataSet named HashToXML holding one table "Item" with Key and Value
    ''' columns, one row per entry, to SetFolder + "Templates\" + FileName; a Nothing value fails at
    ''' ToString and the exception is rethrown to the caller.
    ''' </summary>
    Function TemplateToXML(ByVal ht As Hashtable, ByVal FileName As String) As Object
        Try
            Dim sb As New StringBuilder()
            Dim sw As New StringWriter(sb)
            Dim ds As New DataSet("HashToXML")
            Dim dt As New DataTable("Item")
            dt.Columns.Add("Key")
            dt.Columns.Add("Value")
            ds.Tables.Add(dt)
            ' Add a row for each Key and Value in the hashtable.
            For Each k As Object In ht.Keys
                ' Both sides are stored as text, so the types are lost; XMLtoHashTable2 turns keys
                ' back into Integer on reading.
                dt.Rows.Add(New Object() {k.ToString, ht(k).ToString})
            Next
            sw.Close()
            ds.WriteXml(SetFolder + "Templates\" + FileName)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Sub RunTerminator()
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Reads back the layout TemplateToXML writes; when the XML has no "Item" table the result is
    ''' an empty hashtable.
    ''' </summary>
    Function XMLtoHashTable(ByVal xmlStr As String) As Hashtable
        Dim ht As New Hashtable
        Dim sr As New StringReader(xmlStr)
        Dim ds As New DataSet()

        ' Reads the XML into the DataSet. 
        ds.ReadXml(sr)
        sr.Close()
        sr.Dispose()
        ' For each Item found in the XML.. 
        If ds.Tables.Contains("Item") Then
        For Each r As DataRow In ds.Tables("Item").Rows
            ' Add the Key and Value to the hashtable.
            ht.Add(r("Key"), r("Value"))
        Next
        End If
        sr.Close()
        ds.Dispose()

        Return ht

    End Function

    ''' <summary>
    ''' RaiseEvent can only be used inside the module that declares the event, so these wrappers let
    ''' other classes fire DoFilterAfterRefresh and HideManageOrdersWaitting.
    ''' </summary>
    Sub CallDoFilterAfterRefresh()
        RaiseEvent DoFilterAfterRefresh()
    End Sub
    Sub CallHideManageOrdersWaitting()
        RaiseEvent HideManageOrdersWaitting()
    End Sub

    ''' <summary>
    ''' Runs the blocking GetSKPage on a thread-pool task with the same arguments, so the caller can
    ''' await the page text instead of holding the UI thread.
    ''' </summary>
    Function GetSKPageASYNC2(ByVal URL As String, Optional ByVal UseProxy As Boolean = False, Optional ByVal ProxyAddress As String = "", Optional ByVal ProxyPort As Integer = 0, Optional ByVal UserName As String = "", Optional ByVal PassWord As String = "", Optional ByVal Domain As String = "", Optional ByVal timestamp As Integer = 25000, Optional ByVal UseCach As Boolean = False, Optional ByVal cacheforUsers As Boolean = False) As Task(Of String)
        Return Task.Factory.StartNew(Function() GetSKPage(URL, UseProxy, ProxyAddress, ProxyPort, UserName, PassWord, Domain, timestamp, UseCach, cacheforUsers))
    End Function


    Function XMLtoHashTable2(ByVal xmlStr As String) As Hashtable
        Dim ht As New Hashtable
        Dim sr As New StringReader(xmlStr)
        Dim ds As New DataSet()

        ' Reads the XML into the DataSet. 
        ds.ReadXml(sr)
        sr.Close()
        sr.Dispose()
        ' For each Item found in the XML.. 
        If ds.Tables.Contains("Item") Then
        For Each r As DataRow In ds.Tables("Item").Rows
            ' Add the Key and Value to the hashtable.
            ht.Add(CInt(r("Key")), r("Value"))
        Next
        End If
        sr.Close()
        ds.Dispose()

        Return ht

    End Function

    Private Sub web1_DocumentCompleted(sender As Object, e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles web1.DocumentCompleted
        If web1.Document.Images.Count = 0 Then Exit Sub

        ' Splitting on the double-quote character puts the first quoted attribute value of the
        ' first image tag at index 1; it is used as a path under ServerPath.
        Dim p() As String = web1.Document.Images(0).OuterHtml.Split(Chr(34))
        If p.Length > 1 Then


            Using s As Stream = DownloadImage(ServerPath.ToString + p(1))
                Using img As Image = Image.FromStream(s)
                    ' A relative name, so the file lands in the process's current working
                    ' directory and is overwritten on each load.
                    img.Save("x.jpg")
                End Using
            End Using
        Else

        End If


    End Sub

    Sub ActiveUserChange(ByVal NewUser As String)
        Try
            ' Exceptions thrown by ActiveUserChanged handlers are swallowed here, so one failing
            ' handler does not stop the user change.
            RaiseEvent ActiveUserChanged(NewUser)
        Catch ex As Exception

        End Try

    End Sub

#Region "REsart MeldeTouote"

    Sub CallRemoveShadowLine(ByVal OrderIDz As String, ByVal TickerIdx As String)

        RaiseEvent RemoveShadowLine(OrderIDz, TickerIdx)
    End Sub
#End Region   'REsart MeldeTouote
#Region "updateOrdersOnChart"

    ''' <summary>
    ''' IsSendingOrders stays True while the list is sent, and is cleared on every exit path; a
    ''' failure also sets OrdersSendingFailed.
    ''' </summary>
    Sub OrdersForChart2(ByVal ds As BindingList(Of Orders))
        Try
            IsSendingOrders = True

            For Each OR1 As Orders In ds
                Dim OrderLine, InvNum, OrderID, buysell, TickerID, Price, Status, cancellable, qty, Market, SubUserID As String
                InvNum = OR1.InvNum
                OrderID = OR1.OrderID.ToString
                buysell = OR1.Buysell
                TickerID = GetTickerID(OR1.Symbol, "0", OR1.MKT)
                ' A ticker that cannot be resolved ends the whole pass, so later orders in the
                ' list are not sent to the charts either.
                If IsNothing(TickerID) Then IsSendingOrders = False : Exit Sub
                Price = OR1.Price
                Status = OR1.Status
                cancellable = OR1.Cancellable
                qty = OR1.OrginQty
                Market = OR1.MKT
                SubUserID = OR1.SubUserID

                If OpenChartsForOrders(TickerID.Trim) = True Then
                    If UserType = "broker" Then
                        ' Brokers see orders of the customer picked in lastSelectedUser; other
                        ' users see only their own mapped ID.
                        If InvNum.Trim = lastSelectedUser.Trim Then
                            If Status = "Active" Or Status = "ÝÚøÇá" Or Status = "Partially Filled" Or Status = "ãäÌÒ ÌÒÆíÇ" Or Status = "Pending" Or Status = "ÞíÏ ÇáÊäÝíÐ" Then
                                ' For example OrderID 512, TickerID 77, Buy, qty 100, InvNum C1,
                                ' SubUserID 0 gives "512|77|Buy|100|C1|0".
                                OrderLine = OrderID + "|" + TickerID + "|" + buysell + "|" + qty + "|" + InvNum + "|" + SubUserID
                                ' Removing then adding replaces the stored line, so a repeated
                                ' OrderID keeps only its newest line.
                                If OrdersOnChart.ContainsKey(OrderID) Then
                                    OrdersOnChart.Remove(OrderID)
                                    OrdersOnChart.Add(OrderID, OrderLine)
                                Else
                                    OrdersOnChart.Add(OrderID, OrderLine)
                                End If
                                RaiseEvent FireOrderToChart(TickerID, OrderID, Price, qty, buysell, InvNum, 1)
                            End If

                        End If

                    Else
                        If InvNum.Trim = mappedUserId.Trim Then
                            If Status = "Active" Or Status = "ÝÚøÇá" Or Status = "Partially Filled" Or Status = "ãäÌÒ ÌÒÆíÇ" Or Status = "Pending" Or Status = "ÞíÏ ÇáÊäÝíÐ" Then

                                OrderLine = OrderID + "|" + TickerID + "|" + buysell + "|" + qty + "|" + InvNum + "|" + SubUserID
                                If OrdersOnChart.ContainsKey(OrderID) Then
                                    OrdersOnChart.Remove(OrderID)
                                    OrdersOnChart.Add(OrderID, OrderLine)
                                Else
                                    OrdersOnChart.Add(OrderID, OrderLine)
                                End If
                                RaiseEvent FireOrderToChart(TickerID, OrderID, Price, qty, buysell, InvNum, 1)
                            End If
                        End If
                    End If
                End If
            Next
            IsSendingOrders = False

        Catch ex As Exception
            IsSendingOrders = False
            OrdersSendingFailed = True
            Logger("OrdersForChart2 :", Now, ex.Message + " | " + ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Applies one order change to the charts: a live status (active, partially filled or pending,
    ''' in each listed spelling) with a stored order raises code 3, a live status for a new order
    ''' raises code 1, and any other status drops the order and raises code 2 whether it was stored
    ''' or not.
    ''' </summary>
    Sub UpdateOrdersOnChart(ByVal UserID As String, ByVal OrderID As String, ByVal Symbol As String, ByVal Mkt As String, ByVal Price As String, ByVal Qty As String,
                            ByVal Status As String, ByVal SubUserID As String, ByVal TradeType As String)
        Try
            Dim OrderLine, TickerID As String
            ' If the ticker cannot be resolved, TickerID.Trim throws and the Catch only logs, so
            ' the change is dropped.
            TickerID = GetTickerID(Symbol, "1", Mkt)
            If OpenChartsForOrders(TickerID.Trim) = True Then
                If UserType = "broker" Then

                    If UserID.Trim = mappedUserId.Trim Then
                        If Status = "Active" Or Status = "ÝÚøÇá" Or Status = "Partially Filled" Or Status = "ãäÌÒ ÌÒÆíÇ" Or Status = "Pending" Or Status = "ÞíÏ ÇáÊäÝíÐ" Then

                            OrderLine = OrderID + "|" + TickerID + "|" + TradeType + "|" + Qty + "|" + UserID + "|" + SubUserID
                            If (OrdersOnChart.ContainsKey(OrderID)) Then
                                OrdersOnChart.Remove(Orderid)
                                OrdersOnChart.Add(OrderID, OrderLine)
                                RaiseEvent FireOrderToChart(TickerID, OrderID, Price, Qty, TradeType, UserID, 3)
                            Else
                                OrdersOnChart.Add(OrderID, OrderLine)
                                RaiseEvent FireOrderToChart(TickerID, OrderID, Price, Qty, TradeType, UserID, 1)
                            End If
                        Else

                            If OrdersOnChart.ContainsKey(OrderID) Then
                                OrdersOnChart.Remove(OrderID)
                                RaiseEvent FireOrderToChart(TickerID, OrderID, Price, Qty, TradeType, UserID, 2)
                            Else
                                RaiseEvent FireOrderToChart(TickerID, OrderID, Price, Qty, TradeType, UserID, 2)

                            End If
                        End If
                    End If
                Else
                    ' Unlike the broker branch, mappedUserId is compared here without trimming, so
                    ' a padded mapped ID never matches.
                    If UserID.Trim = mappedUserId Then

                        If Status = "Active" Or Status = "ÝÚøÇá" Or Status = "Partially Filled" Or Status = "ãäÌÒ ÌÒÆíÇ" Or Status = "Pending" Or Status = "ÞíÏ ÇáÊäÝíÐ" Then

                            OrderLine = OrderID + "|" + TickerID + "|" + TradeType + "|" + Qty + "|" + UserID + "|" + SubUserID
                            If (OrdersOnChart.ContainsKey(OrderID)) Then
                                OrdersOnChart.Remove(Orderid)
                                OrdersOnChart.Add(OrderID, OrderLine)
                                RaiseEvent FireOrderToChart(TickerID, OrderID, Price, Qty, TradeType, UserID, 3)
                            Else
                                OrdersOnChart.Add(OrderID, OrderLine)
                                RaiseEvent FireOrderToChart(TickerID, OrderID, Price, Qty, TradeType, UserID, 1)
                            End If
                        Else
                            If OrdersOnChart.ContainsKey(OrderID) Then
                                OrdersOnChart.Remove(OrderID)
                                RaiseEvent FireOrderToChart(TickerID, OrderID, Price, Qty, TradeType, UserID, 2)

                            Else
                                RaiseEvent FireOrderToChart(TickerID, OrderID, Price, Qty, TradeType, UserID, 2)

                            End If
                        End If

                    End If

                End If
            End If

        Catch ex As Exception
            Logger("UpdateOrdersOnChart :", Now, ex.Message + " | " + ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Raises code 3 only for orders still held in OrdersOnChart; the AddOrRemove argument does not
    ''' change what is raised.
    ''' </summary>
    Sub RemoveShadowOrderFromChart(ByVal TickerID As String, ByVal OrderID As String, ByVal Price As String, ByVal qty As String, ByVal type As String, ByVal userID As String, ByVal AddOrRemove As Integer)
        If OrdersOnChart.ContainsKey(OrderID) Then

            RaiseEvent FireOrderToChart(TickerID, OrderID, Price, qty, type, userID, 3)

        End If
    End Sub

#End Region


    ' Encrypt and Decrypt the same way. Just pass the request string to encrypt. Do same process to decrypt

    Public Function Encrypt_Decrypt(ByVal Str_Message As String) As String
        ' Each character is XORed with a key taken from the string length and its position, so
        ' running the function again on its output gives back the input.
        Dim i As Integer = Len(Str_Message)
        Dim Str_Pwd As String = ""
        Dim j As Integer, int_pwd_chars As Integer, ch_Msg As String
        Dim ch_Char As Integer, ch_Result As Integer, str_final As String
        For j = 0 To i - 1
            int_pwd_chars = i + j + 1
            ' For a 3-character string at j = 0 the key is 3 + 0 + 1 = 4, and (255 + 4) Mod 255 =
            ' 4; "A" (65) Xor 4 = 69, "E", and 69 Xor 4 returns 65.
            int_pwd_chars = (255 + int_pwd_chars) Mod 255
            ch_Msg = Mid(Str_Message, j + 1, 1)
            ch_Char = Asc(ch_Msg)
            ch_Result = ch_Char Xor int_pwd_chars
            str_final = Chr(ch_Result)
            Str_Pwd = Str_Pwd + str_final
        Next j
        Return Str_Pwd
    End Function

    ''' <summary>
    ''' Returns an empty string for Nothing, so callers can pass it straight to Val.
    ''' </summary>
    Function NoCommas(ByVal aString As String) As String
        If Not IsNothing(aString) Then
            Return aString.Replace(",", "")
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Shows at least one decimal digit (none when Decimals is 0) and up to Decimals digits; a
    ''' Decimals value outside 0 to 18 keeps the default and shows no decimals.
    ''' </summary>
    Public Function FormatSmartly(ByVal aString As String, ByVal Decimals As Integer) As String

        Dim FORMATSTR As String = "#,#0"

        Select Case Decimals
            Case 0
                FORMATSTR = "#,#0"
            Case 1
                FORMATSTR = "#,0.0"
            Case 2
                FORMATSTR = "#,#0.0#"
            Case 3
                FORMATSTR = "#,#0.0##"
            Case 4
                FORMATSTR = "#,#0.0###"
            Case 5
                FORMATSTR = "#,#0.0####"
            Case 6
                FORMATSTR = "#,#0.0#####"
            Case 7
                FORMATSTR = "#,#0.0######"
            Case 8
                FORMATSTR = "#,#0.0#######"
            Case 9
                FORMATSTR = "#,#0.0########"
            Case 10
                FORMATSTR = "#,#0.0#########"
            Case 11
                FORMATSTR = "#,#0.0##########"
            Case 12
                FORMATSTR = "#,#0.0###########"
            Case 13
                FORMATSTR = "#,#0.0############"
            Case 14
                FORMATSTR = "#,#0.0#############"
            Case 15
                FORMATSTR = "#,#0.0##############"
            Case 16
                FORMATSTR = "#,#0.0###############"
            Case 17
                FORMATSTR = "#,#0.0################"
            Case 18
                FORMATSTR = "#,#0.0#################"
        End Select

        ' Commas are stripped first because Val stops at the first character it cannot read;
        ' "1,234.5" becomes 1234.5 and with Decimals 2 formats as "1,234.5", while 1234 gives
        ' "1,234.0".
        Return Format(Val(NoCommas(aString)), FORMATSTR)
    End Function

    ''' <summary>
    ''' Same as FormatSmartly except every decimal digit is optional, so whole numbers show no
    ''' decimal point.
    ''' </summary>
    Public Function FormatSmartly2(ByVal aString As String, ByVal Decimals As Integer) As String
        Dim FORMATSTR As String = "#,#0"

        Select Case Decimals
            Case 0
                FORMATSTR = "#,#0"
            Case 1
                FORMATSTR = "#,0.#"
            Case 2
                FORMATSTR = "#,#0.##"
            Case 3
                FORMATSTR = "#,#0.###"
            Case 4
                FORMATSTR = "#,#0.####"
            Case 5
                FORMATSTR = "#,#0.#####"
            Case 6
                FORMATSTR = "#,#0.######"
            Case 7
                FORMATSTR = "#,#0.#######"
            Case 8
                FORMATSTR = "#,#0.########"
            Case 9
                FORMATSTR = "#,#0.#########"
            Case 10
                FORMATSTR = "#,#0.##########"
            Case 11
                FORMATSTR = "#,#0.###########"
            Case 12
                FORMATSTR = "#,#0.############"
            Case 13
                FORMATSTR = "#,#0.#############"
            Case 14
                FORMATSTR = "#,#0.##############"
            Case 15
                FORMATSTR = "#,#0.###############"
            Case 16
                FORMATSTR = "#,#0.################"
            Case 17
                FORMATSTR = "#,#0.#################"
            Case 18
                FORMATSTR = "#,#0.##################"
        End Select

        ' With Decimals 2, "1234" formats as "1,234" and "1234.567" rounds to "1,234.57".
        Return Format(Val(NoCommas(aString)), FORMATSTR)
    End Function



End Module
End Namespace
