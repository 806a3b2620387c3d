' Holds one observable quote row per instrument, wraps a list of those rows so data-binding
' controls can use it, and keeps connection and session settings in a plain serializable holder.
' Every Watchlist setter stores its value and then raises PropertyChanged with the property's own
' name. The BindingList inside WatclistDataSource listens to that event for each row it holds and
' raises ListChanged, which the wrapper re-raises with itself as the sender. So assigning one
' field on one row refreshes that cell in a bound grid, and added, removed, replaced or cleared
' rows reach the grid by the same ListChanged path. TorriLia has no behaviour and raises no
' events.
Imports System.ComponentModel
''' <summary>
''' Nearly every field is kept as text exactly as assigned, with no parsing, trimming or range
''' checks. Only TickerID and CMAP are Integer and start at 0; every String starts as Nothing. A new
''' instance raises no events until a setter runs.
''' </summary>
<Serializable()>
Public Class Watchlist
    Implements INotifyPropertyChanged
    ''' <summary>
    ''' Every setter calls this notifier, which passes the sender and name through unchanged. The
    ''' string each setter passes is therefore the only link between a change and the property a
    ''' binding watches. RaiseEvent does nothing when no handler is attached, so setting fields on a
    ''' row that is in no list simply stores the value.
    ''' </summary>
    Private Sub onPropertyChanged(sender As Object, propertyName As String)
        RaiseEvent PropertyChanged(sender, New PropertyChangedEventArgs(propertyName))
    End Sub

    ''' <summary>
    ''' Setters raise the event on every assignment, even when the new value equals the old one. A
    ''' loop that rewrites unchanged fields still produces one ListChanged per assignment in the
    ''' list that holds the row.
    ''' </summary>
    Public Property SymbolAlias As String
        Get
            Return _SymbolAlias
        End Get
        Set(value As String)
            _SymbolAlias = value
            onPropertyChanged(Me, "SymbolAlias")
        End Set
    End Property
    Private _SymbolAlias As String

    Public Property Symbol As String
        Get
            Return _Symbol
        End Get
        Set(value As String)
            _Symbol = value
            onPropertyChanged(Me, "Symbol")
        End Set
    End Property
    Private _Symbol As String

    ''' <summary>
    ''' The literal must stay spelled exactly like the property, "Dirction". Bindings match changes
    ''' by this name, so renaming one without the other leaves the bound column stale.
    ''' </summary>
    Public Property Dirction As String
        Get
            Return _Dirction
        End Get
        Set(value As String)
            _Dirction = value
            onPropertyChanged(Me, "Dirction")
        End Set
    End Property
    Private _Dirction As String

    Public Property Description As String
        Get
            Return _Desc
        End Get
        Set(value As String)
            _Desc = value
            onPropertyChanged(Me, "Description")
        End Set
    End Property
    Private _Desc As String


    ''' <summary>
    ''' Backing fields do not always share the public name: PClose uses _Close, Last uses _Price,
    ''' Volume uses _Voluem and Description uses _Desc. The notification always carries the public
    ''' name, never the field name.
    ''' </summary>
    Public Property PClose As String
        Get
            Return _Close
        End Get
        Set(value As String)
            _Close = value
            onPropertyChanged(Me, "PClose")
        End Set
    End Property
    Private _Close As String

    Public Property High As String
        Get
            Return _high
        End Get
        Set(value As String)
            _high = value
            onPropertyChanged(Me, "High")
        End Set
    End Property
    Private _high As String

    Public Property Low As String
        Get
            Return _low
        End Get
        Set(value As String)
            _low = value
            onPropertyChanged(Me, "Low")
        End Set
    End Property
    Private _low As String

    Public Property Bid As String
        Get
            Return _Bid
        End Get
        Set(value As String)
            _Bid = value
            onPropertyChanged(Me, "Bid")
        End Set
    End Property
    Private _Bid As String

    Public Property BidVolume As String
        Get
            Return _BidVolume
        End Get
        Set(value As String)
            _BidVolume = value
            onPropertyChanged(Me, "BidVolume")
        End Set
    End Property
    Private _BidVolume As String

    Public Property Ask As String
        Get
            Return _ASK
        End Get
        Set(value As String)
            _ASK = value
            onPropertyChanged(Me, "Ask")
        End Set
    End Property
    Private _ASK As String

    Public Property AskVolume As String
        Get
            Return _AskVolume
        End Get
        Set(value As String)
            _AskVolume = value
            onPropertyChanged(Me, "AskVolume")
        End Set
    End Property
    Private _AskVolume As String

    Public Property Last As String
        Get
            Return _Price
        End Get
        Set(value As String)
            _Price = value

            onPropertyChanged(Me, "Last")
        End Set
    End Property
    Private _Price As String

    Public Property Trades As String
        Get
            Return _trades
        End Get
        Set(value As String)
            _trades = value
            onPropertyChanged(Me, "Trades")
        End Set
    End Property
    Private _trades As String

    Public Property Percent As String
        Get
            Return _Percent
        End Get
        Set(value As String)
            _Percent = value
            onPropertyChanged(Me, "Percent")
        End Set
    End Property
    Private _Percent As String

    Public Property Volume As String
        Get
            Return _Voluem
        End Get
        Set(value As String)
            _Voluem = value
            onPropertyChanged(Me, "Volume")
        End Set
    End Property
    Private _Voluem As String

    ''' <summary>
    ''' Visual Basic names are case-insensitive, so inside this setter value is the parameter, which
    ''' hides the Value property itself. The assignment copies the incoming text into _value and
    ''' does not read the property.
    ''' </summary>
    Public Property Value As String
        Get
            Return _value
        End Get
        Set(value As String)
            _value = value
            onPropertyChanged(Me, "Value")

        End Set
    End Property
    Private _value As String

    Public Property Change As String
        Get
            Return _Change
        End Get
        Set(value As String)
            _Change = value
            onPropertyChanged(Me, "Change")
        End Set
    End Property
    Private _Change As String
    ''' <summary>
    ''' TickerID is numeric, while UnderlyingTickerID further down is a String. Comparing the two
    ''' needs an explicit conversion, for example 15 against "15".
    ''' </summary>
    Public Property TickerID As Integer
        Get
            Return _TickerID
        End Get
        Set(value As Integer)
            _TickerID = value
            onPropertyChanged(Me, "TickerID")
        End Set
    End Property
    Private _TickerID As Integer

    Public Property AvgPrice As String
        Get
            Return _AvgPrice
        End Get
        Set(value As String)
            _AvgPrice = value
            onPropertyChanged(Me, "AvgPrice")
        End Set
    End Property
    Private _AvgPrice As String

    Public Property High52 As String
        Get
            Return _high52
        End Get
        Set(value As String)
            _high52 = value
            onPropertyChanged(Me, "High52")
        End Set
    End Property
    Private _high52 As String

    Public Property Low52 As String
        Get
            Return _Low52
        End Get
        Set(value As String)
            _Low52 = value
            onPropertyChanged(Me, "Low52")
        End Set
    End Property
    Private _Low52 As String

    Public Property Open As String
        Get
            Return _Open
        End Get
        Set(value As String)
            _Open = value
            onPropertyChanged(Me, "Open")
        End Set
    End Property
    Private _Open As String

    Public Property LimitUP As String
        Get
            Return _limitUP
        End Get
        Set(value As String)
            _limitUP = value
            onPropertyChanged(Me, "LimitUP")
        End Set
    End Property
    Private _limitUP As String

    Public Property LimitDown As String
        Get
            Return _limitDown
        End Get
        Set(value As String)
            _limitDown = value
            onPropertyChanged(Me, "LimitDown")
        End Set
    End Property
    Private _limitDown As String

    Public Property Market As String
        Get
            Return _Market
        End Get
        Set(value As String)
            _Market = value
            onPropertyChanged(Me, "Market")
        End Set
    End Property
    Private _Market As String

    Public Property ISIN As String
        Get
            Return _ISIN
        End Get
        Set(value As String)
            _ISIN = value
            onPropertyChanged(Me, "ISIN")
        End Set
    End Property
    Private _ISIN As String

    Public Property BloomBerg As String
        Get
            Return _Bloomberg
        End Get
        Set(value As String)
            _Bloomberg = value
            onPropertyChanged(Me, "BloomBerg")
        End Set
    End Property
    Private _Bloomberg As String

    Public Property DCH As String
        Get
            Return _DCH
        End Get
        Set(value As String)
            _DCH = value
            onPropertyChanged(Me, "DCH")
        End Set
    End Property
    Private _DCH As String

    Public Property DCL As String
        Get
            Return _DCL
        End Get
        Set(value As String)
            _DCL = value
            onPropertyChanged(Me, "DCL")
        End Set
    End Property
    Private _DCL As String

    Public Property IMP As String
        Get
            Return _IMP
        End Get
        Set(value As String)
            _IMP = value
            onPropertyChanged(Me, "IMP")
        End Set
    End Property
    Private _IMP As String

    Public Property IMV As String
        Get
            Return _IMV
        End Get
        Set(value As String)
            _IMV = value
            onPropertyChanged(Me, "IMV")
        End Set
    End Property
    Private _IMV As String

    Public Property ICP As String
        Get
            Return _ICP
        End Get
        Set(value As String)
            _ICP = value
            onPropertyChanged(Me, "ICP")
        End Set
    End Property
    Private _ICP As String

    Public Property ICV As String
        Get
            Return _ICV
        End Get
        Set(value As String)
            _ICV = value
            onPropertyChanged(Me, "ICV")
        End Set
    End Property
    Private _ICV As String

    ''' <summary>
    ''' An unset row reports 0 here, which cannot be told apart from an assigned 0.
    ''' </summary>
    Public Property CMAP As Integer
        Get
            Return _CMAP
        End Get
        Set(value As Integer)
            _CMAP = value
            onPropertyChanged(Me, "CMAP")
        End Set
    End Property
    Private _CMAP As Integer

    Public Property Sector As String
        Get
            Return _Sector
        End Get
        Set(value As String)
            _Sector = value
            onPropertyChanged(Me, "Sector")
        End Set
    End Property
    Private _Sector As String

    Public Property ReutersCode As String
        Get
            Return _ReutersCode
        End Get
        Set(value As String)
            _ReutersCode = value
            onPropertyChanged(Me, "ReutersCode")
        End Set
    End Property
    Private _ReutersCode As String

    Public Property Status As String
        Get
            Return _Status
        End Get
        Set(value As String)
            _Status = value
            onPropertyChanged(Me, "Status")
        End Set
    End Property
    Private _Status As String

    ''' <summary>
    ''' The bond and distribution members hold dates and rates as text. Any ordering or arithmetic
    ''' on them requires the caller to parse them first, using the culture that produced the text.
    ''' </summary>
    Public Property Bond_Issue_Date As String
        Get
            Return _Bond_Issue_Date
        End Get
        Set(value As String)
            _Bond_Issue_Date = value
            onPropertyChanged(Me, "Bond_Issue_Date")
        End Set
    End Property
    Private _Bond_Issue_Date As String

    Public Property Bond_Mutu_Date As String
        Get
            Return _Bond_Mutu_Date
        End Get
        Set(value As String)
            _Bond_Mutu_Date = value
            onPropertyChanged(Me, "Bond_Mutu_Date")
        End Set
    End Property
    Private _Bond_Mutu_Date As String

    Public Property Bond_Dist_Rate As String
        Get
            Return _Bond_Dist_Rate
        End Get
        Set(value As String)
            _Bond_Dist_Rate = value
            onPropertyChanged(Me, "Bond_Dist_Rate")
        End Set
    End Property
    Private _Bond_Dist_Rate As String

    Public Property Bond_Distributions As String
        Get
            Return _Bond_Distributions
        End Get
        Set(value As String)
            _Bond_Distributions = value
            onPropertyChanged(Me, "Bond_Distributions")
        End Set
    End Property
    Private _Bond_Distributions As String

    Public Property Next_Distribution As String
        Get
            Return _Next_Distribution
        End Get
        Set(value As String)
            _Next_Distribution = value
            onPropertyChanged(Me, "Next_Distribution")
        End Set
    End Property
    Private _Next_Distribution As String

    Public Property Last_Distribution As String
        Get
            Return _Last_Distribution
        End Get
        Set(value As String)
            _Last_Distribution = value
            onPropertyChanged(Me, "Last_Distribution")
        End Set
    End Property
    Private _Last_Distribution As String

    Public Property SecurityType As String
        Get
            Return _SecurityType
        End Get
        Set(value As String)
            _SecurityType = value
            onPropertyChanged(Me, "SecurityType")
        End Set
    End Property
    Private _SecurityType As String

    Public Property ContractSize As String
        Get
            Return _ContractSize
        End Get
        Set(value As String)
            _ContractSize = value
            onPropertyChanged(Me, "ContractSize")
        End Set
    End Property
    Private _ContractSize As String

    Public Property InitiMargin As String
        Get
            Return _InitiMargin
        End Get
        Set(value As String)
            _InitiMargin = value
            onPropertyChanged(Me, "InitiMargin")
        End Set
    End Property
    Private _InitiMargin As String

    Public Property SecurityCode As String
        Get
            Return _SecurityCode
        End Get
        Set(value As String)
            _SecurityCode = value
            onPropertyChanged(Me, "SecurityCode")
        End Set
    End Property
    Private _SecurityCode As String

    Public Property Note As String
        Get
            Return _Note
        End Get
        Set(value As String)
            _Note = value
            onPropertyChanged(Me, "Note")
        End Set
    End Property
    Private _Note As String

    Public Property UnderlyingTickerID As String
        Get
            Return _UnderlyingTickerID
        End Get
        Set(value As String)
            _UnderlyingTickerID = value
            onPropertyChanged(Me, "UnderlyingTickerID")
        End Set
    End Property
    Private _UnderlyingTickerID As String

    Public Property UnderlyingSymbol As String
        Get
            Return _UnderlyingSymbol
        End Get
        Set(value As String)
            _UnderlyingSymbol = value
            onPropertyChanged(Me, "UnderlyingSymbol")
        End Set
    End Property
    Private _UnderlyingSymbol As String

    Public Property CurrencySymbol As String
        Get
            Return _CurrencySymbol
        End Get
        Set(value As String)
            _CurrencySymbol = value
            onPropertyChanged(Me, "CurrencySymbol")
        End Set
    End Property
    Private _CurrencySymbol As String

    Public Property DescLocal As String
        Get
            Return _DescLocal
        End Get
        Set(value As String)
            _DescLocal = value
            onPropertyChanged(Me, "DescLocal")
        End Set
    End Property
    Private _DescLocal As String

    Public Property IndicativeMatchingPrice As String
        Get
            Return _IndicativeMatchingPrice
        End Get
        Set(value As String)
            _IndicativeMatchingPrice = value
            onPropertyChanged(Me, "IndicativeMatchingPrice")
        End Set
    End Property
    Private _IndicativeMatchingPrice As String

    Public Property IndicativeMatchingVolume As String
        Get
            Return _IndicativeMatchingVolume
        End Get
        Set(value As String)
            _IndicativeMatchingVolume = value
            onPropertyChanged(Me, "IndicativeMatchingVolume")
        End Set
    End Property
    Private _IndicativeMatchingVolume As String

    Public Property IndicativeClosingPrice As String
        Get
            Return _IndicativeClosingPrice
        End Get
        Set(value As String)
            _IndicativeClosingPrice = value
            onPropertyChanged(Me, "IndicativeClosingPrice")
        End Set
    End Property
    Private _IndicativeClosingPrice As String

    Public Property IndicativeClosingVolume As String
        Get
            Return _IndicativeClosingVolume
        End Get
        Set(value As String)
            _IndicativeClosingVolume = value
            onPropertyChanged(Me, "IndicativeClosingVolume")
        End Set
    End Property
    Private _IndicativeClosingVolume As String


    ''' <summary>
    ''' The Implements clause requires this signature to match PropertyChangedEventHandler.
    ''' BindingList subscribes to this event for each row it holds, which is what turns a setter
    ''' call into a list change.
    ''' </summary>
    Public Event PropertyChanged(sender As Object, e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged
End Class

''' <summary>
''' Adapts a BindingList(Of Watchlist) to the non-generic IBindingList contract so binding controls
''' can read, edit, add and delete rows. Storage, indexing and change events all come from WLDT2,
''' and the working members here just forward to it.
''' </summary>
Public Class WatclistDataSource
    Implements IBindingList
    ''' <summary>
    ''' The ListChanged hook is attached in New to the instance created here, so assigning a
    ''' different list to WLDT2 later leaves that list's changes unforwarded. Rows added directly
    ''' through WLDT2 still raise the forwarded events because they go through the same list.
    ''' </summary>
    Public WLDT2 As New BindingList(Of Watchlist)
    ''' <summary>
    ''' Together with AllowNew and AllowRemove, this tells a bound grid it may edit cells, append
    ''' rows through AddNew and delete rows through RemoveAt or Remove.
    ''' </summary>
    Public ReadOnly Property AllowEdit As Boolean Implements IBindingList.AllowEdit
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property AllowNew As Boolean Implements IBindingList.AllowNew
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property AllowRemove As Boolean Implements IBindingList.AllowRemove
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Reads the live count, so it reflects every Add, Insert, Remove or Clear at once, including
    ''' changes made on WLDT2 directly.
    ''' </summary>
    Public ReadOnly Property Count As Integer Implements IBindingList.Count
        Get
            Return WLDT2.Count
        End Get
    End Property

    Public ReadOnly Property IsFixedSize As Boolean Implements IBindingList.IsFixedSize
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property IsReadOnly As Boolean Implements IBindingList.IsReadOnly
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property IsSorted As Boolean Implements IBindingList.IsSorted
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Reports no built-in locking, so callers that use the list from more than one thread must
    ''' lock SyncRoot themselves.
    ''' </summary>
    Public ReadOnly Property IsSynchronized As Boolean Implements IBindingList.IsSynchronized
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' The setter relies on implicit conversion from Object to Watchlist, so assigning anything
    ''' other than a Watchlist or Nothing throws InvalidCastException. An index outside 0 to Count -
    ''' 1 throws ArgumentOutOfRangeException. Replacing a row raises ListChanged with ItemChanged
    ''' for that index.
    ''' </summary>
    Public Property Item(index As Integer) As Object Implements IBindingList.Item
        Get
            Return WLDT2(index)
        End Get
        Set(value As Object)
            WLDT2(index) = value
        End Set
    End Property

    Public ReadOnly Property SortDirection As ListSortDirection Implements IBindingList.SortDirection
        Get
            Return ListSortDirection.Ascending
        End Get
    End Property

    Public ReadOnly Property SortProperty As PropertyDescriptor Implements IBindingList.SortProperty
        Get
            Throw New NotImplementedException()
        End Get
    End Property

    ''' <summary>
    ''' Returning True is backed by real forwarding: additions, removals, replacements and per-field
    ''' changes all reach ListChanged through WLDT2_ListChanged.
    ''' </summary>
    Public ReadOnly Property SupportsChangeNotification As Boolean Implements IBindingList.SupportsChangeNotification
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property SupportsSearching As Boolean Implements IBindingList.SupportsSearching
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property SupportsSorting As Boolean Implements IBindingList.SupportsSorting
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Returns the wrapped list's own lock object, so locking on this value and locking on the
    ''' list's SyncRoot use the same monitor.
    ''' </summary>
    Public ReadOnly Property SyncRoot As Object Implements IBindingList.SyncRoot
        Get
            Return DirectCast(WLDT2, ICollection).SyncRoot
        End Get
    End Property

    ''' <summary>
    ''' Consumers subscribe here, not to WLDT2. Each event carries this wrapper as the sender but
    ''' keeps the original ListChangedEventArgs, including its indexes.
    ''' </summary>
    Public Event ListChanged As ListChangedEventHandler Implements IBindingList.ListChanged

    ''' <summary>
    ''' Field initializers run before this body, so WLDT2 already exists when the handler is
    ''' attached. The hook stays on that list for the list's whole lifetime.
    ''' </summary>
    Public Sub New()
        AddHandler WLDT2.ListChanged, AddressOf WLDT2_ListChanged
    End Sub

    ''' <summary>
    ''' Changing the sender to Me lets handlers that compare the sender with their bound data source
    ''' recognise the event as coming from this object.
    ''' </summary>
    Private Sub WLDT2_ListChanged(sender As Object, e As ListChangedEventArgs)
        RaiseEvent ListChanged(Me, e)
    End Sub

    Public Sub AddIndex(ByVal [property] As PropertyDescriptor) Implements IBindingList.AddIndex
        Throw New NotImplementedException()
    End Sub

    Public Sub ApplySort(ByVal [property] As PropertyDescriptor, ByVal direction As ListSortDirection) Implements IBindingList.ApplySort
        Throw New NotImplementedException()
    End Sub

    ''' <summary>
    ''' BindingList reports a clear as a single Reset change, so bound controls rebuild all rows
    ''' once instead of handling one removal per row.
    ''' </summary>
    Public Sub Clear() Implements IBindingList.Clear
        WLDT2.Clear()
    End Sub

    Public Sub CopyTo(ByVal array As Array, ByVal index As Integer) Implements IBindingList.CopyTo
        Throw New NotImplementedException()
    End Sub

    ''' <summary>
    ''' The index may equal Count, which appends the row; a larger or negative index throws
    ''' ArgumentOutOfRangeException. A value that is not a Watchlist throws InvalidCastException
    ''' during the implicit conversion.
    ''' </summary>
    Public Sub Insert(ByVal index As Integer, ByVal value As Object) Implements IBindingList.Insert
        WLDT2.Insert(index, value)
    End Sub

    ''' <summary>
    ''' Removes the first row equal to value by reference, since Watchlist does not override Equals.
    ''' A row that is not in the list is ignored without error.
    ''' </summary>
    Public Sub Remove(ByVal value As Object) Implements IBindingList.Remove
        WLDT2.Remove(value)
    End Sub

    ''' <summary>
    ''' Later rows shift down by one, so an index saved before the call now names a different row.
    ''' For example, after removing index 1 from five rows, the row that was at 3 is at 2.
    ''' </summary>
    Public Sub RemoveAt(ByVal index As Integer) Implements IBindingList.RemoveAt
        WLDT2.RemoveAt(index)
    End Sub

    Public Sub RemoveIndex(ByVal [property] As PropertyDescriptor) Implements IBindingList.RemoveIndex
        Throw New NotImplementedException()
    End Sub

    Public Sub RemoveSort() Implements IBindingList.RemoveSort
        Throw New NotImplementedException()
    End Sub

    ''' <summary>
    ''' Add always appends, so Count - 1 is the new row's index. With three rows the new one lands
    ''' at 3, and Count - 1 is 4 - 1 = 3.
    ''' </summary>
    Public Function Add(ByVal value As Object) As Integer Implements IBindingList.Add
        WLDT2.Add(value)
        Return WLDT2.Count - 1
    End Function

    ''' <summary>
    ''' Creates a blank row with every String Nothing and both Integers 0, appends it at once
    ''' through WLDT2.Add, and returns it so the binding control can start editing it. The row is
    ''' committed immediately, not held as a pending new item.
    ''' </summary>
    Public Function AddNew() As Object Implements IBindingList.AddNew
        Dim w As New Watchlist
        WLDT2.Add(w)
        Return w
    End Function

    Public Function Contains(ByVal value As Object) As Boolean Implements IBindingList.Contains
        Throw New NotImplementedException()
    End Function

    Public Function Find(ByVal [property] As PropertyDescriptor, ByVal key As Object) As Integer Implements IBindingList.Find
        Throw New NotImplementedException()
    End Function

    ''' <summary>
    ''' Hands out the live list's enumerator, so adding or removing rows during a For Each over this
    ''' object throws InvalidOperationException.
    ''' </summary>
    Public Function GetEnumerator() As IEnumerator Implements IBindingList.GetEnumerator
        Return WLDT2.GetEnumerator()
    End Function

    Public Function IndexOf(ByVal value As Object) As Integer Implements IBindingList.IndexOf
        Throw New NotImplementedException()
    End Function
End Class

''' <summary>
''' Groups connection, account and path settings as public fields rather than properties, so
''' assigning them raises no notifications. Marking the class Serializable lets the whole object,
''' with every field, be written out and read back as one unit.
''' </summary>
<Serializable()>
Public Class TorriLia
    Public Lang As String
    Public StreamServer As String
    ''' <summary>
    ''' Ports are kept as String, so a caller must convert them before use, and a bad value surfaces
    ''' at that conversion, not when the field is assigned.
    ''' </summary>
    Public StreamPort As String
    Public ServerPath As String
    Public UserName As String
    Public array1() As Byte
    Public User2 As String
    Public UserType As String
    Public SessionPHP As String
    ''' <summary>
    ''' DiffTime is stored as text, so any use as a time offset needs the reader to parse it
    ''' explicitly.
    ''' </summary>
    Public DiffTime As String
    Public MyDataPath As String
    Public IDCusername As String
    Public IDCpassword As String
    Public IDCserver As String
    Public RALMETECPort As String
End Class
