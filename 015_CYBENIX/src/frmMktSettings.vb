' A market picker form lists markets in a grid with a flag image and an Enabled checkbox. On Apply
' it saves the grid, filters the full market, ticker and symbol files down to the checked market
' IDs, writes the filtered files and calls frm.ReloadAll. While that runs, a WPF progress ring
' window runs on its own STA thread with its own dispatcher. showanmi blocks until that window is
' shown, and hideAnmi closes it through that dispatcher. Option Compare Text makes the string
' comparisons in addmarket case-insensitive.
Option Compare Text
Imports ZalriVio
Imports System.Windows.Forms
Imports System.Windows.Forms.Integration
Imports System.Threading
Imports System.Windows.Threading
Imports System.IO

Namespace CYBENIX
Public Class frmMktSettings

    ''' <summary>
    ''' Filled only on a first load from allmkts.cybenix; CreateData rereads the files instead of
    ''' using this list.
    ''' </summary>
    Public MyMarkets As New List(Of Markets)
    ''' <summary>
    ''' Replaced on the worker thread by ThreadStartingPoint, so hideAnmi closes whichever instance
    ''' the field holds at that moment.
    ''' </summary>
    Private test As New WindowsProgressRingSample.MainWindow
    ''' <summary>
    ''' Signalled once the ring window is shown, so showanmi cannot return before test holds the new
    ''' window.
    ''' </summary>
    Private testReady As New ManualResetEvent(False)
    Private Sub frmMktSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With no saved grid, every market from allmkts.cybenix is listed unchecked. Otherwise the
        ' grid rows saved by Apply are restored as they were.
        If Not System.IO.File.Exists(SetFolder & DataPath & "mktsettings.cybenix") Then
            MyMarkets = Serializer.DeserializeMarkets(SetFolder & DataPath & "allmkts.cybenix")
            For Each obj As Markets In MyMarkets
                Dim mname$ = Trim(obj.MarketSymbol)
                ' Spaces are stripped so a symbol such as " A B " maps to img\AB.png.
                mname = mname.Replace(" ", "")
                addmarket(obj.MarketID, Application.StartupPath & "\img\" & mname & ".png", obj.MarketName, False)
            Next
        Else
            UltraDataSource1.LoadFromBinary(SetFolder & DataPath & "mktsettings.cybenix")
        End If
    End Sub

    Private Sub frmMktSettings_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        iGrid.DisplayLayout.Bands(0).Columns("MarketName").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
    End Sub

    Public Sub addmarket(mktid As Integer, mktimagePath As String, mktName As String, Optional Shown As Boolean = False)
        ' Names shorter than two characters, blank ones included, never get a row.
        If mktName = "" Or mktName = " " Then Exit Sub
        If Len(mktName) < 2 Then Exit Sub
        Try
            ' The row is added before the image loads. A missing image file leaves a row holding
            ' ID, Enabled and name, with no flag.
            Dim utr As Infragistics.Win.UltraWinDataSource.UltraDataRow = UltraDataSource1.Rows.Add()
            ' Column order is ID, Enabled, image, name; CreateData reads the ID from cell 0 and
            ' the checkbox by the name Enabled.
            utr(0) = mktid
            utr(1) = Shown
            utr(3) = mktName
            utr(2) = Image.FromFile(mktimagePath)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub hideAnmi()
        CloseWindowSafe(test)
    End Sub
    Public Sub showanmi()
        Dim thread As New System.Threading.Thread(New ThreadStart(AddressOf ThreadStartingPoint))
        ' WPF windows need an STA thread.
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True
        ' Reset before Start so a signal left from an earlier call cannot let WaitOne pass early.
        testReady.Reset()
        thread.Start()
        testReady.WaitOne()
    End Sub
    Private Sub ThreadStartingPoint()
        Try
            ' Create the dialog and show it
            test = New WindowsProgressRingSample.MainWindow
            ElementHost.EnableModelessKeyboardInterop(test)
            test.Topmost = True
            ' Closing the window shuts down this thread's dispatcher, so Dispatcher.Run returns
            ' and the background thread ends.
            AddHandler test.Closed, Sub(s, ev) Dispatcher.CurrentDispatcher.BeginInvokeShutdown(DispatcherPriority.Background)
            test.Show()
            testReady.Set()
            ' Let the window process all its messages, preventing the thread to be terminated when executing an exit-statement
            Dispatcher.Run()
        Catch exThread As Threading.ThreadAbortException
            test.Close()
            ' This catch only prevents the ThreadAbort exception from being written to your
            ' global error log as an unhandled exception. The thread is terminated automatically
            ' because there is no more code to execute after this catch.
        End Try
    End Sub
    Private Sub CloseWindowSafe(w As WindowsProgressRingSample.MainWindow)
        ' True only on the ring thread; otherwise Invoke runs Close there and waits for it.
        If w.Dispatcher.CheckAccess Then
            w.Close()
        Else
            w.Dispatcher.Invoke(DispatcherPriority.Normal, New ThreadStart(AddressOf w.Close))
        End If
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            showanmi()
            ' Gives the form a chance to repaint before the blocking file work.
            Application.DoEvents()
            ' Saved first, so the next Load restores exactly these checked rows.
            UltraDataSource1.SaveAsBinary(SetFolder & DataPath & "mktsettings.cybenix")
            CreateData()
            frm.ReloadAll()
            hideAnmi()
        Catch ex As Exception
            hideAnmi()
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Public Sub CreateData()
        Try
            Dim mkts As New List(Of Markets)
            Dim newmkts As New List(Of Markets)
            Dim Tickers As New List(Of Tickers)
            Dim symbols As New List(Of DtSymbols)
            Dim newtickers As New List(Of Tickers)
            Dim newsymbols As New List(Of DtSymbols)
            mkts = Serializer.DeserializeMarkets(SetFolder & DataPath & "allmkts.cybenix")
            Tickers = Serializer.DeserializeTickers(SetFolder & DataPath & "AllTickers.Cybenix")
            symbols = Serializer.DeserializeSymbols(SetFolder & DataPath & "allSymbols.Cybenix")
            ' Each checked row's ID filters all three lists: with rows for IDs 3 (checked) and 5
            ' (unchecked), only items whose MarketID is 3 are written.
            For z As Integer = 0 To iGrid.Rows.Count - 1
                If iGrid.Rows(z).Cells("Enabled").Value = True Then

                    Dim result = From items In mkts _
   Where items.MarketID = CInt(iGrid.Rows(z).Cells(0).Value) _
   Select items
                    For Each obj As Markets In result
                        newmkts.Add(obj)

                    Next

                    Dim newResult = From items In Tickers _
   Where items.MarketID = CInt(iGrid.Rows(z).Cells(0).Value) _
   Select items
                    For Each obj As Tickers In newResult
                        newtickers.Add(obj)
                    Next
                    Dim newResult2 = From items In symbols _
   Where items.MarketID = CInt(iGrid.Rows(z).Cells(0).Value) _
   Select items
                    For Each obj As DtSymbols In newResult2
                        newsymbols.Add(obj)
                    Next
                End If
            Next
            ' The output files are written only after all three lists are built, so a failure
            ' while reading or filtering writes none of them.
            Serializer.SerializeTickers(SetFolder & DataPath & "Tickers.Cybenix", newtickers)
            Serializer.SerializeSymbols(SetFolder & DataPath & "Symbols.Cybenix", newsymbols)
            Serializer.SerializeMarkets(SetFolder & DataPath & "mkts.cybenix", newmkts)
        Catch ex As Exception
            ' Rethrown so Button1_Click closes the ring and shows the message.
            Throw

        End Try

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub


    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            Dim ra As Integer
            For ra = 0 To iGrid.Rows.Count - 1
                ' Only checks every box; nothing is saved until Apply, and any error here is
                ' ignored.
                iGrid.Rows(ra).Cells("Enabled").Value = True
            Next
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
