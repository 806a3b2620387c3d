' Stand-in for the Infragistics WPF treemap (XamTreemap, NodeBinder, TreemapNode,
' TreemapNodeClickEventArgs, ValueMapper): the members that 010_HMap's heatmapctl.xaml,
' HeatMap.xaml.vb and MyMapper.vb use. The map shows one node per item of ItemsSource, with the
' text, value and child items that the NodeBinder for the item's type names, nested inside its
' parent node (a plain nested layout, not sized by value) and styled by its ValueMappers; a right
' click on a node raises NodeMouseRightButtonDown.

<Assembly: System.Windows.Markup.XmlnsDefinition("http://schemas.infragistics.com/xaml", "Infragistics.Controls.Charts")>

Public Class XamTreemap
    Inherits ItemsControl

    Public ReadOnly Property NodeBinders As New ObservableCollection(Of NodeBinder)
    Public ReadOnly Property ValueMappers As New ObservableCollection(Of ValueMapper)

    Public Event NodeMouseRightButtonDown As EventHandler(Of TreemapNodeClickEventArgs)

    Protected Overrides Function IsItemItsOwnContainerOverride(item As Object) As Boolean
        Return TypeOf item Is TreemapNode
    End Function

    Protected Overrides Function GetContainerForItemOverride() As DependencyObject
        Return New TreemapNode(Me)
    End Function

    Protected Overrides Sub PrepareContainerForItemOverride(element As DependencyObject, item As Object)
        MyBase.PrepareContainerForItemOverride(element, item)
        BindNode(CType(element, TreemapNode), item)
    End Sub

    ''' <summary>
    ''' Fills a node from the binder whose TargetTypeName is the item's type name, then lets each
    ''' value mapper style it.
    ''' </summary>
    Friend Sub BindNode(node As TreemapNode, item As Object)
        node.DataContext = item
        Dim binder = NodeBinders.FirstOrDefault(Function(b) b.TargetTypeName = item.GetType().Name)
        If binder Is Nothing Then Return
        node.Header = ReadPath(item, binder.TextPath)
        node.Value = Convert.ToDouble(If(ReadPath(item, binder.ValuePath), 0))
        node.ItemsSource = TryCast(ReadPath(item, binder.ItemsSourcePath), IEnumerable)
        For Each mapper In ValueMappers
            mapper.MapValue(node)
        Next
    End Sub

    Private Shared Function ReadPath(item As Object, path As String) As Object
        If String.IsNullOrEmpty(path) Then Return Nothing
        Dim prop = item.GetType().GetProperty(path)
        Return If(prop Is Nothing, Nothing, prop.GetValue(item, Nothing))
    End Function

    Friend Sub OnNodeMouseRightButtonDown(node As TreemapNode, e As MouseButtonEventArgs)
        RaiseEvent NodeMouseRightButtonDown(Me, New TreemapNodeClickEventArgs(node, e))
    End Sub
End Class

''' <summary>Names, for items of one type, the properties that give a node its text, value and children.</summary>
Public Class NodeBinder
    Inherits DependencyObject

    Public Property TargetTypeName As String
    Public Property ValuePath As String
    Public Property TextPath As String
    Public Property ItemsSourcePath As String
End Class

''' <summary>One tile of the map: its text is the Header, its children the Items.</summary>
Public Class TreemapNode
    Inherits HeaderedItemsControl

    Private ReadOnly owner As XamTreemap

    Friend Sub New(owner As XamTreemap)
        Me.owner = owner
    End Sub

    Public Property Value As Double

    Public Property Fill As Brush
        Get
            Return Background
        End Get
        Set(value As Brush)
            Background = value
        End Set
    End Property

    Protected Overrides Function IsItemItsOwnContainerOverride(item As Object) As Boolean
        Return TypeOf item Is TreemapNode
    End Function

    Protected Overrides Function GetContainerForItemOverride() As DependencyObject
        Return New TreemapNode(owner)
    End Function

    Protected Overrides Sub PrepareContainerForItemOverride(element As DependencyObject, item As Object)
        MyBase.PrepareContainerForItemOverride(element, item)
        owner.BindNode(CType(element, TreemapNode), item)
    End Sub

    Protected Overrides Sub OnMouseRightButtonDown(e As MouseButtonEventArgs)
        MyBase.OnMouseRightButtonDown(e)
        owner.OnNodeMouseRightButtonDown(Me, e)
    End Sub
End Class

Public Class TreemapNodeClickEventArgs
    Inherits EventArgs

    Public Sub New(node As TreemapNode, mouseEventArgs As MouseButtonEventArgs)
        Me.Node = node
        Me.MouseEventArgs = mouseEventArgs
    End Sub

    Public ReadOnly Property Node As TreemapNode
    Public ReadOnly Property MouseEventArgs As MouseButtonEventArgs
End Class

''' <summary>Base of a mapper that styles a node from its data item, and resets it.</summary>
Public MustInherit Class ValueMapper
    Inherits DependencyObject

    Public MustOverride Sub MapValue(node As TreemapNode)
    Public MustOverride Sub ResetValue(node As TreemapNode)
End Class
