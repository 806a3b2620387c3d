' Holds the quote-row record, the loader that fills the watchlist grid according to its kind, and
' the handlers for the grid's context menu. LoadWL starts the update subscription and data timer,
' sets up the menu and option controls, and fills the grid from one of four sources. The menu
' handlers adjust the shared WlGrid layout and the docked trades panel. The High/Low and
' Volume/Value toggles also save their state as a single digit in a text file in the working
' directory.
Option Compare Text
Imports System
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports Infragistics.Windows
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win
Imports Infragistics.Documents.Excel
Imports System.IO
Imports System.Threading
Imports ZalriVio
Imports System.Math
Imports System.DBNull
Imports ModulusFE


Namespace CYBENIX
Partial Public Class WatchList2
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Every field except TickerId is a String, so prices, volumes and percentages are kept as text
    ''' rather than numbers.
    ''' </summary>
    Public Class RowData
        Public symbol As String
        Public SymbolAlias As String
        Public desc As String
        Public pClose As String
        Public High As String
        Public Low As String
        Public Bid As String
        Public BidVol As String
        Public Offer As String
        Public OfferVol As String
        Public cPrice As String
        Public Trades As String
        Public Percent As String
        Public mVolume As String
        Public mValue As String
        Public vChange As String
        Public TickerId As Integer
        Public AvgPrice As String
        Public Shares As String
        Public avgCost As String
        Public l52 As String
        Public h52 As String
        Public open As String
        Public limitup As String
        Public limitdown As String
        Public DCH As String
        Public DCL As String
        Public IndicativeOpenPrice As String
        Public IndicativeOpenVolume As String
        Public IndicativeClosePrice As String
        Public IndicativeCloseVolume As String
        Public Extra1 As String
        Public Extra2 As String
        Public Extra3 As String
        Public Extra4 As String
        Public Extra5 As String
        Public Extra6 As String
    End Class

