' Holds one tile of treemap data: a symbol's name, price, change and percent, some sizing values,
' and an optional collection of child MapInfo items that lets tiles nest into a tree. The setters
' for Name, Price, Change, Percent and Size raise PropertyChanged with the property's name, so
' bound views refresh when those values change. The other setters store their value without
' raising any event. MyMapper reads IsParent, TickerId, FSize, Name, Description, Price, Change
' and Percent when it colours a node.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Public Class MapInfo
    Implements INotifyPropertyChanged
    Dim _name As String

    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Name"))
        End Set
    End Property
    ''' <summary>
    ''' Setting this raises no change event. A value of 0 makes MyMapper paint the tile light gray
    ''' at font size 20 and skip its tooltip.
    ''' </summary>
    Dim _TickerId As Integer
    Public Property TickerId() As Integer
        Get
            Return _TickerId
        End Get
        Set(ByVal value As Integer)
            _TickerId = value
        End Set
    End Property
    Dim _price As Double
    Public Property Price As Double
        Get
            Return _price
        End Get
        Set(ByVal value As Double)
            _price = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Price"))
        End Set
    End Property
    Dim _change As Double
    Public Property Change As Double
        Get
            Return _change
        End Get
        Set(ByVal value As Double)
            _change = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Change"))
        End Set
    End Property
    Dim _percent As Double
    Public Property Percent As Double
        Get
            Return _percent
        End Get
        Set(ByVal value As Double)
            _percent = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Percent"))
        End Set
    End Property
    ''' <summary>
    ''' When True, MyMapper returns at once and leaves the node's fill, font and tooltip untouched.
    ''' </summary>
    Dim _IsParent As Boolean
    Public Property IsParent() As Boolean
        Get
            Return _IsParent
        End Get
        Set(ByVal value As Boolean)
            _IsParent = value
        End Set
    End Property
    Dim _Description As String
    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property
    Dim _MaxV As Long
    Public Property MaxV As Long
        Get
            Return _MaxV
        End Get
        Set(ByVal value As Long)
            _MaxV = value
        End Set
    End Property
    Dim _MinV As Long
    Public Property MinV As Long
        Get
            Return _MinV
        End Get
        Set(ByVal value As Long)
            _MinV = value
        End Set
    End Property
    ''' <summary>
    ''' Scales the tile's label: MyMapper sets the font size to (1 + FSize) * 8, so 0 gives 8 and
    ''' 1.5 gives 20.
    ''' </summary>
    Dim _FSize As Double
    Public Property FSize As Double
        Get
            Return _FSize
        End Get
        Set(ByVal value As Double)
            _FSize = value
        End Set
    End Property
    Dim _size As Long
    Public Property Size As Long
        Get
            Return _size
        End Get
        Set(ByVal value As Long)
            _size = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Size"))
        End Set
    End Property
    ''' <summary>
    ''' Starts as Nothing, since no collection is created here, so callers must assign one before
    ''' adding children. Replacing the collection raises no event, but adds and removes inside it
    ''' are signalled by the ObservableCollection itself.
    ''' </summary>
    Dim _SubItems As ObservableCollection(Of MapInfo)
    Public Property SubItems As ObservableCollection(Of MapInfo)
        Get
            Return _SubItems
        End Get
        Set(ByVal value As ObservableCollection(Of MapInfo))
            _SubItems = value
        End Set
    End Property

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
End Class
