Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
    ''' <summary>
    ''' Creation filter that the consoles set on their grids so column headers show no sort
    ''' indicator: the SortIndicatorUIElement of each header is removed once its children are made.
    ''' </summary>
    Public Class NoSortIndicatorsCreationFilter
        Implements IUIElementCreationFilter

        Public Event Doit(ByVal sender As Object, ByVal e As UIElementAdjustedEventArgs)

        Public Sub AfterCreateChildElements(ByVal parent As UIElement) Implements IUIElementCreationFilter.AfterCreateChildElements
            If TypeOf parent Is HeaderUIElement Then
                Dim indicator As UIElement = parent.GetDescendant(GetType(SortIndicatorUIElement))
                If indicator IsNot Nothing Then parent.ChildElements.Remove(indicator)
            End If
        End Sub

        Public Function BeforeCreateChildElements(ByVal parent As UIElement) As Boolean Implements IUIElementCreationFilter.BeforeCreateChildElements
            Return False
        End Function
    End Class
End Namespace
