' Refreshes two price grids from freshly built row lists and highlights what changed between the
' old and new values. CompareAndFormat calls UseMKHTest. Under a lock, UseMKHTest swaps the
' contents of BidDT and OfferDT for those of BidDT2 and OfferDT2 while keeping the old rows, then
' compares old and new values index by index. Changed price cells get a colored background and
' bold text, and changed quantity cells turn bold. Each price cell also gets either the "MKT"
' editor or the BidAskFormatString editor from EditorCache. Grid layout and the UltraCalcManager
' stay suspended for the whole pass and are resumed with a forced recalculation in a finally
' block, while ResetCells clears the highlighting and Closeme sets isCLosed, closes Tcp1 and
' cancels the timer state objects.
Imports Dart
Imports Dart.Events
Imports Dart.Result
Imports Dart.Sockets
Imports Dart.Security
Imports System.ComponentModel
Imports System.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Sockets
Imports System.Security.Authentication
Imports System.Net.Security
Imports System.Math
Imports System.Threading
Imports MFastFastFastWCS.MFIX40
Imports MFastFastFastWCS
Imports Infragistics.Win
Imports System.Collections.Concurrent
Imports System.Windows.Forms.DataVisualization.Charting
Imports Telerik.WinControls.UI
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinCalcManager
Imports Infragistics.Win.UltraWinProgressBar
Imports System.Windows.Threading


