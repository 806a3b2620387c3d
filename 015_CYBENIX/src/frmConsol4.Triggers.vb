' Loads one user's order and alert triggers from the server as CSV text and turns each usable row
' into a Triggers object for the form. The form handle recorded in Master.MyCachedIDs decides
' whether the request may be answered from cache. Rows are split on commas and filtered by field
' count and done flag. Field 13 then sends each row to either the order list or the alert list.
' Ticker symbol and market come from Master's dictionaries, with a server lookup when the ticker
' is unknown. Only the order list is passed on to UpdateTriggersData. Option Compare Text makes
' the comparisons below case-insensitive, so "ordr" or "gt" match like "ORDR" or "GT".
Option Compare Text

Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.Media
Imports System.Web
Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinDock
Imports Microsoft.Win32
Imports Infragistics.Win.UltraWinGrid
Imports ZalriVio

Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form

    Public Async Sub GetTriggers(ByVal userid As String)
        Dim msg As String = ""
        Try
            Dim getPendingOrdrURL As String
            Dim pendingStr As String
            Dim parts() As String
            ' With no user name, or the placeholder "0", no request is made and both trigger lists
            ' keep whatever they held before.
            If txtUName.Text = "0" Or txtUName.Text = "" Then
                Exit Sub
            End If
            Dim firstcall As Boolean = False

            ' The first form to ask for a userid records its handle and fetches fresh data. That
            ' same form fetches fresh again on later calls. A different form asking for the same
            ' userid sets usecache True. For example, if form A registered user 7, form B's call
            ' for user 7 uses the cache.
            If Master.MyCachedIDs.ContainsKey(userid) Then
                If Master.MyCachedIDs(userid) = Me.Handle Then
                    usecache = False
                Else
                    usecache = True
                End If
            Else
                Master.MyCachedIDs.Add(userid, Me.Handle)
                usecache = False
            End If
            getPendingOrdrURL = Master.ServerPath & "/api/viewtriggerapi.php?userId=" & userid & "&outputType=csv"
            ' The usecache value just decided is what GetSKPage receives. A Nothing result is
            ' treated as a failed fetch.
            pendingStr = Master.GetSKPage(getPendingOrdrURL, False, "", 0, "", "", "", 8000, Me.usecache, False)

            ' On a Nothing response the method leaves both lists unchanged and does not call
            ' UpdateTriggersData.
            If pendingStr Is Nothing Then
                Exit Sub
            End If

            ' A non-empty response rebuilds both lists from scratch. An empty one falls to the
            ' Else branch, which also leaves two empty lists.
            If pendingStr.Length > 0 Then
                TriggersOfOrdrsList = New BindingList(Of Triggers)
                TriggersOfAlertsList = New BindingList(Of Triggers)
                parts = pendingStr.Split(vbNewLine)
                If parts.Length > 0 Then
                    For Each line As String In parts
                        ' Lines of zero or one character are skipped, so blank lines never reach
                        ' the field split.
                        If line.Length > 1 Then
                            Dim ThisTrigger As New Triggers
                            ' Fields are split on every comma with no quoting. A comma inside a
                            ' description would shift all later columns.
                            Dim aryy() = line.Split(",")
                            ' Rows need at least 17 fields, because indexes 0 to 16 are read
                            ' below. Extra trailing fields are ignored.
                            If aryy.Length < 17 Then
                                Continue For
                            Else
                                ' Field 11 is the done flag. Rows with "1" are dropped, so only
                                ' rows still in force are listed.
                                If aryy(11).Trim = "1" Then 'for active only
                                    Continue For
                                Else
                                    ' Only type "ORDR" goes to the order list. Every other value
                                    ' in field 13 is handled as an alert.
                                    If aryy(13).Trim = "ORDR" Then
                                        'TradeID
                                        ThisTrigger.SerialNumber = aryy(0).Trim
                                        'TickerID
                                        ThisTrigger.TickerId = aryy(2).Trim
                                        ' CInt throws on a non-numeric ticker id, which ends the
                                        ' whole load in the Catch with both lists emptied. An
                                        ' unknown ticker is fetched and passed to UpdateTicker
                                        ' before the dictionary reads below.
                                        If Not Master.TIDVSSymbol.ContainsKey(CInt(aryy(2).Trim)) Then
                                            Dim X = New Tickers
                                            X = DataManager.GetTickerInfoFromServer(ThisTrigger.TickerId)
                                            DataManager.UpdateTicker(X)
                                        End If
                                        ' These indexer reads throw if the ticker is still missing
                                        ' from either dictionary after the lookup, and that also
                                        ' lands in the Catch.
                                        ThisTrigger.Symbol = Master.TIDVSSymbol.Item(CInt(aryy(2).Trim))
                                        ThisTrigger.Market = Master.TidVsMKT.Item(CInt(aryy(2).Trim))
                                        ' Field 6 equal to "1" means buy and anything else means
                                        ' sell. The label is English or Arabic according to
                                        ' Master.Lang.
                                        If Master.Lang = Charting.Language.en_US Then
                                            If aryy(6).Trim = "1" Then
                                                ThisTrigger.TradeType = "Buy"
                                            Else
                                                ThisTrigger.TradeType = "Sell"
                                            End If
                                        Else
                                            If aryy(6).Trim = "1" Then
                                                ThisTrigger.TradeType = "شراء"
                                            Else
                                                ThisTrigger.TradeType = "بيع"
                                            End If

                                        End If

                                        ' Any numeric zero, such as "0" or "0.00", shows as "MKT".
                                        ' Other numbers use the pattern below. For example, 1234.5
                                        ' becomes "1,234.5", 10 becomes "10.0", and 0.123456
                                        ' rounds to "0.12346". Text that is not a number is kept
                                        ' as is.
                                        If IsNumeric(aryy(10).Trim) AndAlso CDbl(aryy(10).Trim) = 0 Then
                                            ThisTrigger.LimitAmount = "MKT"
                                        Else
                                            Dim tmp As Double = 0
                                            If Double.TryParse(aryy(10).Trim, tmp) Then
                                                ThisTrigger.LimitAmount = Format(tmp, "###,###,##0.0####")
                                            Else
                                                ThisTrigger.LimitAmount = aryy(10).Trim
                                            End If
                                        End If
                                        ' Val reads only the leading number, so "12abc" gives 12
                                        ' and an empty field gives 0.
                                        ThisTrigger.Quantity = Val(aryy(8).Trim)
                                        ' The expiry date is stored untrimmed, exactly as it
                                        ' appears in the row.
                                        ThisTrigger.ExpiryDate = (aryy(7))

                                        If Master.Lang = Charting.Language.en_US Then
                                            ' CDbl throws on non-numeric text here, ending in the
                                            ' Catch. Done is set only for a value of zero, so a
                                            ' flag such as "2" leaves Done unset.
                                            If CDbl(aryy(11).Trim) = 0 Then
                                                ThisTrigger.Done = "Active"
                                            End If
                                        Else
                                            If CDbl(aryy(11).Trim) = 0 Then
                                                ThisTrigger.Done = "فعّال"
                                            End If
                                        End If

                                        ThisTrigger.Condition = aryy(3).Trim
                                        ThisTrigger.OperatorOfTrigger = aryy(4).Trim
                                        Dim t As Double = 0
                                        ' An unparsable amount becomes 0 rather than failing the
                                        ' row.
                                        If Double.TryParse(aryy(5).Trim, t) Then
                                            ThisTrigger.OpAmount = t
                                        Else
                                            ThisTrigger.OpAmount = 0
                                        End If
                                        ThisTrigger.Description = aryy(1).Trim
                                        ThisTrigger.Priority = aryy(9).Trim
                                        ThisTrigger.CustodianId = aryy(12).Trim
                                        ThisTrigger.TriggerType = aryy(13).Trim
                                        ThisTrigger.InvestorId = aryy(14).Trim
                                        ThisTrigger.FullName = aryy(15).Trim
                                        ThisTrigger.ArabicName = aryy(16).Trim
                                        ThisTrigger.SubUserID = 0

                                        Dim tmpStr As String
                                        ' The operator code becomes a spaced phrase placed between
                                        ' the condition and the amount. An unmatched code leaves
                                        ' tmpStr unassigned in this branch.
                                        Select Case ThisTrigger.OperatorOfTrigger
                                            Case "GT"
                                                tmpStr = "   Greater than   "
                                            Case "LT"
                                                tmpStr = "   Less than   "
                                            Case "GTE"
                                                tmpStr = "   Greater than or equal to   "
                                            Case "LTE"
                                                tmpStr = "   Less than or equal to   "
                                        End Select

                                        ' The finished order trigger is added only after every
                                        ' field has been read. A throw part way through the row
                                        ' therefore adds nothing for it.
                                        ThisTrigger.TriggerDetails = ThisTrigger.Condition + tmpStr + ThisTrigger.OpAmount
                                        TriggersOfOrdrsList.Add(ThisTrigger)

                                    Else

                                        'TradeID
                                        ThisTrigger.SerialNumber = aryy(0).Trim
                                        'TickerID
                                        ThisTrigger.TickerId = aryy(2).Trim
                                        If Not Master.TIDVSSymbol.ContainsKey(CInt(aryy(2).Trim)) Then
                                            Dim X = New Tickers
                                            X = DataManager.GetTickerInfoFromServer(ThisTrigger.TickerId)
                                            DataManager.UpdateTicker(X)
                                        End If
                                        ThisTrigger.Symbol = Master.TIDVSSymbol.Item(CInt(aryy(2).Trim))
                                        ThisTrigger.Market = Master.TidVsMKT.Item(CInt(aryy(2).Trim))
                                        If Master.Lang = Charting.Language.en_US Then
                                            If aryy(6).Trim = "1" Then
                                                ThisTrigger.TradeType = "Buy"
                                            Else
                                                ThisTrigger.TradeType = "Sell"
                                            End If
                                        Else
                                            If aryy(6).Trim = "1" Then
                                                ThisTrigger.TradeType = "شراء"
                                            Else
                                                ThisTrigger.TradeType = "بيع"
                                            End If

                                        End If

                                        ' Unlike the order branch, this is an exact text test. "0"
                                        ' gives "MKT", but "0.00" parses and is shown as "0.0".
                                        If aryy(10).Trim = "0" Then
                                            ThisTrigger.LimitAmount = "MKT"
                                        Else
                                            Dim tmp As Double = 0
                                            ' This parse uses the untrimmed field. Double.TryParse
                                            ' accepts surrounding white space, so the result
                                            ' matches the trimmed text.
                                            If Double.TryParse(aryy(10), tmp) Then
                                                ThisTrigger.LimitAmount = Format(tmp, "###,###,##0.0####")
                                            Else
                                                ThisTrigger.LimitAmount = aryy(10).Trim
                                            End If
                                        End If


                                        ThisTrigger.Quantity = Val(aryy(8).Trim)
                                        ThisTrigger.ExpiryDate = (aryy(7))
                                        If Master.Lang = Charting.Language.en_US Then
                                            ' Text comparison here means a flag written as "0.0"
                                            ' leaves Done unset. The order branch would mark that
                                            ' same value as active through CDbl.
                                            If aryy(11).Trim = "0" Then
                                                ThisTrigger.Done = "Active"
                                            End If
                                        Else
                                            If aryy(11).Trim = "0" Then
                                                ThisTrigger.Done = "فعّال"
                                            End If
                                        End If
                                        ThisTrigger.Condition = aryy(3).Trim
                                        ThisTrigger.OperatorOfTrigger = aryy(4).Trim
                                        Dim t As Double = 0
                                        ' An unparsable alert amount is stored as the text "0".
                                        If Double.TryParse(aryy(5).Trim, t) Then
                                            ThisTrigger.OpAmount = Format(t, "")
                                        Else
                                            ThisTrigger.OpAmount = "0"
                                        End If

                                        ThisTrigger.Description = aryy(1).Trim
                                        ThisTrigger.Priority = aryy(9).Trim
                                        ThisTrigger.CustodianId = aryy(12).Trim
                                        ThisTrigger.TriggerType = aryy(13).Trim
                                        ThisTrigger.InvestorId = aryy(14).Trim
                                        ThisTrigger.FullName = aryy(15).Trim
                                        ThisTrigger.ArabicName = aryy(16).Trim
                                        ThisTrigger.SubUserID = 0

                                        ' Initialising to an empty string keeps the details string
                                        ' defined when the operator code matches none of the four
                                        ' cases.
                                        Dim tmpStr As String = ""
                                        Select Case ThisTrigger.OperatorOfTrigger
                                            Case "GT"
                                                tmpStr = "   Greater Than   "
                                            Case "LT"
                                                tmpStr = "   Less Than   "
                                            Case "GTE"
                                                tmpStr = "  Greater Than Or Equal to  "
                                            Case "LTE"
                                                tmpStr = "   Less Than Or Equal to   "
                                        End Select

                                        ThisTrigger.TriggerDetails = ThisTrigger.Condition + tmpStr + ThisTrigger.OpAmount
                                        ' Alert triggers are only kept in TriggersOfAlertsList.
                                        ' Nothing in this method passes them to
                                        ' UpdateTriggersData.
                                        TriggersOfAlertsList.Add(ThisTrigger)
                                    End If
                                End If

                            End If
                        End If
                    Next
                End If
            Else
                TriggersOfOrdrsList = New BindingList(Of Triggers)
                TriggersOfAlertsList = New BindingList(Of Triggers)
            End If

            ' This point is reached with a rebuilt order list, possibly empty, so the display is
            ' refreshed even when the user has no triggers.
            If Not TriggersOfOrdrsList Is Nothing Then UpdateTriggersData(TriggersOfOrdrsList)
        Catch ex As Exception
            ' Any exception discards the rows parsed so far by replacing both lists with empty
            ' ones. The error is logged and UpdateTriggersData is not called.
            TriggersOfOrdrsList = New BindingList(Of Triggers)
            TriggersOfAlertsList = New BindingList(Of Triggers)
            Master.Logger(" GetTriggers() in TradeStation : ", Now, ex.ToString & "| Date Variable  = " & msg)
        End Try
    End Sub


End Class
End Namespace
