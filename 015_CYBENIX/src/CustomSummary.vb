' Grid summary calculators that total trade rows by side: sell or buy quantity, sell or buy value
' (quantity times price), and the quantity-weighted average sell or buy price. The grid drives
' each one through the ICustomSummaryCalculator cycle. BeginCustomSummary resets the running
' fields, AggregateCustomSummary adds to them once per row, and EndCustomSummary returns the
' result, so the fields are state shared across that one pass. The side is read from the summary's
' own source column, while Price and Quantity are read by column name. Rows whose Price text is
' MKT, and rows with an empty or DBNull side, are left out of every total, and Option Compare Text
' makes every string = here ignore case.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX


''' <summary>
''' Sums Quantity over sell-side rows and returns it as a Decimal boxed in Object.
''' </summary>
Public Class CountSellCalculator
    Implements ICustomSummaryCalculator
    ''' <summary>
    ''' Running sum. BeginCustomSummary resets it, so a later summary pass does not add onto the
    ''' previous one.
    ''' </summary>
    Private total As Decimal = 0

    Public Sub BeginCustomSummary(ByVal summarySettings As SummarySettings, ByVal rows As RowsCollection) _
     Implements ICustomSummaryCalculator.BeginCustomSummary
        total = 0
    End Sub

    Public Sub AggregateCustomSummary(ByVal summarySettings As SummarySettings, _
    ByVal row As UltraGridRow) Implements ICustomSummaryCalculator.AggregateCustomSummary

        ' The column the summary is attached to is read as the order side, so the side split only
        ' holds when the summary is defined on that column.
        Dim hiddencellvalue As Object = row.GetCellValue(summarySettings.SourceColumn)
        ' Convert.ToString returns an empty string for DBNull or Nothing, so a missing price
        ' reaches the MKT test as text rather than failing.
        Dim strprice As String = Convert.ToString(row.GetCellValue("Price"))

        ' Price text MKT (in any case, under Option Compare Text) carries no number, and the row
        ' is dropped even from this quantity count.
        If strprice = "MKT" Then
            Return
        End If

        ' Any non-empty side other than BUY (شراء in an Arabic session) counts as a sell.
        If IsDBNull(hiddencellvalue) OrElse String.IsNullOrEmpty(hiddencellvalue.ToString) OrElse hiddencellvalue.ToString.ToUpper = "BUY" OrElse hiddencellvalue.ToString = "شراء" Then
            Return
        Else
            ' Quantity arrives as a late-bound Object and is added to the Decimal; for example,
            ' sell rows of 100 and 250 give 350.
            total += row.GetCellValue("Quantity")
        End If

    End Sub

    Public Function EndCustomSummary(ByVal summarySettings As SummarySettings, ByVal rows As RowsCollection) As Object _
    Implements ICustomSummaryCalculator.EndCustomSummary
        ' With no qualifying rows, the result is the Decimal 0 set in BeginCustomSummary.
        Return total
    End Function

End Class

''' <summary>
''' Buy counterpart of CountSellCalculator: any non-empty side other than SELL (بيع in Arabic) counts as a buy.
''' </summary>
Public Class CountBuyCalculator
    Implements ICustomSummaryCalculator
    Private total As Decimal = 0

    Public Sub BeginCustomSummary(ByVal summarySettings As SummarySettings, ByVal rows As RowsCollection) _
    Implements ICustomSummaryCalculator.BeginCustomSummary
        total = 0
    End Sub

    Public Sub AggregateCustomSummary(ByVal summarySettings As SummarySettings, _
    ByVal row As UltraGridRow) Implements ICustomSummaryCalculator.AggregateCustomSummary

        Dim hiddencellvalue As Object = row.GetCellValue(summarySettings.SourceColumn)
        Dim strprice As String = Convert.ToString(row.GetCellValue("Price"))

        If strprice = "MKT" Then
            Return
        End If

        ' ToUpper yields SELL, which equals "Sell" here only because Option Compare Text ignores
        ' case in this comparison.
        If IsDBNull(hiddencellvalue) OrElse String.IsNullOrEmpty(hiddencellvalue.ToString) OrElse hiddencellvalue.ToString.ToUpper = "Sell" OrElse hiddencellvalue.ToString = "بيع" Then
            Return
        Else
            total += row.GetCellValue("Quantity")
        End If

    End Sub

    Public Function EndCustomSummary(ByVal summarySettings As SummarySettings, ByVal rows As RowsCollection) As Object _
      Implements ICustomSummaryCalculator.EndCustomSummary
        Return total
    End Function

End Class

