' Builds and opens take-profit and stop-loss trigger dialogs (frmTPSL) for a position row. Each
' method reads symbol, custodian, quantity, order type, existing trigger price and available
' quantity from fixed cell positions, and resolves the ticker id through GetTickerID. It then
' scans TriggersCntrl1's grid for triggers on the same ticker and order type with the same side
' and comparison direction, and passes their ids to the dialog. The sign of the quantity picks the
' side: a positive quantity gives a sell trigger, and zero or a negative quantity gives a buy
' trigger. With Option Compare Text, every string comparison here ignores case, so "mkt" matches
' "MKT" and "sell" matches "Sell".
Option Compare Text

Imports Infragistics.Win
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports Newtonsoft.Json
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports System.Linq
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.Misc
Imports ZalriVio

Namespace CYBENIX
Partial Public Class frmNewMaster3
    Inherits Form

    ''' <summary>
    ''' Opens the take-profit dialog for a row passed in from the position control. Unlike
    ''' DoSetTakeProfit it strips commas from quantity and last price, and formats with the ticker's
    ''' own decimals. Any exception ends the method with an error message, with no dialog shown.
    ''' </summary>
    Private Sub DoSetTakeProfit4PosCntrl(ByVal Pos_Select_Row As UltraGridRow)
        Try


            ' Collects the ids (grid cell 0) of existing triggers that point the same way as the
            ' new one, for the dialog's ToDeleteList.
            Dim ToDeleteTriggers As List(Of String) = New List(Of String)
            Dim custodianId As String = Pos_Select_Row.Cells(2).Value

            Dim symbol As String = Pos_Select_Row.Cells(1).Value
            Dim tickerId As String = GetTickerID(symbol, "1", custodianId)
            Dim qty As String = StripCommas(Pos_Select_Row.Cells(3).Value)
            Dim oct_type As String = Pos_Select_Row.Cells(10).Value
            ' A blank or market order type becomes "0". This is the value matched against triggers
            ' grid cell 8, and it is later passed to the dialog as custodianId.
            If (oct_type = "" Or oct_type = "MKT") Then oct_type = "0"
            Dim opamt As String = StripCommas(Pos_Select_Row.Cells(15).Value)
            ' Val returns 0 for empty or non-numeric text, so a missing or zero existing price
            ' leaves the condition price box blank.
            If Val(opamt) = 0 Then opamt = ""

            ' Cell 16 supplies the quantity as a positive number, and cell 13 is used when cell 16
            ' is zero. For example, "-1,250" becomes "-1250", then -1250 from Val, then 1250
            ' stored as text.
            Dim Available As String = Math.Abs(CDec(Val(StripCommas(Pos_Select_Row.Cells(16).Value))))
            If Val(Available) = 0 Then Available = Math.Abs(CDec(Val(StripCommas(Pos_Select_Row.Cells(13).Value))))

            Dim condition As String
            Dim tradeMode As String

            Dim QtyDeci As Integer = 0
            Dim PriceDeci As Integer = 5
            ' Both defaults above are replaced at once by the ticker's own quantity and price
            ' precision.
            QtyDeci = GetQtyDecimal(tickerId)
            PriceDeci = TickerIdVsPrecision(tickerId)

            Dim TPSL As frmTPSL = New frmTPSL()
            TPSL.lblPrice.Text = "Take Profit Price"
            TPSL.Text = "Set Take Profit ~ " + symbol + "@" + custodianId
            TPSL.lblUName.Text = mappedUserId + " - " + TlAccountName.Text


            ' For a long position, existing Sell triggers using GT or GTE are gathered. For a
            ' short position, existing Buy triggers using LT or LTE are gathered. Any other rows
            ' are left out.
            For Each row As UltraGridRow In TriggersCntrl1.TriggersGrid.Rows
                If qty > 0 Then     'sell
                    If tickerId = row.Cells(1).Value And oct_type = row.Cells(8).Value And row.Cells(4).Value = "Sell" And (row.Cells(15).Value = "GT" Or row.Cells(15).Value = "GTE") Then
                        ToDeleteTriggers.Add(row.Cells(0).Value)
                    End If
                Else                'buy
                    If tickerId = row.Cells(1).Value And oct_type = row.Cells(8).Value And row.Cells(4).Value = "Buy" And (row.Cells(15).Value = "LT" Or row.Cells(15).Value = "LTE") Then
                        ToDeleteTriggers.Add(row.Cells(0).Value)
                    End If
                End If
            Next

            ' A positive quantity fires a sell (tradeMode -1) once the last price is at or above
            ' the target. Zero or a negative quantity fires a buy (tradeMode 1) once it is at or
            ' below the target.
            If qty > 0 Then    'sell
                condition = "GTE"
                TPSL.lblGTLT.Text = ">="
                tradeMode = "-1"

                TPSL.SetSellMode()
                TPSL.IsQtyPositive = True

            Else    'buy

                condition = "LTE"
                TPSL.lblGTLT.Text = "<="
                tradeMode = "1"

                TPSL.SetBuyMode()
                TPSL.IsQtyPositive = False

            End If

            ' The last price is passed with commas removed, so the dialog gets plain numeric text.
            TPSL.CurrentLastPrice = StripCommas(Pos_Select_Row.Cells(4).Value)
            TPSL.IsTakeProfiT = True
            TPSL.txtUserID.Text = Master.mappedUserId
            TPSL.userId = Master.mappedUserId
            TPSL.triggerType = "ORDR"
            TPSL.tickerId = tickerId
            TPSL.Op = condition
            ' The comparison operator goes in Op, while condition names the price field it is
            ' tested against.
            TPSL.condition = "LAST"
            TPSL.Symbol = symbol
            TPSL.txtSymbol.Text = symbol + "@" + custodianId
            TPSL.tradeMode = tradeMode
            ' The quantity is shown grouped, with the ticker's quantity decimals and no
            ' parentheses. With QtyDeci 2, "1250" displays as "1,250.00", while the unformatted
            ' value goes to quantity.
            TPSL.txtQty.Text = FormatNumber(CDec(Available), QtyDeci, TriState.True, TriState.False, TriState.True)
            TPSL.quantity = Available
            TPSL.limitAmount = "0"
            TPSL.expiration = "0"

            If Val(opamt) > 0 Then
                TPSL.txtConditionPrice.Text = FormatNumber(CDec(opamt), PriceDeci, TriState.True, TriState.False, TriState.True)
            Else
                TPSL.txtConditionPrice.Text = ""
            End If
            TPSL.opamount = opamt
            TPSL.custodianId = oct_type
            TPSL.triggerAction = "add"
            TPSL.UserEmail = Master.MappedEmail
            ' The preset expiry option goes with the expire value worked out below.
            TPSL.CBOTriggExp.SelectedIndex = 5
            Dim expiration_day As String
            Dim expiration_year As Date = Now.AddYears(1)
            ' Counts the days from now to the same moment next year: 365 days, or 366 when a 29
            ' February falls between them. The result is stored as text in expire.
            expiration_day = DateDiff(DateInterval.Day, Now, expiration_year)
            TPSL.expire = expiration_day
            TPSL.outputType = "xml"
            ' An empty list leaves the dialog's ToDeleteList at whatever it already holds.
            If ToDeleteTriggers.Count = 0 Then
            Else
                TPSL.ToDeleteList = ToDeleteTriggers
            End If

            ' Show is modeless, so this method returns while the dialog stays open and the submit
            ' button holds focus.
            TPSL.Show()
            TPSL.btnSubmit.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same job as the position-control version, but reads the shared Selected_Row. It
    ''' keeps commas in quantity and last price, and uses fixed formats instead of the ticker's
    ''' precision.
    ''' </summary>
    Private Sub DoSetTakeProfit()
        Try


            Dim ToDeleteTriggers As List(Of String) = New List(Of String)
            Dim custodianId As String = Selected_Row.Cells(2).Value

            Dim symbol As String = Selected_Row.Cells(1).Value
            Dim tickerId As String = GetTickerID(symbol, "1", custodianId)
            ' This text is kept as it is and compared with 0 by implicit numeric conversion in the
            ' loop and branch below.
            Dim qty As String = Selected_Row.Cells(3).Value
            Dim oct_type As String = Selected_Row.Cells(10).Value
            If (oct_type = "" Or oct_type = "MKT") Then oct_type = "0"
            Dim opamt As String = StripCommas(Selected_Row.Cells(15).Value)
            If Val(opamt) = 0 Then opamt = ""

            ' Val yields a Double here, so the available quantity may carry decimals until it is
            ' formatted below.
            Dim Available As String = Math.Abs(Val(StripCommas(Selected_Row.Cells(16).Value)))
            If Val(Available) = 0 Then Available = Math.Abs(Val(StripCommas(Selected_Row.Cells(13).Value)))

            Dim condition As String
            Dim tradeMode As String

            Dim TPSL As frmTPSL = New frmTPSL()
            TPSL.lblPrice.Text = "Take Profit Price"
            TPSL.Text = "Set Take Profit ~ " + symbol + "@" + custodianId
            TPSL.lblUName.Text = mappedUserId + " - " + TlAccountName.Text


            For Each row As UltraGridRow In TriggersCntrl1.TriggersGrid.Rows
                ' The side and direction matching is the same as in DoSetTakeProfit4PosCntrl.
                If qty > 0 Then     'sell
                    If tickerId = row.Cells(1).Value And oct_type = row.Cells(8).Value And row.Cells(4).Value = "Sell" And (row.Cells(15).Value = "GT" Or row.Cells(15).Value = "GTE") Then
                        ToDeleteTriggers.Add(row.Cells(0).Value)
                    End If
                Else                'buy
                    If tickerId = row.Cells(1).Value And oct_type = row.Cells(8).Value And row.Cells(4).Value = "Buy" And (row.Cells(15).Value = "LT" Or row.Cells(15).Value = "LTE") Then
                        ToDeleteTriggers.Add(row.Cells(0).Value)
                    End If
                End If
            Next

            If qty > 0 Then    'sell
                condition = "GTE"
                TPSL.lblGTLT.Text = ">="
                tradeMode = "-1"

                TPSL.SetSellMode()
                TPSL.IsQtyPositive = True

            Else    'buy

                condition = "LTE"
                TPSL.lblGTLT.Text = "<="
                tradeMode = "1"

                TPSL.SetBuyMode()
                TPSL.IsQtyPositive = False

            End If

            ' The last price goes to the dialog unchanged, commas and all.
            TPSL.CurrentLastPrice = Selected_Row.Cells(4).Value
            TPSL.IsTakeProfiT = True
            TPSL.txtUserID.Text = Master.mappedUserId
            TPSL.userId = Master.mappedUserId
            TPSL.triggerType = "ORDR"
            TPSL.tickerId = tickerId
            TPSL.Op = condition
            TPSL.condition = "LAST"
            TPSL.Symbol = symbol
            TPSL.txtSymbol.Text = symbol + "@" + custodianId
            TPSL.tradeMode = tradeMode
            ' CLng rounds to a whole number and "#,#" groups thousands. For example, 1250.6 shows
            ' as "1,251", and a zero quantity shows as an empty box because "#" digits are
            ' optional.
            TPSL.txtQty.Text = Format(CLng(Available), "#,#")
            TPSL.quantity = Available
            TPSL.limitAmount = "0"
            TPSL.expiration = "0"

            If Val(opamt) > 0 Then
                ' The price is shown with at least one and at most five decimals. For example, 1.5
                ' shows as "1.5" and 1234.123456 as "1,234.12346".
                TPSL.txtConditionPrice.Text = Format(CDbl(opamt), "#,###0.0####")
            Else
                TPSL.txtConditionPrice.Text = ""
            End If
            TPSL.opamount = opamt
            TPSL.custodianId = oct_type
            TPSL.triggerAction = "add"
            TPSL.UserEmail = Master.MappedEmail

            TPSL.CBOTriggExp.SelectedIndex = 5
            Dim expiration_day As String
            Dim expiration_year As Date = Now.AddYears(1)
            expiration_day = DateDiff(DateInterval.Day, Now, expiration_year)
            TPSL.expire = expiration_day

            TPSL.outputType = "xml"
            If ToDeleteTriggers.Count = 0 Then
            Else
                TPSL.ToDeleteList = ToDeleteTriggers
            End If

            TPSL.Show()
            TPSL.btnSubmit.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Any exception from DoSetTakeProfit is dropped silently. DoSetTakeProfit already reports its
    ''' own errors in a message box.
    ''' </summary>
    Private Sub TakeProfitToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Try
            DoSetTakeProfit()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds a stop-loss dialog from Selected_Row. It reads the existing stop price from cell 17
    ''' and the available quantity from cell 18. If cell 18 is zero, it falls back to the cell in
    ''' the column keyed "available".
    ''' </summary>
    Private Sub DoSetStopLoss()
        Try


            Dim ToDeleteTriggers As List(Of String) = New List(Of String)
            Dim custodianId As String = Selected_Row.Cells(2).Value

            Dim symbol As String = Selected_Row.Cells(1).Value
            Dim tickerId As String = GetTickerID(symbol, "1", custodianId)
            Dim qty As String = Selected_Row.Cells(3).Value
            Dim oct_type As String = Selected_Row.Cells(10).Value

            If (oct_type = "" Or oct_type = "MKT") Then oct_type = "0"
            Dim opamt As String = StripCommas(Selected_Row.Cells(17).Value)
            If Val(opamt) = 0 Then opamt = ""
            Dim Available As String = Math.Abs(Val(StripCommas(Selected_Row.Cells(18).Value)))
            If Val(Available) = 0 Then Available = Math.Abs(Val(StripCommas(Selected_Row.Cells("available").Value)))
            Dim condition As String
            Dim tradeMode As String
            Dim TPSL As frmTPSL = New frmTPSL()
            TPSL.lblPrice.Text = "Stop Loss Price"
            TPSL.Text = "Set Stop Loss ~ " + symbol + "@" + custodianId
            TPSL.lblUName.Text = mappedUserId + " - " + TlAccountName.Text


            ' Directions are the reverse of take-profit. A long position gathers Sell triggers
            ' using LT or LTE, and a short position gathers Buy triggers using GT or GTE.
            For Each row As UltraGridRow In TriggersCntrl1.TriggersGrid.Rows
                If qty > 0 Then     'sell
                    If tickerId = row.Cells(1).Value And oct_type = row.Cells(8).Value And row.Cells(4).Value = "Sell" And (row.Cells(15).Value = "LT" Or row.Cells(15).Value = "LTE") Then
                        ToDeleteTriggers.Add(row.Cells(0).Value)
                    End If
                Else                'buy
                    If tickerId = row.Cells(1).Value And oct_type = row.Cells(8).Value And row.Cells(4).Value = "Buy" And (row.Cells(15).Value = "GT" Or row.Cells(15).Value = "GTE") Then
                        ToDeleteTriggers.Add(row.Cells(0).Value)
                    End If
                End If
            Next

            ' A long position sells once the last price is at or below the stop. A short position
            ' buys once it is at or above the stop.
            If qty > 0 Then    'sell
                condition = "LTE"
                TPSL.lblGTLT.Text = "<="
                tradeMode = "-1"

                TPSL.SetSellMode()
                TPSL.IsQtyPositive = True

            Else    'buy

                condition = "GTE"
                TPSL.lblGTLT.Text = ">="
                tradeMode = "1"

                TPSL.SetBuyMode()
                TPSL.IsQtyPositive = False
            End If

            TPSL.CurrentLastPrice = Selected_Row.Cells(4).Value
            ' This flag marks the dialog as stop-loss, in place of the take-profit flag set by the
            ' other methods.
            TPSL.IsStopLoass = True
            TPSL.txtUserID.Text = Master.mappedUserId
            TPSL.userId = Master.mappedUserId
            TPSL.triggerType = "ORDR"
            TPSL.tickerId = tickerId
            TPSL.Op = condition
            TPSL.condition = "LAST"
            TPSL.Symbol = symbol
            TPSL.txtSymbol.Text = symbol + "@" + custodianId
            TPSL.tradeMode = tradeMode
            ' The same whole-number rounding and empty-on-zero display apply as for take-profit.
            TPSL.txtQty.Text = Format(CLng(Available), "#,#")
            TPSL.quantity = Available
            TPSL.limitAmount = "0"
            TPSL.expiration = "0"

            If Val(opamt) > 0 Then
                TPSL.txtConditionPrice.Text = Format(CDbl(opamt), "#,###0.0####")
            Else
                TPSL.txtConditionPrice.Text = ""
            End If

            TPSL.opamount = opamt
            TPSL.custodianId = oct_type
            TPSL.triggerAction = "add"
            TPSL.UserEmail = Master.MappedEmail

            TPSL.CBOTriggExp.SelectedIndex = 5
            Dim expiration_day As String
            Dim expiration_year As Date = Now.AddYears(1)
            expiration_day = DateDiff(DateInterval.Day, Now, expiration_year)
            TPSL.expire = expiration_day

            TPSL.outputType = "xml"
            If ToDeleteTriggers.Count = 0 Then
            Else
                TPSL.ToDeleteList = ToDeleteTriggers
            End If

            TPSL.Show()
            TPSL.btnSubmit.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Any exception from DoSetStopLoss is swallowed here. DoSetStopLoss already catches and
    ''' reports its own errors.
    ''' </summary>
    Private Sub StopLossToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Try
            DoSetStopLoss()
        Catch ex As Exception

        End Try
    End Sub


End Class
End Namespace
