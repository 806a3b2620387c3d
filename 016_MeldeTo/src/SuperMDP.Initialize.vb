' Prepares the control for a chosen ticker. Initlize stores the symbol and ticker ID, sets the
' display precision and format strings from the ticker definitions, starts the timer once, then
' calls Initlize2 and clears the per-ticker connected flag. Pressing Escape in either grid raises
' Escaping, and HideCon and ShowCon toggle UltraLabel1.
Imports System.Runtime.CompilerServices
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting
Imports Dart.Sockets
Imports Infragistics.Win.UltraWinGrid
Imports ZalriVio
Imports DBManager
Imports System.Windows.Forms.CheckState

Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Telerik.WinControls

Partial Public Class SuperMDP
    Inherits System.Windows.Forms.UserControl

    Public WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Public WithEvents UltraGrid2 As Infragistics.Win.UltraWinGrid.UltraGrid
    Public WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid

    ''' <summary>
    ''' Both grids handle Escape the same way, so the owner gets one Escaping event whichever grid
    ''' has focus.
    ''' </summary>
    Private Sub UltraGrid1_KeyDown(sender As Object, e As KeyEventArgs) Handles UltraGrid1.KeyDown
        If e.KeyCode = Keys.Escape Then
            RaiseEvent Escaping()
        End If
    End Sub
    Private Sub UltraGrid2_KeyDown(sender As Object, e As KeyEventArgs) Handles UltraGrid2.KeyDown
        If e.KeyCode = Keys.Escape Then
            RaiseEvent Escaping()
        End If
    End Sub

#Region "Timer"


#End Region


#Region "Timer"
    Sub HideCon()
        UltraLabel1.Visible = False

    End Sub
    Sub ShowCon()
        UltraLabel1.Visible = True
    End Sub
#End Region

    Private Sub UpdateTickerPrecision(ByVal Selectedsymbol As String, ByVal tickerIdx As String)
        Try
            ' The match is by TickerID only; with duplicate IDs the first wins, and with no match
            ' this is Nothing.
            MyTickerData = Definitions.MyTickers.Where(Function(x) x.TickerID = tickerIdx).FirstOrDefault

            If Not IsNothing(MyTickerData) Then
                Master.MyPrecision = MyTickerData.Prescion
                Dim p = Master.FixSummaryFormat(Master.MyPrecision)
                SummaryFormatString = p.SummaryFormatStringFormat
                BidAskFormatString = p.BidAskFormat
            Else
                ' An unknown ticker falls back to precision 16, and its bid/ask format comes from
                ' FormatSmartly rather than from FixSummaryFormat.
                Master.MyPrecision = 16
                Dim p = Master.FixSummaryFormat(Master.MyPrecision)
                SummaryFormatString = p.SummaryFormatStringFormat
                BidAskFormatString = Master.FormatSmartly(Master.MyPrecision)
            End If
        Catch ex As Exception

        End Try


    End Sub


    Public Sub Initlize(ByVal Selectedsymbol As String, ByVal tickerIdx As String)
        mySelectedSymbol = Selectedsymbol
        mySelectedTickerID = tickerIdx
        UpdateTickerPrecision(Selectedsymbol, tickerIdx)

        ' The isTimerRun guard stops repeated Initlize calls from starting a second timer.
        If Not isTimerRun Then
            isTimerRun = True
            RunTimer()
        End If

        mysymbol = Selectedsymbol
        myticker = tickerIdx
        Initlize2(Selectedsymbol, tickerIdx)
        ' This flag is reset after Initlize2, so each new selection starts as not connected.
        ConncectedForThisTicker = False
    End Sub
    Public Sub TraceMessage(message As String, <CallerMemberName> Optional memberName As String = Nothing, <CallerFilePath> Optional sourcefilePath As String = Nothing, <CallerLineNumber> Optional sourceLineNumber As Integer = 0)

    End Sub

End Class
