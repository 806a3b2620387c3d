' Holds one custodian as a bindable, serializable pair whose setters store the value and then
' raise PropertyChanged under the property's name.
Imports System.ComponentModel

''' <summary>
''' A custodian: id and name, shown by name in the custodian lists.
''' </summary>
<Serializable>
Public Class Custodians
    Implements INotifyPropertyChanged

    <NonSerialized>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Private Sub onPropertyChanged(sender As Object, propertyName As String)
        RaiseEvent PropertyChanged(sender, New PropertyChangedEventArgs(propertyName))
    End Sub
    ''' <summary>
    ''' The id is a String, unlike the Integer ids of Currency, Markets and DtSymbols. Comparisons
    ''' with it are text comparisons, and an unset id is Nothing rather than 0.
    ''' </summary>
    Private _CustodianID As String
    Public Property CustodianID As String
        Get
            Return _CustodianID
        End Get
        Set(value As String)
            _CustodianID = value
            onPropertyChanged(Me, "CustodianID")
        End Set
    End Property
    Private _CustodianName As String
    Public Property CustodianName As String
        Get
            Return _CustodianName
        End Get
        Set(value As String)
            _CustodianName = value
            onPropertyChanged(Me, "CustodianName")
        End Set
    End Property
End Class
