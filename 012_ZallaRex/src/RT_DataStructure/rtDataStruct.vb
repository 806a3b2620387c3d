' Holds one record of quote data as strings, each exposed through a property over a private
' backing field with no checks or conversion. The class carries both Serializable and
' DataContract. It can therefore pass through the binary formatter, such as in ModelBase's session
' helpers, which writes the private fields by field name. It can also pass through data-contract
' serializers, which write the DataMember properties by property name. A record may hold a further
' rtDataStruct in fields, which forms a nested chain.
Imports System.Runtime.Serialization

Namespace RT_DataStructure

''' <summary>
''' Serializable makes the binary formatter write every private field below, including m_fields.
''' </summary>
<Serializable>
<DataContract>
Public Class rtDataStruct
    ''' <summary>
    ''' All fields start as Nothing, and an unset value comes back as Nothing after a round trip
    ''' through either serializer.
    ''' </summary>
    Private m_EXCHANGE As String
    Private m_symbol As String
    Private m_LAST As String
    Private m_BID As String
    Private m_ASK As String
    Private m_DESCRIPTION As String
    Private m_HIGH As String
    Private m_LOW As String
    Private m_PREV As String
    Private m_OPEN As String
    Private m_VOLUME As String
    Private m_percent As String
    Private m_mValue As String
    Private m_vChange As String
    Private m_TickerID As String
    Private m_AvgPrice As String
    Private m_SymbolAlias As String
    ''' <summary>
    ''' These three fields back BID_SIZE, ASK_SIZE and TRADE_SIZE under different names. Binary
    ''' output uses these field names, while data-contract output uses the property names, so
    ''' renaming either side changes a different stored format.
    ''' </summary>
    Private m_BidVol As String
    Private m_OfferVol As String
    Private m_Trades As String
    Private m_max As String
    Private m_min As String
    Private m_l52 As String
    Private m_h52 As String
    ''' <summary>
    ''' This field has the same type as the class itself, so records can nest. It stays Nothing
    ''' unless set.
    ''' </summary>
    Private m_fields As rtDataStruct

    ''' <summary>
    ''' No DataMember here gives an explicit Name, so each contract element name is the property
    ''' name exactly as spelled, case included. Renaming a property changes the data-contract output
    ''' and stops older data from matching.
    ''' </summary>
    <DataMember>
    Public Property EXCHANGE() As String
        Get
            Return Me.m_EXCHANGE
        End Get
        Set(value As String)
            Me.m_EXCHANGE = value
        End Set
    End Property

    <DataMember>
    Public Property symbol() As String
        Get
            Return Me.m_symbol
        End Get
        Set(value As String)
            Me.m_symbol = value
        End Set
    End Property

    ''' <summary>
    ''' LAST, BID, ASK and the other values are kept as text, so any numeric formatting or parsing
    ''' is left to the code that sets or reads them.
    ''' </summary>
    <DataMember>
    Public Property LAST() As String
        Get
            Return Me.m_LAST
        End Get
        Set(value As String)
            Me.m_LAST = value
        End Set
    End Property

    <DataMember>
    Public Property BID() As String
        Get
            Return Me.m_BID
        End Get
        Set(value As String)
            Me.m_BID = value
        End Set
    End Property

    <DataMember>
    Public Property ASK() As String
        Get
            Return Me.m_ASK
        End Get
        Set(value As String)
            Me.m_ASK = value
        End Set
    End Property

    <DataMember>
    Public Property DESCRIPTION() As String
        Get
            Return Me.m_DESCRIPTION
        End Get
        Set(value As String)
            Me.m_DESCRIPTION = value
        End Set
    End Property

    <DataMember>
    Public Property HIGH() As String
        Get
            Return Me.m_HIGH
        End Get
        Set(value As String)
            Me.m_HIGH = value
        End Set
    End Property

    <DataMember>
    Public Property LOW() As String
        Get
            Return Me.m_LOW
        End Get
        Set(value As String)
            Me.m_LOW = value
        End Set
    End Property

    <DataMember>
    Public Property PREV() As String
        Get
            Return Me.m_PREV
        End Get
        Set(value As String)
            Me.m_PREV = value
        End Set
    End Property

    <DataMember>
    Public Property OPEN() As String
        Get
            Return Me.m_OPEN
        End Get
        Set(value As String)
            Me.m_OPEN = value
        End Set
    End Property

    <DataMember>
    Public Property VOLUME() As String
        Get
            Return Me.m_VOLUME
        End Get
        Set(value As String)
            Me.m_VOLUME = value
        End Set
    End Property

    ''' <summary>
    ''' The setter stores whatever string it is given, including Nothing or an empty string.
    ''' </summary>
    <DataMember>
    Public Property percent() As String
        Get
            Return Me.m_percent
        End Get
        Set(value As String)
            Me.m_percent = value
        End Set
    End Property

    <DataMember>
    Public Property mValue() As String
        Get
            Return Me.m_mValue
        End Get
        Set(value As String)
            Me.m_mValue = value
        End Set
    End Property

    <DataMember>
    Public Property vChange() As String
        Get
            Return Me.m_vChange
        End Get
        Set(value As String)
            Me.m_vChange = value
        End Set
    End Property

    <DataMember>
    Public Property TickerID() As String
        Get
            Return Me.m_TickerID
        End Get
        Set(value As String)
            Me.m_TickerID = value
        End Set
    End Property

    <DataMember>
    Public Property AvgPrice() As String
        Get
            Return Me.m_AvgPrice
        End Get
        Set(value As String)
            Me.m_AvgPrice = value
        End Set
    End Property

    <DataMember>
    Public Property SymbolAlias() As String
        Get
            Return Me.m_SymbolAlias
        End Get
        Set(value As String)
            Me.m_SymbolAlias = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes m_BidVol, not a field named after the property.
    ''' </summary>
    <DataMember>
    Public Property BID_SIZE() As String
        Get
            Return Me.m_BidVol
        End Get
        Set(value As String)
            Me.m_BidVol = value
        End Set
    End Property

    ''' <summary>
    ''' Backed by m_OfferVol.
    ''' </summary>
    <DataMember>
    Public Property ASK_SIZE() As String
        Get
            Return Me.m_OfferVol
        End Get
        Set(value As String)
            Me.m_OfferVol = value
        End Set
    End Property

    ''' <summary>
    ''' Backed by m_Trades.
    ''' </summary>
    <DataMember>
    Public Property TRADE_SIZE() As String
        Get
            Return Me.m_Trades
        End Get
        Set(value As String)
            Me.m_Trades = value
        End Set
    End Property

    ''' <summary>
    ''' max and min are stored as separate strings with no comparison between them, so nothing keeps
    ''' min at or below max.
    ''' </summary>
    <DataMember>
    Public Property max() As String
        Get
            Return Me.m_max
        End Get
        Set(value As String)
            Me.m_max = value
        End Set
    End Property

    <DataMember>
    Public Property min() As String
        Get
            Return Me.m_min
        End Get
        Set(value As String)
            Me.m_min = value
        End Set
    End Property

    ''' <summary>
    ''' Like every property here, l52 and h52 pass the value straight to and from their backing
    ''' field.
    ''' </summary>
    <DataMember>
    Public Property l52() As String
        Get
            Return Me.m_l52
        End Get
        Set(value As String)
            Me.m_l52 = value
        End Set
    End Property

    <DataMember>
    Public Property h52() As String
        Get
            Return Me.m_h52
        End Get
        Set(value As String)
            Me.m_h52 = value
        End Set
    End Property

    ''' <summary>
    ''' For data-contract serialization, the chain of nested records must end in Nothing. The
    ''' DataContract attribute does not set IsReference, so an instance reachable from itself cannot
    ''' be written that way, while the binary formatter tracks object references on its own.
    ''' </summary>
    <DataMember>
    Public Property fields() As rtDataStruct
        Get
            Return Me.m_fields
        End Get
        Set(value As rtDataStruct)
            Me.m_fields = value
        End Set
    End Property
End Class

End Namespace
