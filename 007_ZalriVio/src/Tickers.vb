' Holds one instrument's quote and reference data as a serializable, bindable object, with a
' private backing field for each property. Every setter stores the value and then raises
' PropertyChanged with the property's own name, except UnderlyingTickerId and UnderlyingSymbol,
' which only store it. No setter compares the new value with the old one, and none parses or
' range-checks it. Most quote fields are kept as text exactly as supplied. Option Compare Text
' makes string =, <> and Like in this file case-insensitive, using the current culture's text
' ordering.
Option Compare Text
Imports System.ComponentModel

''' <summary>
''' Runtime serializers that honor this attribute, such as BinaryFormatter, persist the private
''' backing fields rather than the public properties.
''' </summary>
<Serializable>
Public Class Tickers
    Implements INotifyPropertyChanged
#Region "property Changed Events"
    ''' <summary>
    ''' Bindings and other listeners subscribe here to learn which property changed, by name, on
    ''' this instance.
    ''' </summary>
    Public Event PropertyChanged(sender As Object, e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' The sender is passed in rather than fixed to Me, although every caller in this class passes
    ''' Me; RaiseEvent does nothing when there are no subscribers.
    ''' </summary>
    Private Sub onpropertyChanged(sender As System.Object, ByVal propertyName As String)
        ' A new PropertyChangedEventArgs is made on each call, so every assignment costs one
        ' allocation even when the value is the same.
        RaiseEvent PropertyChanged(sender, New PropertyChangedEventArgs(propertyName))
    End Sub
#End Region
    ''' <summary>
    ''' Its backing field _IsGenralIndex is declared further down with the other fields, and the
    ''' notification string keeps the property's exact spelling.
    ''' </summary>
    Public Property IsGenralIndex As Boolean
        Get
            Return _IsGenralIndex
        End Get
        Set(ByVal value As Boolean)
            _IsGenralIndex = value
            ' The notification follows the store, so a handler that reads IsGenralIndex sees the
            ' new value.
            onpropertyChanged(Me, "IsGenralIndex")
        End Set
    End Property
    ''' <summary>
    ''' The backing field is spelled _SecuritId, while the notified name is SecurityID, the property
    ''' name that bindings use.
    ''' </summary>
    Public Property SecurityID As Integer
        Get
            Return _SecuritId
        End Get
        Set(ByVal value As Integer)
            _SecuritId = value
            onpropertyChanged(Me, "SecurityID")
        End Set
    End Property
    Public Property IsIndex As Boolean
        Get
            Return _IsIndex
        End Get
        Set(ByVal value As Boolean)
            _IsIndex = value
            onpropertyChanged(Me, "IsIndex")
        End Set
    End Property
    ''' <summary>
    ''' TickerID is a plain Integer with no uniqueness or range check; zero stays the value until a
    ''' caller assigns one.
    ''' </summary>
    Public Property TickerID As Integer
        Get
            Return _TickerID
        End Get
        Set(ByVal value As Integer)
            _TickerID = value
            onpropertyChanged(Me, "TickerID")
        End Set
    End Property
    Public Property MarketSymbol As String
        Get
            Return _MarketSymbol
        End Get
        Set(ByVal value As String)
            ' The field is written before the notification, so listeners see the new symbol; equal
            ' values still raise the event.
            _MarketSymbol = value
            If value = "2" Then
                Dim g As Integer = 0
            End If
            onpropertyChanged(Me, "MarketSymbol")
        End Set
    End Property

#Region "Properites"
    ''' <summary>
    ''' The fields from here to _IsGenralIndex back the properties above and below; most quote
    ''' values are Strings, so a caller must format and parse them.
    ''' </summary>
    Private _TickerID As Integer
    Private _MarketSymbol As String
    Private _Symbol As String
    Private _Desc As String
    ''' <summary>
    ''' Price is text, so "12.5" and "12.50" are stored as given and are different strings; no
    ''' numeric check happens on set.
    ''' </summary>
    Private _Price As String
    Private _Voluem As String
    Private _Dirction As String
    Private _Bid As String
    Private _ASK As String
    Private _Change As String
    Private _Close As String
    Private _Open As String
    Private _high As String
    Private _low As String
    Private _BidVolume As String
    Private _AskVolume As String
    Private _trades As String
    Private _value As String
    Private _Percent As String
    Private _SymbolAlias As String
    Private _arabicDesc As String
    Private _high52 As String
    Private _Low52 As String
    ''' <summary>
    ''' MarketID is numeric while MarketSymbol is text, and the two are set independently with no
    ''' link between them.
    ''' </summary>
    Private _marketID As Integer
    Private _AvgPrice As String
    Private _LimitUp As String
    Private _LimitDown As String
    ''' <summary>
    ''' _Prescion backs Prescion, keeping that spelling, and it is an Integer with no lower or upper
    ''' bound.
    ''' </summary>
    Private _Prescion As Integer
    Private _IsIndex As Boolean
    Private _SecuritId As Integer
    Private _IsGenralIndex As Boolean
    ''' <summary>
    ''' Symbol, SymbolAlias, MarketSymbol and RALMETECSymbol are separate fields; setting one never
    ''' updates another.
    ''' </summary>
    Public Property Symbol As String
        Get
            Return _Symbol
        End Get
        Set(ByVal value As String)
            _Symbol = value
            onpropertyChanged(Me, "Symbol")
        End Set
    End Property
    Public Property Description As String
        Get
            Return _Desc
        End Get
        Set(ByVal value As String)
            _Desc = value
            onpropertyChanged(Me, "Description")
        End Set
    End Property
    ''' <summary>
    ''' Any string, including Nothing or an empty string, is accepted and raises a "Price"
    ''' notification.
    ''' </summary>
    Public Property Price As String
        Get
            Return _Price
        End Get
        Set(ByVal value As String)
            _Price = value
            onpropertyChanged(Me, "Price")
        End Set
    End Property
    ''' <summary>
    ''' Volume is backed by _Voluem; the notified name is "Volume", so bindings go by the property
    ''' name, not the field name.
    ''' </summary>
    Public Property Volume As String
        Get
            Return _Voluem
        End Get
        Set(ByVal value As String)
            _Voluem = value
            onpropertyChanged(Me, "Volume")
        End Set
    End Property
    ''' <summary>
    ''' The property and its notification string are both spelled Dirction, so any binding path or
    ''' name check must use that spelling.
    ''' </summary>
    Public Property Dirction As String
        Get
            Return _Dirction
        End Get
        Set(ByVal value As String)
            _Dirction = value
            onpropertyChanged(Me, "Dirction")
        End Set
    End Property
    Public Property Bid As String
        Get
            Return _Bid
        End Get
        Set(ByVal value As String)
            _Bid = value
            onpropertyChanged(Me, "Bid")
        End Set
    End Property
    ''' <summary>
    ''' The field _ASK and the property Ask differ only in the underscore and case, and the
    ''' notification uses "Ask".
    ''' </summary>
    Public Property Ask As String
        Get
            Return _ASK
        End Get
        Set(ByVal value As String)
            _ASK = value
            onpropertyChanged(Me, "Ask")
        End Set
    End Property
    Public Property Change As String
        Get
            Return _Change
        End Get
        Set(ByVal value As String)
            _Change = value
            onpropertyChanged(Me, "Change")
        End Set
    End Property
    ''' <summary>
    ''' Close and Open are ordinary string properties here; in this class, neither name triggers any
    ''' action beyond storing and notifying.
    ''' </summary>
    Public Property Close As String
        Get
            Return _Close
        End Get
        Set(ByVal value As String)
            _Close = value
            onpropertyChanged(Me, "Close")
        End Set
    End Property
    Public Property Open As String
        Get
            Return _Open
        End Get
        Set(ByVal value As String)
            _Open = value
            onpropertyChanged(Me, "Open")
        End Set
    End Property
    Public Property High As String
        Get
            Return _high
        End Get
        Set(ByVal value As String)
            _high = value
            onpropertyChanged(Me, "High")
        End Set
    End Property
    Public Property Low As String
        Get
            Return _low
        End Get
        Set(ByVal value As String)
            _low = value
            onpropertyChanged(Me, "Low")
        End Set
    End Property
    Public Property BidVolume As String
        Get
            Return _BidVolume
        End Get
        Set(ByVal value As String)
            _BidVolume = value
            onpropertyChanged(Me, "BidVolume")
        End Set
    End Property
    Public Property AskVolume As String
        Get
            Return _AskVolume
        End Get
        Set(ByVal value As String)
            _AskVolume = value
            onpropertyChanged(Me, "AskVolume")
        End Set
    End Property
    Public Property Trades As String
        Get
            Return _trades
        End Get
        Set(ByVal value As String)
            _trades = value
            onpropertyChanged(Me, "Trades")
        End Set
    End Property
    ''' <summary>
    ''' This property is named Value, and inside the setter the identifier value resolves to the
    ''' setter's parameter, because VB names are case-insensitive and the parameter shadows the
    ''' property there.
    ''' </summary>
    Public Property Value As String
        Get
            Return _value
        End Get
        Set(ByVal value As String)
            ' The parameter is assigned to _value, a separate field name, so the line neither
            ' recurses nor reassigns the parameter.
            _value = value
            onpropertyChanged(Me, "Value")
        End Set
    End Property
    ''' <summary>
    ''' Percent is stored as text, with no check that it lies in any range or parses as a number.
    ''' </summary>
    Public Property Percent As String
        Get
            Return _Percent
        End Get
        Set(ByVal value As String)
            _Percent = value
            onpropertyChanged(Me, "Percent")
        End Set
    End Property
    Public Property SymbolAlias As String
        Get
            Return _SymbolAlias
        End Get
        Set(ByVal value As String)
            _SymbolAlias = value
            onpropertyChanged(Me, "SymbolAlias")
        End Set
    End Property
    ''' <summary>
    ''' The notification string is "ArabicDescription", matching the property, although the field is
    ''' _arabicDesc.
    ''' </summary>
    Public Property ArabicDescription As String
        Get
            Return _arabicDesc
        End Get
        Set(ByVal value As String)
            _arabicDesc = value
            onpropertyChanged(Me, "ArabicDescription")
        End Set
    End Property
    ''' <summary>
    ''' High52 and Low52 are separate strings, and nothing checks that one is above the other.
    ''' </summary>
    Public Property High52 As String
        Get
            Return _high52
        End Get
        Set(ByVal value As String)
            _high52 = value
            onpropertyChanged(Me, "High52")
        End Set
    End Property
    Public Property Low52 As String
        Get
            Return _Low52
        End Get
        Set(ByVal value As String)
            _Low52 = value
            onpropertyChanged(Me, "Low52")
        End Set
    End Property
    ''' <summary>
    ''' MarketID notifies even when it is assigned the value it already holds, for example 3 then 3
    ''' again.
    ''' </summary>
    Public Property MarketID As Integer
        Get
            Return _marketID
        End Get
        Set(ByVal value As Integer)
            _marketID = value
            onpropertyChanged(Me, "MarketID")
        End Set
    End Property
    Public Property AvgPrice As String
        Get
            Return _AvgPrice
        End Get
        Set(ByVal value As String)
            _AvgPrice = value
            onpropertyChanged(Me, "AvgPrice")
        End Set
    End Property

    ''' <summary>
    ''' The notification string keeps the declared capitalisation "LimitUP", matching the property
    ''' exactly.
    ''' </summary>
    Public Property LimitUP As String
        Get
            Return _LimitUp
        End Get
        Set(ByVal value As String)
            _LimitUp = value
            onpropertyChanged(Me, "LimitUP")
        End Set

    End Property

    Public Property LimitDown As String
        Get
            Return _LimitDown
        End Get
        Set(ByVal value As String)
            _LimitDown = value
            onpropertyChanged(Me, "LimitDown")
        End Set
    End Property

    ''' <summary>
    ''' Prescion accepts any Integer, including zero and negative values, and the value is stored as
    ''' given.
    ''' </summary>
    Public Property Prescion As Integer
        Get
            Return _Prescion
        End Get
        Set(ByVal value As Integer)
            _Prescion = value
            onpropertyChanged(Me, "Prescion")
        End Set
    End Property

    ''' <summary>
    ''' DataSource and the RALMETEC properties below notify like the quote fields. RALMETECPort is a string,
    ''' so no number or port range is checked when it is set.
    ''' </summary>
    Private _DataSource As String
    Public Property DataSource As String
        Get
            Return _DataSource
        End Get
        Set(ByVal value As String)
            _DataSource = value
            onpropertyChanged(Me, "DataSource")
        End Set
    End Property

    Private _IDCMKT As String
    ''' <summary>
    ''' IDCMKT is free text, stored and announced like the other string fields.
    ''' </summary>
    Public Property IDCMKT As String
        Get
            Return _IDCMKT
        End Get
        Set(ByVal value As String)
            _IDCMKT = value
            onpropertyChanged(Me, "IDCMKT")
        End Set
    End Property

    Private _RALMETECServer As String
    Public Property RALMETECServer As String
        Get
            Return _RALMETECServer
        End Get
        Set(ByVal value As String)
            _RALMETECServer = value
            onpropertyChanged(Me, "RALMETECServer")
        End Set
    End Property

    Private _RALMETECPort As String
    Public Property RALMETECPort As String
        Get
            Return _RALMETECPort
        End Get
        Set(ByVal value As String)
            _RALMETECPort = value
            onpropertyChanged(Me, "RALMETECPort")
        End Set
    End Property
    ''' <summary>
    ''' ContractSize is a Double with no validation, so zero, negative values, NaN and infinity are
    ''' all stored as given.
    ''' </summary>
    Private _ContractSize As Double
    Public Property ContractSize As Double
        Get
            Return _ContractSize
        End Get
        Set(ByVal value As Double)
            _ContractSize = value
            onpropertyChanged(Me, "ContractSize")
        End Set
    End Property
    Private _RALMETECSymbol As String
    ''' <summary>
    ''' Setting RALMETECSymbol leaves Symbol, SymbolAlias and MarketSymbol unchanged.
    ''' </summary>
    Public Property RALMETECSymbol As String
        Get
            Return _RALMETECSymbol
        End Get
        Set(ByVal value As String)
            _RALMETECSymbol = value
            onpropertyChanged(Me, "RALMETECSymbol")
        End Set
    End Property
    Private _lastUpdatedTime As String
    ''' <summary>
    ''' The time is kept as text in whatever format the caller supplies; nothing here parses or
    ''' compares it.
    ''' </summary>
    Public Property LastUpdatedTime As String
        Get
            Return _lastUpdatedTime
        End Get
        Set(ByVal value As String)
            _lastUpdatedTime = value
            onpropertyChanged(Me, "LastUpdatedTime")
        End Set
    End Property


    Private _ISIN As String
    ''' <summary>
    ''' ISIN, Bloomberg and ReutersCode are independent code strings with no format check and no
    ''' link to Symbol.
    ''' </summary>
    Public Property ISIN As String
        Get
            Return _ISIN
        End Get
        Set(ByVal value As String)
            _ISIN = value
            onpropertyChanged(Me, "ISIN")
        End Set
    End Property

    Private _Bloomberg As String
    Public Property Bloomberg As String
        Get
            Return _Bloomberg
        End Get
        Set(ByVal value As String)
            _Bloomberg = value
            onpropertyChanged(Me, "Bloomberg")
        End Set
    End Property

    Private _DCH As String
    ''' <summary>
    ''' DCH and DCL, like IMP, IMV, ICP and ICV below, are plain notifying strings; the class
    ''' attaches no meaning to them.
    ''' </summary>
    Public Property DCH As String
        Get
            Return _DCH
        End Get
        Set(ByVal value As String)
            _DCH = value
            onpropertyChanged(Me, "DCH")
        End Set
    End Property

    Private _DCL As String
    Public Property DCL As String
        Get
            Return _DCL
        End Get
        Set(ByVal value As String)
            _DCL = value
            onpropertyChanged(Me, "DCL")
        End Set
    End Property
    Private _IMP As String
    Public Property IMP As String
        Get
            Return _IMP
        End Get
        Set(ByVal value As String)
            _IMP = value
            onpropertyChanged(Me, "IMP")
        End Set
    End Property
    Private _IMV As String
    Public Property IMV As String
        Get
            Return _IMV
        End Get
        Set(ByVal value As String)
            _IMV = value
            onpropertyChanged(Me, "IMV")
        End Set
    End Property
    Private _ICP As String
    Public Property ICP As String
        Get
            Return _ICP
        End Get
        Set(ByVal value As String)
            _ICP = value
            onpropertyChanged(Me, "ICP")
        End Set
    End Property
    Private _ICV As String
    Public Property ICV As String
        Get
            Return _ICV
        End Get
        Set(ByVal value As String)
            _ICV = value
            onpropertyChanged(Me, "ICV")
        End Set
    End Property
    Private _CMAP As Integer
    ''' <summary>
    ''' CMAP is an Integer, so its default before assignment is zero rather than Nothing.
    ''' </summary>
    Public Property CMAP As Integer
        Get
            Return _CMAP
        End Get
        Set(ByVal value As Integer)
            _CMAP = value
            onpropertyChanged(Me, "CMAP")
        End Set
    End Property
    Private _Sector As String
    Public Property Sector As String
        Get
            Return _Sector
        End Get
        Set(ByVal value As String)
            _Sector = value
            onpropertyChanged(Me, "Sector")
        End Set
    End Property
    Private _ReutersCode As String
    Public Property ReutersCode As String
        Get
            Return _ReutersCode
        End Get
        Set(ByVal value As String)
            _ReutersCode = value
            onpropertyChanged(Me, "ReutersCode")
        End Set
    End Property
    Private _Status As String
    Public Property Status As String
        Get
            Return _Status
        End Get
        Set(ByVal value As String)
            _Status = value
            onpropertyChanged(Me, "Status")
        End Set
    End Property
    Private _Bond_Issue_Date As String
    ''' <summary>
    ''' The bond date fields are text, so no calendar check is made, and comparing two of them
    ''' compares strings.
    ''' </summary>
    Public Property Bond_Issue_Date As String
        Get
            Return _Bond_Issue_Date
        End Get
        Set(ByVal value As String)
            _Bond_Issue_Date = value
            onpropertyChanged(Me, "Bond_Issue_Date")
        End Set
    End Property
    Private _Bond_Mutu_Date As String
    Public Property Bond_Mutu_Date As String
        Get
            Return _Bond_Mutu_Date
        End Get
        Set(ByVal value As String)
            _Bond_Mutu_Date = value
            onpropertyChanged(Me, "Bond_Mutu_Date")
        End Set
    End Property
    Private _Bond_Dist_Rate As String
    Public Property Bond_Dist_Rate As String
        Get
            Return _Bond_Dist_Rate
        End Get
        Set(ByVal value As String)
            _Bond_Dist_Rate = value
            onpropertyChanged(Me, "Bond_Dist_Rate")
        End Set
    End Property
    Private _Bond_Distributions As String
    Public Property Bond_Distributions As String
        Get
            Return _Bond_Distributions
        End Get
        Set(ByVal value As String)
            _Bond_Distributions = value
            onpropertyChanged(Me, "Bond_Distributions")
        End Set
    End Property
    Private _Next_Distribution As String
    Public Property Next_Distribution As String
        Get
            Return _Next_Distribution
        End Get
        Set(ByVal value As String)
            _Next_Distribution = value
            onpropertyChanged(Me, "Next_Distribution")
        End Set
    End Property
    Private _Last_Distribution As String
    Public Property Last_Distribution As String
        Get
            Return _Last_Distribution
        End Get
        Set(ByVal value As String)
            _Last_Distribution = value
            onpropertyChanged(Me, "Last_Distribution")
        End Set
    End Property
    Private _initialMargin As String
    ''' <summary>
    ''' The notified name keeps the lower-case initial, "initialMargin", exactly as the property is
    ''' declared.
    ''' </summary>
    Public Property initialMargin As String
        Get
            Return _initialMargin
        End Get
        Set(ByVal value As String)
            _initialMargin = value
            onpropertyChanged(Me, "initialMargin")
        End Set
    End Property
    Private _hasFutures As String
    ''' <summary>
    ''' HasFutures is a String rather than a Boolean, so callers decide what text stands for yes or
    ''' no.
    ''' </summary>
    Public Property HasFutures As String
        Get
            Return _hasFutures
        End Get
        Set(ByVal value As String)
            _hasFutures = value
            onpropertyChanged(Me, "HasFutures")
        End Set
    End Property
    Private _SecurityCode As String
    Public Property SecurityCode As String
        Get
            Return _SecurityCode
        End Get
        Set(ByVal value As String)
            _SecurityCode = value
            onpropertyChanged(Me, "SecurityCode")
        End Set
    End Property
#End Region

    Private _CurrencySymbol As String
    ''' <summary>
    ''' CurrencySymbol and Note are declared after the region but notify in the same way as the
    ''' fields inside it.
    ''' </summary>
    Public Property CurrencySymbol As String
        Get
            Return _CurrencySymbol
        End Get
        Set(ByVal value As String)
            _CurrencySymbol = value
            onpropertyChanged(Me, "CurrencySymbol")
        End Set
    End Property
    Private _Note As String
    Public Property Note As String
        Get
            Return _Note
        End Get
        Set(ByVal value As String)
            _Note = value
            onpropertyChanged(Me, "Note")
        End Set
    End Property

    Private _UnderlyingTickerId As String
    ''' <summary>
    ''' Unlike the notifying properties, this setter raises no PropertyChanged, so a bound view
    ''' keeps showing the old value until something else makes it read the property again.
    ''' </summary>
    Public Property UnderlyingTickerId As String
        Get
            Return _UnderlyingTickerId
        End Get
        Set(ByVal value As String)
            _UnderlyingTickerId = value
        End Set
    End Property

    Private _UnderlyingSymbol As String
    ''' <summary>
    ''' This setter also stores the value without notification, so it is read only when a consumer
    ''' next asks for it.
    ''' </summary>
    Public Property UnderlyingSymbol As String
        Get
            Return _UnderlyingSymbol
        End Get
        Set(ByVal value As String)
            _UnderlyingSymbol = value
        End Set
    End Property

End Class
