' Fetches the user's triggers from the server as CSV and parses each line into a Triggers record.
' Records of type ORDR go to the order list and all others go to the alert list, after which the
' order list is handed to UpdateTriggersData. Columns are read by fixed position, labels follow
' Lang (0 for English, otherwise Arabic), and tickers missing from the symbol maps are fetched
' from the server before lookup. Both lists are form fields rebuilt on every call, and any
' exception replaces them with empty lists and is logged. Option Compare Text makes every string =
' and Select Case in this file case-insensitive, so "ordr" or "gt" match too.
Option Compare Text

Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Diagnostics.Eventing
Imports System.Linq.Expressions
Imports System.Runtime.InteropServices.WindowsRuntime
Imports System.ServiceModel.Security.Tokens
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.VisualBasic.PowerPacks.DataRepeater
Imports Newtonsoft.Json
Imports Telerik.Charting.Styles
Imports Telerik.WinControls.Primitives
Imports Telerik.WinControls.UI
Imports ZalriVio
Imports MeldeTo
Imports CYBENIX.Converters

Namespace CYBENIX
Partial Public Class frmConsol5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Async Sub, so callers cannot await it. Control returns to the caller at the Await, and the
    ''' rest runs afterwards on the form's context.
    ''' </summary>
    Public Async Sub GetTriggers()
        ' Never assigned after this, so the log line in the Catch always reports it as empty.
        Dim FromDate As String
        FromDate = ""

        Try
            ' The comparison with 0 is numeric. Text such as "0" or "0.0" skips the whole fetch
            ' and leaves both lists untouched. Text that cannot convert to a number raises an
            ' exception that lands in the Catch.
            If txtUName.Text <> 0 Then
                ' The userId comes from MyMappedUserId, not from the text box checked above.
                ' outputType=csv asks for the comma-separated layout parsed below.
                Dim url As String = Master.ServerPath & "/api/viewtriggerapi.php?userId=" & MyMappedUserId & "&outputType=csv"

                'Task for getting Rows Async
                Dim Task1 = Master.GetSKPageAsync(url, False, "", 0, "", "", "", 5000)
                Dim Triggers = Await Task1
                Dim TriggersSpltd As String()
                ' A Nothing result skips everything, including the reset and the grid update, so
                ' both lists keep the contents of the previous call.
                If Triggers IsNot Nothing Then
                    If Triggers.Length > 0 Then

                        ' New lists replace the previous ones rather than being cleared, so
                        ' anything still bound to the old lists keeps the old rows until
                        ' UpdateTriggersData is given the new list.
                        TriggersOfOrdrsList = New System.ComponentModel.BindingList(Of Triggers)

                        TriggersOfAlertsList = New System.ComponentModel.BindingList(Of Triggers)

                        TriggersSpltd = Triggers.Split(vbNewLine)

                        If TriggersSpltd.Length > 0 Then
                            For Each TriggersLine In TriggersSpltd
                                ' Skips blank lines and single-character leftovers from line
                                ' breaks. Fields are trimmed below, so stray whitespace does not
                                ' reach the records.
                                If TriggersLine.Length > 1 Then
                                    Dim TriggerRec As New Triggers

                                    ' A plain comma split with no quoting, so a field that
                                    ' contains a comma shifts every later column. Columns: 0
                                    ' serial, 1 description, 2 ticker, 3 condition, 4 operator, 5
                                    ' operand, 6 side, 7 expiry, 8 quantity, 9 priority, 10 limit,
                                    ' 11 status, 12 custodian, 13 type, 14 investor, 15 full name,
                                    ' 16 Arabic name.
                                    Dim item = TriggersLine.Split(",")

                                    ' Rows with fewer than 17 fields are dropped silently. Extra
                                    ' fields past index 16 are ignored.
                                    If item.Length < 17 Then
                                        Continue For
                                    End If
                                    ' Rows whose status is "1" are never listed, so only rows with
                                    ' another status reach the lists.
                                    If item(11).Trim = "1" Then
                                        Continue For
                                    End If

                                    ' Only the exact type ORDR (any case) goes to the order list.
                                    ' Every other type value, including empty, is treated as an
                                    ' alert.
                                    If item(13).Trim = "ORDR" Then

                                        TriggerRec.SerialNumber = item(0).Trim
                                        TriggerRec.TickerId = item(2).Trim
                                        ' Unknown tickers are fetched and passed to UpdateTicker
                                        ' before the two map lookups below. If a lookup still
                                        ' fails, the exception ends the whole parse in the Catch
                                        ' and discards rows already collected.
                                        If TIDVSSymbol.ContainsKey(item(2).Trim) = False Then
                                            Dim TickerInfo As New Tickers
                                            TickerInfo = DataManager.GetTickerInfoFromServer(TriggerRec.TickerId)

                                            DataManager.UpdateTicker(TickerInfo)
                                        End If
                                        TriggerRec.Symbol = TIDVSSymbol(item(2).Trim())
                                        TriggerRec.Market = TidVsMKT(item(2).Trim())

                                        ' Side "1" is a buy. Any other value, including empty, is
                                        ' shown as a sell.
                                        If Lang = 0 Then
                                            If item(6).Trim = "1" Then
                                                TriggerRec.TradeType = "Buy"
                                            Else
                                                TriggerRec.TradeType = "Sell"
                                            End If
                                        Else
                                            If item(6).Trim = "1" Then
                                                TriggerRec.TradeType = "شراء"
                                            Else
                                                TriggerRec.TradeType = "بيع"
                                            End If
                                        End If


                                        ' This is also a numeric comparison, so "0" and "0.00"
                                        ' both mean a market order. A non-numeric limit is shown
                                        ' as it is.
                                        Dim LimitValue As Double
                                        ' Commas are removed before parsing, so "1,234.5" parses
                                        ' as 1234.5. Text that does not parse, such as "abc", is
                                        ' kept verbatim.
                                        If Not Double.TryParse(item(10).Trim.Replace(",", ""), LimitValue) Then
                                            TriggerRec.LimitAmount = item(10).Trim
                                        ElseIf LimitValue = 0 Then
                                            TriggerRec.LimitAmount = "MKT"
                                        Else
                                            Dim LimitAmount As Double
                                            LimitAmount = item(10).Trim()
                                            ' The pattern gives grouped thousands, at least one
                                            ' decimal and at most five. For example, 12 becomes
                                            ' "12.0", 1234.5 becomes "1,234.5", and 0.123456
                                            ' rounds to "0.12346".
                                            TriggerRec.LimitAmount = Format(LimitAmount, "###,###,##0.0####")

                                        End If

                                        TriggerRec.Quantity = item(8).Trim
                                        ' Kept untrimmed and unparsed, unlike the other fields.
                                        TriggerRec.ExpiryDate = item(7)

                                        If Lang = 0 Then
                                            ' Numeric comparison, so "0" and "0.00" both count as
                                            ' active. Any other status leaves Done unset.
                                            ' Non-numeric text raises an exception that goes to
                                            ' the Catch.
                                            If item(11).Trim() = 0 Then
                                                TriggerRec.Done = "Active"
                                            End If
                                        Else
                                            If item(11).Trim() = 0 Then
                                                TriggerRec.Done = "فعّال"
                                            End If
                                        End If

                                        TriggerRec.Condition = item(3).Trim
                                        TriggerRec.OperatorOfTrigger = item(4).Trim
                                        TriggerRec.OpAmount = item(5).Trim
                                        TriggerRec.Description = item(1).Trim
                                        TriggerRec.Priority = item(9).Trim
                                        TriggerRec.CustodianId = item(12).Trim
                                        TriggerRec.TriggerType = item(13).Trim
                                        TriggerRec.InvestorId = item(14).Trim
                                        TriggerRec.FullName = item(15).Trim
                                        TriggerRec.ArabicName = item(16).Trim
                                        ' Always 0 for records built here.
                                        TriggerRec.SubUserID = 0


                                        Dim Sign As String
                                        ' An operator outside these four codes leaves Sign as
                                        ' Nothing. The & below treats that as empty, so the
                                        ' details become condition and operand run together.
                                        Select Case TriggerRec.OperatorOfTrigger
                                            Case "GT"
                                                Sign = "   Greater than   "
                                            Case "LT"
                                                Sign = "   Less than   "
                                            Case "GTE"
                                                Sign = "   Greater than or equal to   "
                                            Case "LTE"
                                                Sign = "   Less than or equal to   "
                                        End Select
                                        ' Always English, whatever Lang is. For example, condition
                                        ' "Price", operator "GT" and operand "10" give "Price
                                        ' Greater than   10".
                                        TriggerRec.TriggerDetails = TriggerRec.Condition & Sign & TriggerRec.OpAmount
                                        TriggersOfOrdrsList.Add(TriggerRec)

                                    Else

                                        ' Same column mapping and lookups as the order branch.
                                        ' Only the operator wording and the target list differ.
                                        TriggerRec.SerialNumber = item(0).Trim
                                        TriggerRec.TickerId = item(2).Trim
                                        If TIDVSSymbol.ContainsKey(item(2).Trim) = False Then
                                            Dim TickerInfo As New Tickers
                                            TickerInfo = DataManager.GetTickerInfoFromServer(TriggerRec.TickerId)

                                            DataManager.UpdateTicker(TickerInfo)
                                        End If
                                        TriggerRec.Symbol = TIDVSSymbol(item(2).Trim())
                                        TriggerRec.Market = TidVsMKT(item(2).Trim())

                                        If Lang = 0 Then
                                            If item(6).Trim = "1" Then
                                                TriggerRec.TradeType = "Buy"
                                            Else
                                                TriggerRec.TradeType = "Sell"
                                            End If
                                        Else
                                            If item(6).Trim = "1" Then
                                                TriggerRec.TradeType = "شراء"
                                            Else
                                                TriggerRec.TradeType = "بيع"
                                            End If
                                        End If


                                        Dim LimitValue As Double
                                        If Not Double.TryParse(item(10).Trim.Replace(",", ""), LimitValue) Then
                                            TriggerRec.LimitAmount = item(10).Trim
                                        ElseIf LimitValue = 0 Then
                                            TriggerRec.LimitAmount = "MKT"
                                        Else
                                            Dim LimitAmount As Double
                                            ' Commas are stripped here as well, matching the value
                                            ' TryParse accepted.
                                            LimitAmount = item(10).Trim.Replace(",", "")
                                            TriggerRec.LimitAmount = Format(LimitAmount, "###,###,##0.0####")

                                        End If

                                        TriggerRec.Quantity = item(8).Trim
                                        TriggerRec.ExpiryDate = item(7)

                                        If Lang = 0 Then
                                            If item(11).Trim() = 0 Then
                                                TriggerRec.Done = "Active"
                                            End If
                                        Else
                                            If item(11).Trim() = 0 Then
                                                TriggerRec.Done = "فعّال"
                                            End If
                                        End If

                                        TriggerRec.Condition = item(3).Trim
                                        TriggerRec.OperatorOfTrigger = item(4).Trim
                                        TriggerRec.OpAmount = item(5).Trim
                                        TriggerRec.Description = item(1).Trim
                                        TriggerRec.Priority = item(9).Trim
                                        TriggerRec.CustodianId = item(12).Trim

                                        TriggerRec.TriggerType = item(13).Trim
                                        TriggerRec.InvestorId = item(14).Trim
                                        TriggerRec.FullName = item(15).Trim
                                        TriggerRec.ArabicName = item(16).Trim
                                        TriggerRec.SubUserID = 0


                                        Dim Sign As String
                                        ' Capitalisation and padding differ from the order branch,
                                        ' so alert details read, for example, "Price   Greater
                                        ' Than   10".
                                        Select Case TriggerRec.OperatorOfTrigger
                                            Case "GT"
                                                Sign = "   Greater Than   "
                                            Case "LT"
                                                Sign = "   Less Than   "
                                            Case "GTE"
                                                Sign = "  Greater Than Or Equal to  "
                                            Case "LTE"
                                                Sign = "   Less Than Or Equal to   "
                                        End Select
                                        TriggerRec.TriggerDetails = TriggerRec.Condition & Sign & TriggerRec.OpAmount
                                        ' Alerts are only stored in the field. Nothing in this
                                        ' method pushes them to a display.
                                        TriggersOfAlertsList.Add(TriggerRec)
                                    End If
                                End If

                            Next

                        End If
                    Else
                        ' An empty response still resets both lists, so the grid update below
                        ' shows no orders.
                        TriggersOfOrdrsList = New System.ComponentModel.BindingList(Of Triggers)
                        TriggersOfAlertsList = New System.ComponentModel.BindingList(Of Triggers)
                    End If

                    If TriggersOfOrdrsList IsNot Nothing Then
                        ' The order list is always non-Nothing at this point, because every path
                        ' above assigns it, so the update runs whenever a response arrived.
                        UpdateTriggersData(TriggersOfOrdrsList)
                    End If
                End If


            End If

        Catch ex As Exception
            ' The Catch resets the lists without calling UpdateTriggersData, so the display keeps
            ' whatever it last showed until the next successful call.
            TriggersOfOrdrsList = New System.ComponentModel.BindingList(Of Triggers)
            TriggersOfAlertsList = New System.ComponentModel.BindingList(Of Triggers)
            ' Logs the full exception text with the current time. The date part is always empty
            ' here.
            Master.Logger(" GetTriggers() in TradeStation : ", Now, ex.ToString + "| Date Variable  = " + FromDate)

        End Try

    End Sub
End Class
End Namespace
