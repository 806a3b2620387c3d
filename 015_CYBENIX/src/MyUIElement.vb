Namespace CYBENIX
''' <summary>
''' The UI element that the grids' creation filters hand to their handlers, carrying the object it
''' stands for (a grid column, a tab manager) in Tag.
''' </summary>
Public Class MyUIElement
    Public Tag As Object
End Class
End Namespace
