' Serves as a hidden host form that raises its process priority, passes the command-line arguments
' to Master.Main2, and then takes in settings, markets and tickers through its methods. IntilizeMe
' turns a carriage-return-separated string into connection, user and time settings and starts the
' timer. LoadTickers builds lookups and a symbol table and then flags symbol loading as finished.
' SendMsgToall1 broadcasts a message and closes the form.
Imports ZalriVio

Public Class Uploader

    Private Sub Uploader_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Public Sub New()
        InitializeComponent()
        Try
            ' If raising the priority fails, the error is swallowed and construction continues.
            Dim _proc2 As Process = Process.GetCurrentProcess()
            _proc2.PriorityClass = ProcessPriorityClass.High
        Catch ex As Exception

        End Try

        Master.Main2(My.Application.CommandLineArgs.ToArray)


    End Sub


    Private Sub Uploader_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Once shown, the form is moved far off-screen and shrunk to zero size so it is not seen.
        Me.Location = New Point(1000000, 1000000)
        Me.Size = New Size(0, 0)

    End Sub


    Sub LoadMKT(mkts As List(Of Markets))
        MyMarkets = mkts.ToList
    End Sub

    Sub IntilizeMe(str As String)
        Try

            objfrmConnectionManager = New frmConnectionManager()

            Dim m__2 As String = str
            ' Fields are split on CR and then stripped of LF, so CRLF input such as "1\r\nhost"
            ' yields "host" for field 1.
            Dim m_2() = m__2.Split(Chr(13))

            lang = CInt(m_2(0))
            StreamServer = m_2(1).Replace(Chr(10), "")
            StreamPort = m_2(2).Replace(Chr(10), "")
            oldStreamPort = StreamPort
            ServerPath = m_2(3).Replace(Chr(10), "")
            UserName = m_2(4).Replace(Chr(10), "")
            Pass = m_2(5).Replace(Chr(10), "")
            usertype = m_2(6).Replace(Chr(10), "")
            PHPSK = m_2(7).Replace(Chr(10), "")
            DiffTime = CInt(m_2(8).Replace(Chr(10), ""))
            mydatapath = m_2(9).Replace(Chr(10), "")
            ' A DiffTime of 60 puts ServerTime one hour ahead of local time.
            ServerTime = Now.AddMinutes(DiffTime)
            RunTimer()
            Dim isTraing As Boolean = False
            LoadExtraSettings()
            Try
                ReadSecurityTypes()
            Catch ex As Exception

            End Try
        Catch ex As Exception
        End Try
    End Sub

    Sub SendMsgToall1(ByVal str As String)
        Master.sendMsgTOall(str)
        Try

            objfrmConnectionManager.Close()
            objfrmConnectionManager = Nothing
            objfrmConnectionManager.Close()
        Catch ex As Exception

        End Try
        Me.Close()
    End Sub
    Sub LoadTickers(tickers As List(Of Tickers))
        MyTickers = tickers.ToList
        BulidHashAtRunTime()
        Try

            ' Columns.Add throws on duplicate names, so on a repeat call the catch skips re-adding
            ' them.
            DtSymbols.Columns.Add("Tid")
            DtSymbols.Columns.Add("Symbol")
            DtSymbols.Columns.Add("Market")
        Catch ex As Exception
        End Try


        Console.WriteLine("Start Stage 2 : " & Now)

        FillConsoleSymbols()

        ' The flag is set only after the console symbols are filled.
        isLoadingSymbolDone = True


    End Sub

    Sub RunMsg(ByVal str As String)
        loadfrm(str)
    End Sub
End Class
