' Form logic that starts a quote window from a command-line style argument and a settings file
' named "in": it loads the session fields into the shared Definitions and Master state, builds the
' symbol lookups, then opens a window chosen by a numeric mode. LoadFullQ and LoadFullQ2 follow
' the same order: settings, argument parsing, symbol lists, window. The argument parsing must come
' before the mode branch, because it sets both the selection and the mode. Text comparison makes
' the "LoadFile" check below case-insensitive.
Option Compare Text

Imports ZalriVio

Public Partial Class Form1
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        ReadMemoryMappedFile()
    End Sub

    ''' <summary>
    ''' Opens the existing mapping named "Tickers", which throws if no such mapping exists, then
    ''' creates a view and disposes the view before the mapping that owns it.
    ''' </summary>
    Public Sub ReadMemoryMappedFile()


        Dim mappedFile1 As System.IO.MemoryMappedFiles.MemoryMappedFile
        ' Open an existing memory-mapped file.
        mappedFile1 = System.IO.MemoryMappedFiles.MemoryMappedFile.OpenExisting("Tickers")

        Dim obj As New List(Of Tickers)

        Dim mBf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter

        Dim mStream As System.IO.MemoryMappedFiles.MemoryMappedViewAccessor = mappedFile1.CreateViewAccessor
        mStream.Dispose()
        mappedFile1.Dispose()

    End Sub


    ''' <summary>
    ''' CType throws InvalidCastException for any object that is not a List(Of Orders). Nothing is
    ''' stored as Nothing.
    ''' </summary>
    Public Sub setorder(obj As Object)
        myorder = CType(obj, List(Of Orders))
    End Sub

    ''' <summary>
    ''' XORs each character code with a key that depends only on the string length and the
    ''' character's position, so the output has the same length as the input. Running it again uses
    ''' the same keys, which gives back the input wherever Asc and Chr round-trip. For "abc" (length
    ''' 3), the keys are 4, 5 and 6.
    ''' </summary>
    Public Function Encrypt_Decrypt(ByVal Str_Message As String) As String
        Dim Key As Integer
        Dim Len_Str_Message, i As Integer
        Dim Temp_Key As String
        Dim Temp_Str_Asc As Integer
        Dim Replace_Str_Message As Integer
        Dim Result As String
        Len_Str_Message = Len(Str_Message)
        Result = ""
        For i = 0 To Len_Str_Message - 1
            Key = (Len_Str_Message + i + 1)
            ' Adding 255 before Mod leaves the positive keys unchanged until they reach 255; for
            ' example, a Key of 255 becomes 510 Mod 255 = 0, and 256 becomes 1.
            Key = (255 + Key) Mod 255
            Temp_Key = Mid(Str_Message, i + 1, 1)
            Temp_Str_Asc = Asc(Temp_Key)
            Replace_Str_Message = Temp_Str_Asc Xor Key
            Temp_Key = Chr(Replace_Str_Message)
            Result = Result + Temp_Key
        Next
        Return Result
    End Function

    Public Sub LoadFullQ(ByVal cmdArgs As String, ByVal port As String, ByVal mkts As List(Of ZalriVio.Markets), ByVal tickers As List(Of ZalriVio.Tickers), ByVal symbols As List(Of ZalriVio.DtSymbols))
        Dim counter As Integer
        Dim args As String
        Dim passText As String
        Dim serializer As System.Xml.Serialization.XmlSerializer
        Dim reader As System.IO.StringReader
        Dim passData As ZalriVio.TorriLia
        Dim mode As Integer
        Dim filePath As String
        Try
            ' Logging setup errors are swallowed so that startup continues, but the later log
            ' calls then depend on whatever state Initializelog left behind.
            Try
                Definitions.Initializelog(Application.StartupPath)
                Definitions.log.Info("Start MeldeTo")
            Catch ex As Exception
            End Try
            Master.MasterClientPort = port
            counter = 0
            args = cmdArgs
            Try
                Definitions.CybenixServiceObj.Open()
            Catch ex As Exception
                Definitions.log.Error(ex.ToString())
            End Try
            Try
                Definitions.objfrmConnectionManager = New frmConnectionManager()
                ' Relative path, so "in" is looked up in the process's current directory. Any read
                ' or XML failure jumps to the outer Catch below and no window opens.
                passText = System.IO.File.ReadAllText("in")
                serializer = New System.Xml.Serialization.XmlSerializer(GetType(ZalriVio.TorriLia))
                reader = New System.IO.StringReader(passText)
                passData = CType(serializer.Deserialize(reader), ZalriVio.TorriLia)
                reader.Close()
                Master.lang = CInt(passData.Lang)
                Definitions.StreamServer = passData.StreamServer
                Definitions.StreamPort = passData.StreamPort
                Definitions.oldStreamPort = Definitions.StreamPort
                Definitions.ServerPath = passData.ServerPath
                Definitions.UserName = passData.UserName
                ' The password arrives as a byte array and is decoded as UTF-8.
                Definitions.Pass = System.Text.Encoding.UTF8.GetString(passData.array1)
                Definitions.usertype = passData.UserType
                Definitions.PHPSK = passData.SessionPHP
                Definitions.DiffTime = CInt(passData.DiffTime)
                ' Server time is estimated as local time shifted by DiffTime minutes.
                Definitions.ServerTime = Now.AddMinutes(Definitions.DiffTime)
                Master.RunTimer()
                Dim loadFile As Boolean = False
                Master.LoadExtraSettings()
                Try
                    ' Expects either "LoadFile@path" or "symbol@market@tickerId@mode". For
                    ' example, "X@M@123@5" selects X on M and sets mode 5. Extra fields beyond
                    ' four are ignored. With two fields where the first is not LoadFile, mode
                    ' stays at its default of 0 and the else branch below runs.
                    Dim parts As String() = args.Split("@"c)
                    If parts.Length = 2 Then
                        If parts(0) = "LoadFile" Then
                            loadFile = True
                            mode = 7
                            ' Spaces in the path are passed as "$" so that the path survives as a
                            ' single argument.
                            filePath = parts(1).Replace("$", " ")
                        End If
                    Else
                        Definitions.SelectedSymbol = parts(0)
                        Definitions.SelectedMarket = parts(1)
                        Definitions.SelectedMkt = parts(1)
                        Definitions.SelectedTickerId = parts(2)
                        mode = CInt(parts(3))
                    End If
                Catch ex As Exception
                    Definitions.SelectedMkt = "TADAWUL"
                    Definitions.SelectedSymbol = "^TASI"
                    Definitions.SelectedTickerId = CStr(10696)
                    mode = 2
                End Try
                ' The lists must be assigned before BulidHashAtRunTime, which runs right after
                ' them.
                Definitions.MyMarkets = mkts
                Definitions.MyTickers = tickers
                Definitions.MySymbolsList = symbols
                Master.BulidHashAtRunTime()
                ' Any failure here is swallowed, so the console symbols may be left unfilled while
                ' the requested window still opens.
                Try
                    Definitions.DtSymbols.Columns.Add("Tid")
                    Definitions.DtSymbols.Columns.Add("Symbol")
                    Definitions.DtSymbols.Columns.Add("Market")
                    Master.FillConsoleSymbols()
                Catch ex As Exception
                End Try
                ' Mode 5 opens the market trades window modelessly. Mode 10 shows the ticker bar
                ' with ShowDialog, which blocks until that window closes. Mode 7 loads a symbol
                ' from the file. Every other mode, including 0 and 2, opens the quote for the
                ' selected symbol.
                If mode = 5 Then
                    Dim marketTrades As New frmMarketTrades()
                    marketTrades.mymkt = Definitions.SelectedMkt
                    marketTrades.OutCalled = True
                    marketTrades.Show()
                ElseIf mode = 10 Then
                    Dim tickerBar As New frmTickerBar()
                    tickerBar.mymode = mode
                    tickerBar.TickerBarCybenix1.gotomarket(Definitions.SelectedTickerId)
                    tickerBar.ShowDialog()
                ElseIf mode = 7 Then
                    Dim fileReader As New System.IO.StreamReader(filePath)
                    Dim content As String = fileReader.ReadToEnd()
                    fileReader.Close()
                    ' The file holds XML that is turned into a Hashtable. A missing or non-numeric
                    ' "color" entry throws before the file is deleted.
                    Dim settings As Hashtable = Master.XMLtoHashTable(content)
                    Dim symbolColor As Color = Color.FromArgb(CInt(settings("color")))
                    ' The file is deleted only after it has been fully read and parsed, so a parse
                    ' failure leaves it on disk.
                    System.IO.File.Delete(filePath)
                    Definitions.CallSuperMDp(-1, True, CStr(settings("symbol")), CStr(2), CStr(0), Nothing)
                Else
                    Console.WriteLine("open  full qute for " & Definitions.SelectedSymbol & " @ " & Definitions.SelectedMkt)
                    Console.WriteLine("Stream server  is  : " & Definitions.StreamServer & " : " & Definitions.StreamPort)
                    Definitions.CallSuperMDp(-1, True, Definitions.SelectedSymbol, CStr(2), CStr(0), Nothing)
                End If
            Catch ex As Exception
                Definitions.log.Error(ex.ToString())
            End Try
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Variant of LoadFullQ that reads the settings from path &amp; "in". The concatenation is
    ''' plain, so path needs its trailing separator. Unlike LoadFullQ, it does not initialise
    ''' logging, open the service or call RunTimer, so those must already be in place. The log calls
    ''' in its Catch rely on logging having been set up earlier.
    ''' </summary>
    Public Sub LoadFullQ2(ByVal cmdArgs As String, ByVal port As String, ByVal mkts As List(Of ZalriVio.Markets), ByVal tickers As List(Of ZalriVio.Tickers), ByVal symbols As List(Of ZalriVio.DtSymbols), ByVal path As String)
        Dim counter As Integer
        Dim args As String
        Dim passText As String
        Dim serializer As System.Xml.Serialization.XmlSerializer
        Dim reader As System.IO.StringReader
        Dim passData As ZalriVio.TorriLia
        Dim mode As Integer
        Dim filePath As String
        Try
            Master.MasterClientPort = port
            counter = 0
            args = cmdArgs
            Try
                Definitions.objfrmConnectionManager = New frmConnectionManager()
                passText = System.IO.File.ReadAllText(path & "in")
                serializer = New System.Xml.Serialization.XmlSerializer(GetType(ZalriVio.TorriLia))
                reader = New System.IO.StringReader(passText)
                passData = CType(serializer.Deserialize(reader), ZalriVio.TorriLia)
                reader.Close()
                Master.lang = CInt(passData.Lang)
                Definitions.StreamServer = passData.StreamServer
                Definitions.StreamPort = passData.StreamPort
                Definitions.oldStreamPort = Definitions.StreamPort
                Definitions.ServerPath = passData.ServerPath
                Definitions.UserName = passData.UserName
                Definitions.Pass = System.Text.Encoding.UTF8.GetString(passData.array1)
                Definitions.usertype = passData.UserType
                Definitions.PHPSK = passData.SessionPHP
                Definitions.DiffTime = CInt(passData.DiffTime)
                Definitions.ServerTime = Now.AddMinutes(Definitions.DiffTime)
                Dim loadFile As Boolean = False
                Master.LoadExtraSettings()
                Try
                    Dim parts As String() = args.Split("@"c)
                    If parts.Length = 2 Then
                        If parts(0) = "LoadFile" Then
                            loadFile = True
                            mode = 7
                            filePath = parts(1).Replace("$", " ")
                        End If
                    Else
                        Definitions.SelectedSymbol = parts(0)
                        Definitions.SelectedMarket = parts(1)
                        Definitions.SelectedMkt = parts(1)
                        Definitions.SelectedTickerId = parts(2)
                        mode = CInt(parts(3))
                    End If
                Catch ex As Exception
                    Definitions.SelectedMkt = "TADAWUL"
                    Definitions.SelectedSymbol = "^TASI"
                    Definitions.SelectedTickerId = CStr(10696)
                    mode = 2
                End Try
                Definitions.MyMarkets = mkts
                Definitions.MyTickers = tickers
                Definitions.MySymbolsList = symbols
                Master.BulidHashAtRunTime()
                Try
                    Definitions.DtSymbols.Columns.Add("Tid")
                    Definitions.DtSymbols.Columns.Add("Symbol")
                    Definitions.DtSymbols.Columns.Add("Market")
                    Master.FillConsoleSymbols()
                Catch ex As Exception
                End Try
                ' Mode 1 opens the quote using the mapped user and sub ids instead of the fixed
                ' "2" and "0", and returns before the other branches.
                If mode = 1 Then
                    Definitions.CallSuperMDp(-1, True, Definitions.SelectedSymbol, Master.mappeduserid, Master.mappedsubid, Nothing)
                    Return
                End If
                If mode = 5 Then
                    Dim marketTrades As New frmMarketTrades()
                    marketTrades.mymkt = Definitions.SelectedMkt
                    marketTrades.OutCalled = True
                    marketTrades.Show()
                ElseIf mode = 10 Then
                    Dim tickerBar As New frmTickerBar()
                    tickerBar.mymode = mode
                    tickerBar.TickerBarCybenix1.gotomarket(Definitions.SelectedTickerId)
                    tickerBar.ShowDialog()
                ElseIf mode = 7 Then
                    Dim fileReader As New System.IO.StreamReader(filePath)
                    Dim content As String = fileReader.ReadToEnd()
                    fileReader.Close()
                    Dim settings As Hashtable = Master.XMLtoHashTable(content)
                    Dim symbolColor As Color = Color.FromArgb(CInt(settings("color")))
                    System.IO.File.Delete(filePath)
                    Definitions.CallSuperMDp(-1, True, CStr(settings("symbol")), CStr(2), CStr(0), Nothing)
                Else
                    Console.WriteLine("open  full qute for " & Definitions.SelectedSymbol & " @ " & Definitions.SelectedMkt)
                    Console.WriteLine("Stream server  is  : " & Definitions.StreamServer & " : " & Definitions.StreamPort)
                    ' Passes the mode through and sends the selection as one "symbol@market"
                    ' string rather than the symbol alone.
                    Definitions.CallFullQoute2(mode, True, Definitions.SelectedSymbol & "@" & Definitions.SelectedMkt)
                End If
            Catch ex As Exception
                Definitions.log.Error(ex.ToString())
            End Try
        Catch ex As Exception
        End Try
    End Sub


End Class
