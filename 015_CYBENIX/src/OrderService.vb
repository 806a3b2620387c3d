' Serves the IOrdersService interface from the shared Master state, and opens trading consoles on
' the main window when asked. GetData filters a snapshot of the shared order list down to one
' user's active orders in one symbol, then returns them serialized. The count and array getters
' pass through data that Master already holds. Trade and TradeExt can be called from any thread:
' each re-invokes itself on the main window's thread, then picks a console form from the main
' window's options and preloads the side, the ticker and, in TradeExt, the quantity and price.
' Option Compare Text makes each = on strings here a case-insensitive text comparison.
Option Compare Text
Option Explicit On
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Data
Imports ZalriVio
Imports System.Windows.Forms
Namespace CYBENIX
Public Class OrderService
    Implements IOrdersService
    ''' <summary>
    ''' Orders handed in through Add, kept per instance; GetData reads the shared list in
    ''' Master.objMasterAPIConnection instead.
    ''' </summary>
    Dim myOrder As List(Of ZalriVio.Orders)
    Public Sub New()
        myOrder = New List(Of ZalriVio.Orders)
    End Sub

    ''' <summary>
    ''' Symbol must not be Nothing, since ToUpper is called on it. A Nothing userid trims to an
    ''' empty string, which matches only orders whose InvNum is empty or Nothing.
    ''' </summary>
    Public Overloads Function GetData(ByVal Symbol As String, ByVal userid As String) As Byte() Implements IOrdersService.GetData
        Dim TempList As List(Of ZalriVio.Orders)
        Dim TempListResult As List(Of ZalriVio.Orders)
        Dim qry As Object
        ' The lock on the shared list is held during the copy so other threads that lock it cannot
        ' change it mid-copy. The query and serialization also run inside the lock, and Return
        ' releases it.
        SyncLock Master.objMasterAPIConnection.OrderList
            TempList = New List(Of ZalriVio.Orders)
            TempListResult = New List(Of ZalriVio.Orders)
            TempList.AddRange(Master.objMasterAPIConnection.OrderList)
            ' Deferred query over the copy, run by the loop below. Under Option Compare Text the
            ' Symbol and Status tests ignore case, so "active" matches too. With And rather than
            ' AndAlso every part is evaluated, and VB compares a Nothing Symbol as an empty string
            ' without throwing.
            qry = From items In TempList
                  Where items.InvNum = Trim(userid) And (items.Status = "Active" Or items.Status = "فعّال") And items.Symbol = Symbol.ToUpper And Not IsNothing(items.Symbol)
                  Select items
            For Each ss As ZalriVio.Orders In qry
                TempListResult.Add(ss)
            Next
            Dim MyUsertSer As New Serializer()
            ' When nothing matches, an empty list is still handed to the serializer.
            Return Serializer.SerializeOrders(TempListResult)
        End SyncLock
    End Function
    ''' <summary>
    ''' Passes through DataManager's flag as it stands; IGetLastTimeUpdated does the same for its
    ''' time.
    ''' </summary>
    Public Overloads Function IIsDataUpdated() As Boolean Implements IOrdersService.IIsDataUpdated
        Return DataManager.IsDataUpdated
    End Function
    Public Overloads Function IGetLastTimeUpdated() As Date Implements IOrdersService.IGetLastTimeUpdated
        Return DataManager.LastTimeUpdated
    End Function

    ''' <summary>
    ''' The result always holds exactly these three keys, and a list that is Nothing counts as 0, so
    ''' a reader can rely on every key being present.
    ''' </summary>
    Public Overloads Function GetLastDictionariesCounts() As Byte() Implements IOrdersService.GetLastDictionariesCounts
        Dim counts As New Dictionary(Of String, Integer)
        If Master.MyTickers Is Nothing Then
            counts.Add("MyTickers", 0)
        Else
            counts.Add("MyTickers", Master.MyTickers.Count)
        End If

        If Master.MyMarkets Is Nothing Then
            counts.Add("MyMarkets", 0)
        Else
            counts.Add("MyMarkets", Master.MyMarkets.Count)
        End If

        If Master.AllCurrencies Is Nothing Then
            counts.Add("AllCurrencies", 0)
        Else
            counts.Add("AllCurrencies", Master.AllCurrencies.Count)
        End If

        Return Serializer.SerializeDictionaryCountsToByte(counts)
    End Function

    ''' <summary>
    ''' The outer Catch swallows any exception, for example CInt failing on a non-numeric TickerID,
    ''' and then no console opens. Symbol and UserID are not passed to any console.
    ''' </summary>
    Public Overloads Sub Trade(Symbol As String, TickerID As String, UserID As String, BuySell As String) Implements IOrdersService.Trade
        Try
            ' Under Mono the service's calls arrive on a pool thread: the console opens on the main window's thread.
            If Master.frm.InvokeRequired Then Master.frm.Invoke(Sub() Trade(Symbol, TickerID, UserID, BuySell)) : Return
            ' There are three routes from the main window's options: the console-type option opens
            ' frmConsol3; otherwise the workstation option opens nothing; otherwise frmConsol4
            ' opens.
            If Master.frm.TLConsoleTypeOptions.Checked = True Then
                ' On the stream edition, or with trading disabled, the call ends without a
                ' console.
                If Master.IsStreamEdtion = True Then Return
                If Master.IsTradingDisabled = True Then Return
                Dim tt As String
                Dim symid As Integer
                tt = ""
                tt = Symbol
                symid = CInt(TickerID)
                ' Only a positive ticker id opens a console; for example, "0" or "-3" returns
                ' quietly.
                If Val(symid) > 0 Then
                    Dim frmConsol As New frmConsol3
                    frmConsol.Tag = "Called"

                    frmConsol.CalledSymid = TickerID
                    frmConsol.SwitchToBuy.Checked = True
                    frmConsol.SwitchToBuy.Font = New System.Drawing.Font("Tahoma", 8.25!, Drawing.FontStyle.Bold)
                    frmConsol.SwitchToSell.Font = New System.Drawing.Font("Tahoma", 8.25!, Drawing.FontStyle.Regular)
                    frmConsol.SwitchToSell.Checked = False


                    frmConsol.Show()

                    ' Any BuySell other than "1", including an empty string, selects sell mode.
                    If BuySell = "1" Then
                        frmConsol.setBuyMode()
                    Else
                        frmConsol.setSellMode()
                    End If
                End If
            Else
                ' With the workstation option checked, Trade opens nothing; TradeExt handles that
                ' option with frmConsol5.
                If Master.frm.tlWorkStation.Checked = True Then

                Else
                    If Master.IsStreamEdtion = True Then Return
                    Dim frmConsol As New frmConsol4
                    If Master.Lang = 0 Then
                        frmConsol.Text = "BUY"
                    Else
                        frmConsol.Text = "شراء"
                    End If
                    frmConsol.Tag = "Called"
                    ' With customer selection on, the console is seeded with the positions table
                    ' and cash data loaded in the main window. Any failure reading them is
                    ' ignored, so the console still opens without them.
                    If Master.frm.tlSelectCustomerinConsole.Checked = True Then
                        frmConsol.CalledWithUserID = True
                        Try
                            If IsNothing(Master.frm.UczPositions1.Port4NewConsole) = False Then
                                frmConsol.TempDTPort = Master.frm.UczPositions1.Port4NewConsole.dt
                            End If
                            If IsNothing(Master.frm.UczCashCntrl1.Cash4NewConsole) = False Then
                                frmConsol.TempCashData = Master.frm.UczCashCntrl1.Cash4NewConsole
                            End If
                        Catch ex As Exception

                        End Try
                    End If
                    frmConsol.CalledSymid = TickerID
                    frmConsol.Show()

                    If BuySell = "1" Then
                        frmConsol.setBuyMode()
                    Else
                        frmConsol.setSellMode()
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Overloads Function GetSymbols() As Byte() Implements IOrdersService.GetSymbols
        Return Master.SymbolsArr
    End Function

    Public Overloads Function GetMarkets() As Byte() Implements IOrdersService.GetMarkets
        Return Master.MarketsArr
    End Function

    Public Overloads Function GetTickers() As Byte() Implements IOrdersService.GetTickers
        Return Master.TickersArray
    End Function

    Public Overloads Function GetCurrencies() As Byte() Implements IOrdersService.GetCurrencies
        Return Master.CurrenciesArray
    End Function

    Public Function Add(ByVal value As ZalriVio.Orders) As Object Implements IOrdersService.Add
        myOrder.Add(value)
    End Function


    ''' <summary>
    ''' Unlike Trade, this has no Try, so exceptions reach the caller, through Invoke when the call
    ''' was marshalled. Volume is shown with grouping and up to eight decimals: 1500 gives "1,500"
    ''' and 0.25 gives "0.25".
    ''' </summary>
    Public Overloads Sub TradeExt(Symbol As String, TickerID As String, UserID As String, BuySell As String, Price As Double, Volume As Double) Implements IOrdersService.TradeExt
        If Master.frm.InvokeRequired Then Master.frm.Invoke(Sub() TradeExt(Symbol, TickerID, UserID, BuySell, Price, Volume)) : Return
        If Master.frm.TLConsoleTypeOptions.Checked = True Then
            If Master.IsStreamEdtion = True Then Return
            If Master.IsTradingDisabled = True Then Return
            Dim frmConsol As New frmConsol3
            frmConsol.Tag = "Called"
            frmConsol.CalledSymid = TickerID
            frmConsol.SwitchToBuy.Checked = True
            frmConsol.SwitchToBuy.Font = New System.Drawing.Font("Tahoma", 8.25!, Drawing.FontStyle.Bold)
            frmConsol.SwitchToSell.Font = New System.Drawing.Font("Tahoma", 8.25!, Drawing.FontStyle.Regular)
            frmConsol.SwitchToSell.Checked = False
            frmConsol.Show()
            If BuySell = "1" Then
                frmConsol.setBuyMode()
            Else
                frmConsol.setSellMode()
            End If
            frmConsol.txtqty.Text = Format(Volume, "#,0.########")
            ' A negative Price, or exactly 99999, marks a market order: the price box shows 0 and
            ' is locked. Any other value is a limit price, so 1234.5 shows as "1,234.5" and 3 as
            ' "3.0".
            If Price < 0 Then
                frmConsol.txtPrice.Text = "0"
                frmConsol.txtPrice.Enabled = False
                frmConsol.chkMarketValue.Checked = True
                frmConsol.isMKTOrder = True
            ElseIf Price = 99999 Then
                frmConsol.txtPrice.Text = "0"
                frmConsol.txtPrice.Enabled = False
                frmConsol.chkMarketValue.Checked = True
                frmConsol.isMKTOrder = True

            Else
                frmConsol.chkMarketValue.Checked = False
                ' The handlers are called directly with Nothing arguments so their logic runs for
                ' values set in code; both must tolerate a null sender and null args.
                frmConsol.chkMarketValue_CheckedChanged(Nothing, Nothing)
                frmConsol.txtPrice.Enabled = True
                frmConsol.txtPrice.Text = Format(Price, ("#,#0.0#######"))
                frmConsol.txtPrice_ValueChanged(Nothing, Nothing)
            End If
            ' Without the depth view, the console sits 10 px from the left, centred vertically. A
            ' working height of 1041 and a form height of 400 give (1041-400)/2 = 320.5, which
            ' converts to 320 for Point (rounding to even).
            If Master.frm.tlShowDepthWithConsole.Checked = False Then
                Dim hei As Double
                hei = My.Computer.Screen.WorkingArea.Height
                hei = hei - frmConsol.Height
                hei = hei / 2
                frmConsol.StartPosition = Windows.Forms.FormStartPosition.Manual
                frmConsol.Location = New Point(10, hei)
            End If
        Else
            If Master.frm.tlWorkStation.Checked = True Then
                If Master.IsStreamEdtion = True Then Return
                Dim frmConsol As New frmConsol5
                If Master.Lang = 0 Then
                    frmConsol.Text = "BUY"
                Else
                    frmConsol.Text = "شراء"
                End If
                frmConsol.Tag = "Called"
                If Master.frm.tlSelectCustomerinConsole.Checked = True Then
                    frmConsol.CalledWithUserID = True
                    Try
                        If IsNothing(Master.frm.UczPositions1.Port4NewConsole) = False Then
                            frmConsol.TempDTPort = Master.frm.UczPositions1.Port4NewConsole.dt
                        End If
                        If IsNothing(Master.frm.UczCashCntrl1.Cash4NewConsole) = False Then
                            frmConsol.TempCashData = Master.frm.UczCashCntrl1.Cash4NewConsole
                        End If
                    Catch ex As Exception

                    End Try
                End If
                frmConsol.CalledSymid = TickerID
                ' Placement is set before Show, so the Manual start position governs where the
                ' form first appears.
                If Master.frm.tlShowDepthWithConsole.Checked = False Then
                    Dim hei As Double
                    hei = My.Computer.Screen.WorkingArea.Height
                    hei = hei - frmConsol.Height
                    hei = hei / 2
                    frmConsol.StartPosition = Windows.Forms.FormStartPosition.Manual
                    frmConsol.Location = New Point(10, hei)
                End If
                frmConsol.Show()

                If BuySell = "1" Then
                    frmConsol.setBuyMode()
                Else
                    frmConsol.setSellMode()
                End If
                frmConsol.txtqty.Text = Format(Volume, "#,0.########")
                ' No market-order rule applies on this route: Price is written as given, so 99999
                ' shows as "99,999.0" and -1 as "-1.0".
                frmConsol.txtPrice.Text = Format(Price, ("#,#0.0#######"))
                frmConsol.txtPrice_ValueChanged(Nothing, Nothing)
            Else
                If Master.IsStreamEdtion = True Then Return
                Dim frmConsol As New frmConsol4
                If Master.Lang = 0 Then
                    frmConsol.Text = "BUY"
                Else
                    frmConsol.Text = "شراء"
                End If
                frmConsol.Tag = "Called"
                If Master.frm.tlSelectCustomerinConsole.Checked = True Then
                    frmConsol.CalledWithUserID = True
                    Try
                        If IsNothing(Master.frm.UczPositions1.Port4NewConsole) = False Then
                            frmConsol.TempDTPort = Master.frm.UczPositions1.Port4NewConsole.dt
                        End If
                        If IsNothing(Master.frm.UczCashCntrl1.Cash4NewConsole) = False Then
                            frmConsol.TempCashData = Master.frm.UczCashCntrl1.Cash4NewConsole
                        End If
                    Catch ex As Exception

                    End Try
                End If
                frmConsol.CalledSymid = TickerID
                frmConsol.Show()

                If BuySell = "1" Then
                    frmConsol.setBuyMode()
                Else
                    frmConsol.setSellMode()
                End If
                frmConsol.txtqty.Text = Format(Volume, "#,0.########")
                ' Same market and limit rule as on the frmConsol3 route, but here the console
                ' keeps its default position.
                If Price < 0 Then
                    frmConsol.txtPrice.Text = "0"
                    frmConsol.txtPrice.Enabled = False
                    frmConsol.chkMarketValue.Checked = True
                    frmConsol.isMKTOrder = True
                ElseIf Price = 99999 Then
                    frmConsol.txtPrice.Text = "0"
                    frmConsol.txtPrice.Enabled = False
                    frmConsol.chkMarketValue.Checked = True
                    frmConsol.isMKTOrder = True
                Else
                    frmConsol.chkMarketValue.Checked = False
                    frmConsol.chkMarketValue_CheckedChanged(Nothing, Nothing)
                    frmConsol.txtPrice.Enabled = True
                    frmConsol.txtPrice.Text = Format(Price, ("#,#0.0#######"))
                    frmConsol.txtPrice_ValueChanged(Nothing, Nothing)
                End If
            End If
        End If
    End Sub

End Class
End Namespace
