' Handles the depth socket's events and the grids' top-row hover. Each read turns the light green;
' an authentication reply triggers the depth request, and other reads build up in tmpstr until a
' whole MarketDepthMessage can go to ProcessMessage. On connect the handler logs in and empties
' quDis2; on an unexpected disconnect it puts the socket in quDis2. The four grid handlers compare
' the hovered element with the top row and raise the summary or leave event.
Option Compare Text
Imports Dart.Sockets
Imports Infragistics.Win

' SuperMDP's handlers of its depth socket and of the grids' tooltip row, as MDP has them.
Partial Public Class SuperMDP
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Depth feed: after the server accepts the login, asks for the symbol's depth (by order when
    ''' GrpByOpt is 1, else by price); a complete MarketDepthMessage goes to ProcessMessage.
    ''' </summary>
    Private Sub Tcp1_Data(ByVal sender As Object, ByVal e As Dart.Sockets.DataEventArgs) Handles Tcp1.Data
        Try
            If e.Data.Direction = DataDirection.Read Then
                isStream = True
                UltraLabel1.Appearance.BackColor = Color.Green
                Dim bodyStr As String = e.Data.ToString()
                ' The literal is exactly 30 characters, matching the length of the prefix that
                ' Left takes.
                If LCase(Microsoft.VisualBasic.Left(bodyStr, 30)) = LCase("<AuthenticationReply Value=""1""") Then
                    ' If this lookup throws, the Catch swallows it and no depth request is sent.
                    Dim tosend As String = DepthSymbol & "@" & Definitions.TidVsMKT(tickerId)
                    If GrpByOpt = 1 Then
                        SendData("<MarketDepthRequest Type=""MBO"" TickerID="""" Symbol=""" & UCase(tosend) & """ Market="""" />")
                    Else
                        SendData("<MarketDepthRequest Type=""MBP"" TickerID="""" Symbol=""" & UCase(tosend) & """ Market="""" />")
                    End If
                    ' The reply is not added to tmpstr, so it never reaches ProcessMessage.
                    Exit Sub
                End If
                ' A message split across reads stays buffered. If the first read lacks the closing
                ' tag, it waits here, and the next read's text is joined to it and passed on
                ' whole. Text after the closing tag in the same read goes along with it.
                tmpstr = tmpstr & bodyStr
                If tmpstr.Contains("</MarketDepthMessage>") Then
                    bodyStr = tmpstr
                    ' The buffer is emptied before ProcessMessage runs, so a throw there leaves no
                    ' stale text behind.
                    tmpstr = ""
                    ProcessMessage(bodyStr)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Tcp1_Error(ByVal sender As Object, ByVal e As Dart.Sockets.ErrorEventArgs) Handles Tcp1.[Error]
        ' Errors after a deliberate close are ignored. Otherwise the connected flag drops before
        ' the error is forwarded.
        If isCLosed Then Exit Sub
        ImConnected = False
        Winsock1_Error1(sender, e)
    End Sub

    ''' <summary>Connected: logs in to the depth feed. Disconnected: red light, and TimerTask reconnects.</summary>
    Private Sub Tcp1_StateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tcp1.StateChanged
        Select Case Tcp1.State
            Case Dart.Sockets.ConnectionState.Connected
                ImConnected = True
                isStream = True
                SendData("<Authentication UserName=""" & Definitions.UserName & "*MarketDepth*MBO*:" & DepthSymbol & """ Password=""" & Definitions.Pass & """ UserType=""" & Definitions.usertype & """ UseCompression=""1"" GlobalSymbology=1 />")
                ' A successful connect discards any pending entry.
                SyncLock quDis2
                    quDis2.Clear()
                End SyncLock
                UltraLabel1.Appearance.BackColor = Color.Green
            Case Dart.Sockets.ConnectionState.Disconnected
                ImConnected = False
                ' ImConnected is cleared even on a deliberate close; only the reconnect steps are
                ' skipped.
                If isCLosed Then Exit Sub
                Winsock1_onDisconnect()
                SyncLock quDis2
                    ' The count check keeps repeated disconnect events from queuing the socket
                    ' more than once.
                    If quDis2.Count = 0 Then quDis2.Enqueue(Tcp1)
                End SyncLock
        End Select
    End Sub

    Private Sub UltraGrid1_MouseEnterElement(sender As Object, e As UIElementEventArgs) Handles UltraGrid1.MouseEnterElement
        Try
            Dim thisel As UIElement
            thisel = e.Element
            ' This matches any element whose top-left corner coincides with the top row's. With no
            ' rows, the exception is swallowed and nothing is raised.
            If thisel.Rect.Location = UltraGrid1.Rows(0).GetUIElement.Rect.Location Then
                RaiseEvent ShowSelectionSummary(0.0, 0.0, True)
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub UltraGrid1_MouseLeaveElement(sender As Object, e As UIElementEventArgs) Handles UltraGrid1.MouseLeaveElement
        Try
            Dim thisel As UIElement
            thisel = e.Element
            If thisel.Rect.Location = UltraGrid1.Rows(0).GetUIElement.Rect.Location Then
                ' The grid's sender and event arguments are passed on unchanged.
                RaiseEvent TTipGrid_MouseLeaveElement(sender, e)
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub UltraGrid2_MouseEnterElement(sender As Object, e As UIElementEventArgs) Handles UltraGrid2.MouseEnterElement
        Try
            Dim thisel As UIElement
            thisel = e.Element
            ' Same top-row test as the first grid's handlers.
            If thisel.Rect.Location = UltraGrid2.Rows(0).GetUIElement.Rect.Location Then
                RaiseEvent ShowSelectionSummary(0.0, 0.0, True)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub UltraGrid2_MouseLeaveElement(sender As Object, e As UIElementEventArgs) Handles UltraGrid2.MouseLeaveElement
        Try
            Dim thisel As UIElement
            thisel = e.Element
            If thisel.Rect.Location = UltraGrid2.Rows(0).GetUIElement.Rect.Location Then
                RaiseEvent TTipGrid_MouseLeaveElement(sender, e)
            End If

        Catch ex As Exception
        End Try
    End Sub
End Class
