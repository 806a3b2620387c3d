' Carries the same set of fields as MapInfo: name, ticker id, price, change, percent, sizing
' values and a description. PropertyChanged is raised only from the Name, Price, Change, Percent
' and Size setters. Its SubItems holds MapInfo children rather than ParentMapInfo, so any deeper
' nesting has to come from those children's own SubItems. MyMapper checks node data with TypeOf
' against MapInfo, so it does not colour a node bound to a ParentMapInfo.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Public Class ParentMapInfo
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
    ''' Stored without a change notice, like IsParent, Description, MaxV, MinV and FSize.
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
    Dim _FSize As Double
    Public Property FSize As Double
        Get
            Return _FSize
        End Get
        Set(ByVal value As Double)
            _FSize = value
        End Set
    End Property
    ''' <summary>
    ''' Size, MaxV and MinV are Long while FSize is Double, and nothing here ties these values
    ''' together or checks their ranges.
    ''' </summary>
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
    ''' Left as Nothing until assigned. The setter raises no event, so replacing the whole
    ''' collection is not announced to bindings, while adds and removes inside it are signalled by
    ''' the ObservableCollection itself.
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