Partial Public Class SuperMDP
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Runs one refresh and swallows any exception from it. The finally block calls
    ''' ResumeRowSynchronization on both grids after UseMKHTest, whose own finally has already made
    ''' the same calls.
    ''' </summary>
    Private Sub CompareAndFormat()
        Try
            UseMKHTest()

            Exit Sub

        Catch ex As Exception
        Finally
            ' Resume grid updates and layout
            UltraGrid1.ResumeRowSynchronization()
            UltraGrid2.ResumeRowSynchronization()

        End Try


    End Sub
    ''' <summary>
    ''' Sets the editor of the price cell (cell 0) for every current bid and offer row without
    ''' comparing values, so rows show correctly before any change has been seen. Rows are matched
    ''' to grid rows by index, so BidDT must be in the same order as UltraGrid1, and OfferDT in the
    ''' same order as UltraGrid2.
    ''' </summary>
    Public Sub CheckMKTForFirstTime()
        Dim i As Integer

        Try
            For i = 0 To BidDT.Count - 1
                ' Each row has its own Try, so a row missing from the grid or a failed editor
                ' lookup skips only that row and the loop continues.
                Try


                    ' Val turns the Bid into a Double. A Bid of exactly 99999 selects the "MKT"
                    ' editor, while a value such as 101.25 falls through to the editor for
                    ' BidAskFormatString.
                    If Val(BidDT(i).Bid) = 99999 Then
                        Dim str As String = "MKT"
                        Dim Editor As Infragistics.Win.EmbeddableEditorBase = EditorCache.GetEditor(str)
                        Me.UltraGrid1.Rows(i).Cells(0).Editor = Editor
                    Else
                        Dim str As String = BidAskFormatString

                        Dim Editor As Infragistics.Win.EmbeddableEditorBase = EditorCache.GetEditor(str)
                        Me.UltraGrid1.Rows(i).Cells(0).Editor = Editor
                    End If

                Catch ex As Exception

                End Try
            Next

        Catch ex As Exception

        End Try
        Try
            For i = 0 To OfferDT.Count - 1
                Try
                    ' The offer side uses a different market rule from the bid side: any Ask below
                    ' zero selects the "MKT" editor, and zero or above gets the formatted editor.
                    If Val(OfferDT(i).Ask) < 0 Then
                        Dim str As String = "MKT"
                        Dim Editor As Infragistics.Win.EmbeddableEditorBase = EditorCache.GetEditor(str)
                        Me.UltraGrid2.Rows(i).Cells(0).Editor = Editor
                    Else
                        Dim str As String = BidAskFormatString
                        Dim Editor As Infragistics.Win.EmbeddableEditorBase = EditorCache.GetEditor(str)
                        Me.UltraGrid2.Rows(i).Cells(0).Editor = Editor
                    End If

                Catch ex As Exception

                End Try
            Next

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' After the swap, mdDT(i) and moDT(i) hold the previous values and BidDT2(i) and OfferDT2(i)
    ''' the new values for the same level. Grid row synchronization, layout and calculation stay
    ''' suspended from before the swap until the finally block, so nothing recalculates on a
    ''' half-filled list.
    ''' </summary>
    Private Sub UseMKHTest()
        Dim mdDT As New BindingList(Of MD)
        Dim moDT As New BindingList(Of MO)

        Try
            ' Suspend grid layout, updates, and calculations
            UltraGrid1.SuspendRowSynchronization()
            UltraGrid1.SuspendLayout()
            UltraGrid2.SuspendRowSynchronization()
            UltraGrid2.SuspendLayout()
            UltraCalcManager1.SuspendCalc()
            UltraCalcManager1.SuspendNotificationProcessing()

            ' Copying the old rows, clearing the list and refilling it all happen inside one lock
            ' on the list object. This keeps the swap a single step for any other code that also
            ' locks BidDT.
            SyncLock BidDT
                For Each r In BidDT
                    mdDT.Add(r)
                Next
                BidDT.Clear()
                For Each j As MD In BidDT2
                    BidDT.Add(j)
                Next
            End SyncLock

            SyncLock OfferDT
                For Each row In OfferDT
                    moDT.Add(row)
                Next
                OfferDT.Clear()
                For Each row In OfferDT2
                    OfferDT.Add(row)
                Next
            End SyncLock

            Try
                ' The loop runs up to the smaller of the old and new row counts, so index i exists
                ' in both lists. For example, 5 old rows and 3 new ones take the ElseIf branch and
                ' compare i = 0 to 2; when the new list is longer, the extra new rows are not
                ' compared.
                If BidDT.Count >= mdDT.Count Then
                    For i As Integer = 0 To mdDT.Count - 1
                        Try
                            ' Empty snapshot entries and a grid without rows are skipped. Any
                            ' exception in the body is caught for that row alone, so the rest of
                            ' the bid side is still processed.
                            If IsNothing(mdDT(i)) Then Continue For

                            If UltraGrid1.Rows Is Nothing Then Continue For

                            ' A DBNull previous Bid is treated as 0 before comparing, so a level
                            ' that had no price counts as a rise when a positive price arrives.
                            If IsDBNull(mdDT(i).Bid) Then mdDT(i).Bid = 0

                            ' Example: old Bid 10.50 and new Bid 10.55 give old < new, so the cell
                            ' turns bold on pink (255,192,192). Old 10.55 and new 10.50 give bold
                            ' on light green. An unchanged Bid leaves the cell's appearance as it
                            ' already was until ResetCells clears it.
                            If mdDT(i).Bid < BidDT2(i).Bid Then
                                UltraGrid1.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                                UltraGrid1.Rows(i).Cells(0).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                                UltraGrid1.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                            ElseIf mdDT(i).Bid > BidDT2(i).Bid Then
                                UltraGrid1.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                                UltraGrid1.Rows(i).Cells(0).Appearance.BackColor = Color.LightGreen
                                UltraGrid1.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                            End If

                            Try
                                ' The editor is chosen from the new value in the live list, so a
                                ' level whose new Bid is 99999 shows as MKT whatever the
                                ' comparison above decided.
                                If Val(BidDT(i).Bid) = 99999 Then
                                    Dim str As String = "MKT"
                                    Dim Editor As Infragistics.Win.EmbeddableEditorBase = EditorCache.GetEditor(str)
                                    Me.UltraGrid1.Rows(i).Cells(0).Editor = Editor
                                Else
                                    Dim str As String = BidAskFormatString
                                    Dim Editor As Infragistics.Win.EmbeddableEditorBase = EditorCache.GetEditor(str)
                                    Me.UltraGrid1.Rows(i).Cells(0).Editor = Editor
                                End If
                            Catch ex As Exception
                            End Try

                            ' A change in QTY in either direction only makes cell 3 bold; quantity
                            ' changes never change the background color.
                            If mdDT(i).QTY < BidDT2(i).QTY Then
                                UltraGrid1.Rows(i).Cells(3).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                            ElseIf mdDT(i).QTY > BidDT2(i).QTY Then
                                UltraGrid1.Rows(i).Cells(3).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                ElseIf BidDT.Count < mdDT.Count Then
                    ' Here the new list is shorter, so only the first BidDT.Count levels are
                    ' compared, and levels that disappeared get no highlighting.
                    For i As Integer = 0 To BidDT.Count - 1
                        Try
                            If IsNothing(BidDT(i)) Then Continue For

                            If UltraGrid1.Rows Is Nothing Then Continue For

                            If IsDBNull(mdDT(i).Bid) Then mdDT(i).Bid = 0

                            If mdDT(i).Bid < BidDT2(i).Bid Then
                                UltraGrid1.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                                UltraGrid1.Rows(i).Cells(0).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                                UltraGrid1.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                            ElseIf mdDT(i).Bid > BidDT2(i).Bid Then
                                UltraGrid1.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                                UltraGrid1.Rows(i).Cells(0).Appearance.BackColor = Color.LightGreen
                                UltraGrid1.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                            End If

                            Try
                                If Val(BidDT(i).Bid) = 99999 Then
                                    Dim str As String = "MKT"
                                    Dim Editor As Infragistics.Win.EmbeddableEditorBase = EditorCache.GetEditor(str)
                                    Me.UltraGrid1.Rows(i).Cells(0).Editor = Editor
                                Else
                                    Dim str As String = BidAskFormatString
                                    Dim Editor As Infragistics.Win.EmbeddableEditorBase = EditorCache.GetEditor(str)
                                    Me.UltraGrid1.Rows(i).Cells(0).Editor = Editor
                                End If
                            Catch ex As Exception
                            End Try

                            If mdDT(i).QTY < BidDT2(i).QTY Then
                                UltraGrid1.Rows(i).Cells(3).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                            ElseIf mdDT(i).QTY > BidDT2(i).QTY Then
                                UltraGrid1.Rows(i).Cells(3).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                End If

                ' The offer side follows the bid logic against OfferDT2, with pink for a rising
                ' Ask and green for a falling one, and it uses the negative-Ask rule for MKT.
                If OfferDT.Count >= moDT.Count Then
                    For i = 0 To moDT.Count - 1
                        Try
                            If IsNothing(moDT(i)) Then Continue For

                            If UltraGrid2.Rows Is Nothing Then Continue For

                            If IsDBNull(moDT(i).Ask) Then moDT(i).Ask = 0

                            If moDT(i).Ask < OfferDT2(i).Ask Then
                                UltraGrid2.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                                UltraGrid2.Rows(i).Cells(0).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                                UltraGrid2.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                            ElseIf moDT(i).Ask > OfferDT2(i).Ask Then
                                UltraGrid2.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                                UltraGrid2.Rows(i).Cells(0).Appearance.BackColor = Color.LightGreen
                                UltraGrid2.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                            End If

                            Try
                                If Val(OfferDT(i).Ask) < 0 Then
                                    Dim str As String = "MKT"
                                    Dim Editor As Infragistics.Win.EmbeddableEditorBase = EditorCache.GetEditor(str)
                                    Me.UltraGrid2.Rows(i).Cells(0).Editor = Editor
                                Else
                                    Dim str As String = BidAskFormatString
                                    Dim Editor As Infragistics.Win.EmbeddableEditorBase = EditorCache.GetEditor(str)
                                    Me.UltraGrid2.Rows(i).Cells(0).Editor = Editor
                                End If
                            Catch ex As Exception
                            End Try

                            If moDT(i).QTY < OfferDT2(i).QTY Then
                                Dim EditorCompomemt As UltraProgressBar

                                If IsNothing(UltraGrid2.Rows(i).Cells(3).EditorComponent) Then
                                    EditorCompomemt = New UltraProgressBar()
                                Else
                                    EditorCompomemt = CType(UltraGrid2.Rows(i).Cells(3).EditorComponent, UltraProgressBar)
                                End If

                                UltraGrid2.Rows(i).Cells(3).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                            ElseIf moDT(i).QTY > OfferDT2(i).QTY Then
                                UltraGrid2.Rows(i).Cells(3).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                            End If
                        Catch ex As Exception
                            ' Unlike the bid loops, an exception on an offer row calls Initlize2
                            ' with the currently selected symbol and ticker id, then moves on to
                            ' the next row. Several failing rows therefore call it several times
                            ' within one pass.
                            Initlize2(Definitions.SelectedSymbol, Definitions.SelectedTickerId)
                        End Try
                    Next
                ElseIf OfferDT.Count < moDT.Count Then
                    ' OfferDT was just refilled from OfferDT2 under the lock, so this count is the
                    ' new, shorter row count.
                    For i = 0 To OfferDT2.Count - 1
                        Try
                            If IsNothing(OfferDT2(i)) Then Continue For

                            If UltraGrid2.Rows Is Nothing Then Continue For

                            If IsDBNull(moDT(i).Ask) Then moDT(i).Ask = 0

                            If moDT(i).Ask < OfferDT2(i).Ask Then
                                UltraGrid2.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                                UltraGrid2.Rows(i).Cells(0).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                                UltraGrid2.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                            ElseIf moDT(i).Ask > OfferDT2(i).Ask Then
                                UltraGrid2.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                                UltraGrid2.Rows(i).Cells(0).Appearance.BackColor = Color.LightGreen
                                UltraGrid2.Rows(i).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                            End If

                            Try
                                If Val(OfferDT(i).Ask) < 0 Then
                                    Dim str As String = "MKT"
                                    Dim Editor As Infragistics.Win.EmbeddableEditorBase = EditorCache.GetEditor(str)
                                    Me.UltraGrid2.Rows(i).Cells(0).Editor = Editor
                                Else
                                    Dim str As String = BidAskFormatString
                                    Dim Editor As Infragistics.Win.EmbeddableEditorBase = EditorCache.GetEditor(str)
                                    Me.UltraGrid2.Rows(i).Cells(0).Editor = Editor
                                End If
                            Catch ex As Exception
                            End Try

                            If moDT(i).QTY < OfferDT2(i).QTY Then
                                Dim EditorCompomemt As UltraProgressBar

                                If IsNothing(UltraGrid2.Rows(i).Cells(3).EditorComponent) Then
                                    EditorCompomemt = New UltraProgressBar()
                                Else
                                    EditorCompomemt = CType(UltraGrid2.Rows(i).Cells(3).EditorComponent, UltraProgressBar)
                                End If

                                UltraGrid2.Rows(i).Cells(3).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                            ElseIf moDT(i).QTY > OfferDT2(i).QTY Then
                                UltraGrid2.Rows(i).Cells(3).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                            End If
                        Catch ex As Exception
                            Initlize2(Definitions.SelectedSymbol, Definitions.SelectedTickerId)
                        End Try
                    Next
                End If
            Catch ex As Exception
            End Try
        Catch ex As Exception
        Finally
            ' Resume calculations
            Calculate()
            ' Calculation resumes before the grids do. With deferred calculation turned off and
            ' every formula marked dirty, ReCalc recomputes all formulas now, against the rows
            ' that were just swapped in.
            UltraCalcManager1.ResumeCalc()
            UltraCalcManager1.ResumeNotificationProcessing(True)
            UltraCalcManager1.DeferredCalculationsEnabled = False
            UltraCalcManager1.DirtyAllFormulas()

            UltraCalcManager1.ReCalc()
            ' Resume grid updates and layout
            UltraGrid1.ResumeRowSynchronization()
            ' Layout resumes only after all formatting and recalculation are done, so the grids
            ' lay out the finished state of the pass.
            UltraGrid1.ResumeLayout()
            UltraGrid2.ResumeRowSynchronization()
            UltraGrid2.ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Removes every comma from the text, so "1,234.50" becomes "1234.50". The function has no As
    ''' clause, so the result is returned as Object, and a Nothing argument throws when Replace is
    ''' called.
    ''' </summary>
    Function StripCommas(ByVal str As String)
        Dim Temp As String

        Temp = str.Replace(",", "")
        Return Temp

    End Function
    ''' <summary>
    ''' Stripes UltraGrid1 only: even row indexes (0, 2, 4, ...) get Gainsboro and odd ones get
    ''' white. The color is set on the row appearance, while change highlighting uses cell
    ''' appearance.
    ''' </summary>
    Private Sub ColorGrid()
        Dim i As Integer

        For i = 0 To UltraGrid1.Rows.Count - 1
            If i Mod 2 = 0 Then
                UltraGrid1.Rows(i).Appearance.BackColor = Color.Gainsboro
            Else
                UltraGrid1.Rows(i).Appearance.BackColor = Color.White
            End If
        Next


    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

    End Sub
    ''' <summary>
    ''' Clears the highlighting that UseMKHTest applies. The whole appearance of cell 0 is reset,
    ''' which removes both its background color and bold, while cell 3 only has bold turned off. The
    ''' method does nothing once Closeme has set isCLosed.
    ''' </summary>
    Private Sub ResetCells()
        If isCLosed Then Exit Sub


        Dim i As Integer
        If UltraGrid1.Rows IsNot Nothing Then
            For i = 0 To UltraGrid1.Rows.Count - 1

                UltraGrid1.Rows(i).Cells(0).Appearance.Reset()
                UltraGrid1.Rows(i).Cells(3).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False

            Next
        End If
        If UltraGrid2.Rows IsNot Nothing Then

            For i = 0 To UltraGrid2.Rows.Count - 1

                UltraGrid2.Rows(i).Cells(0).Appearance.Reset()
                UltraGrid2.Rows(i).Cells(3).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False

            Next
        End If

    End Sub

    ''' <summary>
    ''' Waits one second, then calls Initlize with the stored mysym and myid. The sleep blocks
    ''' whichever thread raised the error for that full second.
    ''' </summary>
    Private Sub Winsock1_Error(ByVal sender As Object, ByVal e As Object)
        System.Threading.Thread.Sleep(1000)

        Initlize(mysym, myid)
    End Sub
    ''' <summary>
    ''' Closes the Tcp1 connection and ignores any exception that Close raises.
    ''' </summary>
    Public Sub DisconnectMe()

        Try
            Me.Tcp1.Close()

        Catch ex As Exception

        End Try
    End Sub
    Public Sub Closeme()
        ' isCLosed is set first, so ResetCells stops touching the grids while shutdown runs.
        isCLosed = True
        Try
            ' Errors from Close are caught separately, so the timer cancellation below still runs
            ' when closing the socket fails.
            Try
                Me.Tcp1.Close()
            Catch ex As Exception

            End Try
            ' Each state object gets TimerCanceled, Timer1 and Timer2 are disabled, and the timer
            ' item fields are released. The same cancel flags are set once more after the
            ' references are cleared.
            StateObj.TimerCanceled = True
            StateObj2.TimerCanceled = True
            StateObj3.TimerCanceled = True
            StateObjex.TimerCanceled = True
            Me.Timer1.Enabled = False
            Me.Timer2.Enabled = False
            TimerItem = Nothing
            TimerItemex = Nothing
            TimerItem2 = Nothing
            TimerItem3 = Nothing


            StateObj.TimerCanceled = True
            StateObj2.TimerCanceled = True
            StateObj3.TimerCanceled = True
            StateObjex.TimerCanceled = True
        Catch ex As Exception

        End Try
    End Sub
    Private Sub MDP_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' Wraps Tcp1 in a TcpModel when the control loads, before any connection settings are
        ' used.
        tcpModel = New TcpModel(Tcp1)
        ' SslProtocols.None lets the operating system choose the protocol version rather than
        ' fixing one in code.
        tcpModel.Security.Protocols = SslProtocols.None 'update to force specific protocol(s) used by all clients

    End Sub

End Class
