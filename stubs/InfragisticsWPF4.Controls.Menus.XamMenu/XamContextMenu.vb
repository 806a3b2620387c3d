' Stand-in for the Infragistics WPF context menu (XamContextMenu, XamMenuItem, XamMenuSeparator,
' OpeningEventArgs): the members that 010_HMap's heatmapctl.xaml and HeatMap.xaml.vb use, on the
' WPF ContextMenu, MenuItem and Separator.

<Assembly: System.Windows.Markup.XmlnsDefinition("http://schemas.infragistics.com/xaml", "Infragistics.Controls.Menus")>

''' <summary>A context menu that raises Opening, which may cancel it, before it opens.</summary>
Public Class XamContextMenu
    Inherits ContextMenu

    Public Event Opening As EventHandler(Of OpeningEventArgs)

    Protected Friend Overridable Sub OnOpening(e As OpeningEventArgs)
        RaiseEvent Opening(Me, e)
    End Sub
End Class

Public Class XamMenuItem
    Inherits MenuItem
End Class

Public Class XamMenuSeparator
    Inherits Separator
End Class

''' <summary>Set Cancel to keep the menu closed.</summary>
Public Class OpeningEventArgs
    Inherits System.ComponentModel.CancelEventArgs
End Class
