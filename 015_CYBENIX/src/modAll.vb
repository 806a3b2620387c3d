' Helpers that feed and query the shared market and ticker data: sub-user loading from the server,
' duplicate-checked registration of markets and symbols into Master's 1-based arrays, and ticker
' and market lookups. The lookups try Master's caches first, then scan the in-memory lists, then
' force a server refresh. A reversible numeric cipher keyed by keyvalue sits alongside MD5 and
' salted hashing, URL encoding helpers and a topmost-window toggle. Option Compare Text makes
' every = and <> string comparison in this file case-insensitive, including those inside the LINQ
' queries.
Option Compare Text
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.Text
Imports System.Security.Cryptography
Imports System.Web
Namespace CYBENIX
Module ModAll

    Public mkt As String
    Public NumofInstruction As Integer
    Public alldiscounnected As Boolean
    Public ConsolOpened As Boolean = False
    Public Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Integer) As Short

Private Declare Function SetWindowPos Lib "user32" _
     (ByVal hwnd As Integer, _
     ByVal hWndInsertAfter As Integer, _
     ByVal x As Integer, _
     ByVal Y As Integer, _
     ByVal cx As Integer, _
     ByVal cy As Integer, _
     ByVal wFlags As Integer) As Long

    Public SymbolVsTID As New Hashtable
    Public restrating As Boolean = False
    Public Updating As Boolean = False

    Public UserIdVsUserName As New Hashtable
    ''' <summary>
    ''' Keyed by the Integer user id. Holds the raw response text that ReadSubUser fetched for that
    ''' user.
    ''' </summary>
    Public UserIdVsUserSubNames As New Hashtable


    ''' <summary>
    ''' Fetches the sub-user list for one user and parses it as carriage-return-separated rows of
    ''' comma-separated fields. Each usable row becomes a DtSubUser row tagged with the user id.
    ''' </summary>
    Public Sub ReadSubUser(ByVal id As String)
        'Get Sub USers Orders
        Dim str_SubUser As String
        str_SubUser = Master.GetSKPage(Master.ServerPath & "/api/SubUsersAPI.php?userId=" & Trim(id), False, "", 0, "", "", "", 10000, False, False)
        ' Hashtable.Add throws if this id was already stored, so a second call for the same user
        ' fails before any rows are added. A non-numeric id also throws here.
        UserIdVsUserSubNames.Add(CInt(id), str_SubUser)
        ' Split always yields at least one element, so an empty response gives a single empty row,
        ' which the field-count check then skips.
        Dim strAr_SubUser As String() = str_SubUser.Split(vbCr)
        If strAr_SubUser.Length > 0 Then
            For ind As Integer = 0 To strAr_SubUser.Length - 1

                Try
                    Dim OrderRowLine As String() = strAr_SubUser(ind).Split(",")
                    ' For example, "5,Ann,Lee" adds (id, "5", "Ann", "Lee"), while "5,Ann" is
                    ' skipped. A failure on one row is swallowed and the loop moves on.
                    If OrderRowLine.Length > 2 Then
                        Master.objSubUsers.DtSubUser.AddDtSubUserRow(id, OrderRowLine(0), OrderRowLine(1), OrderRowLine(2))
                    End If

                Catch ex As Exception

                End Try

            Next
        End If
    End Sub
    Public Function GetOrderSourceID(ByVal strSourceDesc As String) As Integer
    End Function

    ''' <summary>
    ''' Turns each character into (character code + key sum) × key length, using the two numbers
    ''' from keyvalue. Each number is preceded by a random uppercase letter, which decrypt treats as
    ''' a separator. Both an empty text and an empty key return "".
    ''' </summary>
    Public Function encrypt(ByVal txt As String, ByVal cryptkey As String) As String

        Dim Key1, Key2, Key3 As String

        Dim letter As String
        Dim num As Integer

        If txt = "" Then Return ""
        If cryptkey = "" Then Return ""
        Key1 = keyvalue(cryptkey)
        Dim Key() As String = Split(Key1, "/")
        Dim count As Integer
        ' The last pass, where count equals Len(txt), reads past the end and produces "", so it
        ' adds nothing.
        For count = 0 To Len(txt)
            letter = Mid(txt, (count + 1))
            letter = Left(letter, 1)
            If Not letter = "" Then
                letter = Asc(letter)
                ' With key "ab" (keyvalue gives "98/2"), "A" becomes (65 + 98) × 2 = 326, and the
                ' output looks like "Q326".
                letter = Int(Int(letter) + Int(Key(0)))
                letter = Int(Int(letter) * Int(Key(1)))
                Randomize()
                ' Rnd() lies in [0, 1), so this always gives a code from 65 to 90, that is A to Z.
                ' That range never collides with the digits of an encoded number.
                num = CInt(Int(Rnd() * 26 + 65))
                Key3 = Key3 & Chr(num) & letter
            End If
        Next count
        encrypt = Key3
    End Function

    ''' <summary>
    ''' Reverses encrypt. Digits are accumulated until the next uppercase letter, and each completed
    ''' number is divided by the key length and has the key sum subtracted. Any conversion failure,
    ''' including the one an empty input causes, is absorbed by the Catch and leaves the result
    ''' Nothing.
    ''' </summary>
    Public Function decrypt(ByVal txt As String, ByVal cryptkey As String) As String

        Try
            Dim count As Integer
            Dim Key1 As String
            Dim letter As String
            Dim num As String
            Dim Key3 As String
            Dim Key() As String
            Key1 = keyvalue(cryptkey)
            Key = Split(Key1, "/")

            Key3 = ""
            num = ""
            For count = 1 To Len(txt)
                If Not Left(Mid(txt, count), 1) = "" Then
                    ' Only ASCII codes 65 to 90 close a number. Every other character, including
                    ' lowercase letters, is appended to num.
                    If Asc(Left(Mid(txt, count), 1)) > 64 And Asc(Left(Mid(txt, count), 1)) < 91 Then
                        If Not num = "" Then
                            num = Int(num / Int(Key(1)))
                            num = Int(num - Int(Key(0)))
                            Key3 = Key3 & Chr(num)
                            num = ""
                        End If
                    Else
                        num = num & Left(Mid(txt, count), 1)
                    End If
                End If
            Next count
            ' The final number has no separator after it, so it is converted here. For "Q326" with
            ' key "ab": 326 / 2 = 163, and 163 - 98 = 65, giving "A".
            num = Int(num / Int(Key(1)))
            num = Int(num - Int(Key(0)))
            Key3 = Key3 & Chr(num)
            decrypt = Key3
        Catch

        End Try
    End Function

    ''' <summary>
    ''' Returns "sum/length" for the key, and both encrypt and decrypt depend on this exact format.
    ''' </summary>
    Public Function keyvalue(ByVal cryptkey As String) As String
        Dim tmp As String
        Dim tmp2 As Integer = 0
        Dim tmp3 As Integer = 0
        Dim count As Integer = 1
        For count = 1 To Len(cryptkey)
            ' Mid starts one position to the right, so the first character is never summed. For
            ' "ab" the result is "98/2", while any one-character key gives "0/0".
            tmp = Mid(cryptkey, count + 1)
            tmp = Left(tmp, 1)
            If Not tmp = "" Then
                tmp = Asc(tmp)
                tmp2 = Int(tmp2 + tmp)
                tmp3 = Len(cryptkey)
            End If
        Next
        keyvalue = tmp2 & "/" & tmp3
    End Function

    Public Sub AddOrderSource(ByVal strSourceID As String, ByVal strSourceDesc As String)
    End Sub

    Public Sub AddBrokerUserID(ByVal strBrokerUserID As String, ByVal strBrokerUserName As String, ByVal strBrokerFullName As String)
    End Sub

    Public Sub AddGroup(ByVal strGroupID As String, ByVal strGroupDesc As String)
    End Sub
    ''' <summary>
    ''' Adds a market only if no entry in indices 1 through NumOfMarkets already has the same
    ''' Val(strMarketID). For example, with two markets stored, adding ID "7" raises the count to 3
    ''' and fills arrMarkets(3).
    ''' </summary>
    Public Sub AddMarket(ByVal strMarketID As String, ByVal strMarketSymbol As String, ByVal fullName As String)
        Dim MarketCount As Integer
        Dim Markets As Boolean
        'Check for duplication
        For MarketCount = 1 To PublicDiff.NumOfMarkets
            If Not Master.arrMarkets(MarketCount).MarketID = Val(strMarketID) Then
            Else
                Markets = True
            End If
        Next
        If Not Markets = True Then
            PublicDiff.NumOfMarkets = PublicDiff.NumOfMarkets + 1
            ' ReDim Preserve keeps the existing entries and grows the upper bound to the new
            ' count, so index 0 stays unused.
            ReDim Preserve Master.arrMarkets(PublicDiff.NumOfMarkets)
            Master.arrMarkets(PublicDiff.NumOfMarkets) = New clsMarkets

            Master.arrMarkets(PublicDiff.NumOfMarkets).MarketID = Val(strMarketID)
            Master.arrMarkets(PublicDiff.NumOfMarkets).MarketSymbol = UCase(Trim(strMarketSymbol))
        End If
    End Sub

    Public Sub AddSec(ByVal strSectype As String, ByVal strSecExp As String, ByVal strdesc As String)
    End Sub
    Public Sub AddMarketOption(ByVal mkt_id As Integer, ByVal sec_id As Integer, ByVal stoploass As Double, ByVal take_prf As Double, ByVal dev As Double, ByVal max_floor As Double, ByVal minqty As Double, ByVal odd_lots As Double, ByVal forwards As Double, ByVal autocancel As Double)
    End Sub

    Public Sub NewExpiryType(ByVal strMarketID As String, ByVal strExpiryID As String, ByVal strExpiryDesc As String)
    End Sub
    Public Sub NewInstructionType(ByVal strMarketID As String, ByVal strInstructionID As String, ByVal strInstructionDesc As String)
    End Sub

    ''' <summary>
    ''' Mirrors AddMarket, but for Master.arrSymbols keyed by TickerID, and it stores the price
    ''' limits, security type and precision. On Error Resume Next means any failing statement is
    ''' skipped silently, so a fault can leave a partly filled entry.
    ''' </summary>
    Public Sub AddSymbol(ByVal strMarketID As String, ByVal strTickerID As String, ByVal strSymbol As String, ByVal strMaxPrice As String, ByVal strMinPrice As String, ByVal sec_id As Integer, marketName As String, loaded As Boolean, Optional prDec As Integer = 2)
        'Check for duplication
        On Error Resume Next
        Dim SymbolCount As Integer
        Dim Symbols As Boolean
        For SymbolCount = 1 To PublicDiff.NumOfSymbols
            If Not Master.arrSymbols(SymbolCount).TickerID = Val(strTickerID) Then
            Else
                Symbols = True
            End If
        Next

        If Not Symbols = True Then
            PublicDiff.NumOfSymbols = PublicDiff.NumOfSymbols + 1
            ReDim Preserve Master.arrSymbols(PublicDiff.NumOfSymbols)
            Master.arrSymbols(PublicDiff.NumOfSymbols) = New clsSymbols
            Master.arrSymbols(PublicDiff.NumOfSymbols).TickerID = CInt(Val(strTickerID))
            Master.arrSymbols(PublicDiff.NumOfSymbols).Symbol = UCase(Trim(strSymbol))
            Master.arrSymbols(PublicDiff.NumOfSymbols).MarketID = CInt(Val(strMarketID))

            Master.arrSymbols(PublicDiff.NumOfSymbols).LimitUp = Val(strMaxPrice)
            Master.arrSymbols(PublicDiff.NumOfSymbols).LimitDown = Val(strMinPrice)
            Master.arrSymbols(PublicDiff.NumOfSymbols).LastUpdatedTime = 0
            Master.arrSymbols(PublicDiff.NumOfSymbols).sec_Type_id = sec_id
            Master.arrSymbols(PublicDiff.NumOfSymbols).PricePrec = prDec
        End If
    End Sub

    Public Function GetTickerArraySerialFromTickerID(ByVal intTickerID As Integer) As Integer
    End Function

    Public Function GetTickerArraySerial(ByVal strSymbol As String) As Integer
    End Function

    ''' <summary>
    ''' Resolves a symbol to its ticker ID. When no market is given, it first checks the
    ''' TickNameVsTickId cache. Otherwise it scans MyTickers for a matching alias and returns the
    ''' first match whose market symbol equals MKTName, or whose MarketID equals strMarketID. With
    ''' no match, or on any exception, it returns 0.
    ''' </summary>
    Public Function GetTickerID(ByVal strSymbol As String, Optional ByVal strMarketID As String = "0", Optional MKTName As String = "") As Integer
        strSymbol = Trim(strSymbol)
        If strMarketID = "0" Then
            If Master.TickNameVsTickId.ContainsKey(Trim(strSymbol)) Then
                Return Master.TickNameVsTickId(strSymbol)
            End If
        End If
        Try


            ' Because of Option Compare Text, "abc" matches an alias of "ABC".
            Dim x = From item In Master.MyTickers
                    Where item.SymbolAlias = strSymbol
                    Select item
            For Each i As ZalriVio.Tickers In x
                If MKTName = i.MarketSymbol And Not MKTName = "" Then Return i.TickerID
                ' A nonzero CInt counts as True, so the market-ID test runs only when a market was
                ' given. A non-numeric strMarketID throws and ends in 0.
                If CInt(strMarketID) Then If CInt(strMarketID) = i.MarketID Then Return i.TickerID

            Next
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Looks the ticker ID up in three steps: the TIDVSSymbol cache, then MyTickers, then MyTickers
    ''' again after a forced server refresh. It returns "-1" if all three miss.
    ''' </summary>
    Public Function TickerSymbol(ByVal TickerID As Integer) As String

        If Master.TIDVSSymbol.ContainsKey(TickerID) Then Return Master.TIDVSSymbol(TickerID)
        Dim i = (From item In Master.MyTickers
                 Where item.TickerID = TickerID).FirstOrDefault

        If i IsNot Nothing Then Return i.SymbolAlias
        ' Goes to the server only on a local miss. The refresh is expected to add the ticker to
        ' Master.MyTickers before the second lookup.
        DataManager.GetTickersInfoFromServerBYIDS_And_Force_Update(TickerID.ToString())
        i = Nothing
        i = (From ss In Master.MyTickers
             Where ss.TickerID = TickerID).FirstOrDefault
        If i IsNot Nothing Then Return i.SymbolAlias


        Return "-1"

    End Function


    Public Function GetMarketSymbolByID(ByVal intMarketID As Integer) As String
    End Function

    ''' <summary>
    ''' Returns the ID of the first market whose symbol matches, compared case-insensitively. It
    ''' returns 0 when none matches, and also after showing any exception in a message box.
    ''' </summary>
    Public Function GetMarketID(ByVal strMarketSymbol As String) As Integer
        Try
            Dim x = From item In Master.MyMarkets Where item.MarketSymbol = strMarketSymbol Select item
            For Each i In x
                Return i.MarketID
            Next
            Return 0

        Catch ex As Exception
            MsgBox(ex.ToString())
            Return 0

        End Try
    End Function

    ''' <summary>
    ''' Moves the window into or out of the topmost z-order band without moving or resizing it.
    ''' </summary>
    Public Function SetTopMostWindow(ByVal hwnd As Long, _
        ByVal Topmost As Boolean) As Long
        On Error GoTo ErrorHandler

        Const HWND_TOPMOST = -1
        Const HWND_NOTOPMOST = -2
        Const SWP_NOMOVE = &H2
        Const SWP_NOSIZE = &H1
        ' Equals 3, so the zero coordinates and sizes in the calls below are ignored.
        Const FLAGS = SWP_NOMOVE Or SWP_NOSIZE

        If Topmost = True Then
            Return SetWindowPos(hwnd, HWND_TOPMOST, 0, 0, 0, 0, FLAGS)
        Else
            SetTopMostWindow = SetWindowPos(hwnd, HWND_NOTOPMOST, _
                0&, 0&, 0&, 0&, FLAGS)
            Return SetTopMostWindow
        End If

' Both branches return first, so this label runs only after an error, for example an hwnd outside
' the Integer range.
ErrorHandler:
        Dim lErrNum As Integer
        lErrNum = Err.Number
        ' Re-raises the error with this routine's name appended to Source. Control leaves here, so
        ' the Return below is not reached.
        Err.Raise(Err.Number, Err.Source + "+modAPIStuff/SetTopMostWindow", Err.Description)
        Return SetTopMostWindow
    End Function
    ''' <summary>
    ''' Removes every comma, so "1,234,567" becomes "1234567". Both "" and Nothing give "0", because
    ''' VB treats Nothing as equal to "".
    ''' </summary>
    Public Function StripCommas(ByVal StrIn As String) As String
        If StrIn = "" Then
            StripCommas = "0"
            Exit Function
        End If
        Dim stripped As String
        Try
            stripped = StrIn.Replace(",", "")
            StripCommas = stripped

        Catch ex As Exception

            StripCommas = "0"

        End Try
    End Function
    Public Function URLEncode(ByVal StringToEncode As String) As String

        Return HttpUtility.UrlEncode(StringToEncode)

    End Function

    Public Function URLDecode(ByVal StringToDecode As String) As String

        If StringToDecode Is Nothing Then Return String.Empty

        ' The plus signs are replaced before decoding, so "a+b%2Bc" becomes "a b+c", and an
        ' encoded plus survives as a literal "+".
        Return HttpUtility.UrlDecode(StringToDecode.Replace("+", " "))

    End Function
    ''' <summary>
    ''' The text is converted to ASCII bytes, so non-ASCII characters are hashed as "?". Each of the
    ''' 16 MD5 bytes becomes one character through Chr rather than hex digits.
    ''' </summary>
    Public Function GenerateHash(ByVal SourceText As String) As String

        'Create an encoding object to ensure the encoding standard for the source text
        Dim Ue As New ASCIIEncoding()
        'Retrieve a byte array based on the source text
        Dim ByteSourceText As Byte() = Ue.GetBytes(SourceText)
        'Instantiate an MD5 Provider object
        Dim md5Provider As New MD5CryptoServiceProvider()
        'Compute the hash value from the source
        Dim ByteHash As Byte() = md5Provider.ComputeHash(ByteSourceText)
        'And convert it to String format for return
        Dim Hash As String
        For Each b As Byte In ByteHash
            ' For bytes above 127, Chr maps through the current ANSI code page.
            Hash = Hash & Chr(b)
        Next

        Return Hash

    End Function
    ''' <summary>
    ''' Output is the Base64 of the hash bytes followed by the salt bytes. For SHA256 with a 6-byte
    ''' salt that is 32 + 6 = 38 bytes, or 52 Base64 characters. A verifier splits the salt off the
    ''' tail by using the hash length.
    ''' </summary>
    Function ComputeHash(ByVal plainText As String, _
                         ByVal hashAlgorithm As String, _
                         ByVal saltBytes As Byte()) As String

        ' If salt is not specified, generate it on the fly.
        If (saltBytes Is Nothing) Then

            ' Define min and max salt sizes.
            Dim minSaltSize As Integer = 4
            Dim maxSaltSize As Integer = 8


            '' Generate a random number for the size of the salt.
            Dim saltRandom As Random = New Random
            Dim saltSize As Integer
            ' The upper bound of Random.Next is exclusive, so the salt is 4 to 7 bytes long.
            saltSize = saltRandom.Next(minSaltSize, maxSaltSize)

            '' Allocate a byte array, which will hold the salt.
            saltBytes = New Byte(saltSize - 1) {}

            '' Initialize a random number generator.
            Dim rng As RNGCryptoServiceProvider = _
                            New RNGCryptoServiceProvider

            '' Fill the salt with cryptographically strong byte values.
            rng.GetNonZeroBytes(saltBytes)

        End If

        ' Convert plain text into a byte array.
        Dim plainTextBytes As Byte() = _
            System.Text.Encoding.UTF8.GetBytes(plainText)

        '' Allocate array, which will hold plain text and salt.
        Dim plainTextWithSaltBytes As Byte() = _
                New Byte(plainTextBytes.Length + saltBytes.Length - 1) {}

        ' Copy plain text bytes into resulting array.
        Dim I As Integer
        For I = 0 To plainTextBytes.Length - 1
            plainTextWithSaltBytes(I) = plainTextBytes(I)
        Next I

        ' Append salt bytes to the resulting array.
        For I = 0 To saltBytes.Length - 1
            plainTextWithSaltBytes(plainTextBytes.Length + I) = _
                saltBytes(I)
        Next I

        '' Because we support multiple hashing algorithms, we must define
        '' hash object as a common (abstract) base class. We will specify the
        '' actual hashing algorithm class later during object creation.
        Dim hash As HashAlgorithm

        '' Make sure hashing algorithm name is specified.
        If (hashAlgorithm Is Nothing) Then
            hashAlgorithm = ""
        End If

        '' Initialize appropriate hashing algorithm class.
        Select Case hashAlgorithm.ToUpper
            Case "SHA1"
                hash = New SHA1Managed()

            Case "SHA256"
                hash = New SHA256Managed()

            Case "SHA384"
                hash = New SHA384Managed()

            Case "SHA512"
                hash = New SHA512Managed()

            Case Else
                ' Covers "MD5", the empty name substituted for Nothing, and any name not listed
                ' above.
                hash = New MD5CryptoServiceProvider()

        End Select

        '' Compute hash value of our plain text with appended salt.
        Dim hashBytes As Byte() = hash.ComputeHash(plainTextWithSaltBytes)

        '' Create array which will hold hash and original salt bytes.
        Dim hashWithSaltBytes As Byte() = New Byte(hashBytes.Length + _
                                         saltBytes.Length - 1) {}

        ' Copy hash bytes into resulting array.
        For I = 0 To hashBytes.Length - 1
            hashWithSaltBytes(I) = hashBytes(I)
        Next I

        ' Append salt bytes to the result.
        For I = 0 To saltBytes.Length - 1
            hashWithSaltBytes(hashBytes.Length + I) = saltBytes(I)
        Next I

        ' Convert result into a base64-encoded string.
        Dim hashValue As String = Convert.ToBase64String(hashWithSaltBytes)

        ' Return the result.
        Return hashValue

    End Function
    ''' <summary>
    ''' Returns the MD5 of the ASCII bytes as 32 uppercase hex digits.
    ''' </summary>
    Public Function MD5Hash(ByVal InputStr As String) As String

        Try

            Dim md5Provider As New MD5CryptoServiceProvider()
            Dim byteSource As Byte()
            Dim byteHash As Byte()

            byteSource = Encoding.ASCII.GetBytes(InputStr)
            byteHash = md5Provider.ComputeHash(byteSource)

            ' 16 × 2 + 16 / 8 = 34 characters, enough for the 32 hex digits.
            Dim tmpCapacity As Integer = CType(byteHash.Length * 2 + byteHash.Length / 8, Integer)

            Dim md5String As New StringBuilder(tmpCapacity)

            Dim i As Integer
            For i = 0 To byteHash.Length - 1
                ' Formatting a single byte gives two hex digits and no dash, for example "0F".
                md5String.Append(BitConverter.ToString(byteHash, i, 1))
            Next

            Return md5String.ToString.TrimEnd(CChar(" "))

        Catch ex As Exception
            ' Also reached when InputStr is Nothing, since GetBytes throws on it.
            Return "0"
        End Try

    End Function

End Module

End Namespace
