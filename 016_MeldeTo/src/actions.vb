''' <summary>
''' Empty class: it declares no fields, properties, methods or events.
''' </summary>
Public Class actions

End Class
