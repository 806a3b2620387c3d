' Stand-in for the trading back end's data: markets, tickers and their prices, currencies, users and their
' passwords, balances, positions, orders and triggers, held in memory and seeded from seed.txt beside the
' program. Every page and feed message of the stand-in server is built from what this store holds, and the
' order and trigger pages change it.

    Public Class Market
        Public Id As Integer, Symbol As String, Name As String, ArName As String, CurrencyId As Integer
        Public Decimals As Integer, Status As String, Region As String, BusinessDays As String, OpenTime As String, CloseTime As String
    End Class

    Public Class Currency
        Public Id As Integer, Symbol As String, ArName As String, Name As String, Decimals As Integer, UsdRate As Double
    End Class

    Public Class SecurityType
        Public Id As Integer, QtyDecimals As Integer, Description As String
    End Class

    Public Class Ticker
        Public Id As Integer, MarketId As Integer, Symbol As String, SymbolAlias As String, Description As String, ArName As String
        Public SecurityId As Integer, IsIndex As Boolean, GI As Boolean, PriceDecimals As Integer, Isin As String, Sector As String
        Public PrevClose As Double, Open As Double, High As Double, Low As Double, Last As Double
        Public Bid As Double, BidVol As Double, Ask As Double, AskVol As Double
        Public Volume As Double, Trades As Integer, Value As Double, Low52 As Double, High52 As Double

        Public ReadOnly Property Change As Double
            Get
                Return Math.Round(Last - PrevClose, 6)
            End Get
        End Property
        Public ReadOnly Property Percent As Double
            Get
                If PrevClose = 0 Then Return 0
                Return Math.Round((Last - PrevClose) * 100 / PrevClose, 2)
            End Get
        End Property
        ''' <summary>Daily limits: 15% either side of the previous close.</summary>
        Public ReadOnly Property MaxPrice As Double
            Get
                Return Math.Round(PrevClose * 1.15, PriceDecimals)
            End Get
        End Property
        Public ReadOnly Property MinPrice As Double
            Get
                Return Math.Round(PrevClose * 0.85, PriceDecimals)
            End Get
        End Property
        Public ReadOnly Property AvgPrice As Double
            Get
                If Volume = 0 Then Return Last
                Return Math.Round(Value / Volume, PriceDecimals)
            End Get
        End Property
        Public ReadOnly Property Direction As String
            Get
                Return If(Change > 0, "1", If(Change < 0, "-1", "0"))
            End Get
        End Property
    End Class

    Public Class User
        Public Id As Integer, UserName As String, Password As String, Type As String, NameEn As String, NameAr As String
        Public Status As String, Email As String, Mobile As String, PasswordExpiry As String, BrokerId As Integer
        Public WebWatchlist As New List(Of Integer)
    End Class

    Public Class Order
        Public Id As Integer, UserId As Integer, TickerId As Integer, Side As Integer, Qty As Double, Price As Double
        Public Status As String = "Pending", Created As DateTime, ExpiryId As String = "1", ExpiryDays As String = "0"
        Public InstructionId As String = "0", MinQty As String = "0", MaxFloor As String = "0", StopPx As Double
        Public CustodianId As String = "0", SubUserId As String = "0", Source As String = "1"
        Public Modified As Boolean, Seq As Long, RejectReason As String = ""
        Public ParentId As Integer   ' the multi-order (parent) whose child this is, 0 for none
        Public Basket As String = "", Held As Boolean                   ' a basket order is held until released to the market
        Public CallRefs As New Dictionary(Of String, Boolean)            ' call recording file -> confirmed
        Public Fills As New List(Of KeyValuePair(Of Double, Double))   ' quantity, price

        Public ReadOnly Property FilledQty As Double
            Get
                Return Fills.Sum(Function(f) f.Key)
            End Get
        End Property
    End Class

    ''' <summary>A multi-order (parent) of the multi-order desk; its children are the Orders whose ParentId is its id.</summary>
    Public Class MultiOrder
        Public Id As Integer, UserId As Integer, TickerId As Integer, Side As Integer, Qty As Double, Price As Double
        Public Status As String = "Open", Created As DateTime, ClientRef As String = "", Notes As String = ""
        Public LockedBy As Integer, CancelRequest As Boolean, ModReqQty As Double, ModReqPrice As Double, HideChildren As Boolean
    End Class

    Public Class Trigger
        Public Serial As Integer, UserId As Integer, TickerId As Integer, Condition As String = "LAST", Op As String = "GT", OpAmount As Double
        Public Side As Integer, Qty As Double, Limit As Double, Type As String = "ALRT", OrderId As Integer, Notes As String = ""
        Public Status As Integer, Expiry As String = "", Created As DateTime, CustodianId As String = "0", Email As String = ""
        Public Seq As Long, Deleted As Boolean
    End Class

    Public Class Position
        Public UserId As Integer, TickerId As Integer, Qty As Double, AvgCost As Double, CustodianId As String, SubUserId As String
    End Class

    Public Class Store
        Public ReadOnly Lock As New Object
        Public Settings As New List(Of KeyValuePair(Of String, String))
        Public Markets As New List(Of Market)
        Public Currencies As New List(Of Currency)
        Public SecurityTypes As New List(Of SecurityType)
        Public Tickers As New List(Of Ticker)
        Public Users As New List(Of User)
        Public Questions As New List(Of String())        ' userId, questionId, question, answer
        Public SubUsers As New List(Of String())         ' userId, subUserId, nameEn, nameAr
        Public Custodians As New List(Of String())       ' id, code, name, marketId
        Public Balances As New Dictionary(Of String, Double)   ' "userId|currencyId" -> cash
        Public Positions As New List(Of Position)
        Public Expiries As New List(Of String())         ' marketId, id, description
        Public Instructions As New List(Of String())     ' marketId, id, description
        Public OrderSources As New List(Of String())     ' id, description
        Public BrokerOffices As New List(Of String())
        Public Groups As New List(Of String())           ' id, name, member ids
        Public Orders As New List(Of Order)
        Public MultiOrders As New List(Of MultiOrder)
        Public Triggers As New List(Of Trigger)
        Public Alerts As New List(Of String())           ' id, date, text (and the user id, for a fired trigger's alert)
        Public MarketMaking As New Dictionary(Of Integer, String())   ' ticker id -> its market-making seed record
        Public Messages As New List(Of String())         ' seq, user id, date, symbol, text (the orders list's Message lines)

        ''' <summary>Change counter: every order or trigger change takes the next value; list pages send it as their TimeStamp.</summary>
        Public Seq As Long = 1
        Private NextOrderId As Integer = 5001
        Private NextSerial As Integer = 9001

        ''' <summary>Raised (outside the lock) with the ticker whose quote changed and with each order whose status changed.</summary>
        Public Event TickerChanged(t As Ticker)
        Public Event OrderChanged(o As Order, user As User)

        Public Shared Function Inv(d As Double) As String
            Return d.ToString("0.######", CultureInfo.InvariantCulture)
        End Function
        Public Shared Function Num(s As String) As Double
            Dim d As Double
            If s Is Nothing Then Return 0
            Double.TryParse(s.Replace(",", "").Trim, NumberStyles.Float, CultureInfo.InvariantCulture, d)
            Return d
        End Function

        Public Sub Load(path As String)
            For Each raw In File.ReadAllLines(path, Encoding.UTF8)
                Dim line = raw.Trim
                If line = "" OrElse line.StartsWith("#") Then Continue For
                Dim f = line.Split("|"c)
                Select Case f(0)
                    Case "setting" : Settings.Add(New KeyValuePair(Of String, String)(f(1), f(2)))
                    Case "currency"
                        Currencies.Add(New Currency With {.Id = CInt(f(1)), .Symbol = f(2), .ArName = f(3), .Name = f(4), .Decimals = CInt(f(5)), .UsdRate = Num(f(6))})
                    Case "market"
                        Markets.Add(New Market With {.Id = CInt(f(1)), .Symbol = f(2), .Name = f(3), .ArName = f(4), .CurrencyId = CInt(f(5)), .Decimals = CInt(f(6)),
                                    .Status = f(7), .Region = f(8), .BusinessDays = f(9), .OpenTime = f(10), .CloseTime = f(11)})
                    Case "securitytype" : SecurityTypes.Add(New SecurityType With {.Id = CInt(f(1)), .QtyDecimals = CInt(f(2)), .Description = f(3)})
                    Case "ticker"
                        Tickers.Add(New Ticker With {.Id = CInt(f(1)), .MarketId = CInt(f(2)), .Symbol = f(3), .SymbolAlias = f(4), .Description = f(5), .ArName = f(6),
                                    .SecurityId = CInt(f(7)), .IsIndex = f(8) = "1", .GI = f(9) = "1", .PriceDecimals = CInt(f(10)), .Isin = f(11), .Sector = f(12),
                                    .PrevClose = Num(f(13)), .Open = Num(f(14)), .High = Num(f(15)), .Low = Num(f(16)), .Last = Num(f(17)), .Bid = Num(f(18)),
                                    .BidVol = Num(f(19)), .Ask = Num(f(20)), .AskVol = Num(f(21)), .Volume = Num(f(22)), .Trades = CInt(f(23)), .Value = Num(f(24)),
                                    .Low52 = Num(f(25)), .High52 = Num(f(26))})
                    Case "user"
                        Users.Add(New User With {.Id = CInt(f(1)), .UserName = f(2), .Password = f(3), .Type = f(4), .NameEn = f(5), .NameAr = f(6),
                                  .Status = f(7), .Email = f(8), .Mobile = f(9), .PasswordExpiry = f(10), .BrokerId = CInt(f(11))})
                    Case "webwatch" : FindUser(CInt(f(1))).WebWatchlist.Add(CInt(f(2)))
                    Case "question" : Questions.Add(f.Skip(1).ToArray)
                    Case "subuser" : SubUsers.Add(f.Skip(1).ToArray)
                    Case "custodian" : Custodians.Add(f.Skip(1).ToArray)
                    Case "balance" : Balances(f(1) & "|" & f(2)) = Num(f(3))
                    Case "position"
                        Positions.Add(New Position With {.UserId = CInt(f(1)), .TickerId = CInt(f(2)), .Qty = Num(f(3)), .AvgCost = Num(f(4)), .CustodianId = f(5), .SubUserId = f(6)})
                    Case "expiry" : Expiries.Add(f.Skip(1).ToArray)
                    Case "instruction" : Instructions.Add(f.Skip(1).ToArray)
                    Case "ordersource" : OrderSources.Add(f.Skip(1).ToArray)
                    Case "brokeroffice" : BrokerOffices.Add(f.Skip(1).ToArray)
                    Case "group" : Groups.Add(f.Skip(1).ToArray)
                    Case "order"
                        Dim o As New Order With {.Id = CInt(f(1)), .UserId = CInt(f(2)), .TickerId = CInt(f(3)), .Side = CInt(f(4)), .Qty = Num(f(5)),
                                                 .Price = Num(f(6)), .Status = f(7), .Created = Now.AddDays(-CInt(f(8))), .CustodianId = f(9), .Seq = NextSeq()}
                        If o.Status = "Completed" Then o.Fills.Add(New KeyValuePair(Of Double, Double)(o.Qty, o.Price))
                        If f.Length > 10 Then o.ParentId = CInt(f(10))
                        Orders.Add(o)
                        NextOrderId = Math.Max(NextOrderId, o.Id + 1)
                    Case "trigger"
                        Triggers.Add(New Trigger With {.Serial = CInt(f(1)), .UserId = CInt(f(2)), .TickerId = CInt(f(3)), .Condition = f(4), .Op = f(5),
                                     .OpAmount = Num(f(6)), .Side = CInt(f(7)), .Qty = Num(f(8)), .Limit = Num(f(9)), .Type = f(10), .OrderId = CInt(f(11)),
                                     .Notes = f(12), .Created = Now, .Seq = NextSeq()})
                        NextSerial = Math.Max(NextSerial, CInt(f(1)) + 1)
                    Case "alert" : Alerts.Add(f.Skip(1).ToArray)
                    Case "marketmaking" : MarketMaking(CInt(f(1))) = f
                    Case "multiorder"
                        MultiOrders.Add(New MultiOrder With {.Id = CInt(f(1)), .UserId = CInt(f(2)), .TickerId = CInt(f(3)), .Side = CInt(f(4)), .Qty = Num(f(5)),
                                        .Price = Num(f(6)), .Status = f(7), .Created = Now.AddDays(-CInt(f(8))), .ClientRef = f(9), .CancelRequest = f(10) = "1",
                                        .ModReqQty = Num(f(11)), .ModReqPrice = Num(f(12)), .Notes = If(f.Length > 13, f(13), "")})
                End Select
            Next
        End Sub

        Public Function NextSeq() As Long
            Seq += 1
            Return Seq
        End Function

        Public Function Setting(name As String) As String
            For Each kv In Settings
                If String.Equals(kv.Key, name, StringComparison.OrdinalIgnoreCase) Then Return kv.Value
            Next
            Return ""
        End Function

        Public Function FindUser(id As Integer) As User
            Return Users.FirstOrDefault(Function(u) u.Id = id)
        End Function
        Public Function FindUserByName(name As String) As User
            Return Users.FirstOrDefault(Function(u) String.Equals(u.UserName, name, StringComparison.OrdinalIgnoreCase))
        End Function
        Public Function FindTicker(id As Integer) As Ticker
            Return Tickers.FirstOrDefault(Function(t) t.Id = id)
        End Function
        Public Function FindMarket(id As Integer) As Market
            Return Markets.FirstOrDefault(Function(m) m.Id = id)
        End Function
        Public Function FindMarket(symbol As String) As Market
            Return Markets.FirstOrDefault(Function(m) String.Equals(m.Symbol, symbol.Trim, StringComparison.OrdinalIgnoreCase))
        End Function
        Public Function FindCurrency(id As Integer) As Currency
            Return Currencies.FirstOrDefault(Function(c) c.Id = id)
        End Function
        Public Function MarketOf(t As Ticker) As Market
            Return FindMarket(t.MarketId)
        End Function

        ''' <summary>Finds "ALIAS@MKT" (or "SYMBOL@MKT"), case-insensitively, as the feed and depth requests name a ticker.</summary>
        Public Function FindTicker(symbolAtMarket As String) As Ticker
            Dim p = symbolAtMarket.Trim.Split("@"c)
            If p.Length < 2 Then Return Nothing
            Dim m = FindMarket(p(1))
            If m Is Nothing Then Return Nothing
            Return Tickers.FirstOrDefault(Function(t) t.MarketId = m.Id AndAlso
                (String.Equals(t.SymbolAlias, p(0).Trim, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(t.Symbol, p(0).Trim, StringComparison.OrdinalIgnoreCase)))
        End Function

        Public Function FindOrder(id As Integer) As Order
            Return Orders.FirstOrDefault(Function(o) o.Id = id)
        End Function
        Public Function FindMultiOrder(id As Integer) As MultiOrder
            Return MultiOrders.FirstOrDefault(Function(m) m.Id = id)
        End Function

        ''' <summary>A broker may act for the clients whose BrokerId is his; a client only for himself.</summary>
        Public Function MayActFor(actor As User, targetId As Integer) As Boolean
            If actor.Id = targetId Then Return True
            Dim target = FindUser(targetId)
            Return target IsNot Nothing AndAlso actor.Type = "B" AndAlso target.BrokerId = actor.Id
        End Function

        ''' <summary>The accounts an actor sees: himself, and for a broker his clients.</summary>
        Public Function AccountsOf(actor As User) As List(Of User)
            Return Users.Where(Function(u) MayActFor(actor, u.Id)).ToList
        End Function

        Public Function Cash(userId As Integer, currencyId As Integer) As Double
            Dim v As Double
            Balances.TryGetValue(userId & "|" & currencyId, v)
            Return v
        End Function

        Public Function Commission(value As Double) As Double
            If value <= 0 Then Return 0
            Return Math.Round(Math.Max(value * Num(Setting("CommissionRate")), Num(Setting("CommissionMin"))), 2)
        End Function

        ''' <summary>Cash held by a user's pending buy orders in one currency (order value plus commission).</summary>
        Public Function Reserved(userId As Integer, currencyId As Integer) As Double
            Dim total As Double
            For Each o In Orders.Where(Function(x) x.UserId = userId AndAlso x.Side = 1 AndAlso (x.Status = "Pending" OrElse x.Status = "Suspended"))
                Dim t = FindTicker(o.TickerId)
                If t Is Nothing OrElse MarketOf(t).CurrencyId <> currencyId Then Continue For
                Dim value = (o.Qty - o.FilledQty) * If(o.Price > 0, o.Price, t.Ask)
                total += value + Commission(value)
            Next
            Return Math.Round(total, 2)
        End Function

        Public Function PendingSellQty(userId As Integer, tickerId As Integer) As Double
            Return Orders.Where(Function(x) x.UserId = userId AndAlso x.TickerId = tickerId AndAlso x.Side = -1 AndAlso
                                    (x.Status = "Pending" OrElse x.Status = "Suspended")).Sum(Function(x) x.Qty - x.FilledQty)
        End Function

        Public Function FindPosition(userId As Integer, tickerId As Integer) As Position
            Return Positions.FirstOrDefault(Function(p) p.UserId = userId AndAlso p.TickerId = tickerId)
        End Function

        ''' <summary>
        ''' Places an order after the checks the back end makes: a known ticker that is not an index, a positive
        ''' quantity, a limit price inside the day's limits, enough cash for a buy and enough free shares for a sell
        ''' (a market maker's sell may go short by up to shortAllowance).
        ''' Returns the new order, or Nothing with the refusal in reason (in Arabic when arabic).
        ''' </summary>
        Public Function PlaceOrder(actor As User, userId As Integer, tickerId As Integer, side As Integer, qty As Double, price As Double, ByRef reason As String, Optional arabic As Boolean = False, Optional shortAllowance As Double = 0) As Order
            Dim t = FindTicker(tickerId)
            If Not MayActFor(actor, userId) Then reason = If(arabic, "غير مصرح لك بالتداول نيابة عن الحساب ", "You are not authorized to transact on behalf of account ") & userId : Return Nothing
            If t Is Nothing Then reason = If(arabic, "رمز غير معروف ", "Unknown ticker ") & tickerId : Return Nothing
            If t.IsIndex Then reason = If(arabic, "لا يمكن تداول المؤشر", "An index can not be traded") : Return Nothing
            If side <> 1 AndAlso side <> -1 Then reason = If(arabic, "نوع طلب غير معروف", "Unknown order type") : Return Nothing
            If qty <= 0 Then reason = If(arabic, "يجب أن تكون الكمية أكبر من صفر", "Quantity must be greater than zero") : Return Nothing
            If price > 0 AndAlso (price > t.MaxPrice OrElse price < t.MinPrice) Then
                reason = If(arabic, "يجب أن يكون السعر بين " & Inv(t.MinPrice) & " و ", "Price must be between " & Inv(t.MinPrice) & " and ") & Inv(t.MaxPrice) : Return Nothing
            End If
            Dim m = MarketOf(t)
            If side = 1 Then
                Dim value = qty * If(price > 0, price, t.Ask)
                Dim available = Cash(userId, m.CurrencyId) - Reserved(userId, m.CurrencyId)
                If value + Commission(value) > available Then reason = If(arabic, "القوة الشرائية غير كافية: المتاح ", "Insufficient buying power: available ") & Inv(Math.Round(available, 2)) : Return Nothing
            Else
                Dim p = FindPosition(userId, tickerId)
                Dim free = If(p Is Nothing, 0, p.Qty) - PendingSellQty(userId, tickerId) + shortAllowance
                If qty > free Then reason = If(arabic, "الكمية غير كافية: المتاح ", "Insufficient quantity: available ") & Inv(free) : Return Nothing
            End If
            Dim o As New Order With {.Id = NextOrderId, .UserId = userId, .TickerId = tickerId, .Side = side, .Qty = qty, .Price = price, .Created = Now, .Seq = NextSeq()}
            NextOrderId += 1
            Orders.Add(o)
            reason = ""
            Return o
        End Function

        ''' <summary>
        ''' Fills a pending order at once, whole, when its market is open and the order crosses the other side: a
        ''' market order, a buy at or above the ask, a sell at or below the bid. The fill moves cash, the position
        ''' and the ticker's last price, volume and trades. Returns True when it filled.
        ''' </summary>
        Public Function TryFill(o As Order) As Boolean
            If o.Status <> "Pending" OrElse o.Held Then Return False
            Dim t = FindTicker(o.TickerId)
            Dim m = MarketOf(t)
            If Not m.Status.StartsWith("OPEN", StringComparison.OrdinalIgnoreCase) Then Return False
            Dim px As Double
            If o.Side = 1 Then
                If t.Ask <= 0 OrElse (o.Price > 0 AndAlso o.Price < t.Ask) Then Return False
                px = t.Ask
            Else
                If t.Bid <= 0 OrElse (o.Price > 0 AndAlso o.Price > t.Bid) Then Return False
                px = t.Bid
            End If
            Dim q = o.Qty - o.FilledQty
            o.Fills.Add(New KeyValuePair(Of Double, Double)(q, px))
            o.Status = "Completed"
            o.Seq = NextSeq()
            Dim value = q * px
            Dim key = o.UserId & "|" & m.CurrencyId
            Balances(key) = Cash(o.UserId, m.CurrencyId) - o.Side * value - Commission(value)
            Dim p = FindPosition(o.UserId, o.TickerId)
            If p Is Nothing Then
                p = New Position With {.UserId = o.UserId, .TickerId = o.TickerId, .CustodianId = o.CustodianId, .SubUserId = o.SubUserId}
                Positions.Add(p)
            End If
            If o.Side = 1 Then p.AvgCost = (p.Qty * p.AvgCost + value) / (p.Qty + q)
            p.Qty += o.Side * q
            If p.Qty = 0 Then Positions.Remove(p)
            t.Last = px : t.Volume += q : t.Value += value : t.Trades += 1
            t.High = Math.Max(t.High, px) : t.Low = If(t.Low = 0, px, Math.Min(t.Low, px))
            Return True
        End Function

        Public Function NewTrigger(userId As Integer) As Trigger
            Dim tr As New Trigger With {.Serial = NextSerial, .UserId = userId, .Created = Now, .Seq = NextSeq()}
            NextSerial += 1
            Triggers.Add(tr)
            Return tr
        End Function

        Public Sub NotifyTicker(t As Ticker)
            RaiseEvent TickerChanged(t)
        End Sub
        Public Sub NotifyOrder(o As Order)
            RaiseEvent OrderChanged(o, FindUser(o.UserId))
        End Sub
    End Class

