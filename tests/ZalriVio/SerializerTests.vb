' Round-trips three record types through Serializer: tickers through a file on disk, and orders
' and currencies through in-memory serialized forms, checking that chosen fields survive.
Imports System.IO
Imports Xunit
Imports ZalriVio

Public Class SerializerTests
    <Fact>
    Public Sub TickersGoThroughAFileAndOrdersCurrenciesThroughBytes()
        ' A GUID name keeps concurrent runs from sharing a file; it is deleted before the asserts
        ' so a failure does not leave it behind.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".Cybenix")
        Dim t As New Tickers
        t.TickerID = 10696
        t.MarketSymbol = "TADAWUL"
        Serializer.SerializeTickers(path, New List(Of Tickers) From {t})
        Dim back As List(Of Tickers) = Serializer.DeserializeTickers(path)
        File.Delete(path)
        Assert.Equal(10696, back.Single().TickerID)
        Assert.Equal("TADAWUL", back.Single().MarketSymbol)

        Dim bound As New ComponentModel.BindingList(Of Orders)
        bound.Add(New Orders With {.OrderID = 7, .Symbol = "^TASI", .Price = "12.5", .Status = "Active"})
        ' The BindingList is flattened with ToList before serializing, and only OrderID and Price
        ' are compared afterwards.
        Dim orders As List(Of Orders) = Serializer.DeserializeOrders(Serializer.SerializeOrders(bound.ToList()))
        Assert.Equal(7, orders.Single().OrderID)
        Assert.Equal("12.5", orders.Single().Price)

        Dim c As New Currency With {.CurrencySymbol = "SAR", .CurrencyDecimals = 2}
        Dim cs As List(Of Currency) = Serializer.DeserializeCurrenciesFromByte(Serializer.SerializeCurrenciesToByte("", New List(Of Currency) From {c}))
        Assert.Equal(2, cs.Single().CurrencyDecimals)
    End Sub
End Class