''' <summary>
''' Sums Quantity times price over sell rows, kept as a Double.
''' </summary>
Public Class SellValueCalculator
    Implements ICustomSummaryCalculator
    Private total As Double = 0

    Public Sub BeginCustomSummary(ByVal summarySettings As SummarySettings, ByVal rows As RowsCollection) _
    Implements ICustomSummaryCalculator.BeginCustomSummary
        total = 0
    End Sub

    Public Sub AggregateCustomSummary(ByVal summarySettings As SummarySettings, _
    ByVal row As UltraGridRow) Implements ICustomSummaryCalculator.AggregateCustomSummary

        Dim hiddencellvalue As Object = row.GetCellValue(summarySettings.SourceColumn)
        Dim strprice As String = Convert.ToString(row.GetCellValue("Price"))

        If strprice = "MKT" Then
            Return
        End If

        If IsDBNull(hiddencellvalue) OrElse String.IsNullOrEmpty(hiddencellvalue.ToString) OrElse hiddencellvalue.ToString.ToUpper = "BUY" OrElse hiddencellvalue.ToString = "شراء" Then
            Return
        Else
            ' Val parses the leading number of the price text; for example, Quantity 100 at Price
            ' 12.5 adds 1250.
            total += row.GetCellValue("Quantity") * Val(strprice)
        End If

    End Sub

    Public Function EndCustomSummary(ByVal summarySettings As SummarySettings, ByVal rows As RowsCollection) As Object _
    Implements ICustomSummaryCalculator.EndCustomSummary
        Return total
    End Function

End Class

''' <summary>
''' Buy counterpart of SellValueCalculator, excluding rows whose side is SELL or بيع.
''' </summary>
Public Class BuyValueCalculator
    Implements ICustomSummaryCalculator
    Private total As Double = 0

    Public Sub BeginCustomSummary(ByVal summarySettings As SummarySettings, ByVal rows As RowsCollection) _
      Implements ICustomSummaryCalculator.BeginCustomSummary
        total = 0
    End Sub

    Public Sub AggregateCustomSummary(ByVal summarySettings As SummarySettings, _
      ByVal row As UltraGridRow) Implements ICustomSummaryCalculator.AggregateCustomSummary

        Dim hiddencellvalue As Object = row.GetCellValue(summarySettings.SourceColumn)

        Dim strprice As String = Convert.ToString(row.GetCellValue("Price"))

        If strprice = "MKT" Then
            Return
        End If


        If IsDBNull(hiddencellvalue) OrElse String.IsNullOrEmpty(hiddencellvalue.ToString) OrElse hiddencellvalue.ToString.ToUpper = "Sell" OrElse hiddencellvalue.ToString = "بيع" Then
            Return
        Else
            ' Same valuation as the sell side; for example, 40 at 2.5 adds 100.
            total += row.GetCellValue("Quantity") * Val(strprice)
        End If

    End Sub

    Public Function EndCustomSummary(ByVal summarySettings As SummarySettings, ByVal rows As RowsCollection) As Object _
      Implements ICustomSummaryCalculator.EndCustomSummary
        Return total
    End Function

End Class

''' <summary>
''' Quantity-weighted average sell price. Value and quantity are summed per row, and the division
''' happens only at the end.
''' </summary>
Public Class SellAvgCalculator
    Implements ICustomSummaryCalculator
    Private total As Double = 0
    ''' <summary>
    ''' Divisor for the average. It grows only on rows that also added to total.
    ''' </summary>
    Private TotQty As Integer = 0

    Public Sub BeginCustomSummary(ByVal summarySettings As SummarySettings, ByVal rows As RowsCollection) _
      Implements ICustomSummaryCalculator.BeginCustomSummary
        total = 0
        TotQty = 0
    End Sub

    Public Sub AggregateCustomSummary(ByVal summarySettings As SummarySettings, _
      ByVal row As UltraGridRow) Implements ICustomSummaryCalculator.AggregateCustomSummary

        Dim hiddencellvalue As Object = row.GetCellValue(summarySettings.SourceColumn)
        Dim strprice As String = Convert.ToString(row.GetCellValue("Price"))

        If strprice = "MKT" Then
            Return
        End If


        If IsDBNull(hiddencellvalue) OrElse String.IsNullOrEmpty(hiddencellvalue.ToString) OrElse hiddencellvalue.ToString.ToUpper = "BUY" OrElse hiddencellvalue.ToString = "شراء" Then
            Return
        Else
            total += row.GetCellValue("Quantity") * Val(strprice)
            ' Uses the same rows and the same quantity as the value line above, so the numerator
            ' and divisor stay in step.
            TotQty += row.GetCellValue("Quantity")
        End If

    End Sub

    Public Function EndCustomSummary(ByVal summarySettings As SummarySettings, ByVal rows As RowsCollection) As Object _
      Implements ICustomSummaryCalculator.EndCustomSummary
        If TotQty > 0 Then
            ' For example, 100 at 10 and 300 at 12 give 4600 / 400 = 11.5, not the plain mean of
            ' 11.
            Return total / TotQty
        Else
            ' When no sell row qualified, an Integer 0 is returned instead of dividing by zero.
            Return 0
        End If
    End Function

End Class
''' <summary>
''' Buy counterpart of SellAvgCalculator, with the same zero-quantity guard in EndCustomSummary.
''' </summary>
Public Class BuyAvgCalculator
    Implements ICustomSummaryCalculator
    Private total As Double = 0
    Private TotQty As Integer = 0

    Public Sub BeginCustomSummary(ByVal summarySettings As SummarySettings, ByVal rows As RowsCollection) _
      Implements ICustomSummaryCalculator.BeginCustomSummary
        total = 0
        TotQty = 0
    End Sub

    Public Sub AggregateCustomSummary(ByVal summarySettings As SummarySettings, _
      ByVal row As UltraGridRow) Implements ICustomSummaryCalculator.AggregateCustomSummary

        Dim hiddencellvalue As Object = row.GetCellValue(summarySettings.SourceColumn)
        Dim strprice As String = Convert.ToString(row.GetCellValue("Price"))

        If strprice = "MKT" Then
            Return
        End If


        If IsDBNull(hiddencellvalue) OrElse String.IsNullOrEmpty(hiddencellvalue.ToString) OrElse hiddencellvalue.ToString.ToUpper = "Sell" OrElse hiddencellvalue.ToString = "بيع" Then
            Return
        Else
            total += row.GetCellValue("Quantity") * Val(strprice)
            TotQty += row.GetCellValue("Quantity")
        End If

    End Sub

    Public Function EndCustomSummary(ByVal summarySettings As SummarySettings, ByVal rows As RowsCollection) As Object _
     Implements ICustomSummaryCalculator.EndCustomSummary
        If TotQty > 0 Then
            Return total / TotQty
        Else
            Return 0
        End If
    End Function

End Class
End Namespace
