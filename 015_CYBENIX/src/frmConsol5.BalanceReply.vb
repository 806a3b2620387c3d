' Turns a balances-and-positions XML reply carried on the user data into two typed tables, one
' cash row per balance record and one holding row per position record, then hands both to
' cashIscoming and portHandler. A missing or "-1" portfolio changes nothing, while malformed XML
' exits after FullUserInfo has already been replaced.
Option Compare Text

Imports System.IO
Imports System.Xml

Namespace CYBENIX
Partial Public Class frmConsol5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads one UserBalancesPortfolioAPI3 reply (as frmConsol4.ApplyBalanceReply reads it, without the
    ''' ticker and trigger extras) into the cash and holdings tables of this console.
    ''' </summary>
    Private Sub ApplyBalanceReply(ByVal ar As Master.userData, Optional ByVal forec As Boolean = True)
        Dim ud As Master.userData = ar
        If ud.Portfoilio Is Nothing OrElse ud.Portfoilio = "-1" Then Exit Sub
        FullUserInfo = ud
        Dim ds As New DataSet
        Try
            ' The OTC / CFD tag pair is removed because its name would not parse as XML. Commas go
            ' too, so "1,250.5" reaches the tables as "1250.5".
            ds.ReadXml(New StringReader(ud.Portfoilio.Replace("</OTC / CFD>", "").Replace("<OTC / CFD>", "").Replace(",", "").Replace(vbLf, "")))
        Catch ex As XmlException
            Exit Sub
        End Try
        ' Absent columns read as empty text instead of throwing.
        Dim Col = Function(r As DataRow, name As String) As String
                      If r.Table.Columns.Contains(name) Then Return r(name).ToString
                      Return ""
                  End Function

        Dim dc As New DsObjects.DtCashNewDataTable
        Dim balance As DataTable = Nothing
        ' Exactly three tables means the third holds balances whatever its name. Otherwise only a
        ' table named Balance is used.
        If ds.Tables.Count = 3 Then
            balance = ds.Tables(2)
        ElseIf ds.Tables.Contains("Balance") Then
            balance = ds.Tables("Balance")
        End If
        If balance IsNot Nothing Then
            For Each row As DataRow In balance.Rows
                ' Overdraft and MarginExposure fall back to "0" when empty or absent.
                dc.AddDtCashNewRow(ud.UserId, Col(row, "currencySymbol"), Col(row, "cashBalance"), Col(row, "availableForTrading"), Col(row, "availableForWithdrawal"), Col(row, "reserved"), Col(row, "currencyDesc"), Col(row, "suspendedCurrency"), Col(row, "currencyId"), If(Col(row, "overdraft") = "", "0", Col(row, "overdraft")), If(Col(row, "MarginExposure") = "", "0", Col(row, "MarginExposure")))
            Next
        End If

        Dim dt As New DsObjects.DtNewPortfDataTable
        ' A three-table reply yields no holdings, so portHandler receives an empty table.
        If ds.Tables.Count <> 3 AndAlso ds.Tables.Contains("position") Then
            For Each dr As DataRow In ds.Tables("position").Rows
                Try
                    Dim uQTY As String = "#,#0"
                    Try
                        ' A missing or non-integer tickerId keeps the default, so a quantity of
                        ' 1500 shows as "1,500".
                        uQTY = Master.GetQtyDecimalFormatString(CInt(dr("tickerId")))
                    Catch ex As Exception
                    End Try
                    ' Columns 0 to 8 and 10 are read by position, so the reply's column order
                    ' matters. A row with too few columns is skipped on its own.
                    dt.AddDtNewPortfRow(ud.UserId, dr(0).ToString, dr(1).ToString, dr(2).ToString, Format(Val(StripCommas(dr(3).ToString())), uQTY), dr(4).ToString, dr(5).ToString, dr(6).ToString, dr(7).ToString, dr(8).ToString, dr(10).ToString, Col(dr, "subUserId"), Col(dr, "contractSize"), Col(dr, "reserved"), Col(dr, "available"), Col(dr, "custodianName"), Col(dr, "tickerId"), "", "", "", "", "", Col(dr, "LastBid"), Col(dr, "LastAsk"), Col(dr, "LastVolume"), Col(dr, "MarginPaid"), Col(dr, "UnrealizedPL"), Col(dr, "UnrealizedPLPercent"), Col(dr, "totalCost"), Col(dr, "DescriptionEN"), Col(dr, "PendingQuantity"), Col(dr, "actualCost"), Col(dr, "PendingQuantityBuy"), Col(dr, "PendingQuantitySell"), Col(dr, "AverageCostComm"))
                Catch ex As Exception
                End Try
            Next
        End If

        cashIscoming(ud.UserId, ud.Username, dc)
        portHandler(ud.UserId, dt)
    End Sub
End Class
End Namespace
