' Stand-in for the Infragistics WPF ContextMenuManager and the ContextMenuService.Manager attached
' property, as 010_HMap's heatmapctl.xaml uses them: a manager with OpenMode RightClick, set on an
' element, opens its ContextMenu there on a right click once the menu's Opening event lets it.

Public Enum OpenMode
    RightClick
End Enum

Public Class ContextMenuManager
    Public Property OpenMode As OpenMode
    Public Property ContextMenu As XamContextMenu
End Class

Public NotInheritable Class ContextMenuService
    Public Shared ReadOnly ManagerProperty As DependencyProperty =
        DependencyProperty.RegisterAttached("Manager", GetType(ContextMenuManager), GetType(ContextMenuService),
                                            New PropertyMetadata(Nothing, AddressOf OnManagerChanged))

    Public Shared Function GetManager(element As DependencyObject) As ContextMenuManager
        Return CType(element.GetValue(ManagerProperty), ContextMenuManager)
    End Function

    Public Shared Sub SetManager(element As DependencyObject, value As ContextMenuManager)
        element.SetValue(ManagerProperty, value)
    End Sub

    Private Shared Sub OnManagerChanged(d As DependencyObject, e As DependencyPropertyChangedEventArgs)
        Dim element = TryCast(d, FrameworkElement)
        If element Is Nothing Then Return
        RemoveHandler element.ContextMenuOpening, AddressOf OnContextMenuOpening
        Dim manager = TryCast(e.NewValue, ContextMenuManager)
        If manager IsNot Nothing Then
            element.ContextMenu = manager.ContextMenu
            AddHandler element.ContextMenuOpening, AddressOf OnContextMenuOpening
        End If
    End Sub

    Private Shared Sub OnContextMenuOpening(sender As Object, e As ContextMenuEventArgs)
        Dim element = CType(sender, FrameworkElement)
        Dim manager = GetManager(element)
        If manager Is Nothing OrElse manager.ContextMenu Is Nothing OrElse manager.OpenMode <> OpenMode.RightClick Then Return
        Dim args As New OpeningEventArgs()
        manager.ContextMenu.OnOpening(args)
        If args.Cancel Then
            e.Handled = True
        Else
            element.ContextMenu = manager.ContextMenu
        End If
    End Sub
End Class
