' Converts lists of tickers, symbols, markets, currencies and orders, plus a string-to-count
' dictionary, to and from BinaryFormatter data held in files or byte arrays. Each method builds
' its own formatter and stream, so the calls share no state. Data written by one Serialize method
' is read back by the Deserialize method for the same element type. A SerializationException is
' caught: file writers then do nothing further, byte writers return Nothing, and readers return an
' empty list or dictionary. Other exceptions, such as a missing file or a payload of another type,
' reach the caller.
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Public Class Serializer
#Region "Files Serializer"
    ''' <summary>
    ''' ByRef has no visible effect here because neither argument is reassigned. OpenOrCreate opens
    ''' an existing file at position zero without truncating it, or creates it. The stream is opened
    ''' before the Try, so an IO or access error reaches the caller. A SerializationException is
    ''' swallowed and the Finally closes the stream; a second Close has no effect.
    ''' </summary>
    Public Shared Sub SerializeTickers(ByRef strPath As String, ByRef myFile As List(Of Tickers))
        'Serialize and Deserialize Using Binary Formatter
        Dim BF As BinaryFormatter = New BinaryFormatter
        Dim fSstream As FileStream = New FileStream(strPath, FileMode.OpenOrCreate)
        Try
            BF.Serialize(fSstream, myFile)
            fSstream.Close()
        Catch ex As System.Runtime.Serialization.SerializationException
        Finally
            fSstream.Close()
        End Try


    End Sub
    ''' <summary>
    ''' Same write pattern as SerializeTickers, applied to a symbol list and read back by
    ''' DeserializeSymbols.
    ''' </summary>
    Public Shared Sub SerializeSymbols(ByVal strPath As String, ByVal myFile As List(Of DtSymbols))
        'Serialize and Deserialize Using Binary Formatter
        Dim BF As BinaryFormatter = New BinaryFormatter
        Dim fSstream As FileStream = New FileStream(strPath, FileMode.OpenOrCreate)
        Try
            BF.Serialize(fSstream, myFile)
            fSstream.Close()
        Catch ex As System.Runtime.Serialization.SerializationException
        Finally
            fSstream.Close()
        End Try


    End Sub
    ''' <summary>
    ''' FileMode.Open requires the file to exist, and a missing file throws before the Try. The
    ''' result starts as an empty list, so a SerializationException from an empty or damaged file
    ''' yields an empty list rather than Nothing.
    ''' </summary>
    Public Shared Function DeserializeTickers(ByVal strPath As String) As List(Of Tickers)
        Dim BF As BinaryFormatter = New BinaryFormatter
        Dim fSstream As FileStream = New FileStream(strPath, FileMode.Open)
        Dim myTiker As New List(Of Tickers)
        Try
            ' Deserialize returns Object and this assignment converts it implicitly, which
            ' compiles only with Option Strict Off. A file holding another type throws
            ' InvalidCastException, which the catch does not handle.
            myTiker = BF.Deserialize(fSstream)
            fSstream.Close()
            Return myTiker
        Catch ex As System.Runtime.Serialization.SerializationException
            Return myTiker
        Finally
            fSstream.Close()
        End Try

    End Function
    Public Shared Function DeserializeSymbols(ByVal strPath As String) As List(Of DtSymbols)
        Dim BF As BinaryFormatter = New BinaryFormatter
        Dim fSstream As FileStream = New FileStream(strPath, FileMode.Open)
        Dim myTiker As New List(Of DtSymbols)
        Try
            myTiker = BF.Deserialize(fSstream)

            fSstream.Close()
            BF = Nothing
            Return myTiker
        Catch ex As System.Runtime.Serialization.SerializationException
            Return myTiker
        Finally
            fSstream.Close()
        End Try
    End Function

    ''' <summary>
    ''' Writes a market list the same way SerializeTickers writes tickers; DeserializeMarkets reads
    ''' it back.
    ''' </summary>
    Public Shared Sub SerializeMarkets(ByVal strPath As String, ByVal myFile As List(Of Markets))
        'Serialize and Deserialize Using Binary Formatter
        Dim BF As BinaryFormatter = New BinaryFormatter
        Dim fSstream As FileStream = New FileStream(strPath, FileMode.OpenOrCreate)
        Try

            BF.Serialize(fSstream, myFile)
            fSstream.Close()
        Catch ex As System.Runtime.Serialization.SerializationException

        Finally
            fSstream.Close()
        End Try


    End Sub
#End Region
#Region "Data To Files"

    ''' <summary>
    ''' Serializes into an in-memory buffer and returns a copy of its bytes via ToArray. If a
    ''' SerializationException is caught, control falls to the end of the function, which then
    ''' returns Nothing.
    ''' </summary>
    Public Shared Function SerializeMarketsToByte(ByVal strPath As String, ByVal myFile As List(Of Markets)) As Byte()
        'Serialize and Deserialize Using Binary Formatter
        Dim BF As BinaryFormatter = New BinaryFormatter
        Dim fSstream As New MemoryStream
        Try

            BF.Serialize(fSstream, myFile)
            Return fSstream.ToArray
        Catch ex As System.Runtime.Serialization.SerializationException
        End Try


    End Function

    Public Shared Function SerializeCurrenciesToByte(ByVal strPath As String, ByVal myFile As List(Of Currency)) As Byte()
        'Serialize and Deserialize Using Binary Formatter
        Dim BF As BinaryFormatter = New BinaryFormatter
        Dim fSstream As New MemoryStream
        Try

            BF.Serialize(fSstream, myFile)
            Return fSstream.ToArray
        Catch ex As System.Runtime.Serialization.SerializationException
        End Try


    End Function

    ''' <summary>
    ''' The MemoryStream wraps the caller's array, so a Nothing array throws ArgumentNullException
    ''' before the Try. Bytes from SerializeMarketsToByte round-trip here, and bytes that fail to
    ''' parse give an empty list.
    ''' </summary>
    Public Shared Function DeserializeMarketsFromByte(ByVal strPath() As Byte) As List(Of Markets)
        Dim BF As BinaryFormatter = New BinaryFormatter
        Dim fSstream As New MemoryStream(strPath)
        Dim myTiker As New List(Of Markets)
        Try
            myTiker = BF.Deserialize(fSstream)
            fSstream.Close()
            Return myTiker
        Catch ex As System.Runtime.Serialization.SerializationException
            Return myTiker
        End Try

    End Function

    ''' <summary>
    ''' Same in-memory pattern as SerializeMarketsToByte; the result is read back by
    ''' DeserializeTickersFromByte, and a failure returns Nothing.
    ''' </summary>
    Public Shared Function SerializeTickersToByte(ByVal strPath As String, ByVal myFile As List(Of Tickers)) As Byte()
        Dim BF As BinaryFormatter = New BinaryFormatter
        Dim fSstream As New MemoryStream
        Try

            BF.Serialize(fSstream, myFile)
            Return fSstream.ToArray
        Catch ex As System.Runtime.Serialization.SerializationException
        End Try


    End Function

    Public Shared Function DeserializeTickersFromByte(ByVal strPath() As Byte) As List(Of Tickers)
        Dim BF As BinaryFormatter = New BinaryFormatter
        Dim fSstream As New MemoryStream(strPath)
        Dim myTiker As New List(Of Tickers)
        Try
            myTiker = BF.Deserialize(fSstream)
            fSstream.Close()
            Return myTiker
        Catch ex As System.Runtime.Serialization.SerializationException
            Return myTiker
        End Try

    End Function

    ''' <summary>
    ''' Reads bytes from SerializeCurrenciesToByte, returning an empty list when they cannot be
    ''' parsed.
    ''' </summary>
    Public Shared Function DeserializeCurrenciesFromByte(ByVal strPath() As Byte) As List(Of Currency)
        Dim BF As BinaryFormatter = New BinaryFormatter
        Dim fSstream As New MemoryStream(strPath)
        Dim myTiker As New List(Of Currency)
        Try
            myTiker = BF.Deserialize(fSstream)
            fSstream.Close()
            Return myTiker
        Catch ex As System.Runtime.Serialization.SerializationException
            Return myTiker
        End Try

    End Function

    Public Shared Function SerializeSymbolsToByte(ByVal strPath As String, ByVal myFile As List(Of DtSymbols)) As Byte()
        Dim BF As BinaryFormatter = New BinaryFormatter
        Dim fSstream As New MemoryStream

        Try
            BF.Serialize(fSstream, myFile)
            Return fSstream.ToArray

        Catch ex As System.Runtime.Serialization.SerializationException
        End Try

    End Function
    Public Shared Function DeserializeSymbolsFromByte(ByVal strPath() As Byte) As List(Of DtSymbols)
        Dim BF As BinaryFormatter = New BinaryFormatter
        Dim fSstream As New MemoryStream(strPath)
        Dim myTiker As New List(Of DtSymbols)
        Try
            myTiker = BF.Deserialize(fSstream)
            fSstream.Close()
            Return myTiker
        Catch ex As System.Runtime.Serialization.SerializationException
            Return myTiker
        End Try

    End Function
    ''' <summary>
    ''' Serialize a list of orders to an array of bytes
    ''' </summary>
    Public Shared Function SerializeOrders(ByVal myorders As List(Of Orders)) As Byte()
        Dim BF As BinaryFormatter = New BinaryFormatter
        Dim fSstream As New MemoryStream
        Try
            ' Every object reachable from the list must be serializable. If one is not, the
            ' formatter throws SerializationException and Nothing is returned, the same value the
            ' other byte writers return implicitly.
            BF.Serialize(fSstream, myorders)
            Return fSstream.ToArray
        Catch ex As System.Runtime.Serialization.SerializationException
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Deserialize a list of orders from an array of bytes
    ''' </summary>
    Public Shared Function DeserializeOrders(ByVal strPath() As Byte) As List(Of Orders)
        Dim BF As BinaryFormatter = New BinaryFormatter
        Dim fSstream As New MemoryStream(strPath)
        Dim myTiker As New List(Of Orders)
        Try
            myTiker = BF.Deserialize(fSstream)
            fSstream.Close()
            Return myTiker
        Catch ex As System.Runtime.Serialization.SerializationException
            Return myTiker
        End Try
    End Function
    ''' <summary>
    ''' Reads files written by SerializeMarkets, with the same file-existence requirement and
    ''' empty-list fallback as DeserializeTickers.
    ''' </summary>
    Public Shared Function DeserializeMarkets(ByVal strPath As String) As List(Of Markets)
        Dim BF As BinaryFormatter = New BinaryFormatter
        Dim fSstream As FileStream = New FileStream(strPath, FileMode.Open)
        Dim myTiker As New List(Of Markets)
        Try
            myTiker = BF.Deserialize(fSstream)
            fSstream.Close()
            Return myTiker
        Catch ex As System.Runtime.Serialization.SerializationException
            Return myTiker
        Finally
            fSstream.Close()
        End Try

    End Function
    ''' <summary>
    ''' Pairs with DeserializeDictionaryCountsFromByte; the keys and counts travel together in one
    ''' payload, and a failure returns Nothing.
    ''' </summary>
    Public Shared Function SerializeDictionaryCountsToByte(ByVal myFile As Dictionary(Of String, Integer)) As Byte()
        Dim BF As BinaryFormatter = New BinaryFormatter
        Dim fSstream As New MemoryStream

        Try
            BF.Serialize(fSstream, myFile)
            Return fSstream.ToArray

        Catch ex As System.Runtime.Serialization.SerializationException

        End Try

    End Function
    ''' <summary>
    ''' On a SerializationException the caller gets an empty dictionary, so an unreadable payload
    ''' looks the same as one that held no counts.
    ''' </summary>
    Public Shared Function DeserializeDictionaryCountsFromByte(ByVal strPath() As Byte) As Dictionary(Of String, Integer)
        Dim BF As BinaryFormatter = New BinaryFormatter
        Dim fSstream As New MemoryStream(strPath)
        Dim myTiker As New Dictionary(Of String, Integer)
        Try
            myTiker = BF.Deserialize(fSstream)
            fSstream.Close()
            Return myTiker
        Catch ex As System.Runtime.Serialization.SerializationException
            Return myTiker
        End Try

    End Function
#End Region


End Class

''' <summary>
''' Has only private fields and no members, so code outside the class cannot read or set them.
''' BinaryFormatter can still carry the values because it copies fields directly.
''' </summary>
<Serializable>
Public Class Summary
    Private _MKT As String
    Private _Currncy As String
    Private _TotalBuy As Double
    Private _TotalSell As Double
    Private _Net As Double

End Class
