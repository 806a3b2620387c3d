' Arranges the columns of the buy grid (UltraGrid1) and the sell grid (UltraGrid2) and feeds them
' market depth from one of two sources. On the socket path a login line is sent on connect, the
' login reply triggers a depth request, and incoming lines are gathered into one depth block that
' is passed to ProcessMessage. getMDPFromAPI fetches CSV over HTTP instead and rewrites it into
' the same tag layout, so ProcessMessage handles both sources alike. isStream links the two:
' socket events set it, a failed send clears it, and getMDPFromAPI returns early while it is true.
' GetMyOrderData supplies the per-price order totals that getBuyPart and GetSellPart put on the
' grids.
Option Compare Text

Imports System.Windows.Forms
Imports System.Drawing
Imports Microsoft.VisualBasic
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Documents.Excel
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports System.Runtime.InteropServices
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Namespace CYBENIX
Partial Public Class SuperMDP
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' With Lang 0, column 5 goes leftmost and column 1 last; the other branch sets only three
    ''' positions and leaves the rest where the grid had them.
    ''' </summary>
    Public Sub ColumnsByOrder1()
        If Master.Lang = 0 Then
            UltraGrid1.DisplayLayout.Bands(0).Columns(5).Header.VisiblePosition = 0
            UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.VisiblePosition = 1
            UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 2
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 3
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 4
        Else
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 0
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 1
            UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 0
        End If
        UltraGrid1.DisplayLayout.Override.TipStyleCell = TipStyle.Hide

        UltraGrid1.DisplayLayout.Bands(0).Columns("calc").Hidden = True
    End Sub
    ''' <summary>
    ''' Sell-grid counterpart of ColumnsByOrder1, which also hides the calc column and the cell
    ''' tips.
    ''' </summary>
    Public Sub ColumnsByOrder2()
        If Master.Lang = 0 Then
            UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
            UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 1
        Else
            UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 0
            UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 1
            UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
        End If
        UltraGrid2.DisplayLayout.Override.TipStyleCell = TipStyle.Hide
        UltraGrid2.DisplayLayout.Bands(0).Columns("calc").Hidden = True
    End Sub
    ''' <summary>
    ''' DoEvents lets pending window messages run before columns are hidden. Each grid has its own
    ''' Try, so a failure on one grid still lets the other change.
    ''' </summary>
    Sub BSmode()
        Application.DoEvents()
        Try

            ' Hiding column 4 here also makes getAllordersShares return early, so no order shares
            ' are refreshed in this mode.
            UltraGrid1.DisplayLayout.Bands(0).Columns(4).Hidden = True
            UltraGrid1.DisplayLayout.Bands(0).Columns(5).Hidden = True
        Catch ex As Exception

        End Try
        Try

            ' Every sell-grid column is hidden first and then columns 0 and 3 are shown again, so
            ' only those two stay visible whatever the column count is.
            For i = 0 To UltraGrid2.DisplayLayout.Bands(0).Columns.Count - 1
                UltraGrid2.DisplayLayout.Bands(0).Columns(i).Hidden = True
            Next
            UltraGrid2.DisplayLayout.Bands(0).Columns(0).Hidden = False
            UltraGrid2.DisplayLayout.Bands(0).Columns(3).Hidden = False
        Catch ex As Exception

        End Try
    End Sub
    Sub EXmode()
        Try
            Try

                ' RemoveHandler does nothing when the handler is not attached, so removing and
                ' then adding leaves each handler attached exactly once. UltraGrid2_InitializeRow
                ' unhooks itself after its first resize, and this attaches it again.
                RemoveHandler UltraGrid1.InitializeRow, AddressOf UltraGrid1_InitializeRow
                AddHandler UltraGrid1.InitializeRow, AddressOf UltraGrid1_InitializeRow
                RemoveHandler UltraGrid2.InitializeRow, AddressOf UltraGrid2_InitializeRow
                AddHandler UltraGrid2.InitializeRow, AddressOf UltraGrid2_InitializeRow

                UltraGrid1.DisplayLayout.Bands(0).Columns(4).Hidden = False
                UltraGrid1.DisplayLayout.Bands(0).Columns(5).Hidden = False
                UltraGrid2.DisplayLayout.Bands(0).Columns(4).Hidden = False
                UltraGrid2.DisplayLayout.Bands(0).Columns(5).Hidden = False
                ' This empties the orders that GetMyOrderData searches, so no price finds an order
                ' until the list is filled again.
                myorder.Clear()

            Catch ex As Exception

            End Try

            Try
                Initlize2(SelectedSymbol, myticker)
                ' The handlers are attached again after Initlize2, so each is hooked once whatever
                ' Initlize2 did to them.
                RemoveHandler UltraGrid1.InitializeRow, AddressOf UltraGrid1_InitializeRow
                AddHandler UltraGrid1.InitializeRow, AddressOf UltraGrid1_InitializeRow
                RemoveHandler UltraGrid2.InitializeRow, AddressOf UltraGrid2_InitializeRow
                AddHandler UltraGrid2.InitializeRow, AddressOf UltraGrid2_InitializeRow
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
                ' A failed Initlize2 returns here, so RunTimerex is not started.
                Exit Sub
            End Try
            Try
                RunTimerex()
            Catch ex As Exception
            End Try
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' This applies the same settings as ColumnsByPrice1 and ColumnsByPrice2 together and then
    ''' raises ChangeMe, which neither of those two raises. An exception skips the remaining steps,
    ''' ChangeMe included.
    ''' </summary>
    Public Sub ColumnsByPrice()
        Try
            If Master.Lang = 0 Then

                UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 1
                UltraGrid1.DisplayLayout.Bands(0).Columns(5).Header.VisiblePosition = 0
                UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.VisiblePosition = 1
                UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 2
                UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 3
                UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 4

            Else

                UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 0
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 2
                UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 1

                UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 0
                UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
                UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 1

            End If
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Width = 50
            UltraGrid2.DisplayLayout.Bands(0).Columns(0).Width = 50
            UltraGrid2.DisplayLayout.Bands(0).Columns("calc").Hidden = True
            UltraGrid1.DisplayLayout.Bands(0).Columns("calc").Hidden = True

            ' Columns 4 and 5 are the ones EXmode shows and BSmode hides; column 5 carries the
            ' order buttons that getBuyPart and GetSellPart add.
            UltraGrid1.DisplayLayout.Bands(0).Columns(4).CellAppearance.BackColor = Color.LightGray
            UltraGrid1.DisplayLayout.Bands(0).Columns(5).CellAppearance.BackColor = Color.LightGray

            UltraGrid2.DisplayLayout.Bands(0).Columns(4).CellAppearance.BackColor = Color.LightGray
            UltraGrid2.DisplayLayout.Bands(0).Columns(5).CellAppearance.BackColor = Color.LightGray
            RaiseEvent ChangeMe()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' This is the buy-grid half of ColumnsByPrice, without the ChangeMe event.
    ''' </summary>
    Public Sub ColumnsByPrice1()
        Try
            If Master.Lang = 0 Then
                UltraGrid1.DisplayLayout.Bands(0).Columns(5).Header.VisiblePosition = 0
                UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.VisiblePosition = 1
                UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 2
                UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 3
                UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 4
            Else

                UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 0
                UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
                UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 1
            End If

            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Width = 50
            UltraGrid1.DisplayLayout.Bands(0).Columns("calc").Hidden = True

            UltraGrid1.DisplayLayout.Bands(0).Columns(4).CellAppearance.BackColor = Color.LightGray
            UltraGrid1.DisplayLayout.Bands(0).Columns(5).CellAppearance.BackColor = Color.LightGray

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' This is the sell-grid half of ColumnsByPrice, without the ChangeMe event.
    ''' </summary>
    Public Sub ColumnsByPrice2()
        Try
            If Master.Lang = 0 Then
                UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 1
            Else
                UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 0
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 2
                UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 1
            End If

            UltraGrid2.DisplayLayout.Bands(0).Columns(0).Width = 50
            UltraGrid2.DisplayLayout.Bands(0).Columns("calc").Hidden = True

            UltraGrid2.DisplayLayout.Bands(0).Columns(4).CellAppearance.BackColor = Color.LightGray
            UltraGrid2.DisplayLayout.Bands(0).Columns(5).CellAppearance.BackColor = Color.LightGray
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Winsock1_ConnectEvent() Handles Winsock1.ConnectEvent
        isStream = True
        ' The reply to this line is matched in Winsock1_DataArrival, and only that reply leads to
        ' the depth request.
        SendData("<Authentication UserName=""" & Master.UserName & """ " & "Password=""" & pass & """ " & "UserType=""" & Master.UserType & """ " & "UseCompression=""1"" " & "GlobalSymbology=1 />")
        UltraLabel1.Appearance.BackColor = Color.Green
        RaiseEvent CnnectionIndicator(1)

    End Sub
    ''' <summary>
    ''' Every message is ended with a newline, the same line break the incoming side splits on. On a
    ''' failed send the stream is marked down, which lets getMDPFromAPI poll again, and the socket
    ''' is put on quDis2 while that queue's lock is held.
    ''' </summary>
    Sub SendData(ByVal strMessage As String)
        Try
            Winsock1.SendData(strMessage & vbNewLine)
        Catch ex As Exception
            isStream = False
            UltraLabel1.Appearance.BackColor = Color.Red

            Console.WriteLine(" MDP Close , Restablish")

            SyncLock quDis2
                quDis2.Enqueue(Winsock1)
            End SyncLock
        End Try
    End Sub
    Private Sub Winsock1_DataArrival(sender As Object, e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles Winsock1.DataArrival
        isStream = True
        Dim strData As Object
        Winsock1.GetData(strData)
        Dim i As Long, dum As String = ""
        ' Each byte becomes exactly one character, with no multi-byte decoding.
        For Each By As Byte In strData
            dum = dum & Chr(By)
        Next
        ' The label turns green and CnnectionIndicator is raised only when the label was some
        ' other colour, so a run of packets raises the event once.
        If UltraLabel1.Appearance.BackColor = Color.Green Then
        Else
            UltraLabel1.Appearance.BackColor = Color.Green
            RaiseEvent CnnectionIndicator(1)
        End If

        Dim strValue As String
        strValue = dum
        Dim strDataArr As String
        strDataArr = strValue
        Console.WriteLine("get data in smdp: " & strDataArr)
        ' Characters build up in the WinsockMessageQ field until a NUL, CR or LF arrives. Because
        ' the field outlives the call, a line split across packets is joined: "<Bu" at the end of
        ' one packet plus "y>" and CR in the next gives "<Buy>". A CR LF pair yields a second,
        ' empty line that matches none of the tests.
        For i = 1 To Len(strDataArr)
            If Mid$(strDataArr, i, 1) <> vbNullChar And Mid$(strDataArr, i, 1) <> vbCr And Mid$(strDataArr, i, 1) <> vbLf Then
                WinsockMessageQ = WinsockMessageQ & Mid$(strDataArr, i, 1)
            Else
                strValue = WinsockMessageQ
                WinsockMessageQ = ""
                ' The literal is exactly 30 characters long, so the whole prefix is compared,
                ' ignoring case.
                If LCase(Microsoft.VisualBasic.Left(strValue, 30)) = LCase("<AuthenticationReply Value=""1""") Then

                    Dim strDepthSymbol, strExchangeTickerSymbol As String
                    strDepthSymbol = DepthSymbol
                    strExchangeTickerSymbol = TidVsMKT(tickerId)
                    RunTimerH()
                    strDepthSymbol = strDepthSymbol & "@" & strExchangeTickerSymbol
                    ' GrpByOpt 1 asks for MBO depth and any other value asks for MBP.
                    If GrpByOpt = 1 Then
                        SendData("<MarketDepthRequest Type=""MBO"" TickerID="""" Symbol=""" & UCase(strDepthSymbol) & """ Market="""" />")

                    Else
                        SendData("<MarketDepthRequest Type=""MBP"" TickerID="""" Symbol=""" & UCase(strDepthSymbol) & """ Market="""" />")
                    End If
                    ' After the login reply the rest of this packet is not scanned, so its
                    ' remaining characters never reach the buffer.
                    Exit For
                End If
                ' The opening tag starts a new DepthMessage, the Buy, Sell and DepthData lines are
                ' appended, and the closing tag below hands the whole block to ProcessMessage and
                ' empties the buffer. Lines that match none of the tags are dropped.
                If InStr(1, strValue, "<MarketDepthMessage") > 0 Then
                    DepthMessage = strValue & vbNewLine
                End If
                If InStr(1, strValue, "<Buy>") > 0 Then
                    DepthMessage = DepthMessage & strValue & vbNewLine
                End If
                If InStr(1, strValue, "</Buy>") > 0 Then
                    DepthMessage = DepthMessage & strValue & vbNewLine
                End If
                If InStr(1, strValue, "<Sell>") > 0 Then
                    DepthMessage = DepthMessage & strValue & vbNewLine
                End If
                If InStr(1, strValue, "</Sell>") > 0 Then
                    DepthMessage = DepthMessage & strValue & vbNewLine
                End If
                If InStr(1, strValue, "<DepthData") > 0 Then
                    DepthMessage = DepthMessage & strValue & vbNewLine
                End If

                If InStr(1, strValue, "</MarketDepthMessage>") > 0 Then
                    DepthMessage = DepthMessage & strValue & vbNewLine
                    strValue = DepthMessage
                    DepthMessage = ""

                    ProcessMessage(strValue)

                End If

            End If
        Next i
    End Sub
    Sub getMDPFromAPI()
        ' Once firstTime is set, later calls return while the stream is live, so this polls only
        ' while the socket is down.
        If firstTime Then
            If isStream Then
                Exit Sub
            End If
        End If
        firstTime = True
        ' Val of a blank or non-numeric ticker is 0, so no request is sent without a positive
        ' ticker id.
        If Val(tickerId) <= 0 Then Exit Sub
        UltraLabel1.Appearance.BackColor = Color.Orange
        Dim document As String
        Dim key As String
        RaiseEvent CnnectionIndicator(0)


        document = ServerPath & "/api/marketdepthapi.php?tickerId=" & tickerId & "&type=csv&byOrder=" & GrpByOpt
        key = GetSKPage(document, False, "", 0, "", "", "", 10000, False, False)
        ' A result of "-2" returns before anything is built, leaving the grids as they were.
        If key = "-2" Then
            Exit Sub
        End If
        Try


            Dim data As String
            ' The CSV is rewritten into the tag layout that Winsock1_DataArrival assembles. The
            ' text is split on CR, and rows 0 and 1 and the last piece are skipped: with six
            ' pieces, rows 2 to 4 are used. Rows before the first one whose field 0 contains
            ' "sell" are buys, and that row closes Buy and opens Sell.
            If GrpByOpt = 0 Then
                data = "<MarketDepthMessage Type=""MBO"" Symbol=""" & DepthSymbol & """ " & "Market=""" & vbNewLine
                data &= "<Buy>" & vbNewLine

                Dim res = key.Split(vbCr)

                If res.Length > 2 Then
                    Dim row As Integer
                    Dim isSell As Boolean = False
                    Dim line As String()
                    For row = 2 To res.Length - 2
                        line = res(row).Split(",")
                        If InStr(line(0).ToLower, "sell", CompareMethod.Text) > 0 And Not isSell Then
                            data &= "</Buy>" & vbNewLine
                            data &= "<Sell>" & vbNewLine
                            isSell = True
                        End If
                        ' Each row needs at least four fields here; a shorter row throws, and the
                        ' catch skips ProcessMessage for the whole fetch.
                        data &= "<DepthData col1=""" & line(1) & """ col2=""" & line(2) & """ col3=""" & line(3) & """/>" & vbNewLine
                    Next
                End If


                data &= "</Sell>" & vbNewLine
                data &= "</MarketDepthMessage>"

                ProcessMessage(data)
            Else
                data = "<MarketDepthMessage Type=""MBP"" Symbol=""" & DepthSymbol & """ " & "Market=""" & vbNewLine
                data &= "<Buy>" & vbNewLine

                Dim res = key.Split(vbCr)

                If res.Length > 2 Then
                    Dim row As Integer
                    Dim isSell As Boolean = False
                    Dim line As String()
                    For row = 2 To res.Length - 2
                        line = res(row).Split(",")
                        If InStr(line(0).ToLower, "sell", CompareMethod.Text) > 0 And Not isSell Then
                            data &= "</Buy>" & vbNewLine
                            data &= "<Sell>" & vbNewLine
                            isSell = True
                        End If
                        ' In this branch col3 is written empty, so a row needs only three fields.
                        data &= "<DepthData col1=""" & line(1) & """ col2=""" & line(2) & """ col3=""" & "" & """/>" & vbNewLine
                    Next
                End If

                data &= "</Sell>" & vbNewLine
                data &= "</MarketDepthMessage>"

                ProcessMessage(data)
                working = False
            End If

        Catch ex As Exception
            working = False
        End Try
        ' working is cleared on every path, including the catch.
        working = False
    End Sub
    ''' <summary>
    ''' Sums the quantities of the orders for SelectedSymbol with this side and price. For orders of
    ''' 1000 and 500 with ids 7 and 9 the result is "1,500@7|9|"; because the ids are joined with
    ''' "|", splitting on "@" gives exactly two parts. No match, no order list or an error gives "".
    ''' </summary>
    Public Function GetMyOrderData(ByVal price As String, ByVal Mode As String) As String
        Try
            Dim cnt As Integer = 0
            Dim ids As String = ""
            ' Assigning a Boolean to a String stores "True" or "False", which CBool reads back
            ' below.
            Dim has As String = False
            If IsNothing(myorder) Then
                Return ""
            End If
            Dim itms
            ' Lang 0 compares the stored price as it is; other languages round it to two places
            ' first, so a stored 12.3456 matches "12.35" only in that branch.
            If Lang = 0 Then
                itms = From itemx In myorder Where itemx.Symbol = SelectedSymbol And itemx.Mode = Mode And itemx.Price = price Select itemx
            Else
                itms = From itemx In myorder Where itemx.Symbol = SelectedSymbol And itemx.Mode = Mode And Math.Round(itemx.Price, 2) = price Select itemx
            End If
            For Each item As ZalriVio.Orders In itms
                cnt += item.Quantity
                ids += item.OrderID & "|"
                has = True

            Next

            Dim msg As String
            If cnt > 0 Then
                msg = Format(cnt, "###,###,###") & "@" & ids
            Else
                ' When orders match but their total is not positive, the result is " ", which is
                ' not empty but has no "@", so getBuyPart skips that row.
                msg = " "
            End If
            ' usingOrders is cleared on both the normal path and the error path.
            usingOrders = False
            If CBool(has) Then
                Return msg
            Else
                Return ""
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
            usingOrders = False
            Return ""
        End Try
    End Function
    Private Sub UltraGrid1_InitializeRowsCollection(sender As Object, e As InitializeRowsCollectionEventArgs) Handles UltraGrid1.InitializeRowsCollection
    End Sub

    Private Sub ultraGrid1_MouseEnterElement(sender As Object, e As UIElementEventArgs) Handles UltraGrid1.MouseEnterElement
    End Sub
End Class
End Namespace