#Region "Logic"

    ''' <summary>
    ''' The branches are tested in order: indices, then web watchlist, then market, then a custom
    ''' list keyed by MarketName. A list flagged as both indices and market therefore loads as
    ''' indices. Any exception ends the method without a message.
    ''' </summary>
    Public Async Sub LoadWL(ByVal WlTypeDocked As Boolean)
        Try
            ' The handler is attached before the name check below, so it stays attached even when
            ' loading stops early.
            AddHandler Master.frm.PlsUpdate, AddressOf Updating
            lstSortingTime = Now
            DataManager.RunTimer()
            DisableExtraSettings()
            MarketName = Trim(MarketName)
            MKTName = MarketName
            ' A name that is empty or one character long after Trim stops loading here, after the
            ' timer has already been started.
            If MKTName.Length < 2 Then Exit Sub
            Dim comparer As New NORVARELCompare()
            If WatchlistDocked Then
                CboWl.Visible = True
            Else
                CboWl.Visible = False
            End If
            ' A market list gets the market options group disabled. Every other list enables the
            ' group and gets its markets added to the menu.
            If IsMarket Then
                GrpMktOpt.Enabled = False
            Else
                GrpMktOpt.Enabled = True
                AddMarketToMenu2()
            End If
            ' This inner Try means a failing loader still lets implementWLTemplate run afterwards.
            Try
                ' Indices lists hide both the caption and the column headers before the data set
                ' is filled.
                If IsIndicesWL Then
                    WlGrid.DisplayLayout.CaptionVisible = DefaultableBoolean.False
                    WlGrid.DisplayLayout.Bands(0).ColHeadersVisible = False
                    PopulateIndicesWatchlistDataSet()
                    Await ContinueLoadingWLAsync()
                ElseIf isWebWatchlist Then
                    PopulateWatchlistDataSet()
                    Await ContinueLoadingWLAsync()
                ElseIf IsMarket Then
                    PopulateMarketDataSet3(MarketName)
                    ' As the other loaders, the bound rows are formatted and an undocked list gets its
                    ' saved layout (or the default one).
                    FormatAfterPop()
                    ' The column settings are read (a list reopened at sign-in comes before startAll), then
                    ' Manage Columns lists the columns by their captions, which CmdOkHide and CmdOkShow look up.
                    Master.frm.startAll()
                    ChanLang(0)
                    Await ContinueLoadingWLAsync()
                    ' Only the market branch loads the docked trades control with the market name.
                    ' A failure there is ignored, so the grid stays loaded.
                    Try
                        MktRealTimes1.mymkt = MarketName
                        MktRealTimes1.LoadMe()
                    Catch ex As Exception
                    End Try
                ElseIf Master.MyCuWL.ContainsKey(MarketName) Then
                    PopulateCustomeWatchlist(MarketName)
                End If
            Catch ex As Exception
            End Try
            implementWLTemplate()
        Catch ex As Exception
        End Try
    End Sub

#End Region
#Region "UI events"

    ''' <summary>
    ''' This does the same resize as the Auto Fit handler below, but it has no Handles clause, so a
    ''' click reaches it only if it is attached as a handler.
    ''' </summary>
    Private Sub AutoAdjustColumnsWidthToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Try
            ' Widths are measured from the visible rows only, so rows scrolled out of view do not
            ' widen a column. Suspending layout avoids repainting the grid during the resize, and
            ' Refresh repaints it once at the end.
            Me.WlGrid.SuspendLayout()
            Me.WlGrid.DisplayLayout.PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows, AutoResizeColumnWidthOptions.All)
            Me.WlGrid.ResumeLayout()
            Me.WlGrid.Refresh()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ResetWatchlistLayoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetWatchlistLayoutToolStripMenuItem.Click
        RestWatchlistLayout()
    End Sub

    Private Sub AutoFitColumnsWidth2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutoFitColumnsWidth2ToolStripMenuItem.Click
        Try

            Me.WlGrid.SuspendLayout()
            Me.WlGrid.DisplayLayout.PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows, AutoResizeColumnWidthOptions.All)
            Me.WlGrid.ResumeLayout()
            Me.WlGrid.Refresh()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub DisplayOptionsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DisplayOptionsToolStripMenuItem.Click
        ' The current layout is written to file before the options form opens. Show is modeless,
        ' so this handler returns at once.
        Dim fd As New frmWLOptions()
        SaveWLLayoutOnFile()
        fd.Show()
    End Sub

    Private Sub ShowHighLowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowHighLowToolStripMenuItem.Click
        Try
            Me.SuspendLayout()
            ' OpenOrCreate creates SHL.txt if it is missing, and writing starts at the beginning
            ' of the file, so the saved digit replaces the first character.
            Using S1 As FileStream = New FileStream("SHL.txt", FileMode.OpenOrCreate)
            Dim Ssr As StreamWriter = New StreamWriter(S1)

            ' The check state decides the direction: a checked item is unchecked and hides the
            ' columns, an unchecked one is checked and shows them.
            If ShowHighLowToolStripMenuItem.Checked Then
                ShowHighLowToolStripMenuItem.Checked = False
                ' High and Low are found by position 5 and 6, not by key, so reordering the band's
                ' columns changes which columns this hides.
                WlGrid.DisplayLayout.Bands(0).Columns(5).Hidden = True
                WlGrid.DisplayLayout.Bands(0).Columns(6).Hidden = True

                ' The control width changes by 100 to match the two 50-pixel columns. For example,
                ' 600 becomes 500 when hiding, and back to 600 when showing.
                Me.Width = Me.Width - 100
                Ssr.Write(0)
                Ssr.Flush()
                Ssr.Close()


            ElseIf Not ShowHighLowToolStripMenuItem.Checked Then
                ShowHighLowToolStripMenuItem.Checked = True

                WlGrid.DisplayLayout.Bands(0).Columns(5).Hidden = False
                WlGrid.DisplayLayout.Bands(0).Columns(6).Hidden = False
                WlGrid.DisplayLayout.Bands(0).Columns(5).Width = 50
                WlGrid.DisplayLayout.Bands(0).Columns(6).Width = 50
                Me.Width = Me.Width + 100
                Ssr.Write(1)
                Ssr.Flush()
                Ssr.Close()
            End If
            End Using
            ' After a toggle, the remaining visible columns are stretched to fill the grid width.
            WlGrid.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
        Catch FF As FileNotFoundException
        Catch ex As Exception
        End Try
        ' ResumeLayout sits outside the Try, so layout resumes even after a file error.
        Me.ResumeLayout()
        Me.Refresh()
    End Sub

    Private Sub ShowVolumeValueToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ShowVolumeValueToolStripMenuItem1.Click
        Try
            ' This uses the same one-digit scheme as the High/Low toggle, saved in SVV.txt, but
            ' the columns are found by key and the control width is left unchanged.
            Using S2 As New FileStream("SVV.txt", FileMode.OpenOrCreate)
            Dim Ssr2 As New StreamWriter(S2)
            Me.SuspendLayout()
            If ShowVolumeValueToolStripMenuItem1.Checked Then
                ShowVolumeValueToolStripMenuItem1.Checked = False
                WlGrid.DisplayLayout.Bands(0).Columns("Volume").Hidden = True
                WlGrid.DisplayLayout.Bands(0).Columns("Value").Hidden = True
                Ssr2.Write(0)
                Ssr2.Flush()
                Ssr2.Close()
            ElseIf Not ShowVolumeValueToolStripMenuItem1.Checked Then
                ShowVolumeValueToolStripMenuItem1.Checked = True
                WlGrid.DisplayLayout.Bands(0).Columns("Volume").Hidden = False
                WlGrid.DisplayLayout.Bands(0).Columns("Value").Hidden = False
                Ssr2.Write(1)
                Ssr2.Flush()
                Ssr2.Close()
            End If
            End Using
            WlGrid.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
        Catch FF As FileNotFoundException
        Catch ex As Exception
        End Try
        Me.ResumeLayout()
        Me.Refresh()
    End Sub

    Private Sub SwitchBlinkingColorsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SwitchBlinkingColorsToolStripMenuItem.Click
        ' Each click only flips the flag. The menu item's check mark is not changed here.
        IsSwitchBlinkingModeON = Not IsSwitchBlinkingModeON
    End Sub

#End Region

#Region "UI templates"
    Private Sub TemplatesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles TemplatesToolStripMenuItem1.Click


    End Sub

#End Region

    Private Sub PopupToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PopupToolStripMenuItem.Click
        ' The selected ticker's ID goes through CInt along with the list's MarketName. The other
        ' two arguments are fixed.
        Start_MDP(CInt(Cticker.TickerID), "zxz", MarketName, 5)
    End Sub

    Private Sub DockedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DockedMKTTradesToolStripMenuItem.Click
        ' Four things are kept in step here: the check state, the control's visibility, the
        ' collapsed panel and IsDockedMarketTradesOpen. Collapsing Panel2 gives Panel1 the whole
        ' container.
        If DockedMKTTradesToolStripMenuItem.Checked Then
            MktRealTimes1.Visible = False
            DockedMKTTradesToolStripMenuItem.Checked = False
            SplitContainer1.Panel2Collapsed = True
            IsDockedMarketTradesOpen = False
        Else
            MktRealTimes1.Visible = True
            DockedMKTTradesToolStripMenuItem.Checked = True
            IsDockedMarketTradesOpen = True
            SplitContainer1.Panel2Collapsed = False
        End If
    End Sub

    Private Sub RemoveFromWatchlistToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveFromWatchlistToolStripMenuItem.Click
        ' Removal is delegated entirely. This handler adds no check of the list's kind.
        RemoveSymbolFromCustomWatchlist()
    End Sub
End Class
End Namespace
