' Refreshes the order-entry form when the symbol box loses focus, and is declared with Option
' Compare Text, so every = and <> string comparison here ignores case. In edit mode it first
' reloads the validity and instruction lists for the current market and applies the saved
' OrderSettings values. It then starts the watchlist worker, refreshes custodians when the symbol
' changes, and moves focus to the first empty order field. Last, it fetches the ticker's note on a
' background task, caches it per ticker, and sets NeedsConfirmation from it.
Option Compare Text

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports System.Math
Imports System.Collections.Generic
Imports System.Dynamic
Imports System.Linq
Imports MD_Tools
Imports System.Web.Script.Serialization
Imports winHorzantalTogle
Imports System.Runtime.CompilerServices
Imports System.ServiceModel
Imports ModulusFE.StockChartX
Imports ModulusFE
Imports CYBENIX.RemotingEvents.Client
Imports Charting
Imports CYBENIX.ZalriVio
Imports CYBENIX.DsObjects
Imports IB.Utils

Namespace CYBENIX
Partial Public Class frmConsol3
    Inherits System.Windows.Forms.Form

    Public Async Sub cbSymbols_Leave(sender As Object, e As EventArgs) Handles cbSymbols.Leave2

        ' Enter and Escape are mapped to submit and cancel before the early exits, so the mapping
        ' holds even when nothing else runs.
        Me.AcceptButton = cmdSubmit
        Me.CancelButton = Button1

        If isclosed = True Then Exit Sub
        If cbSymbols.UltraTextEditor1.Text.Length < 1 Then Exit Sub


        Application.DoEvents()
        ' Focus goes to the first field still missing: user, then quantity, then price. For
        ' example, a quantity of "1,500" becomes 1500 once commas are stripped, so focus goes to
        ' price. Val gives 0 for non-numeric text, which counts as missing.
        If txtUName.Text = "" Or Val(txtUName.Text) = 0 Then
            txtUName.Focus()
        Else


            If Val(txtqty.Text.Replace(",", "")) = 0 Then
                txtqty.Focus()
            Else
                txtPrice.Focus()
            End If
        End If


        ' Picking a symbol other than the one remembered in myselectedS means the order no longer
        ' comes from a position. The comparison ignores case.
        If myselectedS <> cbSymbols.UltraTextEditor1.Text Then
            CalledFromPos = False
        End If
        If isModifying = True Then


            Dim xPercent As Integer = 0
            Dim ismktPrice As Boolean = False

            Try
                ' In OrderSettings, item 2 is matched as ExpiryId, 3 as InstructionID, 4 as a day
                ' offset, and 5 and 6 as the max and min values.
                If OrderSettings.Length <> 0 Then
                    Try


                        '    ''cleaning up the valiities
                        cbValidity.Items.Clear()


                        Dim mmarket = marketid
                        '-----------------------------------------
                        ''Refill THe Validities


                        For i = 0 To Master.ObjDsAll.DtExp.Rows.Count - 1
                            ' Only expiry rows whose first column equals the market id are listed;
                            ' column 2 supplies the text shown.
                            If Val(Master.ObjDsAll.DtExp.Rows(i)(0)) = Val(mmarket) Then

                                cbValidity.Items.Add((Master.ObjDsAll.DtExp.Rows(i)(2)))

                            End If
                        Next i
                        Dim drw() As DataRow
                        drw = Master.ObjDsAll.DtExp.Select("ExpiryId='" & OrderSettings(2) & "'")
                        If Not drw Is Nothing AndAlso drw.Length > 0 Then
                            cbValidity.Text = CType(drw(0), DsObjects.DtExpRow).ExpiryDesc
                            ' The day offset is added to the current date. For example, an offset
                            ' of 3 shows the short date three days ahead.
                            cboDays.Text = FormatDateTime(Now.AddDays(Val(OrderSettings(4))), DateFormat.ShortDate)
                        Else

                            ' With no matching expiry row, the validity falls back to "None" and
                            ' cboDays keeps its previous text.
                            cbValidity.Text = "None"

                        End If
                    Catch ex As Exception
                        Master.Logger("TradeStation: cbSymbols Leave Function   ", Now, ex.Message & "|" & ex.StackTrace)
                    End Try


                    Try

                        '------------------------------------------
                        ''FIll cbInst
                        Try

                            For Each r As DataRow In Master.ObjDsAll.DtMarketInstruction.Rows
                                If Val(r(0)) = Val(marketid) Then
                                    Dim flag As Boolean = True
                                    For i = 0 To cboInst.Items.Count - 1
                                        ' An instruction is added only if no existing item already
                                        ' has the same value, so duplicate rows for a market
                                        ' appear once.
                                        If Me.cboInst.Items(i).DataValue = r.Item(2) Then
                                            flag = False
                                            Exit For
                                        End If
                                    Next

                                    If flag = True Then
                                        ' this check for mapping inst ID

                                        cboInst.Items.Add(r.Item(2))

                                    End If


                                End If
                            Next r

                        Catch ex As Exception ''nothing


                        End Try


                        Try
                            Try ''Populate cbinst by inst ID
                                ' The list is rebuilt from empty, keyed by column 1 with column 2
                                ' as display text, and deduplicated on column 1.
                                cboInst.Items.Clear()

                                For Each r As DataRow In Master.ObjDsAll.DtMarketInstruction.Rows
                                    If Val(r(0)) = Val(marketid) Then
                                        Dim flag As Boolean = True
                                        For i = 0 To cboInst.Items.Count - 1
                                            If Me.cboInst.Items(i).DataValue = r.Item(1) Then
                                                flag = False
                                                Exit For
                                            End If
                                        Next

                                        If flag = True Then
                                            ' this check for mapping inst ID

                                            cboInst.Items.Add(r.Item(1), CStr(r.Item(2)))

                                        End If


                                    End If
                                Next r

                                ' The first entry is selected and the change handler is called
                                ' directly, so the dependent controls match a default instruction
                                ' before the saved one is looked for.
                                cboInst.SelectedIndex = 0
                                Call cboInst_ValueChanged(Nothing, Nothing)
                            Catch ex As Exception

                            End Try

                            ''CHECK IF THE MARKET INSTRUCTION EXISTS FOR THIS TICKER for the selected instruction in EDIT MODE
                            Dim selectedMKTInst As DataRow() = Master.ObjDsAll.DtMarketInstruction.Select("InstructionID = '" & OrderSettings(3) & "'")
                            If selectedMKTInst.Length > 0 Then
                                Dim indexnumber As Integer = 0
                                For i As Integer = 0 To cboInst.Items.Count - 1
                                    ' Items are matched on column 1 of the saved instruction's
                                    ' row. If none matches, indexnumber stays 0 and the first
                                    ' entry stays selected.
                                    If cboInst.Items.Item(i).DataValue.ToString = selectedMKTInst(0)(1).ToString Then
                                        indexnumber = i
                                        Exit For
                                    End If
                                Next

                                cboInst.SelectedIndex = indexnumber
                                Call cboInst_ValueChanged(Nothing, Nothing)
                            Else
                                cboInst.Text = "None"
                            End If

                        Catch ex As Exception

                        End Try

                    Catch ex As Exception
                        Master.Logger("TradeStation: cbSymbols Leave Function   ", Now, ex.ToString)
                    End Try


                    '---------------------------
                    If OrderSettings(5) <> 0 Then
                        txtmax.Text = OrderSettings(5)

                    Else
                        txtmax.Text = ""
                    End If


                    If OrderSettings(6) <> 0 Then
                        txtmin.Text = OrderSettings(6)

                    Else
                        txtmin.Text = ""
                    End If

                End If
            Catch ex As Exception
                ' Any failure while restoring the saved settings locks the edit fields and clears
                ' Master.isNotModifyEnabled.
                cboInst.Enabled = False
                cbValidity.Enabled = False
                txtmax.Enabled = False
                txtmin.Enabled = False
                Master.isNotModifyEnabled = False
            End Try

        End If

        If calledForSpicialTID = False Then

            ' A pending fromTab flag is used up here and ends the handler early. That skips the
            ' custodian refresh and the confirmation lookup for this leave.
            If fromTab = True Then
                fromTab = False
                Exit Sub

            End If
            If isModifying = False Then
                chkMarketValue.Checked = False
            End If
            symb = cbSymbols.UltraTextEditor1.Text
            ' The worker is started only when idle, because RunWorkerAsync throws on a
            ' BackgroundWorker that is still busy.
            If Me.bkFillWatchlist.IsBusy <> True Then
                ' Start the asynchronous operation.
                Me.bkFillWatchlist.RunWorkerAsync()

            End If

        Else
            If fromTab = True Then
                fromTab = False
                Exit Sub

            End If
            symb = cbSymbols.UltraTextEditor1.Text
        End If


        ' Custodians are reloaded only when the symbol text differs from the last one loaded,
        ' ignoring case. The remembered custodian choice is reset so it is not carried over to
        ' another symbol.
        If lastSymbolLoadedForCustodians <> cbSymbols.UltraTextEditor1.Text Then
            lastSymbolLoadedForCustodians = cbSymbols.UltraTextEditor1.Text
            lastSymbolSelectedForCus = ""
            FillCustodian()
        End If


        Application.DoEvents()
        If txtUName.Text = "" Or Val(txtUName.Text) = 0 Then
            txtUName.Focus()
        Else


            If Val(txtqty.Text.Replace(",", "")) = 0 Then
                txtqty.Focus()
            Else
                txtPrice.Focus()
            End If


        End If


        Try

            If IsNothing(cbSymbols.Selected_Row) = False Then

                Me.NeedsConfirmation = False
                ' The confirmation result is cached in ConfirmationText as a ticker id and note
                ' pair. Leaving again on the same ticker reuses the note without another server
                ' call.
                Dim tickerID As String = cbSymbols.Selected_Row.Cells("TickerID").Value.ToString

                If Me.ConfirmationText.Key <> tickerID Then
                    Me.ConfirmationText = Nothing
                    Dim watchlistString As String = Nothing
                    ' Confirmation is required while the lookup runs and if it does not complete.
                    Me.NeedsConfirmation = True
                    ' The lookup runs on a worker thread. Code after the Await continues on the
                    ' form's thread, where it can safely set form state.
                    Await Task.Factory.StartNew(
                    Sub()
                        watchlistString = GetToConfirmation(tickerID)
                    End Sub)
                    If Not watchlistString Is Nothing Then
                        ' A note containing "1|" means the order needs a Yes/No confirmation.
                        ' Contains is an ordinal check and is not affected by Option Compare Text.
                        If watchlistString.Contains("1|") Then
                            Me.NeedsConfirmation = True
                            Me.ConfirmationText = New KeyValuePair(Of String, String)(tickerID, watchlistString)
                        Else
                            Me.NeedsConfirmation = False
                            Me.ConfirmationText = New KeyValuePair(Of String, String)(tickerID, watchlistString)
                        End If
                    Else
                        ' With no note returned, ConfirmationText stays empty, so the next leave
                        ' on this ticker queries the server again.
                        Me.NeedsConfirmation = False
                    End If
                Else
                    If Me.ConfirmationText.Value.Contains("1|") Then
                        Me.NeedsConfirmation = True
                    Else
                        Me.NeedsConfirmation = False
                    End If
                End If

            End If

        Catch ex As Exception
            Master.Logger("TradeStation: cbSymbols Leave Function   ", Now, ex.ToString)
        End Try

    End Sub


    ''' <summary>
    ''' The ticker's order note from GetTickerNoteAPI.php (asked as sniperConsole asks it); a "1|" in it asks
    ''' for a Yes/No before the order is sent.
    ''' </summary>
    Private Function GetToConfirmation(ByVal tickerId As String) As String
        ' The query carries the ticker id and the current BuySell value, so the note can differ
        ' between buy and sell. The page text is returned unchanged.
        Return Master.GetSKPage(Master.ServerPath.ToString() & "/API/GetTickerNoteAPI.php?tickerId=" & tickerId & "&type=" & BuySell, False, "", 0, "", "", "", 10000, False, False)
    End Function

End Class
End Namespace
