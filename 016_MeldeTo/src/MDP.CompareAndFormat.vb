' Refreshes two grids of bid and ask rows: the shown tables BidDT and OfferDT are refilled from
' the incoming tables BidDT2 and OfferDT2, and each row that changed is highlighted. UseMKHTest
' snapshots the shown rows into lists and swaps in the new rows under a lock. It then compares old
' and new values by row index to color price cells that moved, bold quantity cells that changed,
' and pick an editor for each price cell. Timer1_Tick later calls ResetCells to clear those marks,
' so a highlight lasts until the next tick. Option Compare Text makes string comparisons here
' case-insensitive, including the column key check.
Option Compare Text

Imports System.Collections.Concurrent
Imports System.ComponentModel
Imports System.Threading.Tasks
Imports Dart.Sockets
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win

Partial Public Class MDP
    Inherits System.Windows.Forms.UserControl

    Dim BidChtDT As DataTable = New DataTable()
    Dim OfferChtDt As DataTable = New DataTable()
    Dim FakeDT As DataTable = New DataTable()
    Dim isStream As Boolean = False


    ''' <summary>
    ''' BidDT holds the bid rows last applied, and BidDT2 holds the incoming ones. UseMKHTest reads
    ''' BidDT as the old state, then overwrites it with a copy of BidDT2, so after a pass both
    ''' tables hold the same rows.
    ''' </summary>
    Private BidDT As DataTable = New DataTable()
    Private BidDT2 As DataTable = New DataTable()
    ''' <summary>
    ''' OfferDT and OfferDT2 play the same old/incoming roles for the ask side as BidDT and BidDT2
    ''' do for bids.
    ''' </summary>
    Private OfferDT As DataTable = New DataTable()
    Private OfferDT2 As DataTable = New DataTable()
    Private MktDpthDs As DataSet = New DataSet()
    Private First_Time As Boolean = True
    Public closedFormally As Boolean = False
    ''' <summary>
    ''' All comparison work goes through UseMKHTest, so callers of CompareAndFormat get its locking
    ''' and suspend/resume behaviour.
    ''' </summary>
    Private Sub CompareAndFormat()
        UseMKHTest()
    End Sub
    Private Sub UseMKHTest()
        ' The check comes before any Suspend call, so leaving here needs no matching Resume.
        If isCLosed Then Exit Sub

        ' These lists keep the pre-refresh values after BidDT and OfferDT are overwritten, and
        ' they are later read by the same row index as BidDT2 and OfferDT2.
        Dim BidTempList As BindingList(Of MD) = New BindingList(Of MD)()

        Dim ASKTempList As BindingList(Of MO) = New BindingList(Of MO)()

        Try

            ' Both grids and the calc manager are suspended inside the Try, and the Finally block
            ' resumes them, so an exception anywhere in the pass cannot leave them suspended.
            UltraGrid1.SuspendRowSynchronization()
            UltraGrid1.SuspendLayout()

            UltraGrid2.SuspendRowSynchronization()
            UltraGrid2.SuspendLayout()

            UltraCalcManager1.SuspendCalc()
            UltraCalcManager1.SuspendNotificationProcessing()


            ' The snapshot, clear and refill happen under a lock on the BidDT object itself. Any
            ' other code that locks the same object cannot observe the table half-rebuilt.
            SyncLock BidDT
                For Each row As DataRow In BidDT.Rows

                    Dim mbd As MD = New MD()

                    ' Columns are read by position: 0 price, 1 quantity, 2 broker, 3 shares.
                    ' Reordering the table's columns changes what every comparison below means.
                    mbd.Bid = row(0)
                    mbd.QTY = row(1)
                    mbd.Broker = row(2)
                    mbd.Shares = row(3)


                    BidTempList.Add(mbd)

                Next

                ' The rows are copied through ItemArray because a DataRow belongs to one table and
                ' cannot be added to another. Each copy is a new row holding the same values.
                BidDT.Clear()
                For Each row As DataRow In BidDT2.Rows

                    BidDT.Rows.Add(row.ItemArray())
                Next
            End SyncLock


            SyncLock OfferDT
                For Each row As DataRow In OfferDT.Rows

                    Dim OFM As MO = New MO()

                    OFM.Ask = row(0)
                    OFM.QTY = row(1)
                    OFM.Broker = row(2)
                    OFM.Shares = row(3)


                    ASKTempList.Add(OFM)

                Next
                OfferDT.Clear()
                For Each row As DataRow In OfferDT2.Rows

                    OfferDT.Rows.Add(row.ItemArray())
                Next
            End SyncLock

            Try

                ' Together the two branches bound the loop by the smaller of the old and new row
                ' counts. With 5 old rows and 3 new, the ElseIf branch runs for i = 0 to 2. With 3
                ' old rows and 5 new, this branch also runs for i = 0 to 2. Rows beyond the
                ' shorter side get no highlight.
                If BidDT.Rows.Count >= BidTempList.Count Then


                    For i As Integer = 0 To BidTempList.Count - 1

                        ' Each row has its own Try, so a failure on one bid row skips only that
                        ' row and is otherwise ignored.
                        Try
                            If IsNothing(BidTempList(i)) Then

                            Else
                                ' A null old price is treated as 0, so any positive new price
                                ' compares as a rise.
                                If IsDBNull(BidTempList(i).Bid) Then
                                    BidTempList(i).Bid = 0
                                End If


                                ' Both sides are numbers after Val, with commas removed first:
                                ' "1,250.75" becomes 1250.75, while a text that does not start
                                ' with a digit becomes 0. If the old value is lower than the new
                                ' one, the cell is shaded pink; if it is higher, light green; if
                                ' they are equal, the cell is left as ResetCells set it.
                                If BidTempList(i).Bid < Val(BidDT2.Rows(i)(0).ToString.Replace(",", "")) Then


                                    UltraGrid1.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                                    UltraGrid1.Rows(i).Cells(0).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                                    UltraGrid1.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                                ElseIf BidTempList(i).Bid > Val(BidDT2.Rows(i)(0).ToString.Replace(",", "")) Then


                                    UltraGrid1.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                                    UltraGrid1.Rows(i).Cells(0).Appearance.BackColor = Color.LightGreen
                                    UltraGrid1.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                                End If

                                ' The editor choice has its own Try, so a failed editor lookup
                                ' still lets the quantity check below run for this row.
                                Try

                                    ' The new price is read from BidDT, which now holds the copied
                                    ' rows. A value equal to 99999 gets the editor cached under
                                    ' "MKT", and any other value gets the one cached under the
                                    ' BidAskFormatString key.
                                    If Val(BidDT.Rows(i)(0).ToString.Replace(",", "")) = 99999 Then
                                        Dim EditorName As String = "MKT"
                                        Dim c As EmbeddableEditorBase = Me.EditorCache.GetEditor(EditorName)
                                        UltraGrid1.Rows(i).Cells(0).Editor = c

                                    Else

                                        Dim EditorName As String = BidAskFormatString

                                        Dim c As EmbeddableEditorBase = Me.EditorCache.GetEditor(EditorName)
                                        UltraGrid1.Rows(i).Cells(0).Editor = c

                                    End If

                                Catch ex As Exception

                                End Try

                                ' A quantity change in either direction only bolds cell 3. Unlike
                                ' prices, it gets no color.
                                If BidTempList(i).QTY < Val(BidDT2.Rows(i)(1).ToString.Replace(",", "")) Then

                                    UltraGrid1.Rows(i).Cells(3).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                                ElseIf BidTempList(i).QTY > Val(BidDT2.Rows(i)(1).ToString.Replace(",", "")) Then

                                    UltraGrid1.Rows(i).Cells(3).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                                End If

                            End If
                        Catch ex As Exception
                        End Try

                    Next

                ElseIf (BidDT.Rows.Count < BidTempList.Count) Then


                    ' This branch runs when the new table has fewer rows than the old snapshot, so
                    ' the loop is bounded by the new count.
                    For i As Integer = 0 To BidDT.Rows.Count - 1

                        Try

                            If IsNothing(BidDT.Rows(i)(0)) Then
                            Else
                                If IsDBNull(BidDT.Rows(i)(0)) Then
                                    BidTempList(i).Bid = 0
                                End If

                                If BidTempList(i).Bid < Val(BidDT2.Rows(i)(0).ToString.Replace(",", "")) Then

                                    UltraGrid1.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                                    UltraGrid1.Rows(i).Cells(0).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                                    UltraGrid1.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                                ElseIf BidTempList(i).Bid > Val(BidDT2.Rows(i)(0).ToString.Replace(",", "")) Then

                                    UltraGrid1.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                                    UltraGrid1.Rows(i).Cells(0).Appearance.BackColor = Color.LightGreen
                                    UltraGrid1.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                                End If

                                Try

                                    If Val(BidDT.Rows(i)(0).ToString.Replace(",", "")) = 99999 Then
                                        Dim EditorName As String = "MKT"
                                        Dim c As EmbeddableEditorBase = Me.EditorCache.GetEditor(EditorName)
                                        UltraGrid1.Rows(i).Cells(0).Editor = c

                                    Else

                                        Dim EditorName As String = BidAskFormatString

                                        Dim c As EmbeddableEditorBase = Me.EditorCache.GetEditor(EditorName)
                                        UltraGrid1.Rows(i).Cells(0).Editor = c

                                    End If

                                Catch ex As Exception

                                End Try

                                If BidTempList(i).QTY < Val(BidDT2.Rows(i)(1).ToString.Replace(",", "")) Then

                                    UltraGrid1.Rows(i).Cells(3).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                                ElseIf BidTempList(i).QTY > Val(BidDT2.Rows(i)(1).ToString.Replace(",", "")) Then

                                    UltraGrid1.Rows(i).Cells(3).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                                End If

                            End If
                        Catch ex As Exception

                        End Try

                    Next

                End If

                ' The ask side repeats the bid logic on UltraGrid2 with the same row-count
                ' bounding. Two rules differ: a negative new price, not 99999, selects the "MKT"
                ' editor, and a failure on a row calls Initlize2.
                If OfferDT.Rows.Count >= ASKTempList.Count Then

                    For i = 0 To ASKTempList.Count - 1

                        Try
                            If IsNothing(ASKTempList(i)) Then
                            Else
                                If IsDBNull(ASKTempList(i).Ask) Then
                                    ASKTempList(i).Ask = 0
                                End If

                                ' As on the bid side, an old ask lower than the new one shades
                                ' pink and a higher one light green, after comma stripping and
                                ' Val.
                                If ASKTempList(i).Ask < Val(OfferDT2.Rows(i)(0).ToString.Replace(",", "")) Then

                                    UltraGrid2.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                                    UltraGrid2.Rows(i).Cells(0).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                                    UltraGrid2.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                                ElseIf ASKTempList(i).Ask > Val(OfferDT2.Rows(i)(0).ToString.Replace(",", "")) Then

                                    UltraGrid2.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                                    UltraGrid2.Rows(i).Cells(0).Appearance.BackColor = Color.LightGreen
                                    UltraGrid2.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                                End If

                                Try

                                    ' On the ask side the "MKT" editor is chosen for any new price
                                    ' below zero. For example, -1 gets "MKT" and 0 gets the
                                    ' numeric format editor.
                                    If Val(OfferDT.Rows(i)(0).ToString.Replace(",", "")) < 0 Then
                                        Dim EditorName As String = "MKT"
                                        Dim c As EmbeddableEditorBase = Me.EditorCache.GetEditor(EditorName)
                                        UltraGrid2.Rows(i).Cells(0).Editor = c

                                    Else

                                        Dim EditorName As String = BidAskFormatString

                                        Dim c As EmbeddableEditorBase = Me.EditorCache.GetEditor(EditorName)
                                        UltraGrid2.Rows(i).Cells(0).Editor = c

                                    End If

                                Catch ex As Exception

                                End Try

                                If ASKTempList(i).QTY < Val(OfferDT2.Rows(i)(1).ToString.Replace(",", "")) Then

                                    If IsNothing(UltraGrid2.Rows(i).Cells(3).EditorComponent) Then
                                        Dim pbr As New UltraWinProgressBar.UltraProgressBar


                                    Else
                                        Dim Pbr As UltraWinProgressBar.UltraProgressBar = CType(UltraGrid2.Rows(i).Cells(3).EditorComponent, UltraWinProgressBar.UltraProgressBar)


                                    End If

                                    UltraGrid2.Rows(i).Cells(3).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                                ElseIf ASKTempList(i).QTY > Val(OfferDT2.Rows(i)(1).ToString.Replace(",", "")) Then

                                    UltraGrid2.Rows(i).Cells(3).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                                End If
                            End If
                        Catch ex As Exception
                            ' An exception on an ask row calls Initlize2 with the currently
                            ' selected symbol and ticker id, and the loop then moves on to the
                            ' next row.
                            Initlize2(Definitions.SelectedSymbol, Definitions.SelectedTickerId)
                        End Try

                    Next

                ElseIf (OfferDT.Rows.Count < ASKTempList.Count) Then


                    ' This loop runs to OfferDT2's row count, which is the count just copied into
                    ' OfferDT under the lock.
                    For i = 0 To OfferDT2.Rows.Count - 1

                        Try

                            If IsNothing(OfferDT2.Rows(i)) Then
                            Else
                                If IsDBNull(OfferDT2.Rows(i)(0)) Then
                                    ASKTempList(i).Ask = 0
                                End If

                                If ASKTempList(i).Ask < Val(OfferDT2.Rows(i)(0).ToString.Replace(",", "")) Then

                                    UltraGrid2.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                                    UltraGrid2.Rows(i).Cells(0).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                                    UltraGrid2.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                                ElseIf ASKTempList(i).Ask > Val(OfferDT2.Rows(i)(0).ToString.Replace(",", "")) Then

                                    UltraGrid2.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                                    UltraGrid2.Rows(i).Cells(0).Appearance.BackColor = Color.LightGreen
                                    UltraGrid2.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                                End If

                                Try

                                    If Val(OfferDT.Rows(i)(0).ToString.Replace(",", "")) < 0 Then
                                        Dim EditorName As String = "MKT"
                                        Dim c As EmbeddableEditorBase = Me.EditorCache.GetEditor(EditorName)
                                        UltraGrid2.Rows(i).Cells(0).Editor = c

                                    Else

                                        Dim EditorName As String = BidAskFormatString

                                        Dim c As EmbeddableEditorBase = Me.EditorCache.GetEditor(EditorName)
                                        UltraGrid2.Rows(i).Cells(0).Editor = c

                                    End If

                                Catch ex As Exception

                                End Try

                                If ASKTempList(i).QTY < Val(OfferDT2.Rows(i)(1).ToString.Replace(",", "")) Then

                                    If IsNothing(UltraGrid2.Rows(i).Cells(3).EditorComponent) Then
                                        Dim pbr As New UltraWinProgressBar.UltraProgressBar


                                    Else
                                        Dim Pbr As UltraWinProgressBar.UltraProgressBar = CType(UltraGrid2.Rows(i).Cells(3).EditorComponent, UltraWinProgressBar.UltraProgressBar)


                                    End If

                                    UltraGrid2.Rows(i).Cells(3).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                                ElseIf ASKTempList(i).QTY > Val(OfferDT2.Rows(i)(1).ToString.Replace(",", "")) Then

                                    UltraGrid2.Rows(i).Cells(3).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                                End If
                            End If


                        Catch ex As Exception
                            ' Failures here trigger the same Initlize2 call as in the other ask
                            ' branch.
                            Initlize2(Definitions.SelectedSymbol, Definitions.SelectedTickerId)
                        End Try

                    Next


                End If


            Catch ex As Exception

            End Try


        Catch ex As Exception

        Finally

            ' Calculate runs before the calc manager resumes, so its work happens while
            ' notifications are still held back.
            Calculate()

            UltraCalcManager1.ResumeCalc()



            UltraCalcManager1.ResumeNotificationProcessing(True)
            ' With deferred calculation turned off, DirtyAllFormulas followed by ReCalc makes
            ' every formula recompute at once, before the grids resume layout and repaint.
            UltraCalcManager1.DeferredCalculationsEnabled = False

            UltraCalcManager1.DirtyAllFormulas()
            UltraCalcManager1.ReCalc()
            UltraGrid1.ResumeRowSynchronization()
            UltraGrid1.ResumeLayout()

            UltraGrid2.ResumeRowSynchronization()
            UltraGrid2.ResumeLayout()

        End Try
    End Sub
    ''' <summary>
    ''' The result is the input with every comma removed, e.g. "12,345.6" gives "12345.6". No As
    ''' clause is given, so the return type is Object, and a Nothing argument throws when Replace is
    ''' called.
    ''' </summary>
    Public Function StripCommas(ByVal str As String)

        Return (str.Replace(",", ""))

    End Function
    ''' <summary>
    ''' Once this flag is set, UseMKHTest returns immediately on every later call.
    ''' </summary>
    Public isCLosed As Boolean = False
    ''' <summary>
    ''' Only UltraGrid1 is striped: even-indexed rows are Gainsboro and odd ones white, so row 0 is
    ''' grey, row 1 white, row 2 grey.
    ''' </summary>
    Private Sub ColorGrid()


        Dim i As Integer

        For i = 0 To UltraGrid1.Rows.Count - 1
            If (i Mod 2 = 0) Then
                UltraGrid1.Rows(i).Appearance.BackColor = Color.Gainsboro
            Else
                UltraGrid1.Rows(i).Appearance.BackColor = Color.White 'odd
            End If
        Next

    End Sub
    Dim tickis As Short = 0
    Dim ImConnected As Boolean = False

    ''' <summary>
    ''' Tasks started through ConnectTasks run one at a time on the exclusive scheduler.
    ''' ConnectTasks1 has its own pair, so its tasks are serialized separately from ConnectTasks and
    ''' can overlap with them.
    ''' </summary>
    Dim pairForForConnect As New ConcurrentExclusiveSchedulerPair()
    Dim ConnectTasks As New TaskFactory(pairForForConnect.ExclusiveScheduler)
    Dim pairForForConnect1 As New ConcurrentExclusiveSchedulerPair()
    Dim ConnectTasks1 As New TaskFactory(pairForForConnect1.ExclusiveScheduler)
    Public DontTryToConnect As Boolean = False


    ''' <summary>
    ''' This is a composite format with a {0} placeholder. It shows thousands separators and two to
    ''' five decimals: 1234.5 renders as "1,234.50".
    ''' </summary>
    Dim SummaryFormatString As String = "{0:#,##0.00###}"
    ''' <summary>
    ''' This value is both a numeric format (thousands separators, two to six decimals: 0.1234567
    ''' gives "0.123457") and the key used to look up the price editor in EditorCache. Changing it
    ''' changes which cached editor is fetched.
    ''' </summary>
    Dim BidAskFormatString As String = "#,##0.00####"
    Dim incall As Boolean = False
    Dim counnt As Integer = 0
    Dim Volume1 As Double = 0
    Dim StartingWithRow1 As Boolean = False
    Dim Volume2 As Double = 0
    Dim StartingWith1stRow2 As Boolean = False
    Dim GMouseDown1 As Boolean = False
    Dim GMouseDown2 As Boolean = False
    Dim CalcVolume As Double = 0
    Dim CalcAvgPrice As Double = 0
    Dim CalcCount As Integer = 0
    Dim working As Boolean = False
    ''' <summary>
    ''' Each tick clears the highlights left by the last comparison pass, so a changed cell stays
    ''' marked for at most one timer interval. The counter is written to the console before and
    ''' after the reset so each call can be paired with its completion.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try

            counnt += 1
            Console.WriteLine("Called - " & counnt)


            ResetCells()
            Console.WriteLine("Done - " & counnt)
        Catch ex As Exception
        End Try


    End Sub
    ''' <summary>
    ''' Each grid is reset in its own Try, so a failure on the ask grid does not stop the bid grid
    ''' from being cleared. Cell 0's back color goes to white, and cells 0, 1 and 3 lose bold, which
    ''' undoes everything UseMKHTest sets. Calculate runs once both grids are reset.
    ''' </summary>
    Private Sub ResetCells()
        Dim i As Integer
        Try


            For i = 0 To UltraGrid2.Rows.Count - 1
                UltraGrid2.Rows(i).Cells(0).Appearance.BackColor = Color.White
                UltraGrid2.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False
                UltraGrid2.Rows(i).Cells(1).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False
                UltraGrid2.Rows(i).Cells(3).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False
            Next
        Catch ex As Exception
        End Try
        Try

            For i = 0 To UltraGrid1.Rows.Count - 1
                UltraGrid1.Rows(i).Cells(0).Appearance.BackColor = Color.White
                UltraGrid1.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False
                UltraGrid1.Rows(i).Cells(1).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False
                UltraGrid1.Rows(i).Cells(3).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False

            Next

        Catch ex As Exception
        End Try
        Calculate()

    End Sub
    Public Sub DisconnectMe()

        Try

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' tcpModel is created in the Load handler, not in the constructor, so it does not exist until
    ''' the control has loaded.
    ''' </summary>
    Private Sub MDP_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        tcpModel = New TcpModel(Tcp1)  ' Create a new tcpModel object for communications 

        tcpModel.Security.Protocols = 0 ' No security needed for local subnets

    End Sub



    Private quDis2 As Queue(Of Tcp) = New Queue(Of Tcp)
    Private StateObj As StateObjClass = New StateObjClass()

    Private isWorkingInConnectCheck As Boolean = False

    ''' <summary>
    ''' RunTimer is called after InitializeComponent, so the designer-created controls already exist
    ''' when it runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        RunTimer()
    End Sub

    ''' <summary>
    ''' This applies the same editor rule as the bid comparison pass to any update of a cell whose
    ''' column key is "Bid": a value of 99999 gets the "MKT" editor, and anything else gets the
    ''' format editor. Because of Option Compare Text, a key spelled "bid" also matches.
    ''' </summary>
    Private Sub UltraGrid1_AfterCellUpdate(sender As Object, e As CellEventArgs) Handles UltraGrid1.AfterCellUpdate
        Try

            If e.Cell.Column.Key = "Bid" Then

                ' Val converts the cell value as a string and reads its leading number. A value it
                ' cannot parse becomes 0 and so gets the format editor.
                If Val(e.Cell.Value) = 99999 Then
                    Dim EditorName As String = "MKT"
                    Dim c As EmbeddableEditorBase = Me.EditorCache.GetEditor(EditorName)
                    e.Cell.Editor = c

                Else
                    Dim EditorName As String = BidAskFormatString

                    Dim c As EmbeddableEditorBase = Me.EditorCache.GetEditor(EditorName)
                    e.Cell.Editor = c


                End If
            End If


        Catch ex As Exception

        End Try
    End Sub

End Class
