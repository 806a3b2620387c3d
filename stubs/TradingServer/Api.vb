' Stand-in for the trading back end's /api/*.php pages (and the /ebrokerage_lib/api pages): each page the
' client calls, answered from the Store in the format the client parses (XML read through DataSet.ReadXml,
' CSV, JSON, "|*|" text). The order and trigger pages change the Store. A page not named here answers
' 200 with an empty body.

    Public Class Api
        Private ReadOnly S As Store
        Private ReadOnly Feed As Feed
        ''' <summary>
        ''' Maps each token handed out by newordertoken.php or generatetoken.php to the id of the
        ''' user who asked for it. Every such call adds a fresh entry, and nothing in this class
        ''' removes one.
        ''' </summary>
        Public Tokens As New Dictionary(Of String, Integer)   ' GenerateToken / newordertoken -> user id

        Public Sub New(store As Store, feed As Feed)
            S = store
            Me.Feed = feed
        End Sub

        ''' <summary>
        ''' Turns any value into XML element text. Nothing becomes an empty string, and numbers and
        ''' dates are formatted with the invariant culture, so 1.5 stays "1.5" under any locale.
        ''' SecurityElement.Escape then escapes the XML special characters, so "A&amp;B" becomes
        ''' "A&amp;amp;B".
        ''' </summary>
        Private Shared Function X(v As Object) As String
            Return System.Security.SecurityElement.Escape(If(v Is Nothing, "", Convert.ToString(v, CultureInfo.InvariantCulture)))
        End Function
        ''' <summary>
        ''' Every numeric field of every page goes through Store.Inv, so all replies format numbers
        ''' the same way.
        ''' </summary>
        Private Shared Function N(d As Double) As String
            Return Store.Inv(d)
        End Function
        ''' <summary>
        ''' Builds a JSON string literal, quotes included. Backslashes are doubled before quotes are
        ''' escaped; in the other order, the backslash added before a quote would be doubled too. So
        ''' a"b gives "a\"b", and Nothing gives "".
        ''' </summary>
        Private Shared Function Js(v As String) As String
            Return """" & If(v, "").Replace("\", "\\").Replace("""", "\""") & """"
        End Function
        ''' <summary>Writes one element per name/value pair: &lt;name&gt;value&lt;/name&gt;.</summary>
        Private Shared Sub Row(sb As StringBuilder, tag As String, ParamArray nv() As Object)
            ' The arguments are read as name, value, name, value. A trailing name with no value is
            ' dropped, because the loop stops at Length - 2. Only values go through X; names are
            ' written as they are. For example, Row(sb, "Group", "id", 3, "name", "A") appends
            ' <Group><id>3</id><name>A</name></Group>.
            sb.Append("<").Append(tag).Append(">")
            For i = 0 To nv.Length - 2 Step 2
                sb.Append("<").Append(nv(i)).Append(">").Append(X(nv(i + 1))).Append("</").Append(nv(i)).Append(">")
            Next
            sb.Append("</").Append(tag).Append(">")
        End Sub
        Private Shared Function Ids(csv As String) As List(Of Integer)
            Dim l As New List(Of Integer)
            ' Splits on both commas and spaces and keeps only the parts that parse as Integer.
            ' Empty parts and junk are skipped, and Nothing gives an empty list. For example, "4,
            ' 7,x" splits into "4", "", "7", "x" and yields 4 and 7. Duplicates are kept, so
            ' callers that loop over the result act on a repeated id twice.
            For Each p In If(csv, "").Split(","c, " "c)
                Dim v As Integer
                If Integer.TryParse(p.Trim, v) Then l.Add(v)
            Next
            Return l
        End Function
        Private Function Dt(d As DateTime) As String
            ' One fixed, culture-independent stamp format is used for alert and message times and
            ' for the creation dates in order, trigger and parent-order rows.
            Return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function
        ''' <summary>
        ''' Set at the start of each Handle call and read by Say. It is also passed to S.PlaceOrder,
        ''' so every message built during one call uses the same language.
        ''' </summary>
        Private Arabic As Boolean   ' the page is asked in an Arabic session: the order replies are worded in Arabic
        Private Function Say(en As String, ar As String) As String
            Return If(Arabic, ar, en)
        End Function
        Private Shared Function Done(msg As String) As Boolean
            ' Success is judged by the text alone: a message counts as done when it contains
            ' "Successfully" or the Arabic word used in the Arabic success replies. Every success
            ' message built here must keep one of those words, or the pages that reply 1/0 will
            ' report it as a failure.
            Return msg.Contains("Successfully") OrElse msg.Contains("بنجاح")
        End Function

        ''' <summary>Answers one page; name is the lower-case file name (e.g. "placeorderapi.php"); lang is the session's language id (2 Arabic). Called under the Store lock.</summary>
        Public Function Handle(name As String, q As Args, u As User, Optional lang As String = "") As Reply
            ' Only the language id "2" selects Arabic; any other value, including the empty
            ' default, gives English.
            Arabic = lang = "2"
            ' Page names must match exactly in lower case. A name not listed falls through the
            ' Select to the empty text reply at the end.
            Select Case name
            ' ---- reference data ----
                Case "markettickerinformationapi.php" : Return Xml(MarketTickerInformation(q("marketIndexOnly") = "1"))
                Case "marketinformationapi.php", "api_market_detail.php" : Return Xml(MarketInformation())
                ' Each of these reference lists is a set of string arrays, written one entry per
                ' CRLF line with its fields joined by commas.
                Case "orderexpiriesapi.php" : Return Text(String.Join(vbCrLf, S.Expiries.Select(Function(e) String.Join(",", e))))
                Case "orderinstructionsapi.php" : Return Text(String.Join(vbCrLf, S.Instructions.Select(Function(e) String.Join(",", e))))
                Case "securitytypesapi.php" : Return Text(String.Join(vbCrLf, S.SecurityTypes.Select(Function(t) t.Id & "," & t.QtyDecimals & "," & t.Description)))
                Case "ordersourcesapi.php" : Return Text(String.Join(vbCrLf, S.OrderSources.Select(Function(e) String.Join(",", e))))
                Case "authorizedgroupmembersapi.php"
                    ' Collects every group whose third field (a member id list) contains the
                    ' caller, then merges their members once each. For example, groups "1,2" and
                    ' "2,5" seen by caller 2 give users 1, 2 and 5, the caller included. Ids with
                    ' no user are dropped.
                    Return Text(String.Join(vbCrLf, S.Groups.Where(Function(g) Ids(g(2)).Contains(u.Id)).SelectMany(Function(g) Ids(g(2))).Distinct _
                                            .Select(Function(id) S.FindUser(id)).Where(Function(m) m IsNot Nothing).Select(Function(m) m.Id & "," & m.NameEn)))   ' the members (id, name) of the caller's groups
                Case "allcurrenciesapi.php" : Return Text(String.Join(vbCrLf, S.Currencies.Select(Function(c) c.Id & "," & c.Symbol & "," & c.ArName & "," & c.Name & "," & c.Decimals)))
                Case "groupsapi.php"
                    ' Each group entry supplies its id in the first field and its name in the
                    ' second.
                    Dim sb As New StringBuilder("<response><Groups><count>" & S.Groups.Count & "</count>")
                    For Each g In S.Groups : Row(sb, "Group", "id", g(0), "name", g(1)) : Next
                    Return Xml(sb.Append("</Groups></response>").ToString)
                ' Both pages share GroupMembers. A page name containing "holdings" switches it
                ' from cash totals to the quantity held of tickerId.
                Case "groupmembersapi.php", "groupmemberstickerholdingsapi.php" : Return Xml(GroupMembers(q("groupId"), q("tickerId"), name.Contains("holdings")))
                Case "systemsettingsapi.php"
                    ' Wraps the settings in the code/data/errors/extra JSON envelope that the JSON
                    ' pages here share. Both keys and values are escaped with Js.
                    Return Text("{""code"":1,""data"":[" & String.Join(",", S.Settings.Select(Function(kv) "{""name"":" & Js(kv.Key) & ",""value"":" & Js(kv.Value) & "}")) & "],""errors"":[],""extra"":[]}")
                Case "allbrokerofficesapi.php" : Return Text(String.Join(vbCrLf, S.BrokerOffices.Select(Function(e) String.Join(",", e))))
                Case "index.php" ' /API/Dynamic/index.php?api=CheckPrivilege&PrivCode=...: 1 when a setting of that name is 1
                    ' Only the CheckPrivilege api is answered. Any other api value gets empty
                    ' text.
                    If q("api") <> "CheckPrivilege" Then Return Text("")
                    ' Only a setting whose value is exactly "1" grants the privilege. A missing
                    ' setting or any other value gives "0".
                    Return Text(If(S.Setting(q("PrivCode")) = "1", "1", "0"))
                Case "markettimeapi.php"
                    ' Val turns a missing or non-numeric marketId into 0. A market that is not
                    ' found gets empty text.
                    Dim m = S.FindMarket(CInt(Val(q("marketId"))))
                    If m Is Nothing Then Return Text("")
                    ' The week starts on Saturday, and character i of BusinessDays pairs with day
                    ' i, so the first character belongs to Saturday. BusinessDays must hold at
                    ' least seven characters, or Substring throws. Each day gives
                    ' "day,flag,open,close", and days are joined by "|".
                    Dim days = {"Saturday", "Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday"}
                    Return Text(String.Join("|", days.Select(Function(d, i) d & "," & m.BusinessDays.Substring(i, 1) & "," & m.OpenTime & "," & m.CloseTime)))
                Case "markettradingstatusapi.php"
                    ' Unknown market ids are skipped. Rows here are separated by CR alone, not
                    ' CRLF.
                    Return Text(String.Join(vbCr, Ids(q("marketIds")).Select(Function(id) S.FindMarket(id)).Where(Function(m) m IsNot Nothing).Select(Function(m) m.Id & "," & m.Status)))

            ' ---- tickers and prices ----
                Case "marketactivetickerinformationapi.php"
                    ' A missing marketId is answered with this plain sentence, not with XML.
                    If q("marketId") = "" Then Return Text("marketId is not passed")
                    ' Val gives 0 for "0" and also for non-numeric text, so either returns the
                    ' caller's own web watchlist, which marketwatchactionapi.php edits.
                    If Val(q("marketId")) = 0 Then Return Xml(ActiveTickers(S.Tickers.Where(Function(t) u.WebWatchlist.Contains(t.Id)))) ' market 0: the user's web watchlist
                    Return Xml(ActiveTickers(S.Tickers.Where(Function(t) t.MarketId = Val(q("marketId")))))
                Case "pricequoteapi.php" : Return Text(PriceQuote(q("tickerId"), q("marketId")))
                Case "tickerinformationapi.php" : Return Xml(TickerInformation(Ids(q("tickerId"))))
                Case "marketmakinginfoapi.php" : Return Text(MarketMakingInfo(CInt(Val(q("tickerId")))))
                Case "tickerinformationapi2.php"
                    ' By id (tickerIdCSV) or by SYMBOL@MARKET (tickerSymbolCSV).
                    Dim bySymbol = q("tickerSymbolCSV").Split(","c).Select(Function(p) S.FindTicker(p)).Where(Function(t) t IsNot Nothing).Select(Function(t) t.Id)
                    ' Tickers asked by id come first, then those matched by symbol. Duplicates are
                    ' not removed, so a ticker asked both ways is listed twice.
                    Return Xml(TickerInformation(Ids(q("tickerIdCSV")).Concat(bySymbol).ToList))
                Case "searchtickerapi2.php" : Return Text(SearchTicker(q("st")))
                Case "heatmapapi.php" : Return Xml(HeatMap(Ids(q("marketId"))))
                Case "chartdataapi2.php" : Return Text(ChartData(CInt(Val(q("ticker_id"))), q("days"), q("resolution"), CInt(Val(q("limit")))))
                Case "marketdepthapi.php"
                    Dim t = S.FindTicker(CInt(Val(q("tickerId"))))
                    ' An unknown ticker and an index both get "-2"; an index has no book to show.
                    If t Is Nothing OrElse t.IsIndex Then Return Text("-2")
                    Return Text(DepthCsv(t, q("byOrder") = "1"))
                Case "tickercashmapapi.php"
                    Dim sb As New StringBuilder("<response>")
                    For Each t In Ids(q("tickerId")).Select(Function(id) S.FindTicker(id)).Where(Function(x) x IsNot Nothing)
                        ' Splits the day's volume by the price change. The buy share is 0.5 +
                        ' Percent/20, clamped to 0..1, so a move of 10% or more puts all volume on
                        ' one side. For example, volume 1000 at +4% gives 0.7, so 700 buy and 300
                        ' sell. Math.Round rounds halves to even, so volume 5 at 0% gives 2 buy
                        ' and 3 sell.
                        Dim buy = Math.Round(t.Volume * (0.5 + Math.Max(-0.5, Math.Min(0.5, t.Percent / 20))))
                        Row(sb, "ticker", "TickerID", t.Id, "BuyVolume", N(buy), "SellVolume", N(t.Volume - buy))
                    Next
                    Return Xml(sb.Append("</response>").ToString)
                Case "gettickernoteapi.php" : Return Text("0|")
                Case "marketwatchactionapi.php", "api_watchlist_action.php"
                    ' The two page names send the ticker under different keys, so either key is
                    ' accepted.
                    Dim id = CInt(Val(If(q("tickerId") <> "", q("tickerId"), q("ticker_id"))))
                    ' An unknown ticker gets "0". Otherwise the reply is "1" even when the list
                    ' did not change.
                    If S.FindTicker(id) Is Nothing Then Return Text("0")
                    ' A positive mode adds the ticker once, never twice. Zero, a negative mode or
                    ' a missing mode removes it.
                    If Val(q("mode")) > 0 Then
                        If Not u.WebWatchlist.Contains(id) Then u.WebWatchlist.Add(id)
                    Else
                        u.WebWatchlist.Remove(id)
                    End If
                    Return Text("1")

            ' ---- users, balances, positions ----
                Case "usernameapi.php"
                    Dim t = S.FindUser(CInt(Val(q("userId"))))
                    ' An unknown user and one the caller may not act for get the same empty
                    ' answer.
                    If t Is Nothing OrElse Not S.MayActFor(u, t.Id) Then Return Text("")
                    If q("outputType") = "xml" Then Return Xml(UserXml(t))
                    Return Text(t.NameEn & "," & t.NameAr)
                Case "usernameapi2.php"
                    Dim id = CInt(Val(q("userId")))
                    Dim t = S.FindUser(id)
                    ' Unlike usernameapi.php, a refusal here is a sentence naming the account, not
                    ' empty text.
                    If t Is Nothing OrElse Not S.MayActFor(u, id) Then Return Text("You are not authorized to transact on behalf of account " & id)
                    Return Xml(UserXml(t))
                Case "api_user_name.php"
                    Dim t = S.FindUser(CInt(Val(q("user_id"))))
                    If t Is Nothing OrElse Not S.MayActFor(u, t.Id) Then Return Text("")
                    Return Text(t.NameEn & "," & t.NameAr)
                Case "subusersapi.php", "api_user_subusers_list.php"
                    Dim id = CInt(Val(If(q("userId") <> "", q("userId"), q("user_id"))))
                    If Not S.MayActFor(u, id) Then Return Text("")
                    ' A SubUsers entry holds the parent user id in its first field, then the
                    ' sub-user's id, English name and Arabic name. Only the parent's sub-users are
                    ' listed.
                    Return Text(String.Join(vbCrLf, S.SubUsers.Where(Function(e) e(0) = id.ToString).Select(Function(e) e(1) & "," & e(2) & "," & e(3))))
                Case "usernamemassapi.php"
                    ' The header row always comes first. Unknown ids and accounts the caller may
                    ' not act for are left out without notice, and rows are joined by LF.
                    Dim lines As New List(Of String) From {"userId,name"}
                    For Each id In Ids(q("userIdCSV"))
                        Dim t = S.FindUser(id)
                        If t IsNot Nothing AndAlso S.MayActFor(u, id) Then lines.Add(id & "," & t.NameEn)
                    Next
                    Return Text(String.Join(vbLf, lines))
                Case "finduserapi.php"
                    Dim st = q("search").ToLowerInvariant
                    ' Only the caller's own accounts are searched. Names and user names are
                    ' compared without regard to case, and the id as decimal text, so "12" matches
                    ' both 112 and 1203. An empty search matches every account.
                    Return Text(String.Join(vbCr, S.AccountsOf(u).Where(Function(t) t.Id.ToString.Contains(st) OrElse t.NameEn.ToLowerInvariant.Contains(st) OrElse t.UserName.ToLowerInvariant.Contains(st)) _
                                            .Select(Function(t) t.Id & "," & t.NameEn & "," & t.NameAr & "," & t.Mobile)))
                Case "userbalancesportfolioapi3.php", "userbalancesapi.php"
                    Dim id = CInt(Val(q("userId")))
                    If Not S.MayActFor(u, id) Then Return Text("0")
                    ' The portfolio page (userbalancesportfolioapi3.php) adds position rows;
                    ' userbalancesapi.php gives balances only. JSON output is the same XML
                    ' converted by AsJson.
                    If q("outputType") = "json" Then Return Text(AsJson(Portfolio(id, name = "userbalancesportfolioapi3.php")))
                    Return Xml(Portfolio(id, name = "userbalancesportfolioapi3.php"))
                Case "passwordexpiryinquiryapi.php"
                    ' The expiry comes from the calling user and goes through Js. isLimited is
                    ' always "1".
                    Return Text("{""code"":1,""data"":[{""ExpirationDate"":" & Js(u.PasswordExpiry) & ",""isLimited"":""1""}],""errors"":[],""extra"":[]}")
                Case "getrandomsecurityquestionapi.php"
                    ' A Questions entry holds the user id first and the two fields returned after
                    ' it. One of the user's entries is picked at random on each call, and a user
                    ' with none gets empty text.
                    Dim qs = S.Questions.Where(Function(e) e(0) = u.Id.ToString).ToList
                    If qs.Count = 0 Then Return Text("")
                    Dim pick = qs(New Random().Next(qs.Count))
                    Return Text(pick(1) & "," & pick(2))
                ' An alert has an id, a time, a text and an optional fourth field: the owner's id.
                ' Alerts with fewer than four fields go to everyone; the others only to callers
                ' who may act for the owner. Each line is "text|id|time|1".
                Case "systemalertsapi.php" : Return Text(String.Join(Environment.NewLine, S.Alerts.Where(Function(a) a.Length < 4 OrElse S.MayActFor(u, CInt(a(3)))).Select(Function(a) a(2) & "|" & a(0) & "|" & a(1) & "|1")))
                Case "newsrssapi.php" ' the news bar's feed (NewsFeed.ini): the system alerts as RSS headlines, newest first
                    ' AsEnumerable makes this LINQ's Reverse, which yields the alerts newest first
                    ' without reordering S.Alerts itself. Unlike systemalertsapi.php, this feed
                    ' includes every alert, whatever its owner.
                    Return Xml("<rss version=""2.0""><channel><title>News</title>" & String.Join("", S.Alerts.AsEnumerable.Reverse.Select(Function(a) "<item><title>" & X(a(2)) & "</title><link></link><pubDate>" & X(a(1)) & "</pubDate></item>")) & "</channel></rss>")

            ' ---- orders ----
                Case "newordertoken.php", "generatetoken.php"
                    ' Format "N" gives 32 hex digits with no hyphens. newordertoken.php answers
                    ' "token=" plus the token; generatetoken.php answers the bare token.
                    Dim tok = Guid.NewGuid.ToString("N")
                    Tokens(tok) = u.Id
                    Return Text(If(name = "newordertoken.php", "token=" & tok, tok))
                Case "placeorderapi.php" : Return Text(PlaceOrder(q, u))
                Case "placeordergroupapi.php" : Return Text(PlaceGroupOrder(q, u))
                Case "verifymarketmakingorder.php" : Return Text(VerifyMarketMaking(q, u))
                Case "marketmakingorderapi.php" : Return Text(MarketMakingOrder(q, u))
                Case "modifyorderapi.php" : Return Text(ModifyOrder(q, u))
                Case "modifymultiorderapi.php" ' Modify Selected: each order of orderCSV to newPrice; one <result> (order id, 1 or 0, message) each
                    Dim sb As New StringBuilder("<results>")
                    For Each id In Ids(q("orderCSV"))
                        Dim msg = ModifyOrder(New Args From {{"orderId", id.ToString}, {"newPrice", q("newPrice")}}, u)
                        ' Each order is modified with only newPrice, so its quantity stays. A
                        ' success is reported with one fixed message per language instead of
                        ' ModifyOrder's own, and a failure keeps ModifyOrder's message.
                        Row(sb, "result", "orderId", id, "code", If(Done(msg), 1, 0), "message", If(Done(msg), Say("Successfully Modified", "تم التعديل بنجاح"), msg))
                    Next
                    Return Xml(sb.Append("</results>").ToString)
                Case "changeorderstatusapi.php"
                    ' orderId may be a list. Each order gets one message line, in the order the
                    ' ids were given.
                    Return Text(String.Join(vbCrLf, Ids(q("orderId")).Select(Function(id) ChangeStatus(id, q("mode"), u).Value)))
                Case "forcecancelorder.php" : Return Text(ChangeStatus(CInt(Val(q("orderId"))), "cancel", u).Value)
                Case "cancelmultiorderapi.php"
                    ' Builds JSON by hand, keyed by order id, with "1|message" or "0|message" as
                    ' the value. Double quotes inside a message become single quotes so the text
                    ' cannot close the string early. For example: {"code":1,"data":{"12":"1|Order
                    ' 12 cancelled Successfully"}}.
                    Dim parts = Ids(q("orderIds")).Select(Function(id) ChangeStatus(id, "cancel", u)).Select(Function(r) """" & r.Key & """:""" & If(Done(r.Value), "1", "0") & "|" & r.Value.Replace("""", "'") & """").ToList
                    ' Runs after the child cancels, because MultiOrderAction refuses to cancel a
                    ' parent that still has pending or suspended children. Its answer is not part
                    ' of the reply.
                    MultiOrderAction(q("concealedOrderId"), "cancel", u) ' from the multi-order desk: the parent ends with its children
                    Return Text("{""code"":1,""data"":{" & String.Join(",", parts) & "}}")
                Case "cancelorderscsv.php"
                    ' One "flag|id|message" line per order, with the flag worked out by Done.
                    Return Text(String.Join(vbCrLf, Ids(q("orderIds")).Select(Function(id) ChangeStatus(id, "cancel", u)).Select(Function(r) If(Done(r.Value), "1", "0") & "|" & r.Key & "|" & r.Value)))
                Case "activateorderid.php"
                    ' Resume succeeds only for a suspended order, which goes back to Pending.
                    Dim r = ChangeStatus(CInt(Val(q("orderId"))), "resume", u)
                    Return Text(If(Done(r.Value), "1", "0") & "|" & r.Value)
                Case "reactivaterejectedorders.php", "resubmitordersapi.php"
                    ' Ids come from orderId, or else from every argument whose key starts with
                    ' "data[" (such as data[0]=15, data[1]=16), in the order Args lists them. The
                    ' reply is a JSON array of one Resubmit object per id.
                    Dim idsList = If(q("orderId") <> "", Ids(q("orderId")), q.Where(Function(kv) kv.Key.StartsWith("data[")).Select(Function(kv) CInt(Val(kv.Value))).ToList)
                    Return Text("[" & String.Join(",", idsList.Select(Function(id) Resubmit(id, u))) & "]")
                Case "orderslistapi2.php"
                    Dim r = Html(OrdersList(q, u))
                    r.Gzip = True ' the client asks it gzipped, and reads a refresh's end only from a gzipped list
                    Return r
                Case "releasebasketordersapi.php" ' action sendToMarket: the held basket orders go to the market
                    Dim released = 0
                    ' The filter, including the action check, is evaluated once into a list before
                    ' any order changes. Any action other than sendToMarket releases nothing. A
                    ' released order gets a new Seq, so the next orders-list refresh reports it,
                    ' and AfterOrderChange may fill it at once.
                    For Each o In Ids(q("orderIds")).Select(Function(id) S.FindOrder(id)).Where(Function(x) x IsNot Nothing AndAlso x.Held AndAlso S.MayActFor(u, x.UserId) AndAlso q("action") = "sendToMarket").ToList
                        o.Held = False : o.Seq = S.NextSeq() : AfterOrderChange(o) : released += 1
                    Next
                    Return Text(If(released > 0, "1|" & released & " order(s) released to the market", "0|No held basket order among " & q("orderIds")))
                Case "setcallrecordingdetailapi.php" : Return Text(CallRecording(q, u))
                Case "orderrejectionreasonapi.php"
                    Dim o = S.FindOrder(CInt(Val(q("orderId"))))
                    If o Is Nothing OrElse Not S.MayActFor(u, o.UserId) Then Return Text("")
                    ' An order with no stored reason gets a fixed sentence instead of empty text.
                    Return Text(If(o.RejectReason = "", "No rejection reason", o.RejectReason))
                Case "calculatecommissionapi.php" : Return Text(CalcCommission(q))
                Case "getorderreservedcommission.php"
                    Dim o = S.FindOrder(CInt(Val(q("orderId"))))
                    ' Only a pending buy has commission reserved; anything else answers "0".
                    ' Commission is taken on the unfilled quantity at the order's price, or at the
                    ' current ask for a market order (price 0). For example, quantity 100 with 40
                    ' filled at 2.5 gives commission on 150.
                    If o Is Nothing OrElse Not S.MayActFor(u, o.UserId) OrElse o.Side <> 1 OrElse o.Status <> "Pending" Then Return Text("0")
                    Return Text(N(S.Commission((o.Qty - o.FilledQty) * If(o.Price > 0, o.Price, S.FindTicker(o.TickerId).Ask))))

            ' ---- triggers ----
                Case "triggeractionapi.php" : Return Text(TriggerAction(q, u))
                Case "deletetriggerapi.php"
                    Dim done = 0
                    For Each serial In Ids(q("serial"))
                        ' Only a trigger that is not yet deleted is found. Deleting only sets a
                        ' flag.
                        Dim tr = S.Triggers.FirstOrDefault(Function(x) x.Serial = serial AndAlso Not x.Deleted)
                        ' In this single-line If, all three statements after Then run only when
                        ' the condition holds. The new Seq makes a triggers list asked since an
                        ' earlier stamp report the deletion with status 2.
                        If tr IsNot Nothing AndAlso S.MayActFor(u, tr.UserId) Then tr.Deleted = True : tr.Seq = S.NextSeq() : done += 1
                    Next
                    Return Text(If(done > 0, "Trigger deleted success (" & done & ")", "Trigger not found"))
                ' tstamp 0 asks for the full list. An orderId narrows it to the triggers tied to
                ' that order.
                Case "triggerslistapi.php" : Return Text(TriggersList(CLng(Val(q("tstamp"))), q("orderId"), u))
                Case "viewtriggerapi.php"
                    Dim id = CInt(Val(q("userId")))
                    If Not S.MayActFor(u, id) Then Return Text("")
                    ' Only the live triggers of the asked user are listed, one CSV line each.
                    Return Text(String.Join(vbCrLf, S.Triggers.Where(Function(tr) tr.UserId = id AndAlso Not tr.Deleted).Select(Function(tr) ViewTriggerLine(tr))))

                ' Both logout pages answer "1" and change nothing.
                Case "logoutuser.php", "logoutbroker.php" : Return Text("1")

            ' ---- multi-order desk (parent orders) ----
                Case "multi_client_order_action.php" : Return Text(MultiOrderView(u))
                Case "getalgofields.php" ' the parent console's algorithm fields: price (tag 44) and quantity (tag 38)
                    ' Two algorithm fields are written: TagID is 44 - i*6, so Price (i 0) gets tag
                    ' 44 and Quantity (i 1) gets tag 38. FieldID and SortOrder are i + 1, and
                    ' AlgoID echoes algo_id back.
                    Return Text("{""code"":1,""data"":[" & String.Join(",", {"Price", "Quantity"}.Select(Function(f, i) "{""FieldID"":""" & (i + 1) & """,""AlgoID"":" & Js(q("algo_id")) & ",""TagID"":""" & (44 - i * 6) & """,""TagName"":" & Js(f) & ",""isRequired"":""1"",""SortOrder"":""" & (i + 1) & """}")) & "],""errors"":[],""extra"":[]}")
                Case "multiclientorderunlockapi.php" : Return Text(MultiOrderAction(q("id"), q("action"), u))
                ' Each of these pages reads the parent id under its own key spelling, which must
                ' match what the client sends.
                Case "hidechildordersapi.php" : Return Text(MultiOrderAction(q("concealedOrderID"), "hide", u))
                Case "multiorderacceptmodifyrequestapi.php" : Return Text(MultiOrderAction(q("concealedOrderId"), "acceptModify", u))
                Case "multiorderrejectmodifyrequestapi.php" : Return Text(MultiOrderAction(q("concealedOrderId"), "rejectModify", u))
                Case "multiorderforceexpiryapi.php" : Return Text(MultiOrderAction(q("ConcealedOrderID"), "expire", u))
                Case "multiorderguirejectcancelrequestapi.php" : Return Text(MultiOrderAction(q("concealedOrderId"), "rejectCancel", u))
            End Select
            ' The reply for any page name the Select does not list.
            Return Text("")
        End Function

        Public Shared Function Xml(body As String) As Reply
            Return New Reply(body, "text/xml;charset=UTF-8") ' as the client's GetSKPage expects it for UTF-8 (else it reads code page 1256)
        End Function
        Public Shared Function Text(body As String) As Reply
            Return New Reply(body, "text/html; charset=UTF-8;") ' the form that CYBENIX's and MeldeTo's GetSKPage both read as UTF-8 (else code page 1256)
        End Function
        Public Shared Function Html(body As String) As Reply
            ' Used only by the orders list, whose reply is also gzipped.
            Return New Reply(body, "text/html; charset=utf-8")
        End Function

        ' ---------------- reference data ----------------

        Private Sub MarketRows(sb As StringBuilder)
            For Each m In S.Markets
                ' The currency is used without a null check, so each market's CurrencyId must name
                ' a known currency. The flag path uses the lower-cased symbol, so market ABC gets
                ' /Images/flags/abc.gif.
                Dim c = S.FindCurrency(m.CurrencyId)
                Row(sb, "market", "marketId", m.Id, "symbol", m.Symbol, "englishName", m.Name, "arabicname", m.ArName, "flag", "/Images/flags/" & m.Symbol.ToLower & ".gif",
                    "decimal", m.Decimals, "feedSource", "", "currencyId", m.CurrencyId, "FeedMarketSymbol", m.Symbol, "currencySymbol", c.Symbol, "dollarExchangeRate", N(c.UsdRate))
            Next
        End Sub

        ''' <summary>Markets are the third table the client's DataSet infers (Tables(2)) and tickers the fifth (Tables(4)).</summary>
        Private Function MarketTickerInformation(indexOnly As Boolean) As String
            ' The timeStamp is S.Seq, the same counter the orders and triggers lists use as their
            ' time stamp.
            Dim sb As New StringBuilder("<response><header><code>1</code><timeStamp>" & S.Seq & "</timeStamp></header>")
            sb.Append("<markets><count>" & S.Markets.Count & "</count>")
            MarketRows(sb)
            Dim list = S.Tickers.Where(Function(t) Not indexOnly OrElse t.IsIndex).ToList
            sb.Append("</markets><tickers><count>" & list.Count & "</count>")
            For Each t In list
                ' close carries the previous close, not today's last price. ContractSize and
                ' initialMargin are always 1 and 0.
                Row(sb, "ticker", "tickerId", t.Id, "symbol", t.Symbol, "symbolAlias", t.SymbolAlias, "marketId", t.MarketId, "description", t.Description,
                    "arabicName", t.ArName, "price", N(t.Last), "open", N(t.Open), "high", N(t.High), "low", N(t.Low), "close", N(t.PrevClose), "bid", N(t.Bid),
                    "ask", N(t.Ask), "bidVol", N(t.BidVol), "askVol", N(t.AskVol), "volume", N(t.Volume), "trades", t.Trades, "percent", N(t.Percent),
                    "delta", N(t.Change), "direction", t.Direction, "lastValue", N(t.Value), "fiftyHigh", N(t.High52), "fiftyLow", N(t.Low52),
                    "maxPrice", N(t.MaxPrice), "minPrice", N(t.MinPrice), "priceDecimals", t.PriceDecimals, "isIndex", If(t.IsIndex, 1, 0), "GI", If(t.GI, 1, 0),
                    "ContractSize", 1, "initialMargin", 0, "securityId", t.SecurityId, "idcsymbol", t.Symbol)
            Next
            Return sb.Append("</tickers></response>").ToString
        End Function

        ''' <summary>Markets as attributes of &lt;market&gt; under &lt;MarketDetails&gt;: Tables(1) for the login form, elements for the heat map.</summary>
        Private Function MarketInformation() As String
            Dim sb As New StringBuilder("<response><MarketDetails>")
            For Each m In S.Markets
                ' Text attributes go through X. allowManualFill comes from the one system setting,
                ' and is the same for every market.
                sb.AppendFormat("<market id=""{0}"" symbol=""{1}"" description=""{2}"" arabicDescription=""{3}"" decimalPrecision=""{4}"" currencyId=""{5}"" allowManualFill=""{6}"" EnableOrderSuspension=""1"" region=""{7}"" businessDays=""{8}"" status=""{9}"" />",
                                m.Id, X(m.Symbol), X(m.Name), X(m.ArName), m.Decimals, m.CurrencyId, X(S.Setting("AllowManualFill")), X(m.Region), X(m.BusinessDays), X(m.Status))
            Next
            Return sb.Append("</MarketDetails></response>").ToString
        End Function

        Private Function GroupMembers(groupId As String, tickerId As String, holdings As Boolean) As String
            ' The group is matched by its id text exactly as passed, so "07" does not find group
            ' "7". With no match the reply is an empty <response></response>.
            Dim g = S.Groups.FirstOrDefault(Function(e) e(0) = groupId)
            Dim sb As New StringBuilder("<response>")
            If g IsNot Nothing Then
                For Each id In Ids(g(2))
                    Dim t = S.FindUser(id)
                    If t Is Nothing Then Continue For
                    If holdings Then
                        ' A member with no position in the ticker is shown with quantity 0.
                        Dim p = S.FindPosition(id, CInt(Val(tickerId)))
                        Row(sb, "Member", "GroupID", g(0), "UserId", id, "FullName", t.NameEn, "Quantity", N(If(p Is Nothing, 0, p.Qty)))
                    Else
                        ' Adds the member's cash in every currency, each converted by its UsdRate,
                        ' and rounds to 2 places. For example, 100 at rate 0.27 plus 50 at rate 1
                        ' gives 77.
                        Dim cashAll = S.Currencies.Sum(Function(c) S.Cash(id, c.Id) * c.UsdRate)
                        Row(sb, "Member", "GroupID", g(0), "UserId", id, "FullName", t.NameEn, "CashHolding", N(Math.Round(cashAll, 2)))
                    End If
                Next
            End If
            Return sb.Append("</response>").ToString
        End Function

        ' ---------------- tickers ----------------

        ''' <summary>"symbol" is the alias, as on the ticker page (TickerInformation): the watchlist's Symbol column, which GetTickerID and the feed know.</summary>
        Private Function ActiveTickers(tickers As IEnumerable(Of Ticker)) As String
            Dim sb As New StringBuilder("<tickers>")
            For Each t In tickers
                Dim m = S.FindMarket(t.MarketId)
                ' A ticker whose market is not found is left out of the list.
                If m Is Nothing Then Continue For
                Dim c = S.FindCurrency(m.CurrencyId)
                Row(sb, "ticker", "tickerId", t.Id, "symbol", t.SymbolAlias, "symbolAlias", t.SymbolAlias, "description", t.Description, "arabicName", t.ArName,
                    "price", N(t.Last), "volume", N(t.Volume), "direction", t.Direction, "bid", N(t.Bid), "ask", N(t.Ask), "delta", N(t.Change),
                    "fiftyHigh", N(t.High52), "fiftyLow", N(t.Low52), "close", N(t.PrevClose), "open", N(t.Open), "high", N(t.High), "low", N(t.Low),
                    "bidVol", N(t.BidVol), "askVol", N(t.AskVol), "trades", t.Trades, "lastValue", N(t.Value), "percent", N(t.Percent), "marketId", t.MarketId,
                    "minPrice", N(t.MinPrice), "maxPrice", N(t.MaxPrice), "isIndex", If(t.IsIndex, 1, 0), "GI", If(t.GI, 1, 0), "RALMETECSymbol", t.Symbol,
                    "FeedMarketSymbol", m.Symbol, "MarketSymbol", m.Symbol, "ISIN", t.Isin, "BloombergSymbol", t.Symbol & " " & m.Symbol, "priceDecimals", t.PriceDecimals,
                    "ContractSize", 1, "initialMargin", 0, "SectorNameEN", t.Sector, "SectorNameAR", t.Sector, "securityId", t.SecurityId, "hasFutures", 0,
                    "SecurityCode", t.Symbol, "CurrencySymbol", c.Symbol, "note", "", "TradingSuspended", 0)
            Next
            Return sb.Append("</tickers>").ToString
        End Function

        ''' <summary>Line 1 the time stamp, line 2 the row count, then one CSV row per ticker, rows split by CR.</summary>
        Private Function PriceQuote(tickerCsv As String, marketId As String) As String
            Dim list = Ids(tickerCsv).Select(Function(id) S.FindTicker(id)).Where(Function(t) t IsNot Nothing).ToList
            ' Tickers given by id take priority. Only when none of them is found, and marketId is
            ' positive, does every ticker of that market answer instead.
            If list.Count = 0 AndAlso Val(marketId) > 0 Then list = S.Tickers.Where(Function(t) t.MarketId = Val(marketId)).ToList
            Dim sb As New StringBuilder
            sb.Append(S.Seq).Append(vbCr).Append(list.Count)
            For Each t In list
                ' Each row has 20 fields in this fixed order, starting with the ticker id. The
                ' client reads them by position, so fields must not be reordered.
                sb.Append(vbCr).Append(String.Join(",", {t.Id.ToString, N(t.Last), N(t.Open), N(t.High), N(t.Low), N(t.PrevClose), N(t.Change), N(t.Bid), N(t.BidVol),
                    N(t.Ask), N(t.AskVol), t.Trades.ToString, N(t.Volume), N(t.Value), N(t.AvgPrice), N(t.Percent), N(t.MinPrice), N(t.MaxPrice), N(t.Low52), N(t.High52)}))
            Next
            Return sb.ToString
        End Function

        Private Function TickerInformation(idList As List(Of Integer)) As String
            Dim sb As New StringBuilder("<response>")
            ' Unknown ids are skipped, and an id asked twice gives two rows.
            For Each t In idList.Select(Function(id) S.FindTicker(id)).Where(Function(x) x IsNot Nothing)
                Dim m = S.MarketOf(t)
                Row(sb, "ticker", "tickerid", t.Id, "symbolId", t.Symbol, "symbol", t.SymbolAlias, "description", t.Description, "minprice", N(t.MinPrice),
                    "maxprice", N(t.MaxPrice), "marketid", t.MarketId, "marketSymbol", m.Symbol, "isindex", If(t.IsIndex, 1, 0), "ralmetecSymbol", t.Symbol,
                    "isin", t.Isin, "bloombergSymbol", t.Symbol & " " & m.Symbol, "lastbid", N(t.Bid), "lastask", N(t.Ask), "lastbidvol", N(t.BidVol),
                    "lastaskvol", N(t.AskVol), "lasttrades", t.Trades, "lastvolume", N(t.Volume), "lastvalue", N(t.Value), "lasthighprice", N(t.High),
                    "lastlowprice", N(t.Low), "lastdelta", N(t.Change), "deltapercent", N(t.Percent), "lastprice", N(t.Last), "priceDecimals", t.PriceDecimals,
                    "contractSize", 1, "securityId", t.SecurityId, "initialMargin", 0, "hasFutures", 0, "SectorNameEN", t.Sector, "SectorNameAR", t.Sector,
                    "CurrencySymbol", S.FindCurrency(m.CurrencyId).Symbol, "Note", "", "SecurityCode", t.Symbol, "UnderlyingTickerId", 0, "UnderlyingSymbol", "",
                    "TradingSuspended", 0, "ReutersSymbol", t.Symbol, "Futures", 0)
            Next
            Return sb.Append("</response>").ToString
        End Function

        ''' <summary>
        ''' One CSV line for the ticker (none for an unknown one): id, minimum order value, its market's currency id and symbol,
        ''' minor flag and ratio (0, 1: the seed holds no minor currency), price decimals, daily max and min price, then from its
        ''' marketmaking seed record (zeros without one) max short and long holdings, max spread, daily and monthly presence,
        ''' daily and monthly traded value %, and violation id, buys and sells (0).
        ''' </summary>
        Private Function MarketMakingInfo(tickerId As Integer) As String
            Dim t = S.FindTicker(tickerId)
            If t Is Nothing Then Return ""
            Dim c = S.FindCurrency(S.MarketOf(t).CurrencyId)
            Dim mm As String() = Nothing
            ' A ticker with no marketmaking record gets ten "0"s, so the indexes 2 to 9 read below
            ' always exist. A real record needs at least ten fields for the same reason.
            If Not S.MarketMaking.TryGetValue(t.Id, mm) Then mm = Enumerable.Repeat("0", 10).ToArray
            Return String.Join(",", {t.Id.ToString, mm(2), c.Id.ToString, c.Symbol, "0", "1", t.PriceDecimals.ToString, N(t.MaxPrice), N(t.MinPrice),
                                     mm(3), mm(4), mm(5), mm(6), mm(7), mm(8), mm(9), "0", "0", "0"})
        End Function

        ''' <summary>Header line, then one LF-separated CSV row of 25 fields per ticker whose alias, symbol or description holds the text.</summary>
        Private Function SearchTicker(st As String) As String
            ' The header is written before the search text is checked. An empty search text, and a
            ' search with no match, both give "" rather than a header alone.
            Dim lines As New List(Of String) From {"tickerId,symbol,symbolAlias,marketId,priceDecimals,contractSize,price,minPrice,maxPrice,bid,ask,isin,bloomberg,description,arabicName,marketSymbol,sector,currency,securityType,ralmetecSymbol,feedMarketSymbol,initialMargin,hasFutures,isIndex,securityId"}
            Dim key = If(st, "").Trim.ToLowerInvariant
            If key = "" Then Return ""
            For Each t In S.Tickers.Where(Function(x) x.SymbolAlias.ToLowerInvariant.Contains(key) OrElse x.Symbol.ToLowerInvariant.Contains(key) OrElse x.Description.ToLowerInvariant.Contains(key))
                Dim m = S.MarketOf(t)
                Dim sec = S.SecurityTypes.FirstOrDefault(Function(z) z.Id = t.SecurityId)
                ' Commas in the description and Arabic name become spaces, so they cannot split
                ' the row into extra fields.
                lines.Add(String.Join(",", {t.Id.ToString, t.Symbol, t.SymbolAlias, t.MarketId.ToString, t.PriceDecimals.ToString, "1", N(t.Last), N(t.MinPrice), N(t.MaxPrice),
                    N(t.Bid), N(t.Ask), t.Isin, t.Symbol & " " & m.Symbol, t.Description.Replace(",", " "), t.ArName.Replace(",", " "), m.Symbol, t.Sector,
                    S.FindCurrency(m.CurrencyId).Symbol, If(sec Is Nothing, "", sec.Description), t.Symbol, m.Symbol, "0", "0", If(t.IsIndex, "1", "0"), t.SecurityId.ToString}))
            Next
            If lines.Count = 1 Then Return ""
            Return String.Join(vbLf, lines)
        End Function

        ''' <summary>Tickers of the asked markets grouped by sector; a box's size is the day's traded value.</summary>
        Private Function HeatMap(markets As List(Of Integer)) As String
            Dim sb As New StringBuilder("<Groups>")
            ' Indices are left out. GroupBy keeps the sectors in the order their first ticker
            ' appears in S.Tickers.
            For Each g In S.Tickers.Where(Function(t) markets.Contains(t.MarketId) AndAlso Not t.IsIndex).GroupBy(Function(t) t.Sector)
                sb.AppendFormat("<Group Name=""{0}"">", X(g.Key))
                For Each t In g
                    ' Size is at least 1, so a ticker that has not traded yet still gets a visible
                    ' box.
                    sb.AppendFormat("<Ticker Symbol=""{0}"" TickerID=""{1}"" Price=""{2}"" Change=""{3}"" ChangePercent=""{4}"" Name=""{5}"" Size=""{6}"" />",
                                    X(t.SymbolAlias), t.Id, N(t.Last), N(t.Change), N(t.Percent), X(t.Description), N(Math.Max(1, t.Value)))
                Next
                sb.Append("</Group>")
            Next
            Return sb.Append("</Groups>").ToString
        End Function

        ''' <summary>
        ''' Bars "date,open,high,low,close,volume", CR-separated, oldest first, the last one closing at the ticker's
        ''' last price. The walk before it is drawn from a generator seeded with the ticker id, so a ticker's history
        ''' is the same on every call. Daily dates are yyyy.MM.dd, intraday ones yyyy-MM-dd HH:mm:ss.fff.
        ''' </summary>
        Private Function ChartData(tickerId As Integer, days As String, resolution As String, limit As Integer) As String
            Dim t = S.FindTicker(tickerId)
            If t Is Nothing Then Return ""
            Dim minutes As Integer
            ' A missing or unknown resolution gives daily bars (1440 minutes).
            Select Case If(resolution, "D1").ToUpperInvariant
                Case "M1" : minutes = 1
                Case "M5" : minutes = 5
                Case "M15" : minutes = 15
                Case "M30" : minutes = 30
                Case "H1" : minutes = 60
                Case "H4" : minutes = 240
                Case Else : minutes = 1440
            End Select
            Dim nDays = CInt(Val(days))
            If nDays <= 0 Then nDays = 90
            If limit <= 0 Then limit = 2500
            ' Daily bars give one bar per day. Intraday bars give 300 \ minutes bars per day (at
            ' least one), and limit caps the total, at 2500 when none is given. For example, M5
            ' over 10 days gives 10 × 60 = 600 bars, H4 over 10 days gives 10, and M1 over the
            ' default 90 days (27000 bars) is capped at 2500. Because days and limit are forced
            ' above 0, count is at least 1.
            Dim count = Math.Min(limit, If(minutes = 1440, nDays, nDays * Math.Max(1, 300 \ minutes)))
            Dim rnd As New Random(tickerId)
            Dim closes(count - 1) As Double
            closes(count - 1) = t.Last
            For i = count - 2 To 0 Step -1
                ' Walks backwards from the last price, each earlier close differing from the next
                ' by up to ±2%, with a floor of 0.01. For example, a later close of 10.00 and a
                ' draw of 0.75 give 10 × 1.01 = 10.10.
                closes(i) = Math.Max(0.01, closes(i + 1) * (1 + (rnd.NextDouble - 0.5) * 0.04))
            Next
            Dim lines As New List(Of String)
            ' Daily bars end at today's midnight. Intraday bars end at the current minute, with
            ' seconds and milliseconds dropped.
            Dim lastTime = If(minutes = 1440, Today, Now.AddSeconds(-Now.Second).AddMilliseconds(-Now.Millisecond))
            For i = 0 To count - 1
                Dim c = Math.Round(closes(i), t.PriceDecimals)
                ' Each bar opens at the previous bar's close; the first bar opens at its own
                ' close.
                Dim o = Math.Round(If(i = 0, c, closes(i - 1)), t.PriceDecimals)
                ' The high is up to 1% above the higher of open and close, and the low up to 1%
                ' below the lower. These draws and the volume continue the same seeded sequence,
                ' so they repeat as long as the bar count does.
                Dim h = Math.Round(Math.Max(o, c) * (1 + rnd.NextDouble * 0.01), t.PriceDecimals)
                Dim l = Math.Round(Math.Min(o, c) * (1 - rnd.NextDouble * 0.01), t.PriceDecimals)
                ' Stamps step back a whole bar's minutes each time, so intraday bars run straight
                ' through nights and weekends.
                Dim at = lastTime.AddMinutes(-(count - 1 - i) * minutes)
                Dim stamp = If(minutes = 1440, at.ToString("yyyy.MM.dd", CultureInfo.InvariantCulture), at.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture))
                lines.Add(stamp & "," & N(o) & "," & N(h) & "," & N(l) & "," & N(c) & "," & (10000 + rnd.Next(90000)))
            Next
            Return String.Join(vbCr, lines)
        End Function

        ''' <summary>
        ''' The book of a ticker: five levels a side stepped from the best bid and ask, plus the clients' pending limit
        ''' orders at their prices. By price (MBP) each level sums its quantity and counts its orders; by order (MBO)
        ''' each order is its own row. Returns (side, price, quantity, count) rows, buys best first then sells.
        ''' </summary>
        Public Function Depth(t As Ticker, byOrder As Boolean) As List(Of Tuple(Of String, Double, Double, Integer))
            ' The price tick is one unit of the last price decimal, so 2 decimals give 0.01.
            Dim tick = Math.Pow(10, -t.PriceDecimals)
            Dim rows As New List(Of Tuple(Of String, Double, Double, Integer))
            For Each side In {1, -1}
                Dim entries As New List(Of Tuple(Of Double, Double))
                Dim best = If(side = 1, t.Bid, t.Ask)
                Dim vol = If(side = 1, t.BidVol, t.AskVol)
                ' With no best price on a side, that side shows only the clients' orders.
                ' Otherwise it gets five levels, stepped away from the best price: downward for
                ' bids and upward for asks, since side is 1 or -1. Their volume grows as vol ×
                ' (i+2)/2, so bid 5.00 with volume 1000 gives 5.00/1000, 4.99/1500, 4.98/2000,
                ' 4.97/2500 and 4.96/3000.
                If best > 0 Then
                    For i = 0 To 4
                        entries.Add(Tuple.Create(Math.Round(best - side * i * tick, t.PriceDecimals), Math.Round(vol * (i + 2) / 2)))
                    Next
                End If
                ' Only pending orders with a limit price take part, each with its unfilled
                ' quantity; market orders (price 0) are left out.
                For Each o In S.Orders.Where(Function(x) x.TickerId = t.Id AndAlso x.Side = side AndAlso x.Status = "Pending" AndAlso x.Price > 0)
                    entries.Add(Tuple.Create(o.Price, o.Qty - o.FilledQty))
                Next
                ' Sorting on -side × price puts buys highest first and sells lowest first. OrderBy
                ' is stable, so at an equal price the generated level comes before client orders.
                Dim sorted = entries.OrderBy(Function(e) -side * e.Item1)
                If byOrder Then
                    rows.AddRange(sorted.Select(Function(e) Tuple.Create(If(side = 1, "buy", "sell"), e.Item1, e.Item2, 1)))
                Else
                    ' By price, each distinct price gives one row, with the quantities summed and
                    ' the entries counted, a generated level counting as one.
                    rows.AddRange(sorted.GroupBy(Function(e) e.Item1).Select(Function(g) Tuple.Create(If(side = 1, "buy", "sell"), g.Key, g.Sum(Function(e) e.Item2), g.Count)))
                End If
            Next
            Return rows
        End Function

        Private Function DepthCsv(t As Ticker, byOrder As Boolean) As String
            Dim sb As New StringBuilder
            ' The first line is "id,ALIAS@MARKET", the second the column names, and every row, the
            ' last included, ends with CR.
            sb.Append(t.Id & "," & t.SymbolAlias & "@" & S.MarketOf(t).Symbol).Append(vbCr).Append("side,price,quantity,orders").Append(vbCr)
            For Each r In Depth(t, byOrder)
                sb.Append(r.Item1 & "," & N(r.Item2) & "," & N(r.Item3) & "," & r.Item4).Append(vbCr)
            Next
            Return sb.ToString
        End Function

        ' ---------------- users ----------------

        Private Function UserXml(t As User) As String
            Dim sb As New StringBuilder("<response>")
            ' The one Mobile value fills both the mobile and the phone number fields.
            Row(sb, "user", "englishName", t.NameEn, "arabicName", t.NameAr, "userId", t.Id, "mobile", t.Mobile, "phoneNumber", t.Mobile, "email", t.Email)
            For Each e In S.SubUsers.Where(Function(z) z(0) = t.Id.ToString)
                Row(sb, "SubUsers", "id", e(1), "nameEn", e(2), "nameAr", e(3))
                Row(sb, "subuser", "id", e(1), "nameEn", e(2), "nameAr", e(3))   ' as frmConsol4.getUserName reads them
            Next
            For Each c In S.Custodians
                ' Every custodian is listed for every user, and each one is marked as default. A
                ' custodian entry holds its id, code, name and market id.
                Row(sb, "custodian", "custodianId", c(0), "userId", t.Id, "code", c(1), "name", c(2), "marketId", c(3), "isDefault", 1)
            Next
            For Each g In S.Groups.Where(Function(z) Ids(z(2)).Contains(t.Id))
                ' Both groupUserID and groupId carry the group's id.
                Row(sb, "groupMember", "groupUserID", g(0), "groupUserFullName", g(1), "nameSuffix", "", "groupId", g(0))
            Next
            For Each m In S.Markets
                ' The investor number is made up from the user id and the market symbol, so user
                ' 42 in market ABC gets "NIN-42-ABC".
                Row(sb, "userMarketDataItem", "fieldValue", "NIN-" & t.Id & "-" & m.Symbol, "fieldDesc", "Investor number", "marketId", m.Id)
            Next
            Return sb.Append("</response>").ToString
        End Function

        ''' <summary>Balance rows per currency (cash, what pending buys hold, what is free) and, for the portfolio page, position rows valued at the last price.</summary>
        Private Function Portfolio(userId As Integer, withPositions As Boolean) As String
            Dim sb As New StringBuilder("<Portfolio><Balances>")
            For Each c In S.Currencies
                ' A currency is listed only when the Balances key "userId|currencyId" (such as
                ' "42|3") exists.
                If Not S.Balances.ContainsKey(userId & "|" & c.Id) Then Continue For
                Dim cash = S.Cash(userId, c.Id), res = S.Reserved(userId, c.Id)
                ' What is free is cash minus reserved, and it is used both for trading and for
                ' withdrawal. portfolioValue adds quantity × last price over the user's positions
                ' whose ticker's market trades in this currency.
                Row(sb, "Balance", "currencySymbol", c.Symbol, "precision", c.Decimals, "cashBalance", N(Math.Round(cash, 2)), "availableForTrading", N(Math.Round(cash - res, 2)),
                    "availableForWithdrawal", N(Math.Round(cash - res, 2)), "reserved", N(res), "currencyDesc", c.Name, "suspendedCurrency", 0, "currencyId", c.Id,
                    "portfolioValue", N(Math.Round(S.Positions.Where(Function(p) p.UserId = userId AndAlso S.MarketOf(S.FindTicker(p.TickerId)).CurrencyId = c.Id).Sum(Function(p) p.Qty * S.FindTicker(p.TickerId).Last), 2)),
                    "allowMargin", 0, "isMinorCurrency", 0, "minorToNormalRatio", 1, "overdraft", 0, "MarginExposure", 0)
            Next
            sb.Append("</Balances>")
            Dim mine = S.Positions.Where(Function(p) p.UserId = userId).ToList
            ' The whole Positions element is left out when positions are not asked for or the user
            ' holds none.
            If withPositions AndAlso mine.Count > 0 Then
                sb.Append("<Positions>")
                For Each p In mine
                    Dim t = S.FindTicker(p.TickerId), m = S.MarketOf(t), c = S.FindCurrency(m.CurrencyId)
                    ' The quantity tied up in pending sells is reported as reserved, and the rest
                    ' as available.
                    Dim reservedQty = S.PendingSellQty(userId, p.TickerId)
                    ' For example, 100 shares at an average cost of 2 and a last price of 2.5 give
                    ' cost 200, value 250, UnrealizedPL 50 and 25%. A zero cost gives a percent of
                    ' 0 instead of a division by zero.
                    Dim cost = p.Qty * p.AvgCost, mv = p.Qty * t.Last
                    Dim cust = S.Custodians.FirstOrDefault(Function(z) z(0) = p.CustodianId)
                    ' Element order matters: the client reads quantity, custodian and ticker id by column position (3, 10, 15).
                    Row(sb, "position", "symbol", t.SymbolAlias, "marketSymbol", m.Symbol, "currencySymbol", c.Symbol, "quantity", N(p.Qty), "lastPrice", N(t.Last),
                        "lastDelta", N(t.Change), "deltaPercent", N(t.Percent), "totalMarketValue", N(Math.Round(mv, 2)), "averageCost", N(Math.Round(p.AvgCost, 4)),
                        "securityType", S.SecurityTypes.First(Function(z) z.Id = t.SecurityId).Description, "CustodianID", p.CustodianId, "subUserId", p.SubUserId,
                        "priceDecimal", t.PriceDecimals, "marketId", m.Id, "contractSize", 1, "tickerId", t.Id, "reserved", N(reservedQty), "available", N(p.Qty - reservedQty),
                        "custodianName", If(cust Is Nothing, "", cust(2)), "bep", N(Math.Round(p.AvgCost, 4)), "ralmetecSymbol", t.Symbol, "feedMarketSymbol", m.Symbol,
                        "feedSource", "", "isin", t.Isin, "symbolID", t.Symbol, "BloombergSymbol", t.Symbol & " " & m.Symbol, "DescriptionEN", t.Description,
                        "DescriptionAR", t.ArName, "lastBid", N(t.Bid), "lastAsk", N(t.Ask), "lastVolume", N(t.Volume), "MarginPaid", 0, "totalCost", N(Math.Round(cost, 2)),
                        "UnrealizedPL", N(Math.Round(mv - cost, 2)), "UnrealizedPLPercent", N(If(cost = 0, 0, Math.Round((mv - cost) * 100 / cost, 2))),
                        "AvgCostRealizedPLAdjusted", N(Math.Round(p.AvgCost, 4)), "initialMargin", 0, "securityTypeId", t.SecurityId)
                Next
                sb.Append("</Positions>")
            End If
            Return sb.Append("</Portfolio>").ToString
        End Function

        ''' <summary>outputType=json: the same page with each group an array of objects, {"Balances":[{"currencySymbol":"AED",...}],"Positions":[...]}, every value a string.</summary>
        Private Shared Function AsJson(xml As String) As String
            ' Each child of the root becomes a named array, each of its children an object, and
            ' each leaf a string pair. So
            ' <Portfolio><Balances><Balance><currencySymbol>X</currencySymbol></Balance></Balances></Portfolio>
            ' gives {"Balances":[{"currencySymbol":"X"}]}. This relies on Portfolio having exactly
            ' these three levels.
            Return "{" & String.Join(",", System.Xml.Linq.XElement.Parse(xml).Elements.Select(Function(g) Js(g.Name.LocalName) & ":[" & String.Join(",", g.Elements.Select(
                Function(r) "{" & String.Join(",", r.Elements.Select(Function(f) Js(f.Name.LocalName) & ":" & Js(f.Value))) & "}")) & "]")) & "}"
        End Function

        ' ---------------- orders ----------------

        Private Function PlaceOrder(q As Args, u As User) As String
            ' With no apiUserId the order is for the caller's own account.
            Dim userId = If(q("apiUserId") = "", u.Id, CInt(Val(q("apiUserId"))))
            ' The price is taken from apiPrice, or else from apilimitamount.
            Dim price = Store.Num(If(q("apiPrice") <> "", q("apiPrice"), q("apilimitamount")))
            Dim reason As String = ""
            ' A symbol takes priority over an id. An unknown symbol gives Nothing through ?., and
            ' so ticker 0.
            Dim tickerId = If(q("apiTickerSymbol") <> "", If(S.FindTicker(q("apiTickerSymbol"))?.Id, 0), CInt(Val(q("apiTickerId"))))
            Dim o = S.PlaceOrder(u, userId, tickerId, CInt(Val(q("apiOrderType"))), Store.Num(q("apiQuantity")), price, reason, Arabic)
            ' When S.PlaceOrder gives no order, the reply is order id 0 with the reason it filled
            ' in.
            If o Is Nothing Then Return "{""orderId"":0,""message"":" & Js(reason) & "}"
            ' The order options are set after the order is made but before AfterOrderChange, so a
            ' fill at once already sees them.
            o.ExpiryId = If(q("apiExpiryId") = "", "1", q("apiExpiryId"))
            o.ExpiryDays = If(q("apiExpiryDays") = "", "0", q("apiExpiryDays"))
            o.InstructionId = If(q("apiInstructionId") = "", "0", q("apiInstructionId"))
            o.MinQty = If(q("apiMinQuantity") = "", "0", q("apiMinQuantity"))
            o.MaxFloor = If(q("apiMaxFloor") = "", "0", q("apiMaxFloor"))
            o.StopPx = Store.Num(q("apiStopPx"))
            o.CustodianId = If(q("apiCustodianId") = "", "0", q("apiCustodianId"))
            o.Source = If(q("apiOrderSource") = "", "1", q("apiOrderSource"))
            o.SubUserId = If(q("apiSubUserId") = "", "0", q("apiSubUserId"))
            ' In this single-line If, the name and the hold are both set, and only for a basket
            ' order.
            If q("apiBasketOrder") = "1" Then o.Basket = q("apiBasketName") : o.Held = True
            ' Take-profit and stop-loss prices come back as triggers tied to the order.
            For Each tp In {Tuple.Create("apiTriggerTakeProfitPx", "apiTPLimit", o.Side = 1), Tuple.Create("apiTriggerStopLossPx", "apiSLLimit", o.Side <> 1)}
                Dim px = Store.Num(q(tp.Item1))
                ' A missing or zero price adds no trigger.
                If px <= 0 Then Continue For
                Dim tr = S.NewTrigger(userId)
                tr.TickerId = o.TickerId : tr.Condition = "LAST" : tr.Op = If(tp.Item3, "GT", "LT") : tr.OpAmount = px
                ' The trigger trades the opposite side for the full order quantity, at the limit
                ' given for it, and is tied to the order through OrderId.
                tr.Side = -o.Side : tr.Qty = o.Qty : tr.Limit = Store.Num(q(tp.Item2)) : tr.Type = "ORDR" : tr.OrderId = o.Id
                tr.Notes = If(tp.Item1.Contains("Profit"), "Take profit", "Stop loss") & " of order " & o.Id
            Next
            AfterOrderChange(o)
            ' The reply keeps "Successfully" so Done counts it as placed. It adds "(filled)" when
            ' AfterOrderChange has already completed the order.
            Return "{""orderId"":" & o.Id & ",""message"":" & Js(Say("Order placed Successfully. Order ID: ", "تم وضع الطلب بنجاح. رقم الطلب: ") & o.Id & If(o.Status = "Completed", Say(" (filled)", " (منفذ)"), "")) & "}"
        End Function

        ''' <summary>One order per member of the group: a fixed quantity, or holdingPercent of what the member holds; one "1|..." or "0|..." line each.</summary>
        Private Function PlaceGroupOrder(q As Args, u As User) As String
            ' The group is matched by its id text exactly as passed.
            Dim g = S.Groups.FirstOrDefault(Function(e) e(0) = q("groupId"))
            If g Is Nothing Then Return "0|" & Say("Group not found", "المجموعة غير موجودة")
            Dim lines As New List(Of String)
            Dim tickerId = CInt(Val(q("tickerId"))), side = CInt(Val(q("buySell")))
            ' marketValue=1 makes every member's order a market order (price 0).
            Dim price = If(q("marketValue") = "1", 0, Store.Num(q("price")))
            For Each id In Ids(g(2))
                Dim member = S.FindUser(id)
                If member Is Nothing Then Continue For
                Dim qty = Store.Num(q("quantity"))
                If q("holdingPercent") <> "" Then
                    Dim p = S.FindPosition(id, tickerId)
                    ' A percentage of holdings is floored per member: 250 held at 30% gives 75. A
                    ' member with no position gets quantity 0.
                    qty = Math.Floor(If(p Is Nothing, 0, p.Qty) * Store.Num(q("holdingPercent")) / 100)
                End If
                Dim reason As String = ""
                Dim o = S.PlaceOrder(u, id, tickerId, side, qty, price, reason, Arabic)
                If o Is Nothing Then
                    lines.Add("0|" & Say(member.NameEn, member.NameAr) & ": " & reason)
                Else
                    ' Only expiry and instruction are defaulted here; the other option fields stay
                    ' as S.PlaceOrder set them.
                    o.ExpiryId = If(q("expiryId") = "", "1", q("expiryId")) : o.InstructionId = If(q("instructionId") = "", "0", q("instructionId"))
                    AfterOrderChange(o)
                    lines.Add("1|" & Say(member.NameEn & ": Order placed Successfully. Order ID: ", member.NameAr & ": تم وضع الطلب بنجاح. رقم الطلب: ") & o.Id)
                End If
            Next
            Return String.Join(vbCrLf, lines)
        End Function

        ''' <summary>
        ''' The market making window's risk check of what it is about to send: the caller's holdings of the ticker (position
        ''' and live orders), with the quantities to send added and those to cancel taken off each side, must stay within the
        ''' ticker's marketmaking record's maximum long and short holdings. "1" when they do, else "0|reason".
        ''' </summary>
        Private Function VerifyMarketMaking(q As Args, u As User) As String
            Dim t = S.FindTicker(CInt(Val(q("tickerId"))))
            Dim mm As String() = Nothing
            ' A ticker that is not found, or has no marketmaking record, is refused before any
            ' quantities are worked out.
            If t Is Nothing OrElse Not S.MarketMaking.TryGetValue(t.Id, mm) Then Return "0|" & Say("Ticker " & q("tickerId") & " is not open to market making", "الرمز " & q("tickerId") & " غير متاح لصناعة السوق")
            Dim p = S.FindPosition(u.Id, t.Id)
            Dim held = If(p Is Nothing, 0, p.Qty)
            Dim live = S.Orders.Where(Function(o) o.UserId = u.Id AndAlso o.TickerId = t.Id AndAlso (o.Status = "Pending" OrElse o.Status = "Suspended")).ToList
            ' Long = position + unfilled live buys + bids to send - bid quantity being cancelled.
            ' For example, a position of 1000 with 200 unfilled buys and 300 to send gives 1500,
            ' which a maximum long of 1400 refuses.
            Dim longQty = held + live.Where(Function(o) o.Side = 1).Sum(Function(o) o.Qty - o.FilledQty) + Store.Num(q("BidToSendQty")) - Store.Num(q("PendingBIDCancelQty"))
            ' Short = unfilled live sells + asks to send - ask quantity being cancelled - the
            ' position, so shares held offset the sells. For example, 1200 to send against 1000
            ' held gives 200.
            Dim shortQty = live.Where(Function(o) o.Side = -1).Sum(Function(o) o.Qty - o.FilledQty) + Store.Num(q("AskToSendQty")) - Store.Num(q("PendingASKCancelQty")) - held
            Dim reasons As New List(Of String)
            If longQty > Store.Num(mm(4)) Then reasons.Add(Say("The bids would take the long holdings of " & t.SymbolAlias & " to " & N(longQty) & ", above the maximum long holdings of " & mm(4) & ".",
                                                              "أوامر الشراء ترفع الحيازة في " & t.SymbolAlias & " إلى " & N(longQty) & "، فوق الحد الأقصى لحيازة الشراء " & mm(4) & "."))
            If shortQty > Store.Num(mm(3)) Then reasons.Add(Say("The asks would take the short holdings of " & t.SymbolAlias & " to " & N(shortQty) & ", above the maximum short holdings of " & mm(3) & ".",
                                                               "أوامر البيع ترفع البيع على المكشوف في " & t.SymbolAlias & " إلى " & N(shortQty) & "، فوق الحد الأقصى للبيع على المكشوف " & mm(3) & "."))
            ' Both limits are checked, and every reason found is joined with a space into one
            ' refusal.
            If reasons.Count > 0 Then Return "0|" & String.Join(" ", reasons)
            Return "1"
        End Function

        ''' <summary>
        ''' The market making window's request for an account the caller may act for: each of the five bid (side 1) and ask
        ''' (side 2) levels, data[level][side][...], is carried out by its action: 1 places a new order at its price and volume
        ''' (an ask may sell short up to the ticker's maximum short holdings), 2 modifies its order id to the new price and
        ''' volume, -1 cancels that order, 0 does nothing. One "1|..." or "0|..." line per level acted on.
        ''' </summary>
        Private Function MarketMakingOrder(q As Args, u As User) As String
            Dim userId = CInt(Val(q("UserID"))), tickerId = CInt(Val(q("TickerID")))
            ' The account is checked once, before any level is acted on.
            If Not S.MayActFor(u, userId) Then Return "0|You are not authorized to transact on behalf of account " & userId
            Dim mm As String() = Nothing
            ' The ticker's maximum short holdings (fourth record field) let an ask sell short that
            ' far; with no record the allowance is 0.
            Dim shortAllowance = If(S.MarketMaking.TryGetValue(tickerId, mm), Store.Num(mm(3)), 0)
            Dim lines As New List(Of String)
            For level = 1 To 5
                For Each sd In {"Bid", "Ask"}
                    ' Levels go Bid 1, Ask 1, Bid 2 and so on. The request's side 2 becomes order
                    ' side -1.
                    Dim side = If(sd = "Bid", 1, 2), lv = level
                    ' Builds the argument key for this level and side, with "#" replaced by Bid or
                    ' Ask. So for level 2 Bid, "#Action" reads data[2][1][BidAction] and "New#"
                    ' reads data[2][1][NewBid].
                    Dim f = Function(field As String) q("data[" & lv & "][" & side & "][" & field.Replace("#", sd) & "]")
                    Dim msg As String
                    Select Case f("#Action")
                        Case "1"
                            Dim reason As String = ""
                            Dim o = S.PlaceOrder(u, userId, tickerId, If(side = 1, 1, -1), Store.Num(f("#Volume")), Store.Num(f("#Price")), reason, Arabic, shortAllowance)
                            If o IsNot Nothing Then AfterOrderChange(o)
                            msg = If(o Is Nothing, reason, Say("Order placed Successfully. Order ID: ", "تم وضع الطلب بنجاح. رقم الطلب: ") & o.Id)
                        Case "2" : msg = ModifyOrder(New Args From {{"orderId", f("#OrderID")}, {"newPrice", f("New#")}, {"newQuantity", f("New#Volume")}}, u)
                        Case "-1" : msg = ChangeStatus(CInt(Val(f("#OrderID"))), "cancel", u).Value
                        ' Action 0, an empty action or an unknown action skips just this level and
                        ' side.
                        Case Else : Continue For
                    End Select
                    ' Each line reads like "1|Bid 1: message", flagged by Done.
                    lines.Add(If(Done(msg), "1|", "0|") & sd & " " & level & ": " & msg)
                Next
            Next
            Return String.Join(vbCrLf, lines)
        End Function

        Private Function ModifyOrder(q As Args, u As User) As String
            Dim o = S.FindOrder(CInt(Val(q("orderId"))))
            If o Is Nothing OrElse Not S.MayActFor(u, o.UserId) Then Return Say("Order not found", "الطلب غير موجود")
            ' Only pending and suspended orders can be modified.
            If o.Status <> "Pending" AndAlso o.Status <> "Suspended" Then Return Say("Order " & o.Id & " can not be modified, it is ", "لا يمكن تعديل الطلب " & o.Id & "، حالته ") & o.Status
            Dim t = S.FindTicker(o.TickerId)
            ' An empty newQuantity or newPrice keeps the current value, and marketValue=1 turns
            ' the order into a market order (price 0).
            Dim newQty = If(q("newQuantity") = "", o.Qty, Store.Num(q("newQuantity")))
            Dim newPrice = If(q("marketValue") = "1", 0, If(q("newPrice") = "", o.Price, Store.Num(q("newPrice"))))
            ' The new quantity must be above the filled quantity: with 40 filled, 40 is refused
            ' and 41 accepted.
            If newQty <= o.FilledQty Then Return Say("New quantity must be greater than the filled quantity", "يجب أن تكون الكمية الجديدة أكبر من الكمية المنفذة")
            ' The daily price range is checked only for a limit price; price 0 passes.
            If newPrice > 0 AndAlso (newPrice > t.MaxPrice OrElse newPrice < t.MinPrice) Then Return Say("Price must be between " & N(t.MinPrice) & " and ", "يجب أن يكون السعر بين " & N(t.MinPrice) & " و ") & N(t.MaxPrice)
            o.Qty = newQty : o.Price = newPrice : o.Modified = True
            If q("newInstruction") <> "" Then o.InstructionId = q("newInstruction")
            If q("newExpiry") <> "" Then o.ExpiryId = q("newExpiry")
            If q("newMinQty") <> "" Then o.MinQty = q("newMinQty")
            If q("newMaxFloor") <> "" Then o.MaxFloor = q("newMaxFloor")
            ' The new Seq makes the next orders-list refresh send the order again.
            ' AfterOrderChange may then fill it at the new price.
            o.Seq = S.NextSeq()
            AfterOrderChange(o)
            Return Say("Order " & o.Id & " modified Successfully", "تم تعديل الطلب " & o.Id & " بنجاح")
        End Function

        ''' <summary>mode 1 adds a call recording to the order, 2 confirms it, -1 deletes it; "1|..." or "0|reason".</summary>
        Private Function CallRecording(q As Args, u As User) As String
            Dim o = S.FindOrder(CInt(Val(q("orderId"))))
            Dim file = q("recordingFile")
            ' The order and the caller's rights are checked before the call reference.
            If o Is Nothing OrElse Not S.MayActFor(u, o.UserId) Then Return "0|Order " & q("orderId") & " not found"
            If file = "" Then Return "0|No call reference given"
            ' CallRefs maps a recording file to whether it is confirmed. Mode 1 adds it
            ' unconfirmed, 2 confirms it and -1 removes it. Each mode refuses a file that is
            ' already there (mode 1) or missing (modes 2 and -1).
            Select Case q("mode")
                Case "1"
                    If o.CallRefs.ContainsKey(file) Then Return "0|Call reference " & file & " is already on order " & o.Id
                    o.CallRefs(file) = False
                Case "2"
                    If Not o.CallRefs.ContainsKey(file) Then Return "0|Call reference " & file & " is not on order " & o.Id
                    o.CallRefs(file) = True
                Case "-1"
                    If Not o.CallRefs.Remove(file) Then Return "0|Call reference " & file & " is not on order " & o.Id
                Case Else
                    Return "0|Unknown mode " & q("mode")
            End Select
            ' All three modes end with the same "saved" reply.
            Return "1|Call reference " & file & " of order " & o.Id & " saved"
        End Function

        ''' <summary>mode cancel, suspend or resume. Returns the order id and the message shown to the user.</summary>
        Private Function ChangeStatus(id As Integer, mode As String, u As User) As KeyValuePair(Of String, String)
            Dim o = S.FindOrder(id)
            Dim msg As String
            If o Is Nothing OrElse Not S.MayActFor(u, o.UserId) Then
                msg = Say("Order " & id & " not found", "الطلب " & id & " غير موجود")
            Else
                Dim target = ""
                ' Allowed moves are: cancel from Pending or Suspended, suspend from Pending, and
                ' resume from Suspended back to Pending. The mode is compared in lower case, but
                ' the refusal message shows it as passed. Any other mode or status leaves the
                ' target empty.
                Select Case If(mode, "").ToLowerInvariant
                    Case "cancel" : If o.Status = "Pending" OrElse o.Status = "Suspended" Then target = "Cancelled"
                    Case "suspend" : If o.Status = "Pending" Then target = "Suspended"
                    Case "resume" : If o.Status = "Suspended" Then target = "Pending"
                End Select
                If target = "" Then
                    msg = Say("Order " & id & " can not be changed (" & mode & "), it is ", "لا يمكن تغيير الطلب " & id & " (" & mode & ")، حالته ") & o.Status
                Else
                    ' The new Seq makes the change show in the next orders-list refresh.
                    o.Status = target
                    o.Seq = S.NextSeq()
                    AfterOrderChange(o)
                    msg = Say("Order " & id & " " & If(target = "Pending", "resumed", target.ToLower) & " Successfully", "تم " & If(target = "Pending", "استئناف", If(target = "Cancelled", "إلغاء", "إيقاف")) & " الطلب " & id & " بنجاح")
                End If
            End If
            ' The key is the id as asked, even when the order was not found, so callers can put
            ' each message next to its id.
            Return New KeyValuePair(Of String, String)(id.ToString, msg)
        End Function

        ''' <summary>Places a cancelled or rejected order again as a new order.</summary>
        Private Function Resubmit(id As Integer, u As User) As String
            Dim o = S.FindOrder(id)
            ' The reason starts as "not found". It is replaced by the order's status when that
            ' status cannot be resubmitted, or by S.PlaceOrder's own reason when placing fails.
            Dim reason As String = Say("Order not found", "الطلب غير موجود")
            Dim n As Order = Nothing
            If o IsNot Nothing AndAlso S.MayActFor(u, o.UserId) Then
                If o.Status = "Cancelled" OrElse o.Status = "Rejected" Then
                    ' Only the unfilled rest is placed again, at the same side and price. Of the
                    ' options, only the custodian and expiry are copied.
                    n = S.PlaceOrder(u, o.UserId, o.TickerId, o.Side, o.Qty - o.FilledQty, o.Price, reason, Arabic)
                    If n IsNot Nothing Then n.CustodianId = o.CustodianId : n.ExpiryId = o.ExpiryId : AfterOrderChange(n)
                Else
                    reason = Say("Order is ", "حالة الطلب ") & o.Status
                End If
            End If
            ' Both ids are sent as JSON strings, with newOrderId "0" when nothing was placed.
            Return "{""orderId"":" & Js(id.ToString) & ",""newOrderId"":" & Js(If(n Is Nothing, "0", n.Id.ToString)) & ",""message"":" & Js(If(n Is Nothing, reason, Say("Resubmitted Successfully", "تمت إعادة إرسال الطلب بنجاح"))) & "}"
        End Function

        ''' <summary>After an order change: fill it when it crosses, fire triggers on the new price, and tell the feed.</summary>
        Private Sub AfterOrderChange(o As Order)
            ' The fill attempt comes first, so NotifyOrder reports the order as it stands
            ' afterwards. Ticker notification and triggers follow only a fill, since only a fill
            ' changes the last price.
            Dim filled = S.TryFill(o)
            S.NotifyOrder(o)
            If filled Then
                Dim t = S.FindTicker(o.TickerId)
                S.NotifyTicker(t)
                FireTriggers(t)
            End If
        End Sub

        ''' <summary>Active triggers on a ticker whose condition the last price now meets are marked done; an order trigger places its order.</summary>
        Private Sub FireTriggers(t As Ticker)
            ' The matching triggers are collected into a list before the loop. A trigger order
            ' placed below runs AfterOrderChange, and through it FireTriggers again, inside this
            ' loop.
            For Each tr In S.Triggers.Where(Function(x) x.TickerId = t.Id AndAlso x.Status = 0 AndAlso Not x.Deleted).ToList
                Dim met As Boolean
                ' An operator outside these four never fires.
                Select Case tr.Op
                    Case "GT" : met = t.Last > tr.OpAmount
                    Case "GTE" : met = t.Last >= tr.OpAmount
                    Case "LT" : met = t.Last < tr.OpAmount
                    Case "LTE" : met = t.Last <= tr.OpAmount
                End Select
                If Not met Then Continue For
                ' Status 1 marks the trigger as fired before any order is placed. Because of that,
                ' the nested FireTriggers that the order can cause does not pick it up again, and
                ' the recursion stops.
                tr.Status = 1
                tr.Seq = S.NextSeq()
                ' The owner hears of it as a system alert (a desktop alert) and as a Message line of the orders list (the messages pane).
                Dim text = If(tr.Type = "ALRT", "Alert ", "Conditional order ") & tr.Serial & ": " & t.SymbolAlias & "@" & S.MarketOf(t).Symbol & " " & tr.Condition & " " & tr.Op & " " & N(tr.OpAmount) & ", last " & N(t.Last)
                ' The alert has four fields, owner last, so systemalertsapi.php shows it only to
                ' callers who may act for that owner.
                S.Alerts.Add({"T" & tr.Serial, Dt(Now), text, tr.UserId.ToString})
                ' A message holds its Seq, the user id, the time, the symbol and the text.
                ' OrdersList sends it in the first refresh whose time stamp is older than this
                ' Seq.
                S.Messages.Add({tr.Seq.ToString, tr.UserId.ToString, Dt(Now), t.SymbolAlias, text})
                ' Only an order trigger with a positive quantity trades, placing an order at the
                ' trigger's Limit for the trigger's owner.
                If tr.Type = "ORDR" AndAlso tr.Qty > 0 Then
                    Dim reason As String = ""
                    Dim n = S.PlaceOrder(S.FindUser(tr.UserId), tr.UserId, tr.TickerId, tr.Side, tr.Qty, tr.Limit, reason)
                    If n IsNot Nothing Then n.CustodianId = tr.CustodianId : AfterOrderChange(n)
                End If
            Next
        End Sub

        ''' <summary>One "Order|*|..." line of 60 fields (its date as the client writes one, dd/MM/yy HH:mm:ss); ext 0 is the order itself, ext n its n-th fill.</summary>
        Private Function OrderLine(o As Order, ext As Integer) As String
            Dim t = S.FindTicker(o.TickerId), m = S.MarketOf(t), owner = S.FindUser(o.UserId)
            ' The broker column shows the owner's broker, or the owner when BrokerId is 0.
            Dim broker = If(owner.BrokerId > 0, S.FindUser(owner.BrokerId), owner)
            Dim cust = S.Custodians.FirstOrDefault(Function(z) z(0) = o.CustodianId)
            Dim isFill = ext > 0
            ' Line ext 0 carries the open rest at the order price. Line n carries fill n's
            ' (quantity, price) pair. An order 7 with two fills gives three lines, the fill lines
            ' carrying the references T7-1 and T7-2.
            Dim qty = If(isFill, o.Fills(ext - 1).Key, o.Qty - o.FilledQty)   ' ext 0 carries the open rest, each fill its own quantity
            Dim px = If(isFill, o.Fills(ext - 1).Value, o.Price)
            Dim live = o.Status = "Pending" OrElse o.Status = "Suspended"
            ' The client reads these 60 fields by position. The parent marker ZT_MULTI_<id> is
            ' written only while the parent's children are not hidden, which is why hiding bumps
            ' the children's Seq. The value date is the creation date plus two days.
            Dim f As String() = {"Order", o.Created.ToString("dd/MM/yy HH:mm:ss", CultureInfo.InvariantCulture), o.UserId.ToString, o.Id.ToString, ext.ToString, o.Side.ToString, t.Id.ToString, N(qty), N(px), m.Symbol,
                broker.UserName, "MO" & o.Id, If(isFill, "T" & o.Id & "-" & ext, ""), If(isFill OrElse o.Status = "Completed", "1", "0"), "0", If(o.Status = "Rejected", "1", "0"),
                If(o.Status = "Cancelled" AndAlso Not isFill, "1", "0"), If(live, "E", "0"), If(live, "C", "0"),
                If(o.Status = "Cancelled" OrElse o.Status = "Rejected", "R", "0"), "A", owner.NameEn, o.SubUserId, If(o.Status = "Suspended", "1", "0"),
                o.CustodianId, o.ExpiryId, o.InstructionId, o.ExpiryDays, o.MaxFloor, o.MinQty, N(o.Qty), N(o.StopPx), If(o.ParentId > 0 AndAlso Not S.FindMultiOrder(o.ParentId).HideChildren, "ZT_MULTI_" & o.ParentId, "0"), t.Description, t.ArName, t.Symbol, m.Symbol, "",
                t.Isin, t.Symbol & " " & m.Symbol, t.Symbol, t.SymbolAlias, "1", If(cust Is Nothing, "", cust(1)), "0", If(o.Held, "1", "0"), If(o.Modified, "1", "0"), o.Basket, Dt(o.Created), "0",
                t.SecurityId.ToString, o.Created.AddDays(2).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture), S.FindCurrency(m.CurrencyId).Symbol, "", "0", "",
                t.PriceDecimals.ToString, broker.NameEn, "0", Dt(o.Created)}
            Return String.Join("|*|", f)
        End Function

        ''' <summary>
        ''' "TimeStamp|*|n" then the order lines: with timeStamp 0 every order of the caller's accounts made in the
        ''' date range (and, with allPending, every pending one); with a later time stamp only the orders changed since.
        ''' </summary>
        Private Function OrdersList(q As Args, u As User) As String
            Dim since = CLng(Val(q("timeStamp")))
            Dim accounts = S.AccountsOf(u).Select(Function(a) a.Id).ToList
            Dim fromDay = Date.MinValue, toDay = Date.MaxValue
            Try
                ' If either date fails to parse, the range stays open at that end. The start is
                ' set before the end is parsed, so a valid start with a bad end keeps the start.
                fromDay = New Date(CInt(q("startYear")), CInt(q("startMonth")), CInt(q("startDay")))
                ' AddDays(1) with the less-than test below makes the end day count as a whole.
                toDay = New Date(CInt(q("endYear")), CInt(q("endMonth")), CInt(q("endDay"))).AddDays(1)
            Catch ex As Exception
            End Try
            ' The current Seq comes first, and the client sends it back as timeStamp to get only
            ' later changes.
            Dim sb As New StringBuilder("TimeStamp|*|" & S.Seq)
            For Each o In S.Orders.Where(Function(x) accounts.Contains(x.UserId)).OrderBy(Function(x) x.Id)
                ' A refresh (time stamp above 0) sends every order changed after the stamp,
                ' whatever its date. A full list (stamp 0) sends the date range, plus pending
                ' orders when allPending is "true".
                If since > 0 Then
                    If o.Seq <= since Then Continue For
                ElseIf Not ((o.Created >= fromDay AndAlso o.Created < toDay) OrElse (q("allPending") = "true" AndAlso o.Status = "Pending")) Then
                    Continue For
                End If
                sb.Append(vbCrLf).Append(OrderLine(o, 0))
                ' Each order is followed at once by one line per fill.
                For i = 1 To o.Fills.Count
                    sb.Append(vbCrLf).Append(OrderLine(o, i))
                Next
            Next
            ' Messages are sent only in refreshes, never in the full list.
            For Each m In S.Messages.Where(Function(x) since > 0 AndAlso CLng(x(0)) > since AndAlso accounts.Contains(CInt(x(1))))
                sb.Append(vbCrLf).Append(String.Join("|*|", {"Message", m(2), m(1), m(3), m(4)}))
            Next
            Return sb.ToString
        End Function

        ''' <summary>
        ''' The multi-order desk's list (multi_client_order_action.php?action=multiOrderView&amp;outputType=csv): a header, one
        ''' 48-field row per parent order of the caller's accounts, and the statistics header and values lines.
        ''' </summary>
        Private Function MultiOrderView(u As User) As String
            Dim accounts = S.AccountsOf(u).Select(Function(a) a.Id).ToList
            Dim sb As New StringBuilder("ID,Quantity,CreationDate,BuySell,TickerID,Symbol,Description,MarketID,MarketSymbol,BrokerID,BrokerName,Price,ExpiryID,Expiry,GTD,ByValue,AlgoID,InstructionID,Notes," &
                                        "LockedByBrokerID,LockedBy,ClientRef,Currency,AllowManualFill,CancelRequest,ForceSend,ISIN,BBG,CompletedQuantity,CompletedValue,RemainQuantity,RemainValue,PendingQuantity," &
                                        "Average,OrderValue,Variance,Status,SecurityTypeID,SentToOtherSystem,UserID,PercentFromArrival,ConcealedExpired,StopPrice,CounterPartyID,RemainingToFill,NoOfChilds,ModifyRequestQuantity,ModifyRequestPrice")
            ' Keys are counted in this insertion order, and the two statistics lines at the end
            ' print keys and values in that same order.
            Dim stats As New Dictionary(Of String, Integer) From {{"UnLocked", 0}, {"All", 0}, {"LockedByMe", 0}, {"Executed", 0}, {"PartialFill", 0}, {"Open", 0}, {"Cancelled", 0}, {"Expired", 0}}
            For Each p In S.MultiOrders.Where(Function(x) accounts.Contains(x.UserId)).OrderBy(Function(x) x.Id)
                Dim t = S.FindTicker(p.TickerId), m = S.MarketOf(t), owner = S.FindUser(p.UserId)
                Dim broker = If(owner.BrokerId > 0, S.FindUser(owner.BrokerId), owner)
                Dim kids = S.Orders.Where(Function(o) o.ParentId = p.Id).ToList
                ' Completed quantity is the children's filled total, and completed value adds
                ' quantity × price over every child fill.
                Dim done = kids.Sum(Function(o) o.FilledQty), value = kids.Sum(Function(o) o.Fills.Sum(Function(x) x.Key * x.Value))
                Dim pending = kids.Where(Function(o) o.Status = "Pending" OrElse o.Status = "Suspended").Sum(Function(o) o.Qty - o.FilledQty)
                ' Viewing the list also marks an open parent Executed once its children have
                ' filled its whole quantity.
                If p.Status = "Open" AndAlso done >= p.Qty Then p.Status = "Executed"
                Dim locker = S.FindUser(p.LockedBy)
                ' For example, a parent of 1000 at 5 whose children filled 300 for 1530, with 200
                ' still pending, gives CompletedQuantity 300, RemainQuantity 700, RemainValue
                ' 3500, Average 5.1 and RemainingToFill 500.
                Dim f As String() = {p.Id.ToString, N(p.Qty), Dt(p.Created), If(p.Side = 1, "1", "2"), t.Id.ToString, t.SymbolAlias, t.Description.Replace(",", " "), m.Id.ToString, m.Symbol,
                    broker.Id.ToString, broker.NameEn, N(p.Price), "1", "Day", "", "0", "10", "0", p.Notes.Replace(",", " "), p.LockedBy.ToString, If(locker Is Nothing, "NONE", locker.NameEn),
                    p.ClientRef, S.FindCurrency(m.CurrencyId).Symbol, S.Setting("AllowManualFill"), If(p.CancelRequest, "1", "0"), "0", t.Isin, t.Symbol & " " & m.Symbol, N(done), N(value),
                    N(p.Qty - done), N((p.Qty - done) * p.Price), N(pending), If(done > 0, N(Math.Round(value / done, 6)), "0"), N(p.Qty * p.Price), "0", p.Status, t.SecurityId.ToString, "0",
                    p.UserId.ToString, "0", If(p.Status = "Expired", "1", "0"), "0", "0", N(p.Qty - done - pending), kids.Where(Function(o) o.Status = "Pending").Count.ToString, N(p.ModReqQty), N(p.ModReqPrice)}
                sb.Append(vbLf).Append(String.Join(",", f))
                stats("All") += 1
                If p.LockedBy = 0 Then stats("UnLocked") += 1
                If p.LockedBy = u.Id Then stats("LockedByMe") += 1
                ' PartialFill counts open parents with some quantity filled. A status that matches
                ' a key (such as Executed or Cancelled) is counted under it too.
                If p.Status = "Open" AndAlso done > 0 Then stats("PartialFill") += 1
                If stats.ContainsKey(p.Status) Then stats(p.Status) += 1
            Next
            sb.Append(vbLf).Append("statistics,").Append(String.Join(",", stats.Keys))
            sb.Append(vbLf).Append("statistics,").Append(String.Join(",", stats.Values))
            Return sb.Append(vbLf).ToString
        End Function

        ''' <summary>
        ''' One action of the multi-order desk on a parent order of the caller's accounts: addLock / removeLock, hide (its
        ''' children leave the child grid), acceptModify / rejectModify (its modify request), expire, rejectCancel (its
        ''' cancel request) and cancel (once its children are cancelled). Answers "1|message" or "0|message".
        ''' </summary>
        Private Function MultiOrderAction(id As String, action As String, u As User) As String
            Dim p = S.FindMultiOrder(CInt(Val(id)))
            If p Is Nothing OrElse Not S.MayActFor(u, p.UserId) Then Return "0|Parent order " & id & " not found"
            Dim kids = S.Orders.Where(Function(o) o.ParentId = p.Id).ToList
            Select Case action
                Case "addLock", "removeLock"
                    ' Either lock action is refused while another user holds the lock. The holder,
                    ' or anyone when the parent is unlocked, may lock or unlock.
                    If p.LockedBy <> 0 AndAlso p.LockedBy <> u.Id Then Return "0|Parent order " & p.Id & " is locked by another user"
                    p.LockedBy = If(action = "addLock", u.Id, 0)
                    Return "1|Parent order " & p.Id & If(action = "addLock", " locked", " unlocked")
                Case "hide"
                    p.HideChildren = True
                    ' Each child gets a new Seq, so the next orders-list refresh sends them again
                    ' without their parent marker.
                    For Each o In kids : o.Seq = S.NextSeq() : Next
                    Return "{""code"":""R200"",""message"":""Children of " & p.Id & " hidden""}"
                Case "acceptModify", "rejectModify"
                    ' A positive ModReqQty is what marks a pending modify request. Accepting
                    ' copies its quantity and price, and both accepting and rejecting clear it.
                    If p.ModReqQty <= 0 Then Return "0|Parent order " & p.Id & " has no modify request"
                    If action = "acceptModify" Then p.Qty = p.ModReqQty : p.Price = p.ModReqPrice
                    p.ModReqQty = 0 : p.ModReqPrice = 0
                    Return "1|Modify request of parent order " & p.Id & If(action = "acceptModify", " accepted", " rejected")
                Case "rejectCancel"
                    If Not p.CancelRequest Then Return "0|Parent order " & p.Id & " has no cancel request"
                    p.CancelRequest = False
                    Return "1|Cancel request of parent order " & p.Id & " rejected"
                Case "expire", "cancel"
                    If p.Status <> "Open" Then Return "0|Parent order " & p.Id & " is " & p.Status
                    ' A parent must be Open and have no pending or suspended children before it
                    ' can expire or be cancelled.
                    If kids.Any(Function(o) o.Status = "Pending" OrElse o.Status = "Suspended") Then Return "0|Parent order " & p.Id & " has live child orders"
                    p.Status = If(action = "expire", "Expired", "Cancelled") : p.CancelRequest = False
                    Return "1|Parent order " & p.Id & If(action = "expire", " expired", " cancelled")
            End Select
            Return "0|Unknown action " & action
        End Function

        Private Function CalcCommission(q As Args) As String
            Dim t = S.FindTicker(CInt(Val(q("tickerId"))))
            If t Is Nothing Then Return "{}"
            ' A market order, or a missing or zero price, is priced at the current ask.
            Dim price = If(q("marketValue") = "1" OrElse Store.Num(q("price")) = 0, t.Ask, Store.Num(q("price")))
            Dim qty = Store.Num(q("quantity"))
            ' With no quantity, the quantity is worked out from the order value: 1000 at an ask of
            ' 3 gives 333 shares, valued at 999.
            If qty = 0 AndAlso price > 0 Then qty = Math.Floor(Store.Num(q("orderValue")) / price)
            Dim c = S.FindCurrency(S.MarketOf(t).CurrencyId)
            ' The value is rounded to the decimals of the currency of the ticker's market.
            Dim value = Math.Round(qty * price, c.Decimals)
            Return "{""commission"":" & Js(N(S.Commission(value))) & ",""Quantity"":" & Js(N(qty)) & ",""price"":" & Js(N(price)) & ",""OrderValue"":" & Js(N(value)) &
                   ",""currencySymbol"":" & Js(c.Symbol) & ",""currencyDecimals"":" & Js(c.Decimals.ToString) & "}"
        End Function

        ' ---------------- triggers ----------------

        Private Function TriggerAction(q As Args, u As User) As String
            Dim userId = If(q("userId") = "", u.Id, CInt(Val(q("userId"))))
            If Not S.MayActFor(u, userId) Then Return "You are not authorized to transact on behalf of account " & userId
            Dim t = If(q("apiTickerSymbol") <> "", S.FindTicker(q("apiTickerSymbol")), S.FindTicker(CInt(Val(q("tickerId")))))
            If t Is Nothing Then Return "Unknown ticker"
            Dim op = q("operator").ToUpperInvariant
            If Not {"GT", "LT", "GTE", "LTE"}.Contains(op) Then Return "Unknown operator"
            Dim tr As Trigger
            If q("triggerAction") = "edit" Then
                ' Only a live trigger of the given account with that serial can be edited. Its new
                ' Seq makes triggers-list refreshes report the edit.
                tr = S.Triggers.FirstOrDefault(Function(x) x.Serial = CInt(Val(q("serial"))) AndAlso Not x.Deleted AndAlso x.UserId = userId)
                If tr Is Nothing Then Return "Trigger not found"
                tr.Seq = S.NextSeq()
            Else
                tr = S.NewTrigger(userId)
            End If
            tr.TickerId = t.Id : tr.Op = op : tr.OpAmount = Store.Num(q("opamount")) : tr.Condition = If(q("condition") = "", "LAST", q("condition"))
            ' An explicit triggerType wins. Otherwise a trigger with no tradeMode is an alert
            ' (ALRT) and one with a tradeMode is an order (ORDR).
            tr.Type = If(q("triggerType") = "", If(q("tradeMode") = "", "ALRT", "ORDR"), q("triggerType"))
            tr.Side = CInt(Val(q("tradeMode"))) : tr.Qty = Store.Num(q("quantity")) : tr.Limit = Store.Num(q("limitAmount"))
            tr.Expiry = If(q("expiration") <> "", q("expiration"), q("expire")) : tr.CustodianId = If(q("custodianId") = "", "0", q("custodianId"))
            ' Status goes back to 0, so an edited trigger that had fired becomes active again.
            tr.Email = q("email") : tr.Status = 0
            ' A condition already met fires at once, before the reply is sent.
            FireTriggers(t)
            Return "Trigger " & tr.Serial & If(q("triggerAction") = "edit", " updated", " added") & " successfully"
        End Function

        Private Function TriggerLine(tr As Trigger) As String
            ' A deleted trigger is reported with status 2; otherwise its own status (0 active, 1
            ' fired) is sent.
            Return String.Join("|*|", {"Trigger", tr.Serial.ToString, tr.UserId.ToString, tr.TickerId.ToString, tr.Condition, tr.Op, N(tr.Limit), tr.Type, tr.Side.ToString,
                N(tr.Qty), tr.Email, tr.Expiry, "0", Dt(tr.Created), N(tr.OpAmount), If(tr.Deleted, "2", tr.Status.ToString), tr.CustodianId, tr.OrderId.ToString, "0", tr.Notes})
        End Function

        ''' <summary>The full list (tstamp 0) holds the live triggers; a list since a stamp also reports the triggers deleted since, with status 2.</summary>
        Private Function TriggersList(since As Long, orderId As String, u As User) As String
            Dim accounts = S.AccountsOf(u).Select(Function(a) a.Id).ToList
            Dim sb As New StringBuilder("TimeStamp|*|" & S.Seq)
            ' With since 0, deleted triggers are left out and every trigger with a Seq above 0
            ' passes. With a stamp, deleted ones changed after it are included. An orderId is
            ' compared as exact text.
            For Each tr In S.Triggers.Where(Function(x) accounts.Contains(x.UserId) AndAlso (since > 0 OrElse Not x.Deleted) AndAlso x.Seq > since AndAlso (orderId = "" OrElse x.OrderId.ToString = orderId))
                sb.Append(vbCrLf).Append(TriggerLine(tr))
            Next
            Return sb.ToString
        End Function

        Private Function ViewTriggerLine(tr As Trigger) As String
            Dim owner = S.FindUser(tr.UserId)
            ' Commas in the notes become spaces so the row keeps its 17 fields. The owner must
            ' exist, since its names are read without a null check.
            Return String.Join(",", {tr.Serial.ToString, tr.Notes.Replace(",", " "), tr.TickerId.ToString, tr.Condition, tr.Op, N(tr.OpAmount), tr.Side.ToString,
                tr.Expiry, N(tr.Qty), "0", N(tr.Limit), tr.Status.ToString, tr.CustodianId, tr.Type, tr.UserId.ToString, owner.NameEn, owner.NameAr})
        End Function
    End Class

