Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Namespace Global.CYBENIX

    Public Class RemoveSortIndicatorCreationFilter
        Implements IUIElementCreationFilter
        Public Sub AfterCreateChildElements(ByVal parent As UIElement) Implements Infragistics.Win.IUIElementCreationFilter.AfterCreateChildElements
            'AfterCreateChildElements is called after the elements of the passed-in parent element are created
            'This is a good place to add/reposition/remove elements or perform any other custom logic

            ' Check if the parent is a HeaderUIElement
            If TypeOf parent Is HeaderUIElement Then
                ' Try to get the SortIndicatorUIElement
                Dim uiElement As UIElement = parent.GetDescendant(GetType(SortIndicatorUIElement))
                ' If the SortIndicatorUIElement exists, remove it.
                If uiElement IsNot Nothing Then
                    ' Save the rect
                    Dim sortIndicatorRect As Rectangle = uiElement.Rect
                    Dim headerLabel As UIElement = TryCast(parent.GetDescendant(GetType(TextUIElement)), TextUIElement)

                    ' Set the TextUIElement - we don't have to do this but it illustrates how and what
                    ' you would set if you wanted to alter the sort indicator.
                    headerLabel.Rect = parent.RectInsideBorders

                    ' Remove the SortIndicatorUIElement so that it won’t be displayed
                    parent.ChildElements.Remove(uiElement)
                End If
            End If
        End Sub
        Public Function BeforeCreateChildElements(ByVal parent As UIElement) As Boolean Implements Infragistics.Win.IUIElementCreationFilter.BeforeCreateChildElements
            Return False
        End Function

    End Class
    Public Class NORVARELCompare
        Implements IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim cell1 As UltraGridCell = CType(x, UltraGridCell)
            Dim cell2 As UltraGridCell = CType(y, UltraGridCell)
            Dim value1 As Double
            If IsDBNull(cell1.Value) = True Then
                value1 = 0
            Else
                value1 = Val(cell1.Value.ToString.Replace(",", ""))

            End If

            Dim value2 As Double
            If IsDBNull(cell2.Value) = True Then
                value2 = 0
            Else
                value2 = Val(cell2.Value.ToString.Replace(",", ""))

            End If

            Dim result As Integer
            If value1 = value2 Then
                result = 0
            ElseIf value1 > value2 Then
                result = 1
            ElseIf value1 < value2 Then
                result = -1
            End If


            Return result
        End Function
    End Class
    Public Class MyCustomSummarySettings
        Implements ICustomSummaryCalculator
        Dim decTotal As Double = 0
        Dim _sum As Double = 0
        Private Sub BeginCustomSummary(ByVal summarySettings As Infragistics.Win.UltraWinGrid.SummarySettings, ByVal rows As Infragistics.Win.UltraWinGrid.RowsCollection) Implements Infragistics.Win.UltraWinGrid.ICustomSummaryCalculator.BeginCustomSummary
            decTotal = 0
            _sum = 0
        End Sub

        Private Sub AggregateCustomSummary(ByVal summarySettings As Infragistics.Win.UltraWinGrid.SummarySettings, ByVal row As UltraGridRow) Implements Infragistics.Win.UltraWinGrid.ICustomSummaryCalculator.AggregateCustomSummary
            decTotal += row.Cells("calc").Value
            _sum += row.Cells("QTY").Value
        End Sub


        Private Function EndCustomSummary(ByVal summarySettings As SummarySettings, ByVal rows As RowsCollection) As Object Implements Infragistics.Win.UltraWinGrid.ICustomSummaryCalculator.EndCustomSummary
            ' Calculate the weighted price
            If _sum > 0 Then
                Return decTotal / _sum
            Else
                Return 0
            End If
        End Function
    End Class
End Namespace
