' Declares the delegate signatures for this control's events and an older polling path that
' fetches market depth as CSV from the server, rewrites it as a MarketDepthMessage XML string and
' hands it to ProcessMessage. The incall flag keeps polls from overlapping, and working is cleared
' once a reply is handled. GrpByOpt selects both the server grouping and the message Type. Option
' Compare Text makes string comparisons such as result = "-2" case-insensitive.
Option Compare Text
Imports System.Net
Partial Public Class MDP
    Inherits System.Windows.Forms.UserControl

    Public Delegate Sub DepthToBuyEventHandler(Price As Double, Volume As Double)
    Public Delegate Sub DepthToSellEventHandler(Price As Double, Volume As Double)
    Public Delegate Sub DrawColsEventHandler(symbol As String, ByVal DT As DsFullQ.BarColDataTable)
    Public Delegate Sub EscapingEventHandler()
    Public Delegate Sub HideSelectionSummaryEventHandler()
    Public Delegate Sub ShowSelectionSummaryEventHandler(ByVal AvgPrice As Double, ByVal Volume As Double, ByVal InfoTip As Boolean)
    Public Delegate Sub TTipGrid_MouseLeaveElementEventHandler(sender As Object, e As Infragistics.Win.UIElementEventArgs)

    Public Async Sub getMDPFromAPIold()
        ' incall is set before the Await, so a call that arrives while a download is pending
        ' returns at once.
        If Not incall Then
            incall = True
            ' Val gives 0 for empty or non-numeric text, so the fetch only runs for a positive
            ' numeric tickerId and only when not streaming.
            If Not isStream AndAlso Val(tickerId) > 0 Then
                UltraLabel1.Appearance.BackColor = Color.Orange
                Dim url As String = Definitions.ServerPath & "/api/marketdepthapi.php?tickerId=" & tickerId & "&type=csv&byOrder=" & GrpByOpt
                Dim result As String = ""
                ' The download runs on a pool thread so the UI stays responsive; after the Await,
                ' code resumes on the control's captured context before calling ProcessMessage.
                Await Task.Factory.StartNew(Sub() result = New WebClient().DownloadString(url))
                ' A "-2" reply only releases the guard and builds no message.
                If result = "-2" Then
                    incall = False
                Else
                    Try
                        ' GrpByOpt 0 sends Type MBO, and any other value sends MBP; the same value
                        ' goes in the byOrder query.
                        If GrpByOpt = 0 Then
                            Dim msg As String = "<MarketDepthMessage Type=""MBO"" Symbol=""" & DepthSymbol & """ Market=""" & vbCrLf
                            msg &= "<Buy>" & vbCrLf
                            Dim lines As String() = result.Split(CChar(vbCr))
                            If lines.Length > 2 Then
                                Dim isSell As Boolean = False
                                ' Indices 2 to Length-2 skip two header lines and the last split
                                ' piece; for "h1\rh2\rr1\rr2\r" the five pieces give rows r1 and
                                ' r2.
                                For i As Integer = 2 To lines.Length - 2
                                    Dim parts As String() = lines(i).Split(","c)
                                    ' The first row whose first field contains "sell" closes Buy
                                    ' and opens Sell once, so earlier rows are bids. A row with
                                    ' fewer than four fields throws, and the catch drops the whole
                                    ' message.
                                    If InStr(parts(0).ToLower(), "sell") > 0 And Not isSell Then
                                        msg &= "</Buy>" & vbCrLf
                                        msg &= "<Sell>" & vbCrLf
                                        isSell = True
                                    End If
                                    msg = msg & "<DepthData col1=""" & parts(1) & """ col2=""" & parts(2) & """ col3=""" & parts(3) & """/>" & vbCrLf
                                Next
                            End If
                            msg &= "</Sell>" & vbCrLf
                            msg &= "</MarketDepthMessage>"
                            ProcessMessage(msg)
                        Else
                            Dim msg As String = "<MarketDepthMessage Type=""MBP"" Symbol=""" & DepthSymbol & """ Market=""" & vbCrLf
                            msg &= "<Buy>" & vbCrLf
                            Dim lines As String() = result.Split(CChar(vbCr))
                            If lines.Length > 2 Then
                                Dim isSell As Boolean = False
                                For i As Integer = 2 To lines.Length - 2
                                    Dim parts As String() = lines(i).Split(","c)
                                    If InStr(parts(0).ToLower(), "sell") > 0 And Not isSell Then
                                        msg &= "</Buy>" & vbCrLf
                                        msg &= "<Sell>" & vbCrLf
                                        isSell = True
                                    End If
                                    msg &= "<DepthData col1=""" & parts(1) & """ col2=""" & parts(2) & """ col3=""" & parts(3) & """/>" & vbCrLf
                                Next
                            End If
                            msg &= "</Sell>" & vbCrLf
                            msg &= "</MarketDepthMessage>"
                            ProcessMessage(msg)
                            working = False
                        End If
                    Catch ex As Exception
                        working = False
                    Finally
                        ' Finally releases incall whether parsing succeeded or threw, so the next
                        ' poll can run.
                        incall = False
                    End Try
                    working = False
                End If
            End If
        End If
    End Sub

End Class
