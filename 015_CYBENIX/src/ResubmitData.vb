Namespace CYBENIX
''' <summary>
''' Each instance holds one result row. success is an Integer rather than a Boolean, and newOrderId
''' is an Integer while orderId is a String.
''' </summary>
Public Class ResubmitData
    Public Property success As Integer
    Public Property orderId As String
    ''' <summary>
    ''' An Integer property defaults to 0 when it is never set, so a 0 here cannot be told apart
    ''' from a missing value.
    ''' </summary>
    Public Property newOrderId As Integer
    Public Property message As String
End Class

Public Class RootResubmit
    ''' <summary>
    ''' The class never creates the list, so Data stays Nothing until it is assigned, and a For Each
    ''' over a fresh RootResubmit throws NullReferenceException.
    ''' </summary>
    Public Property Data As List(Of ResubmitData)
End Class

''' <summary>
''' Each instance holds one order row with a Selected flag. Every other value, including Quantity
''' and Price, is kept as a String, so any numeric parsing happens outside this class.
''' </summary>
Public Class ClsOfOrdersToResubmit
    ''' <summary>
    ''' A Boolean backing field starts as False, so a new row is unselected until Selected is set.
    ''' </summary>
    Private _Selected As Boolean
    Private _OrderID As String
    ''' <summary>
    ''' This is a String, unlike the Integer ResubmitData.newOrderId, so copying between them needs
    ''' a conversion; for example, 0 becomes "0".
    ''' </summary>
    Private _NewOrderID As String
    Private _Type As String
    Private _InvNo As String
    Private _Symbol As String
    Private _Market As String
    Private _Quantity As String
    Private _Price As String
    Private _Message As String
    ''' <summary>
    ''' The properties below only read and write these fields without checks, so empty or Nothing
    ''' strings pass through unchanged.
    ''' </summary>
    Private _MarketOrderID As String

    Public Property Selected As Boolean
        Get
            Return _Selected
        End Get
        Set(value As Boolean)
            _Selected = value
        End Set
    End Property

    Public Property OrderID As String
        Get
            Return _OrderID
        End Get
        Set(value As String)
            _OrderID = value
        End Set
    End Property

    Public Property NewOrderID As String
        Get
            Return _NewOrderID
        End Get
        Set(value As String)
            _NewOrderID = value
        End Set
    End Property

    Public Property Type As String
        Get
            Return _Type
        End Get
        Set(value As String)
            _Type = value
        End Set
    End Property

    Public Property InvNo As String
        Get
            Return _InvNo
        End Get
        Set(value As String)
            _InvNo = value
        End Set
    End Property

    Public Property Symbol As String
        Get
            Return _Symbol
        End Get
        Set(value As String)
            _Symbol = value
        End Set
    End Property

    Public Property Market As String
        Get
            Return _Market
        End Get
        Set(value As String)
            _Market = value
        End Set
    End Property

    Public Property Quantity As String
        Get
            Return _Quantity
        End Get
        Set(value As String)
            _Quantity = value
        End Set
    End Property

    Public Property Price As String
        Get
            Return _Price
        End Get
        Set(value As String)
            _Price = value
        End Set
    End Property

    Public Property Message As String
        Get
            Return _Message
        End Get
        Set(value As String)
            _Message = value
        End Set
    End Property

    Public Property MarketOrderID As String
        Get
            Return _MarketOrderID
        End Get
        Set(value As String)
            _MarketOrderID = value
        End Set
    End Property
End Class
End Namespace
