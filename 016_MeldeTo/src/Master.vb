' Starts and serves a Windows Forms market-data client. Main reads the serialized "in" file into
' module globals and applies registry option flags and security types. It then runs the data load
' (the ReadMemoryMapped* calls, BulidHashAtRunTime, FillConsoleSymbols) and opens the window
' chosen by the "@"-separated first argument; for several modes it ends the process once that
' modal window closes. loadfrm, loadService and ReloadData repeat the same load for later
' requests, gated by isloading and isLoadingSymbolDone. Option Compare Text makes every string "="
' comparison and InStr call here case-insensitive.
Option Compare Text

Imports System.IO
Imports System.IO.MemoryMappedFiles
Imports System.Net
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text
Imports System.Threading
Imports System.Xml.Serialization
Imports Charting
Imports ZalriVio

Module Master

    ''' <summary>
    ''' Part of the registry section name LoadExtraSettings reads, so each value selects a separate
    ''' option set; concatenated with "&amp;" it contributes the text "True" or "False".
    ''' </summary>
    Public IsOCLVersion As Boolean

    ''' <summary>
    ''' 0 makes BulidHashAtRunTime key hsh by English market names; any other value uses the Arabic
    ''' names. Main sets it from the "in" file.
    ''' </summary>
    Public lang As Integer = 0
    Public myorder As List(Of ZalriVio.Orders)

    Public RejecttionReason As String
    ''' <summary>
    ''' The default shows 2 to 6 decimals. Each run of FixSummaryFormat overwrites it with a pattern
    ''' of exactly the requested number of decimals.
    ''' </summary>
    Public MainBidAskFormatString As String = "#,##0.00####"
    ''' <summary>
    ''' Holds the newest shared-memory mapping created by createMemoryTickerFile. Keeping the handle
    ''' in a field keeps the named mapping open after that method returns.
    ''' </summary>
    Private File1 As MemoryMappedFile
    Public SymbolAliasAtMarketVsTickerID As New Dictionary(Of String, Integer)

    Public SymbolAtMarketVsTickerID As New Dictionary(Of String, Integer)
    ''' <summary>
    ''' Set True at the end of every load path, even one whose steps failed. While it is True,
    ''' loadService returns at once.
    ''' </summary>
    Public isLoadingSymbolDone As Boolean = False
    Public Event MSGFROMMAIN(ByVal str As String)

    ''' <summary>
    ''' These flags are written only by LoadExtraSettings.
    ''' </summary>
    Public IsExtraSettingsEnabled As Boolean = False
    Public IsTradingDisabled As Boolean = False
    Public IsWebDisabled As Boolean = False
    Public IsUpgradeDisabled As Boolean = False

    Public incall As Boolean = False
    ''' <summary>
    ''' Main sets this from argument field 8 and the BroswerPath file.
    ''' </summary>
    Public CanUseExternalBrowser As Boolean = False
    Public MasterClientPort As String = 15000
    ''' <summary>
    ''' Read by Main from the BroswerPath file in the working directory, with line breaks stripped.
    ''' OpenInExternalBrowser turns its underscores into spaces before launching it.
    ''' </summary>
    Public ExternalBrowserPath As String = ""

    ''' <summary>
    ''' Returned by FixSummaryFormat. BidAskFormat is a plain custom numeric format, while
    ''' SummaryFormatStringFormat is a composite "{0:...}" string meant for String.Format.
    ''' </summary>
    Public Structure StringsFormats
        Dim BidAskFormat As String
        Dim SummaryFormatStringFormat As String
    End Structure

    ''' <summary>
    ''' Reads option flags with GetSetting from the registry section built from a constant prefix,
    ''' usertype and IsOCLVersion, so usertype must be set first, as Main does from the "in" file.
    ''' Nothing but isEnabled is read unless isEnabled is 1. A flag changes only when its stored
    ''' value is 1, and then only away from its default, so calling this again never switches an
    ''' option back.
    ''' </summary>
    Public Sub LoadExtraSettings()
        If GetSetting("NORVAREL" & usertype & IsOCLVersion, "TradeOptions", "isEnabled", "0") = 1 Then IsExtraSettingsEnabled = True
        If IsExtraSettingsEnabled Then
            If GetSetting("NORVAREL" & usertype & IsOCLVersion, "TradeOptions", "TradeDisabled", "0") = 1 Then IsTradingDisabled = True
            If GetSetting("NORVAREL" & usertype & IsOCLVersion, "TradeOptions", "WebDisabled", "0") = 1 Then IsWebDisabled = True
            If GetSetting("NORVAREL" & usertype & IsOCLVersion, "TradeOptions", "UpgradeDisabled", "0") = 1 Then IsUpgradeDisabled = True
            If GetSetting("NORVAREL" & usertype & IsOCLVersion, "TradeOptions", "loginAuto", "0") = 1 Then IsloginAuto = True
            If GetSetting("NORVAREL" & usertype & IsOCLVersion, "TradeOptions", "UserSwitching", "0") = 1 Then IsUserSwitchingEnabled = True
            ' MDTop works the other way round from the other flags: a stored 1 clears isTopMost,
            ' whose default is True.
            If GetSetting("NORVAREL" & usertype & IsOCLVersion, "TradeOptions", "MDTop", "0") = 1 Then isTopMost = False
        End If
    End Sub

    ''' <summary>
    ''' XORs each character code with a key that depends only on the message length and the
    ''' position: key = (len + pos + 1) Mod 255. For "AB" (length 2), position 0 uses key 3, so "A"
    ''' (65) becomes 66 "B"; position 1 uses key 4, so "B" (66) becomes 70 "F". The length is
    ''' unchanged, so running the result through again restores the input, and one function serves
    ''' both directions. Empty input returns "".
    ''' </summary>
    Public Function Encrypt_Decrypt(ByVal Str_Message As String) As String
        Dim Len_Message As Integer = Len(Str_Message)
        Dim Result As String = ""
        Dim Position As Integer, KeyValue As Integer
        Dim CurrentChar As String
        Dim CharCode As Integer, NewCode As Integer
        Dim NewChar As String
        For Position = 0 To Len_Message - 1
            KeyValue = Len_Message + Position + 1
            ' For these positive sums, adding 255 before Mod 255 leaves the result unchanged. A
            ' sum of exactly 255 gives key 0, which leaves that character as it is.
            KeyValue = (255 + KeyValue) Mod 255
            CurrentChar = Mid(Str_Message, Position + 1, 1)
            CharCode = Asc(CurrentChar)
            NewCode = CharCode Xor KeyValue
            NewChar = Chr(NewCode)
            Result += NewChar
        Next
        Return Result
    End Function

    ''' <summary>
    ''' Maps a decimal count of 0 to 20 to a custom format that shows at least one and at most
    ''' Decimals decimals (none for 0). With 3 the format is "#,#0.0##": 1234 prints "1,234.0",
    ''' 1234.5 prints "1,234.5" and 1234.5678 prints "1,234.568". A count outside 0 to 20 keeps the
    ''' default "#,#0".
    ''' </summary>
    Public Function FormatSmartly(ByVal Decimals As Integer) As String
        Dim fmt As String = "#,#0"
        Select Case Decimals
            Case 0
                fmt = "#,#0"
            Case 1
                ' A group separator anywhere between digit placeholders turns on grouping, so
                ' "#,0.0" groups thousands just like "#,#0.0".
                fmt = "#,0.0"
            Case 2
                fmt = "#,#0.0#"
            Case 3
                fmt = "#,#0.0##"
            Case 4
                fmt = "#,#0.0###"
            Case 5
                fmt = "#,#0.0####"
            Case 6
                fmt = "#,#0.0#####"
            Case 7
                fmt = "#,#0.0######"
            Case 8
                fmt = "#,#0.0#######"
            Case 9
                fmt = "#,#0.0########"
            Case 10
                fmt = "#,#0.0#########"
            Case 11
                fmt = "#,#0.0##########"
            Case 12
                fmt = "#,#0.0###########"
            Case 13
                fmt = "#,#0.0############"
            Case 14
                fmt = "#,#0.0#############"
            Case 15
                fmt = "#,#0.0##############"
            Case 16
                fmt = "#,#0.0###############"
            Case 17
                fmt = "#,#0.0################"
            Case 18
                fmt = "#,#0.0#################"
            Case 19
                fmt = "#,#0.0##################"
            Case 20
                fmt = "#,#0.0###################"
        End Select
        Return fmt
    End Function

    ''' <summary>
    ''' Like FormatSmartly, but every decimal place is optional, so trailing zeros and a bare
    ''' decimal point vanish. With 3, 1234 prints "1,234", 1234.5 prints "1,234.5" and 1234.5678
    ''' prints "1,234.568". Counts outside 0 to 20 fall back to "#,#0".
    ''' </summary>
    Public Function FormatSmartly2(ByVal Decimals As Integer) As String
        Dim fmt As String = "#,#0"
        Select Case Decimals
            Case 0
                fmt = "#,#0"
            Case 1
                fmt = "#,0.#"
            Case 2
                fmt = "#,#0.##"
            Case 3
                fmt = "#,#0.###"
            Case 4
                fmt = "#,#0.####"
            Case 5
                fmt = "#,#0.#####"
            Case 6
                fmt = "#,#0.######"
            Case 7
                fmt = "#,#0.#######"
            Case 8
                fmt = "#,#0.########"
            Case 9
                fmt = "#,#0.#########"
            Case 10
                fmt = "#,#0.##########"
            Case 11
                fmt = "#,#0.###########"
            Case 12
                fmt = "#,#0.############"
            Case 13
                fmt = "#,#0.#############"
            Case 14
                fmt = "#,#0.##############"
            Case 15
                fmt = "#,#0.###############"
            Case 16
                fmt = "#,#0.################"
            Case 17
                fmt = "#,#0.#################"
            Case 18
                fmt = "#,#0.##################"
            Case 19
                fmt = "#,#0.###################"
            Case 20
                fmt = "#,#0.####################"
        End Select
        Return fmt
    End Function

    ''' <summary>
    ''' Returns the format pair for a price precision and, as a side effect, stores BidAskFormat in
    ''' MainBidAskFormatString. BidAskFormat always shows exactly precision decimals. The summary
    ''' format shows at least two and up to precision + 1 decimals; precision 0 gives exactly one.
    ''' With precision 3 the pair is "#,##0.000" and "{0:#,##0.00##}", so 1.5 shows as "1.500" and
    ''' "1.50". Negative precisions and those above 19 take Case Else, 20 decimals.
    ''' </summary>
    Function FixSummaryFormat(ByVal precision As Integer) As StringsFormats
        Try
            Select Case precision
                Case 0
                    FixSummaryFormat.BidAskFormat = "#,##0"
                    FixSummaryFormat.SummaryFormatStringFormat = "{0:#,##0.0}"
                    MainBidAskFormatString = FixSummaryFormat.BidAskFormat
                Case 1
                    FixSummaryFormat.BidAskFormat = "#,##0.0"
                    FixSummaryFormat.SummaryFormatStringFormat = "{0:#,##0.00}"
                    MainBidAskFormatString = FixSummaryFormat.BidAskFormat
                Case 2
                    FixSummaryFormat.BidAskFormat = "#,##0.00"
                    FixSummaryFormat.SummaryFormatStringFormat = "{0:#,##0.00#}"
                    MainBidAskFormatString = FixSummaryFormat.BidAskFormat
                Case 3
                    FixSummaryFormat.BidAskFormat = "#,##0.000"
                    FixSummaryFormat.SummaryFormatStringFormat = "{0:#,##0.00##}"
                    MainBidAskFormatString = FixSummaryFormat.BidAskFormat
                Case 4
                    FixSummaryFormat.BidAskFormat = "#,##0.0000"
                    FixSummaryFormat.SummaryFormatStringFormat = "{0:#,##0.00###}"
                    MainBidAskFormatString = FixSummaryFormat.BidAskFormat
                Case 5
                    FixSummaryFormat.BidAskFormat = "#,##0.00000"
                    FixSummaryFormat.SummaryFormatStringFormat = "{0:#,##0.00####}"
                    MainBidAskFormatString = FixSummaryFormat.BidAskFormat
                Case 6
                    FixSummaryFormat.BidAskFormat = "#,##0.000000"
                    FixSummaryFormat.SummaryFormatStringFormat = "{0:#,##0.00#####}"
                    MainBidAskFormatString = FixSummaryFormat.BidAskFormat
                Case 7
                    FixSummaryFormat.BidAskFormat = "#,##0.0000000"
                    FixSummaryFormat.SummaryFormatStringFormat = "{0:#,##0.00######}"
                    MainBidAskFormatString = FixSummaryFormat.BidAskFormat
                Case 8
                    FixSummaryFormat.BidAskFormat = "#,##0.00000000"
                    FixSummaryFormat.SummaryFormatStringFormat = "{0:#,##0.00#######}"
                    MainBidAskFormatString = FixSummaryFormat.BidAskFormat
                Case 9
                    FixSummaryFormat.BidAskFormat = "#,##0.000000000"
                    FixSummaryFormat.SummaryFormatStringFormat = "{0:#,##0.00########}"
                    MainBidAskFormatString = FixSummaryFormat.BidAskFormat

                Case 10
                    FixSummaryFormat.BidAskFormat = "#,##0.0000000000"
                    FixSummaryFormat.SummaryFormatStringFormat = "{0:#,##0.00#########}"
                    MainBidAskFormatString = FixSummaryFormat.BidAskFormat
                Case 11
                    FixSummaryFormat.BidAskFormat = "#,##0.00000000000"
                    FixSummaryFormat.SummaryFormatStringFormat = "{0:#,##0.00##########}"
                    MainBidAskFormatString = FixSummaryFormat.BidAskFormat
                Case 12
                    FixSummaryFormat.BidAskFormat = "#,##0.000000000000"
                    FixSummaryFormat.SummaryFormatStringFormat = "{0:#,##0.00###########}"
                    MainBidAskFormatString = FixSummaryFormat.BidAskFormat
                Case 13
                    FixSummaryFormat.BidAskFormat = "#,##0.0000000000000"
                    FixSummaryFormat.SummaryFormatStringFormat = "{0:#,##0.00############}"
                    MainBidAskFormatString = FixSummaryFormat.BidAskFormat
                Case 14
                    FixSummaryFormat.BidAskFormat = "#,##0.00000000000000"
                    FixSummaryFormat.SummaryFormatStringFormat = "{0:#,##0.00#############}"
                    MainBidAskFormatString = FixSummaryFormat.BidAskFormat
                Case 15
                    FixSummaryFormat.BidAskFormat = "#,##0.000000000000000"
                    FixSummaryFormat.SummaryFormatStringFormat = "{0:#,##0.00##############}"
                    MainBidAskFormatString = FixSummaryFormat.BidAskFormat
                Case 16
                    FixSummaryFormat.BidAskFormat = "#,##0.0000000000000000"
                    FixSummaryFormat.SummaryFormatStringFormat = "{0:#,##0.00###############}"
                    MainBidAskFormatString = FixSummaryFormat.BidAskFormat
                Case 17
                    FixSummaryFormat.BidAskFormat = "#,##0.00000000000000000"
                    FixSummaryFormat.SummaryFormatStringFormat = "{0:#,##0.00################}"
                    MainBidAskFormatString = FixSummaryFormat.BidAskFormat
                Case 18
                    FixSummaryFormat.BidAskFormat = "#,##0.000000000000000000"
                    FixSummaryFormat.SummaryFormatStringFormat = "{0:#,##0.00#################}"
                    MainBidAskFormatString = FixSummaryFormat.BidAskFormat
                Case 19
                    FixSummaryFormat.BidAskFormat = "#,##0.0000000000000000000"
                    FixSummaryFormat.SummaryFormatStringFormat = "{0:#,##0.00##################}"
                    MainBidAskFormatString = FixSummaryFormat.BidAskFormat
                Case Else
                    FixSummaryFormat.BidAskFormat = "#,##0.00000000000000000000"
                    FixSummaryFormat.SummaryFormatStringFormat = "{0:#,##0.00###################}"
                    MainBidAskFormatString = FixSummaryFormat.BidAskFormat
            End Select
        Catch ex As Exception
            FixSummaryFormat.BidAskFormat = "#,##0.00######"
            FixSummaryFormat.SummaryFormatStringFormat = "{0:#,##0.00#######}"
            MainBidAskFormatString = FixSummaryFormat.BidAskFormat
        End Try

    End Function

    ''' <summary>
    ''' Reads indicator definitions from Indicators\Indicators.txt under SetFolder into IndGrid,
    ''' keyed by name. ReadSecurityTypes sets SetFolder, so it must run first. The text is split on
    ''' "~" into chunks and each chunk on vbCr into lines. A line containing neither "line" nor
    ''' "show" holds one property, queued in file order. The first line containing either starts a
    ''' six-line block, after which the rest of the chunk is ignored. A missing file, or a later
    ''' chunk too short for its name, ends the load silently and keeps what was already added.
    ''' </summary>
    Public Sub load_indicator()
        Try

            Dim mydir As String = SetFolder + "Indicators\Indicators.txt"
            Dim mystr As String = File.ReadAllText(mydir)

            Dim arr() As String = mystr.Split("~")
            Dim i As Integer = 0

            ' This loop runs once, for chunk 0 only: its name is the first line of the chunk and
            ' its settings start on the second line. Chunks 1 onward are read by the For loop
            ' below, with a different layout.
            Do Until i > 0
                Try
                    Dim arr2() As String = arr(i).Split(vbCr)

                    Dim obj As New IndicatorProperty
                    ' All "#" signs and spaces are removed from the name, so "# My Ind" is stored
                    ' as "MyInd".
                    obj.Name = RTrim(LTrim(arr2(0).Replace("#", "").Replace(" ", "")))
                    For x As Integer = 1 To arr2.Length - 1
                        Try
                            Dim findline As Integer = InStr(arr2(x), "line")
                            Dim findshow As Integer = InStr(arr2(x), "show")
                            ' Under Option Compare Text this match ignores case, so "Line1" or
                            ' "SHOW" also starts the block.
                            Dim isnotcolor As Boolean = (InStr(arr2(x), "line") <= 0 And InStr(arr2(x), "show") <= 0)

                            If isnotcolor Then
                                ' A property line without "=" throws at val(1); the inner Try then
                                ' skips that line only.
                                Dim val() As String = arr2(x).Split("=")
                                ' The queued value is the text after the first "=" (up to any
                                ' second one) with all spaces removed, so "Period = 14" queues
                                ' "14".
                                obj.Properties.Enqueue(Trim(val(1).Replace(" ", "")))
                                Continue For
                            End If
                            Try
                                Dim val1 As String() = arr2(x).Split("=")
                                ' The six block lines are taken by position, not by key name:
                                ' Line1, Line2, Line3, Line4, LineZero, then the Y-grid flag. Val
                                ' takes the leading number of each value and gives 0 when there is
                                ' none.
                                If val1.Length > 1 Then obj.Line1 = Val(val1(1))
                                Dim val2 As String() = arr2(x + 1).Split("=")
                                If val2.Length > 1 Then obj.Line2 = Val(val2(1))

                                Dim val3 As String() = arr2(x + 2).Split("=")
                                If val3.Length > 1 Then obj.Line3 = Val(val3(1))

                                Dim val4 As String() = arr2(x + 3).Split("=")
                                If val4.Length > 1 Then obj.Line4 = Val(val4(1))

                                Dim valz As String() = arr2(x + 4).Split("=")
                                If valz.Length > 1 Then obj.LineZero = Val(valz(1))


                                Dim valzY As String() = arr2(x + 5).Split("=")

                                If valzY.Length > 1 Then
                                    ' The Y grid is shown when the value contains a "y" in any
                                    ' case, for example "Yes".
                                    If InStr(valzY(1), "y") > 0 Then
                                        obj.showYGrid = True
                                    Else
                                        obj.showYGrid = False
                                    End If
                                End If


                                ' haspanel becomes True only when all six block lines exist. A
                                ' shorter block throws at arr2(x + n), which leaves the fields
                                ' read so far in place and sets haspanel False.
                                obj.haspanel = True
                                Exit For
                            Catch ex As Exception
                                obj.haspanel = False
                            End Try

                        Catch ex As Exception

                        End Try

                    Next
                    ' When a name appears more than once, the first definition is kept and later
                    ' ones are dropped.
                    If Not IndGrid.ContainsKey(obj.Name) Then IndGrid.Add(obj.Name, obj)
                Catch ex As Exception

                End Try



                i += 1

            Loop

            For i = 1 To arr.Length - 1
                Dim arr2() As String = arr(i).Split(vbCr)

                Dim obj As New IndicatorProperty
                ' In a CRLF file, every line after a vbCr split begins with the line feed; LTrim
                ' removes only spaces, so Substring(1) is what drops it. A chunk with fewer than
                ' two lines, or an empty name line, throws here and ends the whole load through
                ' the outer Catch.
                obj.Name = RTrim(LTrim(arr2(1).Replace("#", "").Replace(" ", ""))).Substring(1)
                Select Case obj.Name
                    Case "RAVI"
                        Dim kk As Integer = 1
                End Select
                For x As Integer = 2 To arr2.Length - 1
                    Try
                        Dim findline As Integer = InStr(arr2(x), "line")
                        Dim findshow As Integer = InStr(arr2(x), "show")
                        Dim isnotcolor As Boolean = (InStr(arr2(x), "line") <= 0 And InStr(arr2(x), "show") <= 0)

                        If isnotcolor Then
                            Dim val() As String = arr2(x).Split("=")

                            obj.Properties.Enqueue(Trim(val(1).Replace(" ", "")))
                            Continue For
                        End If
                        Try


                            Dim val1 As String() = arr2(x).Split("=")
                            If val1.Length > 1 Then obj.Line1 = Val(val1(1))
                            Dim val2 As String() = arr2(x + 1).Split("=")
                            If val2.Length > 1 Then obj.Line2 = Val(val2(1))

                            Dim val3 As String() = arr2(x + 2).Split("=")
                            If val3.Length > 1 Then obj.Line3 = Val(val3(1))

                            Dim val4 As String() = arr2(x + 3).Split("=")
                            If val4.Length > 1 Then obj.Line4 = Val(val4(1))

                            Dim valz As String() = arr2(x + 4).Split("=")
                            If valz.Length > 1 Then obj.LineZero = Val(valz(1))

                            Dim valzY As String() = arr2(x + 5).Split("=")

                            If valzY.Length > 1 Then
                                If InStr(valzY(1), "y") > 0 Then
                                    obj.showYGrid = True
                                Else
                                    obj.showYGrid = False
                                End If
                            End If

                            ' Unlike the chunk-0 loop, this loop does not set haspanel.
                            Exit For
                        Catch ex As Exception

                        End Try

                    Catch ex As Exception

                    Finally

                    End Try

                Next
                If Not IndGrid.ContainsKey(obj.Name) Then IndGrid.Add(obj.Name, obj)
            Next
        Catch ex As Exception

        End Try
    End Sub
    Sub ReadSecurityTypes()
        Dim mypathfolder As String
        Dim proot As String = Definitions.ServerPath.Replace("http://", "\").Replace("https://", "\")
        Dim ss() As String = proot.Split(":")
        mypathfolder = Application.StartupPath & ss(0) & "\"
        Definitions.SetFolder = mypathfolder
        Dim myaccoutnstr As String
        Try
            ' The table is cleared first so that repeated calls do not stack duplicate rows.
            ObjDsAll.DtSecurity_Types.Clear()

            myaccoutnstr = File.ReadAllText(mypathfolder & "Settings.sec.reg.norvarel")
            Dim SW As New StreamWriter(mypathfolder & "Sec.txt")
            SW.WriteLine(myaccoutnstr)
            SW.Flush()
            SW.Close()
        Catch ex As Exception

        End Try

        Dim iSR As StreamReader = Nothing
        Try


            iSR = New StreamReader(mypathfolder & "Sec.txt")

            Dim str1 As String = iSR.ReadLine()

            Do While Not IsNothing(str1)
                Dim arr() As String = str1.Split(",")
                ' GetQtyDecimal matches field 0 against Sec_Type_id and returns field 1. Fields
                ' beyond the third are ignored.
                ObjDsAll.DtSecurity_Types.AddDtSecurity_TypesRow(arr(0), arr(1), arr(2))
                str1 = iSR.ReadLine

            Loop
            iSR.Close()
            iSR = Nothing
        Catch ex As Exception

        Finally
            If iSR IsNot Nothing Then iSR.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Finds the ticker's SecurityID in MyTickers, using 0 when the ticker is unknown. It then
    ''' selects the DtSecurity_Types row whose Sec_Type_id equals that id and returns the row's
    ''' second column converted to Integer. No matching row, or any failure such as a non-numeric
    ''' value, gives 0.
    ''' </summary>
    Function GetQtyDecimal(ByVal TickerID As Integer) As Integer
        Try


            Dim ticker As Tickers = (From r As Tickers In Definitions.MyTickers Where r.TickerID = TickerID).FirstOrDefault
            Dim SecID As Integer
            If Not IsNothing(ticker) Then
                SecID = ticker.SecurityID

            Else
                SecID = 0
            End If
            Dim taqsim As DataRow = ObjDsAll.DtSecurity_Types.Select("Sec_Type_id='" & SecID.ToString & "'").FirstOrDefault
            If Not IsNothing(taqsim) Then
                Return taqsim(1)

            End If
            Return 0
        Catch ex As Exception
            Return 0
        End Try

    End Function
    Public MyPrecision As Integer

    Public mydatapath As String
    Public usingOrders As Boolean = False
    ''' <summary>
    ''' Defaults to True; LoadExtraSettings sets it False when the MDTop option is 1.
    ''' </summary>
    Public isTopMost As Boolean = True

    Public IsloginAuto As Boolean = False
    Public IsUserSwitchingEnabled As Boolean = False
    ''' <summary>
    ''' Returns 10 ^ qtyDecimal as an Integer multiplier, so 3 gives 1000. Zero or a negative count
    ''' gives 1. Nine or more is capped at 1,000,000,000, the largest power of ten an Integer can
    ''' hold.
    ''' </summary>
    Function GetXFactor(ByVal qtyDecimal As Integer) As Integer
        Try
            If qtyDecimal > 0 Then
                Select Case qtyDecimal
                    Case 1
                        Return 10
                    Case 2
                        Return 100
                    Case 3
                        Return 1000
                    Case 4
                        Return 10000
                    Case 5
                        Return 100000
                    Case 6
                        Return 1000000
                    Case 7
                        Return 10000000
                    Case 8
                        Return 100000000
                    Case Else
                        Return 1000000000
                End Select
            Else
                Return 1
            End If

        Catch ex As Exception
            Return 1
        End Try


    End Function
    ''' <summary>
    ''' Picks a multiplier that shrinks tenfold for each decade of VolumeSize: up to 1 gives
    ''' 1,000,000, up to 10 gives 100,000, and above 100,000 gives 1. For example, 250 falls in the
    ''' up-to-1000 band and gives 1000. Zero and negative sizes take the first band; NaN fails every
    ''' test and gives 1.
    ''' </summary>
    Function GetXFactorViaVolume(ByVal VolumeSize As Double) As Integer
        Try
            If VolumeSize <= 1 Then
                Return 1000000
            ElseIf VolumeSize <= 10 Then
                Return 100000
            ElseIf VolumeSize <= 100 Then
                Return 10000
            ElseIf VolumeSize <= 1000 Then
                Return 1000
            ElseIf VolumeSize <= 10000 Then
                Return 100
            ElseIf VolumeSize <= 100000 Then
                Return 10
            Else
                Return 1
            End If

        Catch ex As Exception
            Return 1
        End Try


    End Function
    ''' <summary>
    ''' Runs the full load on the calling thread in two independent Try blocks. A failure in the
    ''' reads or in BulidHashAtRunTime is logged, and FillConsoleSymbols still runs on whatever data
    ''' is present. isLoadingSymbolDone is set True whatever happened.
    ''' </summary>
    Public Sub ReloadDataScync()

        Try

            ReadMemoryMappedMKT()
            ReadMemoryMappedTickers()
            ReadMemoryMappedSymbols()
            ReadMemoryMappedCurrencies()
            Console.WriteLine("Start Stage 1.5 : " & Now)
            BulidHashAtRunTime()


        Catch ex As Exception
            Console.WriteLine(ex.ToString())
            log.Error("Reading WCF : " & ex.ToString())

        End Try
        Try

            Try
                ' Each column is added only when missing, so repeated loads neither duplicate nor
                ' throw. On a fresh table, columns created by name alone are String columns, in
                ' the Tid, Symbol, Market order that FillConsoleSymbols fills by position.
                If Not DtSymbols.Columns.Contains("Tid") Then DtSymbols.Columns.Add("Tid")
                If Not DtSymbols.Columns.Contains("Symbol") Then DtSymbols.Columns.Add("Symbol")
                If Not DtSymbols.Columns.Contains("Market") Then DtSymbols.Columns.Add("Market")
            Catch ex As Exception

            End Try

            Console.WriteLine("Start Stage 2 : " & Now)

            FillConsoleSymbols()
        Catch ex As Exception

        End Try
        isLoadingSymbolDone = True



    End Sub

    ''' <summary>
    ''' True when the ticker's market has no DataSource, an empty one or "SOLVOVIA" (compared ignoring
    ''' case under Option Compare Text), and also when no market matches. An unknown ticker id
    ''' returns the default False. With several matching tickers the last one's market is used.
    ''' </summary>
    Public Function getCOnnectionType(ByVal tickerid As Integer) As Boolean

        Dim marketid As Integer

        Dim q = From item In Definitions.MyTickers Where item.TickerID = tickerid Select item
        Dim flag As Boolean = False
        For Each itm As ZalriVio.Tickers In q

            flag = True
            marketid = itm.MarketID
        Next
        If flag Then

            Dim q1 = From item In Definitions.MyMarkets Where item.MarketID = marketid Select item
            For Each itm1 As ZalriVio.Markets In q1

                Try

                    If IsNothing(itm1.DataSource) Then
                        Return True
                    Else
                        If itm1.DataSource = "SOLVOVIA" Or itm1.DataSource = "" Then
                            Return True
                        Else
                            Return False
                        End If
                    End If
                Catch ex As Exception

                End Try

            Next
            Return True
        Else
        End If
    End Function
    ''' <summary>
    ''' Runs the same sequence as ReloadDataScync on a thread-pool task and returns before the
    ''' loading ends. isLoadingSymbolDone is not cleared first, so after an earlier load it stays
    ''' True throughout and cannot show when this reload has finished.
    ''' </summary>
    Public Sub ReloadData()
        Task.Factory.StartNew(Sub()
                                  Try

                                      ReadMemoryMappedMKT()
                                      ReadMemoryMappedTickers()
                                      ReadMemoryMappedSymbols()
                                      ReadMemoryMappedCurrencies()
                                      Console.WriteLine("Start Stage 1.5 : " & Now)
                                      BulidHashAtRunTime()


                                  Catch ex As Exception
                                      Console.WriteLine(ex.ToString())
                                      log.Error("Reading WCF : " & ex.ToString())

                                  End Try
                                  Try

                                      Try
                                          If Not DtSymbols.Columns.Contains("Tid") Then DtSymbols.Columns.Add("Tid")
                                          If Not DtSymbols.Columns.Contains("Symbol") Then DtSymbols.Columns.Add("Symbol")
                                          If Not DtSymbols.Columns.Contains("Market") Then DtSymbols.Columns.Add("Market")
                                      Catch ex As Exception

                                      End Try

                                      Console.WriteLine("Start Stage 2 : " & Now)
                                      FillConsoleSymbols()
                                  Catch ex As Exception

                                  End Try
                                  isLoadingSymbolDone = True
                              End Sub)

    End Sub
    ''' <summary>
    ''' Loads reference data once per process. It returns when loading has already finished or
    ''' isloading is set, and this method does not clear isloading. It first opens the orders
    ''' service client, creating a fresh client and opening it again until the state is Opened; an
    ''' Open that throws ends the retries and loading goes on anyway. The load runs on a thread-pool
    ''' task, so the method returns before the data is ready, and isLoadingSymbolDone turns True
    ''' when it is.
    ''' </summary>
    Public Sub loadService()

        If isLoadingSymbolDone = True Then
            Exit Sub
        End If
        If isloading = True Then Exit Sub
        isloading = True

        Try

            Definitions.CybenixServiceObj.Open()
            Do Until Definitions.CybenixServiceObj.State = ServiceModel.CommunicationState.Opened

                Definitions.CybenixServiceObj = New CybenixService.OrdersServiceClient
                Definitions.CybenixServiceObj.Open()

            Loop
        Catch ex As Exception

        End Try


        Console.WriteLine("Start Stage 1 : " & Now)
        Task.Factory.StartNew(Sub()
                                  Try

                                      ReadMemoryMappedMKT()
                                      ReadMemoryMappedTickers()
                                      ReadMemoryMappedSymbols()
                                      ReadMemoryMappedCurrencies()
                                      Console.WriteLine("Start Stage 1.5 : " & Now)
                                      BulidHashAtRunTime()


                                  Catch ex As Exception
                                      Console.WriteLine(ex.ToString())
                                      log.Error("Reading WCF : " & ex.ToString())

                                  End Try

                                  Try

                                      Try
                                          If Not DtSymbols.Columns.Contains("Tid") Then DtSymbols.Columns.Add("Tid")
                                          If Not DtSymbols.Columns.Contains("Symbol") Then DtSymbols.Columns.Add("Symbol")
                                          If Not DtSymbols.Columns.Contains("Market") Then DtSymbols.Columns.Add("Market")
                                      Catch ex As Exception

                                      End Try

                                      Console.WriteLine("Start Stage 2 : " & Now)
                                      FillConsoleSymbols()
                                  Catch ex As Exception

                                  End Try
                                  isLoadingSymbolDone = True
                              End Sub)

    End Sub
    ''' <summary>
    ''' Opens the depth window through CallSuperMDp in mode 1, with empty user and sub-user ids. The
    ''' Tid argument plays no part.
    ''' </summary>
    Public Sub ChangeToAdvancedMode(ByVal Tid As String, ByVal symbol As String, Optional ByVal MyLocation As Point = Nothing)
        CallSuperMDp(1, True, symbol, "", "", MyLocation)
        Exit Sub
    End Sub
    Public Sub loadfrm(ByVal str As String)

        Dim param1 As Integer
        Dim pathfile As String

        If str.ToUpper = "reload".ToUpper Then
            Console.WriteLine("Reload Data")

            ReloadData()


        Else
            LoadExtraSettings()

            loadService()

            Dim islastParamFile As Boolean = False
            Try
                Dim arr() As String = str.Split("@")
                ' Two fields that do not begin with "LoadFile" leave param1 at 0. That reaches the
                ' full-quote branch at the end, using the previous selection.
                If arr.Length = 2 Then
                    If arr(0) = "LoadFile" Then
                        islastParamFile = True
                        param1 = 7
                        pathfile = arr(1).Replace("$", " ")

                    End If
                Else
                    ' With fewer than four fields, an index error jumps to the Catch. Its defaults
                    ' replace the symbol, market and ticker id and choose mode 2, while
                    ' SelectedMarket keeps any value already assigned.
                    SelectedSymbol = arr(0)
                    SelectedMarket = arr(1)
                    SelectedMkt = arr(1)


                    SelectedTickerId = arr(2)
                    ' param1 is an Integer, so a non-numeric mode field also throws and takes the
                    ' defaults.
                    param1 = arr(3)

                    Try

                        ' The user and sub-user ids are optional; when they are missing, the
                        ' previous values stay.
                        mappeduserid = arr(4)
                        mappedsubid = arr(5)
                    Catch ex As Exception

                    End Try

                End If


            Catch ex As Exception
                SelectedMkt = "TADAWUL"
                SelectedSymbol = "^TASI"
                SelectedTickerId = 10696
                param1 = 2


            End Try



            ' An Integer compared with a string is compared as a number. Mode -250 opens the
            ' order-approval window minimized; if that window reports it is not enabled, End stops
            ' the whole process.
            If param1 = "-250" Then

                Dim frmx As New frmApproveOrders
                If frmx.IsEnabled Then

                    frmx.WindowState = FormWindowState.Minimized
                    frmx.Show()

                    Exit Sub
                Else
                    End
                End If


            End If
            ' Modes dispatch as follows: -1 opens depth with the mapped ids, 5 market trades for
            ' SelectedMkt, 10 a ticker bar positioned on SelectedTickerId, 7 a saved layout, and
            ' any other value a full quote for symbol@market.
            If param1 = -1 Then
                Console.WriteLine("call str : " & str)

                CallSuperMDp(-1, True, SelectedSymbol, mappeduserid, mappedsubid, Nothing)


            ElseIf param1 = 5 Then
                Dim frm As New frmMarketTrades
                frm.mymkt = SelectedMkt
                frm.OutCalled = True
                frm.Show()

            ElseIf param1 = 10 Then
                Dim frm10 As New frmTickerBar
                frm10.mymode = param1
                frm10.TickerBarCybenix1.gotomarket(SelectedTickerId)

                frm10.Show()

            ElseIf param1 = 7 Then

                ' The layout file is read, parsed and deleted before any window is built, so it is
                ' consumed even if building the window fails afterwards.
                Dim st As New StreamReader(pathfile)
                Dim r As String = st.ReadToEnd()
                st.Close()
                Dim myhash As Hashtable = XMLtoHashTable(r)
                Dim c As Color
                ' The "color" entry holds an ARGB integer stored as text.
                c = Color.FromArgb(myhash("color"))


                File.Delete(pathfile)
                If Val(myhash("mode")) <> -1 Then
                Else
                    Dim iscompany As Boolean = False
                    If myhash.ContainsKey("MyType") Then
                        ' "Comp" selects the small depth window; any other value, or a missing
                        ' MyType, selects the full depth window.
                        If myhash("MyType") = "Comp" Then
                            iscompany = True
                        End If
                    End If
                    If iscompany = False Then
                        Dim frmnew As New frmSuperMarketDepth
                        frmnew.StartPosition = FormStartPosition.Manual

                        ' "symbol" is saved as symbol@market, and only the part before "@" is
                        ' used.
                        Dim s() As String = myhash("symbol").Split("@")
                        mappeduserid = myhash("userid")
                        mappedsubid = myhash("subid")
                        SelectedTickerId = myhash("tickerid")
                        SelectedSymbol = s(0)

                        frmnew.outCalled = True
                        frmnew.txtuserid.Text = mappeduserid
                        frmnew.SelectedSymbol = s(0)
                        frmnew.TickerMkt = myhash("MKT")
                        frmnew.SelectedTicker = SelectedTickerId
                        Console.WriteLine(" Call super  : " & mappeduserid & "|" & mappedsubid)
                        frmnew.userid = mappeduserid
                        frmnew.subuserid = mappedsubid
                        ' Position and size come from the x, y, w and h entries, converted from
                        ' text.
                        frmnew.Location = New Point(myhash("x"), myhash("y"))
                        frmnew.Panel5.BackColor = c
                        frmnew.mysize = New Drawing.Size(myhash("w"), myhash("h"))
                        frmnew.calledfromsetting = True
                        frmnew.GrpByOpt = myhash("mbo")


                        frmnew.extrenalmode = myhash("scmode")

                        frmnew.Show()

                        ' Width and height are applied again after Show only when both are
                        ' positive, which overrides whatever size Show produced.
                        If Val(myhash("w")) > 0 And Val(myhash("h")) > 0 Then

                            frmnew.Width = myhash("w")
                            frmnew.Height = myhash("h")

                        End If

                        ' scmode 1 switches to basic and back to advanced. DoEvents lets the
                        ' messages from the first switch run before the second switch.
                        If CInt(myhash("scmode")) = 1 Then
                            frmnew.switchTobasic()
                            Application.DoEvents()
                            frmnew.SwitchToadvnced()
                        End If

                    Else

                        Dim frmnew As New FrmNewSmallDepth
                        frmnew.StartPosition = FormStartPosition.Manual
                        ' SelectedMkt is first taken from the ticker id's market and then replaced
                        ' by the saved "MKT" entry.
                        SelectedMkt = TidVsMKT(myhash("tickerid"))

                        Dim s() As String = myhash("symbol").Split("@")
                        mappeduserid = myhash("userid")
                        mappedsubid = myhash("subid")
                        SelectedTickerId = myhash("tickerid")
                        SelectedSymbol = s(0)
                        frmnew.outCalled = True
                        Try
                            SelectedMkt = myhash("MKT")

                        Catch ex As Exception

                        End Try
                        frmnew.TickerMkt = SelectedMkt

                        frmnew.txtuserid.Text = mappeduserid
                        frmnew.SelectedSymbol = s(0)
                        frmnew.SelectedTicker = SelectedTickerId
                        Console.WriteLine(" Call super  : " & mappeduserid & "|" & mappedsubid)
                        frmnew.userid = mappeduserid
                        frmnew.subuserid = mappedsubid
                        frmnew.Location = New Point(myhash("x"), myhash("y"))


                        frmnew.mysize = New Drawing.Size(myhash("w"), myhash("h"))
                        frmnew.calledfromsetting = True


                        frmnew.GrpByOpt = myhash("mbo")
                        If myhash.ContainsKey("FontSize") Then
                            ' The stored font size is one larger than the value written to
                            ' defFontSize.
                            frmnew.defFontSize = CInt(myhash("FontSize")) - 1
                        End If
                        frmnew.Show()

                    End If

                End If

            Else
                Console.WriteLine("open  full qute for " & SelectedSymbol & " @ " & SelectedMkt)
                Console.WriteLine("Stream server  is  : " & StreamServer & " : " & StreamPort)
                CallFullQoute(param1, True, SelectedSymbol & "@" & SelectedMkt)
            End If


        End If

    End Sub

    ''' <summary>
    ''' Filled from argument fields 4 and 5, or from a saved layout. For modes 88 and 89, Main uses
    ''' these as the page URL and the window title.
    ''' </summary>
    Public mappeduserid As String
    Public mappedsubid As String

    ''' <summary>
    ''' Reads the "in" file into the same globals Main sets, starts the timer, and applies option
    ''' flags and security types. It then returns without loading data or opening a window; the
    ''' first argument is read but not acted on. Only an exception inside that block reaches End,
    ''' which stops the process.
    ''' </summary>
    Function Main2(ByVal cmdArgs() As String) As Integer

        Try


            Try


                Initializelog(Application.StartupPath)
                log.Info("Start MeldeTo")

            Catch ex As Exception

            End Try

            ' Parse command line arguments.
            Dim options As Integer = 0

            If cmdArgs.Length > 0 Then


                Dim cmd As String


                cmd = cmdArgs(0)

            End If
            Try

                objfrmConnectionManager = New frmConnectionManager()

                Dim r As String
                ' "in" is a relative path, so it resolves against the working directory rather
                ' than StartupPath. It must hold an XML-serialized TorriLia.
                r = File.ReadAllText("in")


                Dim x As New XmlSerializer(GetType(TorriLia))

                Dim reader As New StringReader(r)
                Dim prd As TorriLia = CType(x.Deserialize(reader), TorriLia)
                reader.Close()


                Master.lang = prd.Lang
                StreamServer = prd.StreamServer
                StreamPort = prd.StreamPort
                oldStreamPort = StreamPort
                ServerPath = prd.ServerPath
                UserName = prd.UserName
                ' The password arrives as UTF-8 bytes and is decoded to text here.
                Pass = Encoding.UTF8.GetString(prd.array1)
                usertype = prd.UserType
                PHPSK = prd.SessionPHP
                DiffTime = prd.DiffTime
                ' ServerTime is the local time shifted by DiffTime minutes.
                ServerTime = Now.AddMinutes(DiffTime)

                RunTimer()

                Dim IsBulk As Boolean = False
                ' This runs after usertype is set because the registry section name includes
                ' usertype.
                LoadExtraSettings()
                Try




                    ReadSecurityTypes()
                Catch ex As Exception

                End Try
                Try

                Catch ex As Exception

                End Try


                Exit Function
            Catch ex As Exception

            End Try
            End
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Entry point, and the order of steps matters. The "in" file sets usertype before
    ''' LoadExtraSettings needs it and ServerPath before ReadSecurityTypes derives its folder. The
    ''' data load must finish before a window is chosen. The first argument uses the loadfrm format
    ''' plus optional fields 6 and 7 (the size for mode 89) and field 8 (the external browser
    ''' switch). Modal windows block here; when one closes, End stops the process, except on the
    ''' paths that leave through Exit Function.
    ''' </summary>
    Async Function Main(ByVal cmdArgs() As String) As Task(Of Integer)

        Try

            Try

                Initializelog(Application.StartupPath)
                log.Info("Start MeldeTo")

            Catch ex As Exception

            End Try

            ' Parse command line arguments.
            Dim options As Integer = 0
            Dim cmd As String

            If cmdArgs.Length > 0 Then
                cmd = cmdArgs(0)
            End If

            Try
                ' A failed Open is ignored and startup continues.
                CybenixServiceObj.Open()
            Catch ex As Exception

            End Try

            Try

                objfrmConnectionManager = New frmConnectionManager()

                Dim r As String
                r = File.ReadAllText("in")
                Dim arr As String() = r.Split(vbCr)


                Dim x As New XmlSerializer(GetType(TorriLia))

                Dim reader As New StringReader(r)
                Dim prd As TorriLia = CType(x.Deserialize(reader), TorriLia)
                reader.Close()


                Master.lang = prd.Lang
                StreamServer = prd.StreamServer
                StreamPort = prd.StreamPort
                oldStreamPort = StreamPort
                ServerPath = prd.ServerPath
                UserName = prd.UserName
                Pass = Encoding.UTF8.GetString(prd.array1)
                usertype = prd.UserType
                PHPSK = prd.SessionPHP
                DiffTime = prd.DiffTime
                ServerTime = Now.AddMinutes(DiffTime)
                ' These connection-manager values are optional; a failure here keeps the "in"
                ' values already applied.
                Try
                    objfrmConnectionManager.IDCusername = prd.IDCusername
                    objfrmConnectionManager.RALMETECPort = prd.RALMETECPort
                    objfrmConnectionManager.IDCserver = prd.IDCserver
                    objfrmConnectionManager.IDCpassword = prd.IDCpassword
                Catch ex As Exception

                End Try

                RunTimer()

                Dim islastParamFile As Boolean = False
                LoadExtraSettings()
                Try
                    ReadSecurityTypes()
                Catch ex As Exception

                End Try

                Dim param1 As Integer
                Dim pathfile As String
                Dim mytop As Integer
                Dim myleft As Integer
                Try
                    ' With no arguments cmd is Nothing, so Split throws. The Catch then installs
                    ' the default symbol, market and ticker in mode 2 and shows the exception
                    ' text.
                    Dim arrArgs() As String = cmd.Split("@")
                    If arrArgs.Length = 2 Then
                        If arrArgs(0) = "LoadFile" Then
                            islastParamFile = True
                            param1 = 7
                            pathfile = arrArgs(1).Replace("$", " ")

                        End If
                    Else
                        SelectedSymbol = arrArgs(0)
                        SelectedMarket = arrArgs(1)
                        SelectedMkt = arrArgs(1)


                        SelectedTickerId = arrArgs(2)
                        param1 = arrArgs(3)

                        Try

                            mappeduserid = arrArgs(4)
                            mappedsubid = arrArgs(5)
                        Catch ex As Exception

                        End Try
                        Try
                            ' Fields 6 and 7 land in mytop and myleft, which mode 89 passes as the
                            ' H and w arguments of OpenSimpleWebPage. Field 6 is therefore the
                            ' height and field 7 the width.
                            mytop = arrArgs(6)
                            myleft = arrArgs(7)
                        Catch ex As Exception

                        End Try
                        ' External browser use needs field 8 equal to 1 and BroswerPath text
                        ' longer than one character. A missing field 8 throws after the path is
                        ' read and leaves CanUseExternalBrowser as it was.
                        Try
                            If (File.Exists("BroswerPath")) Then
                                ExternalBrowserPath = File.ReadAllText("BroswerPath").Replace(vbCrLf, "").Trim
                            End If
                            Dim v As Integer = -1
                            v = Val(arrArgs(8).Replace(vbCrLf, "").Trim)

                            If v = 1 And ExternalBrowserPath.Length > 1 Then
                                CanUseExternalBrowser = True
                            Else
                                CanUseExternalBrowser = False
                            End If
                        Catch ex As Exception

                        End Try

                    End If


                Catch ex As Exception
                    SelectedMkt = "TADAWUL"
                    SelectedSymbol = "^TASI"
                    SelectedTickerId = 10696
                    param1 = 2
                    MsgBox(ex.ToString())

                End Try

                RunTimerForUpdates()
                Console.WriteLine("Start Stage 1 : " & Now)
                Console.WriteLine("Start Loading from main @" & Now)
                ' LoadDataFromMain contains no Await, so it runs entirely on this thread and has
                ' finished when this Await returns. The windows opened below therefore see a
                ' filled symbol table.
                Await LoadDataFromMain()
                Console.WriteLine("end Loading from main @" & Now)
                Console.WriteLine("Start Stage 3 : " & Now)

                ' The approval window is shown modally, and End follows in both branches.
                If param1 = "-250" Then

                    Dim frmx As New frmApproveOrders
                    If frmx.IsEnabled Then

                        frmx.WindowState = FormWindowState.Minimized
                        frmx.ShowDialog()
                        End
                    Else
                        End
                    End If

                End If
                ' Mode 88 opens mappeduserid as a URL in a dialog titled with mappedsubid, at the
                ' default size.
                If param1 = "88" Then
                    OpenSimpleWebPage(mappeduserid, mappedsubid)
                    Exit Function
                End If
                If param1 = "89" Then
                    ' "@" separates the argument fields, so the URL travels with "|" in its place
                    ' and is restored here.
                    mappeduserid = mappeduserid.Replace("|", "@")
                    OpenSimpleWebPage(mappeduserid, mappedsubid, mytop, myleft)
                    Exit Function
                End If
                If param1 = -1 Then
                    Console.WriteLine("Start Calling @" & Now)
                    CallSuperMDp(-1, True, SelectedSymbol, mappeduserid, mappedsubid, Nothing)
                    Exit Function
                End If
                ' Modes 1 and -1 both open depth through CallSuperMDp, passing the mode on
                ' unchanged.
                If param1 = 1 Then
                    CallSuperMDp(param1, True, SelectedSymbol, mappeduserid, mappedsubid, Nothing)
                    Exit Function
                End If
                If param1 = 2 Then
                    CallFullQoute(param1, True, SelectedSymbol & "@" & SelectedMkt)
                    Exit Function
                End If

                If param1 = 5 Then
                    Dim frm As New frmMarketTrades
                    frm.mymkt = SelectedMkt
                    frm.OutCalled = True
                    frm.ShowDialog()

                ElseIf param1 = 10 Then
                    Dim frm10 As New frmTickerBar
                    frm10.mymode = param1
                    frm10.TickerBarCybenix1.gotomarket(SelectedTickerId)

                    frm10.ShowDialog()

                ElseIf param1 = 7 Then
                    Try
                        ' Unlike in loadfrm, the layout file is not deleted here.
                        Dim st As New StreamReader(pathfile)
                        Dim settingsXml As String = st.ReadToEnd()
                        st.Close()
                        Dim myhash As Hashtable = XMLtoHashTable(settingsXml)
                        Dim c As Color
                        c = Color.FromArgb(myhash("color"))

                        ' A mode other than -1 restores a quote window through createFQT; for
                        ' example, mode "2" opens time and sales.
                        If Val(myhash("mode")) <> -1 Then
                            createFQT(myhash("mode"), myhash("symbol"), myhash("tickerid"), myhash("x"), myhash("y"), c, myhash("colorname"), myhash("h"), myhash("w"))
                        Else
                            Dim iscompany As Boolean = False
                            If myhash.ContainsKey("MyType") Then
                                If myhash("MyType") = "Comp" Then
                                    iscompany = True
                                End If
                            End If
                            If iscompany = False Then
                                Dim frmnew As New frmSuperMarketDepth
                                frmnew.StartPosition = FormStartPosition.Manual

                                Dim s() As String = myhash("symbol").Split("@")
                                mappeduserid = myhash("userid")
                                mappedsubid = myhash("subid")
                                SelectedTickerId = myhash("tickerid")
                                SelectedSymbol = s(0)

                                frmnew.outCalled = True
                                frmnew.txtuserid.Text = mappeduserid
                                frmnew.SelectedSymbol = s(0)
                                frmnew.SelectedTicker = SelectedTickerId
                                Console.WriteLine(" Call super  : " & mappeduserid & "|" & mappedsubid)
                                frmnew.userid = mappeduserid
                                frmnew.subuserid = mappedsubid
                                frmnew.Location = New Point(myhash("x"), myhash("y"))
                                frmnew.Panel5.BackColor = c
                                frmnew.mysize = New Drawing.Size(myhash("w"), myhash("h"))
                                frmnew.calledfromsetting = True
                                Try
                                    SelectedMkt = myhash("MKT")
                                    frmnew.TickerMkt = SelectedMkt
                                Catch ex As Exception

                                End Try
                                frmnew.GrpByOpt = myhash("mbo")
                                frmnew.extrenalmode = myhash("scmode")

                                ' Exit Function after ShowDialog skips the End at the bottom.
                                frmnew.ShowDialog()
                                Exit Function
                            Else

                                Dim frmnew As New FrmNewSmallDepth
                                frmnew.StartPosition = FormStartPosition.Manual

                                Dim s() As String = myhash("symbol").Split("@")
                                mappeduserid = myhash("userid")
                                mappedsubid = myhash("subid")
                                SelectedTickerId = myhash("tickerid")
                                SelectedSymbol = s(0)
                                frmnew.outCalled = True
                                Try
                                    SelectedMkt = myhash("MKT")

                                Catch ex As Exception

                                End Try
                                frmnew.TickerMkt = SelectedMkt

                                frmnew.txtuserid.Text = mappeduserid
                                frmnew.SelectedSymbol = s(0)
                                frmnew.SelectedTicker = SelectedTickerId
                                Console.WriteLine(" Call super  : " & mappeduserid & "|" & mappedsubid)
                                frmnew.userid = mappeduserid
                                frmnew.subuserid = mappedsubid
                                frmnew.Location = New Point(myhash("x"), myhash("y"))

                                frmnew.mysize = New Drawing.Size(myhash("w"), myhash("h"))
                                frmnew.calledfromsetting = True

                                frmnew.GrpByOpt = myhash("mbo")
                                If myhash.ContainsKey("FontSize") Then
                                    frmnew.defFontSize = CInt(myhash("FontSize")) - 1
                                End If
                                frmnew.ShowDialog()
                                Exit Function

                            End If

                        End If
                    Catch ex As Exception
                        MsgBox(ex.ToString())
                    End Try

                Else
                    ' This branch also catches modes with no window of their own, such as 0 or 3,
                    ' and passes them to CallFullQoute.
                    Console.WriteLine("open  full qute for " & SelectedSymbol & " @ " & SelectedMkt)
                    Console.WriteLine("Stream server  is  : " & StreamServer & " : " & StreamPort)
                    CallFullQoute(param1, True, SelectedSymbol & "@" & SelectedMkt)
                End If

            Catch ex As Exception

            End Try
            End
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
        End
    End Function


    ''' <summary>
    ''' Runs the same load sequence as LoadDataFromMain without the message box. It returns the flag
    ''' boxed as an Object, which is always True.
    ''' </summary>
    Function LoadDataFromMain2() As Object

        Try

            ReadMemoryMappedMKT()
            ReadMemoryMappedTickers()
            ReadMemoryMappedSymbols()
            ReadMemoryMappedCurrencies()
            Console.WriteLine("Start Stage 1.5 : " & Now)
            BulidHashAtRunTime()


        Catch ex As Exception
            Console.WriteLine(ex.ToString())
            log.Error("Reading WCF : " & ex.ToString())

        End Try

        Try

            Try
                If Not DtSymbols.Columns.Contains("Tid") Then DtSymbols.Columns.Add("Tid")
                If Not DtSymbols.Columns.Contains("Symbol") Then DtSymbols.Columns.Add("Symbol")
                If Not DtSymbols.Columns.Contains("Market") Then DtSymbols.Columns.Add("Market")
            Catch ex As Exception

            End Try

            Console.WriteLine("Start Stage 2 : " & Now)

            FillConsoleSymbols()
        Catch ex As Exception

        End Try
        isLoadingSymbolDone = True
        Return isLoadingSymbolDone
    End Function
    ''' <summary>
    ''' Only a Maximized or Normal form is changed, so a form that is already minimized is left
    ''' alone. Any exception is swallowed.
    ''' </summary>
    Public Sub MinimizeMe(ByRef TheForm As Form)
        Try


            If TheForm.WindowState = FormWindowState.Maximized Or TheForm.WindowState = FormWindowState.Normal Then
                TheForm.WindowState = FormWindowState.Minimized

            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' A minimized form returns to Normal; forms in other states are untouched.
    ''' </summary>
    Public Sub RestoreMe(ByRef TheForm As Form)
        Try


            If TheForm.WindowState = FormWindowState.Minimized Then
                TheForm.WindowState = FormWindowState.Normal

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows Url modally in FrmOutofMDI, centred, as wide as the working area minus 10 pixels and
    ''' 627 pixels high, with underscores in title shown as spaces. TopMost comes from a registry
    ''' option whose default text "True" converts to a Boolean. The pin panel's check mark and icon
    ''' mirror that state. The method returns only after the window closes.
    ''' </summary>
    Public Sub OpenSimpleWebPage(Url As String, title As String)

        Try
            Dim FrmOutofMDI As New FrmOutofMDI
            FrmOutofMDI.StartPosition = FormStartPosition.CenterScreen
            FrmOutofMDI.Size = New Drawing.Size(My.Computer.Screen.WorkingArea.Width - 10, 627)
            FrmOutofMDI.Text = title.Replace("_", " ")
            FrmOutofMDI.myurl = Url
            FrmOutofMDI.isDialogMode = True
            FrmOutofMDI.TopMost = GetSetting("TaltaLor", "Options", "OpenWebPageInTopMostMode", "True")
            If FrmOutofMDI.TopMost Then
                FrmOutofMDI.UltraStatusBar1.Panels(0).Checked = True
                FrmOutofMDI.UltraStatusBar1.Panels(0).Appearance.Image = My.Resources.pinfinal1

            Else
                FrmOutofMDI.UltraStatusBar1.Panels(0).Checked = False
                FrmOutofMDI.UltraStatusBar1.Panels(0).Appearance.Image = My.Resources.pinfinal2

            End If
            FrmOutofMDI.Activate()
            FrmOutofMDI.ShowDialog()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' The size arguments come in the order H, then w. The size is applied unless both are -1, so a
    ''' single -1 beside a real value is still applied.
    ''' </summary>
    Public Sub OpenSimpleWebPage(Url As String, title As String, H As Integer, w As Integer)

        Try
            Dim FrmOutofMDI As New FrmOutofMDI
            FrmOutofMDI.StartPosition = FormStartPosition.CenterScreen
            If Not (w = -1) Or Not (H = -1) Then FrmOutofMDI.Size = New Drawing.Size(w, H)
            FrmOutofMDI.Text = title.Replace("_", " ")
            FrmOutofMDI.myurl = Url
            Try
                ' A title containing "Pending_Quantity" forces TopMost whatever the registry says,
                ' because the later assignment combines the two with OrElse.
                If title.Contains("Pending_Quantity") Then
                    FrmOutofMDI.TopMost = True
                End If
            Catch ex As Exception

            End Try

            FrmOutofMDI.isDialogMode = True
            FrmOutofMDI.TopMost = FrmOutofMDI.TopMost OrElse CBool(GetSetting("TaltaLor", "Options", "OpenWebPageInTopMostMode", "True"))
            If FrmOutofMDI.TopMost Then
                FrmOutofMDI.UltraStatusBar1.Panels(0).Checked = True
                FrmOutofMDI.UltraStatusBar1.Panels(0).Appearance.Image = My.Resources.pinfinal1

            Else
                FrmOutofMDI.UltraStatusBar1.Panels(0).Checked = False
                FrmOutofMDI.UltraStatusBar1.Panels(0).Appearance.Image = My.Resources.pinfinal2

            End If
            FrmOutofMDI.Activate()
            FrmOutofMDI.ShowDialog()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Builds a modal quote window: mode "1" gives depth, "0" a full quote and "2" time and sales.
    ''' Any other mode leaves quoteForm Nothing, so the next property access throws, is caught, and
    ''' nothing opens. x and y arrive as text and are converted for the Point. SelectedMkt is set
    ''' from the ticker id as a side effect.
    ''' </summary>
    Sub createFQT(mode As String, symbol As String, tickerid As String, x As String, y As String, col As Color, txt As String, ByVal h As Integer, ByVal w As Integer)
        Dim quoteForm As frmFullQutes
        Try

            Select Case mode
                Case "1"
                    quoteForm = New frmFullQutes(frmFullQutes.WindowMode.Depth)

                Case "0"
                    quoteForm = New frmFullQutes(frmFullQutes.WindowMode.FullQout)
                Case "2"
                    quoteForm = New frmFullQutes(frmFullQutes.WindowMode.TimeSales)
                Case Else

            End Select

            quoteForm.StartPosition = FormStartPosition.Manual
            quoteForm.outCalled = True

            quoteForm.SelectedSymbol = symbol

            quoteForm.SelectedTicker = tickerid
            SelectedMkt = TidVsMKT(CInt(tickerid))


            quoteForm.Location = New Point(x, y)

            quoteForm.Panel5.BackColor = col

            quoteForm.mysize = New Drawing.Size(w, h)
            quoteForm.calledfromsetting = True
            quoteForm.cbSymbols.Text = symbol
            quoteForm.ShowDialog()
        Catch ed As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Same as createFQT, but the window is modeless and its symbol box shows the global
    ''' SelectedSymbol instead of the symbol argument.
    ''' </summary>
    Sub createFQT2(mode As String, symbol As String, tickerid As String, x As String, y As String, col As Color, txt As String, ByVal h As Integer, ByVal w As Integer)
        Dim quoteForm As frmFullQutes
        Try

            Select Case mode
                Case "1"
                    quoteForm = New frmFullQutes(frmFullQutes.WindowMode.Depth)

                Case "0"
                    quoteForm = New frmFullQutes(frmFullQutes.WindowMode.FullQout)
                Case "2"
                    quoteForm = New frmFullQutes(frmFullQutes.WindowMode.TimeSales)
                Case Else


            End Select

            quoteForm.StartPosition = FormStartPosition.Manual
            quoteForm.outCalled = True

            quoteForm.SelectedSymbol = symbol

            quoteForm.SelectedTicker = tickerid
            SelectedMkt = TidVsMKT(CInt(tickerid))


            quoteForm.Location = New Point(x, y)

            quoteForm.Panel5.BackColor = col

            quoteForm.mysize = New Drawing.Size(w, h)
            quoteForm.calledfromsetting = True
            quoteForm.cbSymbols.Text = SelectedSymbol
            quoteForm.Show()
        Catch ed As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Reads the XML into a DataSet and copies each row of its "Item" table into the Hashtable, Key
    ''' to Value, matching the layout that HashToXML and HashToXML2 write. Values come back as
    ''' strings because the schema is inferred. A missing "Item" table or a repeated key throws to
    ''' the caller, since nothing here catches.
    ''' </summary>
    Public Function XMLtoHashTable(ByVal xmlStr As String) As Hashtable
        Dim ht As New Hashtable()

        Dim sr As New StringReader(xmlStr)
        Dim ds As New DataSet()

        ds.ReadXml(sr)
        sr.Close()
        sr.Dispose()

        Dim rw As DataRow
        For Each rw In ds.Tables("Item").Rows
            ht.Add(rw("Key"), rw("Value"))
        Next
        sr.Close()
        ds.Dispose()

        Return (ht)
    End Function
    ''' <summary>
    ''' FillConsoleSymbols raises this and ResumeUpdateTickers around its rebuild of DtSymbols.
    ''' </summary>
    Public Event StopUpdateTickers()
    Public Event ResumeUpdateTickers()
    ' Windows that stay on top (the trades window) listen for these to go behind or come back.
    Public Event GoBack()
    Public Event GoFront()
    ''' <summary>
    ''' A VB event can be raised only from its declaring type, so code elsewhere raises this one
    ''' through FireUpdateBidAskDT.
    ''' </summary>
    Public Event UpdateBidAskDT(ByVal BidDtx As System.ComponentModel.BindingList(Of MD), ByVal AskDtx As System.ComponentModel.BindingList(Of MO))

    Public Sub FireUpdateBidAskDT(ByVal BidDtx As System.ComponentModel.BindingList(Of MD), ByVal AskDtx As System.ComponentModel.BindingList(Of MO))
        RaiseEvent UpdateBidAskDT(BidDtx, AskDtx)
    End Sub
    ''' <summary>
    ''' Broadcasts the string to every MSGFROMMAIN handler.
    ''' </summary>
    Public Sub sendMsgTOall(ByVal Str As String)
        RaiseEvent MSGFROMMAIN(Str)
    End Sub

    ''' <summary>
    ''' Writes the table to Settings\FileName under StartupPath in the layout XMLtoHashTable reads.
    ''' An entry whose value is Nothing fails ToString and is skipped; if the Settings folder does
    ''' not exist, nothing is written and no error surfaces.
    ''' </summary>
    ''' <summary>Writes the table as Key/Value items to the file named in full (HashToXML writes under Settings).</summary>
    Public Function HashToXML2(ByVal ht As Hashtable, ByVal FileName As String) As Object
        Dim ds As New DataSet("HashToXML")
        Dim dt As New DataTable("Item")
        dt.Columns.Add("Key")
        dt.Columns.Add("Value")
        ds.Tables.Add(dt)
        For Each key As Object In ht.Keys
            ' A Nothing value makes ToString throw here and aborts the write, whereas HashToXML
            ' skips such an entry.
            dt.Rows.Add(key.ToString, ht(key).ToString)
        Next
        ' The file is written to the path exactly as given; a relative path resolves against the
        ' working directory.
        ds.WriteXml(FileName)
    End Function
    Public Function HashToXML(ht As Hashtable, FileName As String)
        Try


            Dim strOutput As New StringBuilder()
            Dim writer As New StringWriter(strOutput)

            Dim ds As New DataSet("HashToXML")
            Dim dt As New DataTable("Item")
            dt.Columns.Add("Key")
            dt.Columns.Add("Value")

            ds.Tables.Add(dt)

            Dim keys As IEnumerator = ht.Keys.GetEnumerator()
            Do While keys.MoveNext()
                Dim key As Object = keys.Current()
                Try
                    dt.Rows.Add(New Object() {key.ToString(), ht(key).ToString()})
                Catch
                End Try
            Loop

            ds.WriteXml(Application.StartupPath.ToString & "\Settings\" & FileName)


        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Starts a System.Threading.Timer whose callback first fires after 5 seconds and then every 7
    ''' seconds. Storing it in MasterTimer keeps a reference alive; without one, the garbage
    ''' collector could collect the timer and the callbacks would stop.
    ''' </summary>
    Sub RunTimer()

        Dim myTimerState As New StateObjClass
        myTimerState.TimerCanceled = False
        myTimerState.SomeValue = 1
        Dim myTimerCallback As New Threading.TimerCallback(AddressOf TimerTask)
        Dim myTimer As New Threading.Timer(myTimerCallback, myTimerState, 5000, 7000)

        myTimerState.TimerReference = myTimer
        MasterTimer = myTimer


    End Sub
    Private MasterTimer As Threading.Timer
    ''' <summary>
    ''' Each tick starts a new thread for thrdTimer, so the timer's pool thread returns at once.
    ''' </summary>
    Sub TimerTask(ByVal StateObj As Object)

        Dim thrd As Thread
        thrd = New Thread(AddressOf thrdTimer)


        thrd.Start()

    End Sub
    Public MasterLoaded As Boolean = False
    ''' <summary>
    ''' Once MasterLoaded is True, each tick asks Windows to trim the process working set by passing
    ''' -1 for both limits. Before that, ticks do nothing.
    ''' </summary>
    Sub thrdTimer()
        If MasterLoaded Then

            SetProcessWorkingSetSize(Process.GetCurrentProcess.Handle, -1, -1)


        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the lookup tables from MyMarkets and MyTickers after clearing them all. For each
    ''' market it maps symbol to English name, symbol to Arabic name, and display name (English when
    ''' lang is 0, otherwise Arabic) to symbol in hsh. For each ticker it records general indexes,
    ''' upper-cased alias to market, and id to market, upper-cased alias, precision and description.
    ''' Any Add that throws is logged and skips the remaining adds for that item only.
    ''' </summary>
    Public Sub BulidHashAtRunTime()
        Try


            GeneralIndexTable.Clear()
            SymbolsVsMarket.Clear()
            TidVsMKT.Clear()
            TIDVSSymbol.Clear()
            TickerIdVsPrecision.Clear()
            TidVsDesc.Clear()
            MktsVsMKTFullName.Clear()
            MKtsVsMKTFullArName.Clear()
            hsh.Clear()


        Catch ex As Exception

        End Try
        Try


            For Each itm As Markets In MyMarkets
                Try


                    MktsVsMKTFullName.Add(itm.MarketSymbol, itm.MarketName)
                    MKtsVsMKTFullArName.Add(itm.MarketSymbol, itm.MArketArabicName)
                    If lang = 0 Then

                        hsh.Add(itm.MarketName, itm.MarketSymbol)
                    Else
                        hsh.Add(itm.MArketArabicName, itm.MarketSymbol)
                    End If

                Catch ex As Exception
                    Console.WriteLine("Issue  in  market  :" & ex.ToString())
                End Try
            Next
            ' The trades window lists arrMarkets(1 To NumOfMarkets).
            NumOfMarkets = MyMarkets.Count
            ' ReDim arrMarkets(N) creates N + 1 slots; CopyTo at index 1 fills slots 1 to N and
            ' leaves slot 0 empty.
            ReDim arrMarkets(NumOfMarkets)
            MyMarkets.CopyTo(arrMarkets, 1)
        Catch ex As Exception
            Console.WriteLine("Issue  in all   market  :" & ex.ToString())
        End Try


        Try


            For Each itm As Tickers In MyTickers
                Try


                    If itm.IsGenralIndex Then
                        GeneralIndexTable.Add(itm.TickerID, itm.SymbolAlias)

                    End If
                    ' The ContainsKey guard keeps the first ticker's market when several tickers
                    ' share an alias. The id-keyed adds after it have no such guard.
                    If Not SymbolsVsMarket.ContainsKey(itm.SymbolAlias.ToUpper) Then SymbolsVsMarket.Add(itm.SymbolAlias.ToUpper, itm.MarketSymbol)
                    TidVsMKT.Add(itm.TickerID, itm.MarketSymbol)
                    TIDVSSymbol.Add(itm.TickerID, UCase(itm.SymbolAlias))
                    TickerIdVsPrecision.Add(itm.TickerID, itm.Prescion)
                    TidVsDesc.Add(itm.TickerID, itm.Description)
                Catch ex As Exception

                    Console.WriteLine("Issue  in  Ticker  :" & ex.ToString())

                End Try
            Next
        Catch ex As Exception

            Console.WriteLine("Issue  in all Tickers  :" & ex.ToString())
        End Try

    End Sub
    ''' <summary>
    ''' Serializes the whole object graph with BinaryFormatter; every type in the graph must be
    ''' marked serializable, or Serialize throws.
    ''' </summary>
    Function ObjectToByteArray(ByVal inputObject As Object) As Byte()
        Dim BF As New BinaryFormatter() 'Instantiates a new BinaryFormatter object
        Dim MS As New MemoryStream() 'Instantiates a new MemoryStream object

        BF.Serialize(MS, inputObject) 'Serializes the passed-in object to the specified MemoryStream
        Return MS.ToArray() 'Returns the serialized data as a byte array
    End Function
    ''' <summary>
    ''' Publishes the serialized MyTickers in the named shared-memory block "Tickers2". The block is
    ''' sized one byte over the data, and the data is written from offset 0 with no length prefix.
    ''' CreateOrOpen reuses a block that already exists under that name. The new handle is taken
    ''' before the old one is disposed, so the name keeps an open handle in this process between
    ''' calls.
    ''' </summary>
    Sub createMemoryTickerFile()


        Dim objbyte() As Byte = ObjectToByteArray(MyTickers)

        Dim format As New BinaryFormatter()
        Dim oldFile As MemoryMappedFile = File1
        File1 = MemoryMappedFile.CreateOrOpen("Tickers2", objbyte.Length + 1)
        Using accessor As MemoryMappedViewAccessor = File1.CreateViewAccessor()
            accessor.WriteArray(0, objbyte, 0, objbyte.Length)
        End Using
        If oldFile IsNot Nothing Then oldFile.Dispose()
    End Sub
    Public isloading As Boolean = False

    Public ObjDsAll As New DsObjects
    ''' <summary>
    ''' Rebuilds DtSymbols from MyTickers with one row (id, alias, market) per ticker whose alias
    ''' does not start with "^", which leaves index tickers out. StopUpdateTickers is raised before
    ''' the rebuild and ResumeUpdateTickers after it, outside the Try, so listeners resume even
    ''' after a failure. DtSymbols is locked before MyTickers; other code that takes both locks
    ''' should use the same order to avoid a deadlock.
    ''' </summary>
    Public Sub FillConsoleSymbols()

        RaiseEvent StopUpdateTickers()

        Try
            SyncLock DtSymbols


                SyncLock MyTickers


                    DtSymbols.Rows.Clear()
                    For Each itm As Tickers In MyTickers
                        Try

                            If Not itm.SymbolAlias.StartsWith("^") Then
                                Dim dr() As Object = New Object(2) {}
                                dr(0) = itm.TickerID
                                dr(1) = itm.SymbolAlias
                                dr(2) = itm.MarketSymbol
                                DtSymbols.Rows.Add(dr)

                            End If
                        Catch ex As Exception

                        End Try
                    Next


                End SyncLock
            End SyncLock
        Catch ex As Exception

        End Try

        RaiseEvent ResumeUpdateTickers()
    End Sub
    ''' <summary>
    ''' Requests the token page by relative path through GetSKPage and returns the result as given,
    ''' Nothing included. An exception yields the empty string.
    ''' </summary>
    Function GetSessionToken() As String

        Dim myobj As String = ""


        Dim mysessionUrl As String = "/api/GenerateToken.php?outputType=csv"
        Try

            myobj = GetSKPage(mysessionUrl, False, "", 0, "", "", "", 120000)
            If Not IsNothing(myobj) Then

                Return myobj
            Else

                Return myobj
            End If

        Catch ex As Exception

            Return myobj
        End Try

    End Function

    Friend Async Sub OpenInExternalBrowser(Url As String, Title As String, x As Integer, y As Integer, width As Integer, height As Integer)

        Try
            Dim myobj As String = ""
            If ServerPath.Contains(":80") And Not Url.Contains(":80") Then
                Dim serverNoPort As String = ServerPath.Replace(":80", "")
                Url = Url.Substring(serverNoPort.ToString().Length, Url.Length - serverNoPort.ToString().Length)
            End If

            myobj = Await Task.Factory.StartNew(Function()
                                                    Dim tokenResult As String = ""
                                                    Try

                                                        tokenResult = GetSKPage(ServerPath.ToString() & "/api/GenerateToken.php?outputType=csv", False, "", 0, "", "", "", 120000)
                                                        If Not IsNothing(tokenResult) Then
                                                            Return tokenResult
                                                        Else
                                                            Return tokenResult
                                                        End If

                                                    Catch ex As Exception
                                                        Return tokenResult
                                                    End Try
                                                End Function)

            Await Task.Factory.StartNew(Sub()
                                            ' In the other case, a Url that contains ServerPath
                                            ' has a prefix of ServerPath's length removed.
                                            If Url.Contains(ServerPath.ToString()) Then Url = Url.Substring(ServerPath.ToString().Length, Url.Length - ServerPath.ToString().Length)
                                            Dim tokenPart As String = "?token=" & WebUtility.UrlEncode(myobj) & "&path="
                                            ' The path travels inside one query value, so its "&",
                                            ' "?" and "=" are swapped for marker text before
                                            ' URL-encoding; the token value is URL-encoded as
                                            ' well.
                                            Dim redirectUrl As String = ServerPath.ToString() & "/api/redirecturi.php" & tokenPart & WebUtility.UrlEncode(Url.Replace("&", "_ZTAND_").Replace("?", "_ZTQM_").Replace("=", "_ZTEQ_"))
                                            Dim browserProcess As New Process()
                                            ' A width or height of -1 gives the same default size
                                            ' OpenSimpleWebPage uses.
                                            If width = -1 Or height = -1 Then
                                                width = My.Computer.Screen.WorkingArea.Width - 10
                                                height = 627
                                            End If
                                            ' ExternalBrowserPath holds spaces as underscores, and
                                            ' they are turned back into spaces here.
                                            browserProcess.StartInfo.FileName = ExternalBrowserPath.Replace("_", " ")
                                            ' The switches ask for an incognito window of the
                                            ' given size in app mode, pointed at the redirect URL.
                                            browserProcess.StartInfo.Arguments = "--incognito --window-size=" & width & "," & height & " --disable-plugins --no-referrers --app=" & redirectUrl
                                            browserProcess.StartInfo.UseShellExecute = False
                                            browserProcess.StartInfo.RedirectStandardOutput = False
                                            browserProcess.StartInfo.CreateNoWindow = True
                                            browserProcess.Start()
                                            Task.Delay(100)
                                            ' Dispose releases only this Process object's
                                            ' resources; the browser keeps running.
                                            browserProcess.Dispose()
                                        End Sub)
        Catch ex As Exception

        End Try

    End Sub
#Disable Warning BC42355 ' Function 'LoadDataFromMain' is declared 'Async' but doesn't contain any 'Await' operators. Did you mean to use 'Await' to await asynchronous calls?
    ''' <summary>
    ''' Runs the same load as ReloadDataScync and also shows a message box when the reads fail. With
    ''' no Await inside, it runs synchronously and returns an already completed task whose value is
    ''' always True.
    ''' </summary>
    Public Async Function LoadDataFromMain() As Task(Of Boolean)
#Enable Warning BC42355 ' Function 'LoadDataFromMain' is declared 'Async' but doesn't contain any 'Await' operators. Did you mean to use 'Await' to await asynchronous calls?
        Try

            ReadMemoryMappedMKT()
            ReadMemoryMappedTickers()
            ReadMemoryMappedSymbols()
            ReadMemoryMappedCurrencies()
            Console.WriteLine("Start Stage 1.5 : " & Now)
            BulidHashAtRunTime()


        Catch ex As Exception
            Console.WriteLine(ex.ToString())
            log.Error("Reading WCF : " & ex.ToString())
            MsgBox(ex.ToString())

        End Try
        Try

            Try
                If Not DtSymbols.Columns.Contains("Tid") Then DtSymbols.Columns.Add("Tid")
                If Not DtSymbols.Columns.Contains("Symbol") Then DtSymbols.Columns.Add("Symbol")
                If Not DtSymbols.Columns.Contains("Market") Then DtSymbols.Columns.Add("Market")
            Catch ex As Exception

            End Try

            Console.WriteLine("Start Stage 2 : " & Now)
            FillConsoleSymbols()
        Catch ex As Exception

        End Try
        isLoadingSymbolDone = True
        Return isLoadingSymbolDone
    End Function


    ''' <summary>
    ''' Gives the process a console window, so that Console.WriteLine output becomes visible.
    ''' </summary>
    Public Declare Function AllocConsole Lib "kernel32" () As Integer
    ''' <summary>
    ''' The IntPtr parameters let thrdTimer pass -1 as the all-ones size value that a trim request
    ''' uses.
    ''' </summary>
    Public Declare Auto Function SetProcessWorkingSetSize Lib "kernel32.dll" (ByVal procHandle As IntPtr, ByVal min As IntPtr, ByVal max As IntPtr) As Boolean

End Module
