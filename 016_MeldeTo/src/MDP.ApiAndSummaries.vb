' Polls the server for the current ticker's market depth on a worker thread, rewrites the CSV
' reply as a MarketDepthMessage XML string and hands it to DoProcessinThread. Timer2 drives the
' polling. The shared working flag is set by the tick and cleared by getMDPFromAPI on its early
' exits and after processing, so at most one fetch started by Timer2 runs at a time. Calculate
' turns column 3 of the bid grid (UltraGrid1) and the offer grid (UltraGrid2) into progress bars
' on one common scale. The InitializeLayout handlers add a hidden Total column (price times
' quantity), which the summary builders use for a weighted average price. Option Compare Text
' makes string comparisons such as the "--" test case-insensitive.
Option Compare Text
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

' Members of MDP that only 015's copy held (015_CYBENIX/src/MDP.vb).
Partial Public Class MDP
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Worker-thread body started by Timer2_Tick. It returns without fetching when the control is
    ''' hidden, when streaming, or when there is no usable ticker id, and resets working on each of
    ''' those paths so the next tick can start again.
    ''' </summary>
    Public Sub getMDPFromAPI()
        If Not Me.Visible Then
            working = False
            Exit Sub
        End If
        If isStream Then
            working = False
            Exit Sub
        End If
        ' Val returns 0 for an empty or non-numeric id, so those values stop here as well.
        If Val(tickerId) <= 0 Then
            working = False
            Exit Sub
        End If
        ' The method runs off the UI thread, so the label colour is changed through BeginInvoke
        ' rather than set directly.
        UltraLabel1.BeginInvoke(New Action(Sub() UltraLabel1.Appearance.BackColor = Color.Orange))
        Dim url As String = Definitions.ServerPath & "/api/marketdepthapi.php?tickerId=" & tickerId & "&type=csv&byOrder=" & GrpByOpt
        Dim response As String = Definitions.GetSKPage(url, False, "", 0, "", "", "", 10000)
        ' A "-2" reply ends the poll without building a message, so the grids keep their last
        ' contents.
        If response = "-2" Then
            working = False
            Exit Sub
        End If
        Try
            Dim strMsg As String
            If GrpByOpt = 0 Then
                strMsg = "<MarketDepthMessage Type=""MBO"" Symbol=""" & DepthSymbol & """ Market=""" & vbCrLf
                strMsg &= "<Buy>" & vbCrLf
                Dim lines() As String = response.Split(ControlChars.Cr)
                If lines.Length > 2 Then
                    Dim lineIndex As Integer
                    Dim sellStarted As Boolean = False
                    For lineIndex = 2 To lines.Length - 2
                        Dim fields() As String = lines(lineIndex).Split(","c)
                        ' Rows are buys until the first one whose first field contains "sell".
                        ' That row closes Buy and opens Sell, so the reply must list all buys
                        ' before any sell.
                        If InStr(fields(0).ToLower(), "sell") > 0 And Not sellStarted Then
                            strMsg &= "</Buy>" & vbCrLf
                            strMsg &= "<Sell>" & vbCrLf
                            sellStarted = True
                        End If
                        strMsg = strMsg & "<DepthData col1=""" & fields(1) & """ col2=""" & fields(2) & """ col3=""" & fields(3) & """/>" & vbCrLf
                    Next
                    ' With no sell row, an empty Sell element is still opened so that the closing
                    ' tags below pair up.
                    If Not sellStarted Then strMsg &= "</Buy>" & vbCrLf & "<Sell>" & vbCrLf
                End If
                strMsg &= "</Sell>" & vbCrLf
                strMsg &= "</MarketDepthMessage>"
                ProcessMessage(strMsg)
            Else
                ' The by-price form (GrpByOpt not 0) builds the same envelope with Type MBP, and
                ' writes col3 empty instead of copying the third field.
                strMsg = "<MarketDepthMessage Type=""MBP"" Symbol=""" & DepthSymbol & """ Market=""" & vbCrLf
                strMsg &= "<Buy>" & vbCrLf
                Dim lines() As String = response.Split(ControlChars.Cr)
                If lines.Length > 2 Then
                    Dim lineIndex As Integer
                    Dim sellStarted As Boolean = False
                    For lineIndex = 2 To lines.Length - 2
                        Dim fields() As String = lines(lineIndex).Split(","c)
                        If InStr(fields(0).ToLower(), "sell") > 0 And Not sellStarted Then
                            strMsg &= "</Buy>" & vbCrLf
                            strMsg &= "<Sell>" & vbCrLf
                            sellStarted = True
                        End If
                        strMsg = strMsg & "<DepthData col1=""" & fields(1) & """ col2=""" & fields(2) & """ col3=""" & """/>" & vbCrLf
                    Next
                    If Not sellStarted Then strMsg &= "</Buy>" & vbCrLf & "<Sell>" & vbCrLf
                End If
                strMsg &= "</Sell>" & vbCrLf
                strMsg &= "</MarketDepthMessage>"
                ProcessMessage(strMsg)
                working = False
            End If
        Catch ex As Exception
            working = False
        End Try
        working = False
    End Sub

    ''' <summary>
    ''' Any exception from DoProcessinThread is swallowed here, so a bad message cannot end the
    ''' worker thread.
    ''' </summary>
    Private Sub ProcessMessage(ByVal strProcess As String)
        Try
            DoProcessinThread(strProcess)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Finds the largest quantity (column 1, commas stripped) over BidDT and OfferDT and uses it as
    ''' the Maximum of every row's column 3 bar in both grids. Example: bids 1,200 and 500 and an
    ''' offer of 900 give a maximum of 1200. The offer bar for 900 then reads 900 of 1200, and the
    ''' bid row for 500 gets 1200 - 500 = 700 in column 3.
    ''' </summary>
    Private Sub Calculate()
        Dim average As Double = 0
        Dim sum As Double = 0
        Dim n As Integer
        Dim maxBid As Double = 0
        Dim maxOffer As Double = 0
        Try
            If BidDT.Rows.Count = 0 Then
                ' The empty flags record whether each side had no rows on this pass.
                EmptyBidFlag = True
            Else
                EmptyBidFlag = False
                For n = 0 To BidDT.Rows.Count - 1
                    maxBid = Math.Max(maxBid, Val(BidDT.Rows(n)(1).ToString().Replace(",", "")))
                Next
                average /= BidDT.Rows.Count
            End If
            average = 0
            sum = 0
            If OfferDT.Rows.Count = 0 Then
                EmptyOfferFlag = True
            Else
                EmptyOfferFlag = False
                For n = 0 To OfferDT.Rows.Count - 1
                    ' Offer rows whose column 2 is "--" are left out of the maximum.
                    If OfferDT.Rows(n)(2) = "--" Then Continue For
                    maxOffer = Math.Max(maxOffer, Val(OfferDT.Rows(n)(1).ToString().Replace(",", "")))
                Next
                average /= OfferDT.Rows.Count
            End If
        Catch ex As Exception
        End Try
        ' One scale for both sides keeps bid and offer bars comparable; if both tables are empty
        ' it stays 0.
        maxBid = Math.Max(maxBid, maxOffer)
        Try
            Dim u As Integer
            Dim offerBar As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
            For u = 0 To UltraGrid2.Rows.Count - 1
                Try
                    ' A bar already attached to the cell is reused and restyled, and a new one is
                    ' created only on a cell's first pass.
                    If IsNothing(UltraGrid2.Rows(u).Cells(3).EditorComponent) Then
                        offerBar = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
                    Else
                        offerBar = CType(UltraGrid2.Rows(u).Cells(3).EditorComponent, Infragistics.Win.UltraWinProgressBar.UltraProgressBar)
                    End If
                    offerBar.FillAppearance.BackColor = Color.FromArgb(255, 253, 181, 188)
                    offerBar.FillAppearance.ForeColor = Color.Black
                    offerBar.FillAppearance.ThemedElementAlpha = CType(3, Alpha)
                    offerBar.UseOsThemes = DefaultableBoolean.False
                    offerBar.UseAppStyling = False
                    offerBar.Maximum = CInt(maxBid)
                    If GrpByOpt = 0 Then
                        ' In by-order mode the bar text also shows column 2 in brackets, e.g.
                        ' "1,200 (3)".
                        offerBar.Text = UltraGrid2.Rows(u).Cells(1).Text & " (" & UltraGrid2.Rows(u).Cells(2).Text & ")"
                    Else
                        offerBar.Text = UltraGrid2.Rows(u).Cells(1).Text
                    End If
                    offerBar.Step = 1
                    ' Column 3 holds the numeric quantity, while the bar's Value is the same
                    ' number rounded by CInt.
                    UltraGrid2.Rows(u).Cells(3).Value = Val(UltraGrid2.Rows(u).Cells(1).Value.Replace(",", ""))
                    offerBar.Value = CInt(Val(UltraGrid2.Rows(u).Cells(1).Value.Replace(",", "")))
                    UltraGrid2.Rows(u).Cells(3).EditorComponent = offerBar
                    offerBar.PerformLayout()
                Catch ex As Exception
                End Try
            Next
            For rowNo As Integer = 0 To UltraGrid1.Rows.Count - 1
                Try
                    Dim bidBar As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
                    If IsNothing(UltraGrid1.Rows(rowNo).Cells(3).EditorComponent) Then
                        bidBar = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
                    Else
                        bidBar = CType(UltraGrid1.Rows(rowNo).Cells(3).EditorComponent, Infragistics.Win.UltraWinProgressBar.UltraProgressBar)
                    End If
                    ' Odd rows take the band's alternate row colour, so each bar's fill matches
                    ' the background of its own row.
                    If rowNo Mod 2 <> 0 Then
                        bidBar.FillAppearance.BackColor = UltraGrid1.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor
                    Else
                        bidBar.FillAppearance.BackColor = UltraGrid1.DisplayLayout.Bands(0).Override.RowAppearance.BackColor
                    End If
                    bidBar.FillAppearance.ForeColor = Color.Black
                    bidBar.Maximum = CInt(maxBid)
                    bidBar.Step = 1
                    If GrpByOpt = 0 Then
                        bidBar.Text = UltraGrid1.Rows(rowNo).Cells(1).Text & " (" & UltraGrid1.Rows(rowNo).Cells(2).Text & ")"
                    Else
                        bidBar.Text = UltraGrid1.Rows(rowNo).Cells(1).Text
                    End If
                    ' Unlike the offer side, the bid cell value is the complement, i.e. the
                    ' maximum minus the quantity.
                    UltraGrid1.Rows(rowNo).Cells(3).Value = maxBid - Val(UltraGrid1.Rows(rowNo).Cells(1).Text.Replace(",", ""))
                    bidBar.UseAppStyling = False
                    bidBar.Appearance.ForeColor = Color.White
                    UltraGrid1.Rows(rowNo).Cells(3).Appearance.BackColor = Color.FromArgb(255, 205, 250, 143)
                    UltraGrid1.Rows(rowNo).Cells(3).EditorComponent = bidBar
                    bidBar.PerformLayout()
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds a weighted average ask, sum(Total) / sum(Shares), to UltraGrid2. Example: 10 shares at
    ''' 100 and 30 at 104 give totals 1000 + 3120 = 4120 over 40 shares, displayed as 103.00. It
    ''' relies on the Total column added in UltraGrid2_InitializeLayout.
    ''' </summary>
    Private Sub BuildCurrencySummaryask(ByVal name As String, ByVal col As Infragistics.Win.UltraWinGrid.UltraGridColumn)

        Dim Summary As Infragistics.Win.UltraWinGrid.SummarySettings = UltraGrid2.DisplayLayout.Bands(0).Summaries.Add(name, "sum([Total]) / sum([Shares]) ")
        Summary.SummaryPositionColumn = col
        Summary.SummaryPosition = CType(3, Infragistics.Win.UltraWinGrid.SummaryPosition)
        Summary.Appearance.FontData.Bold = DefaultableBoolean.True
        Summary.Appearance.ForeColor = Color.Black
        Summary.Appearance.TextHAlign = HAlign.Right
        Summary.DisplayFormat = "{0:#,##0.00#}"
        ' This later assignment overrides the Right alignment set two lines above, so the summary
        ' text is centred.
        Summary.Appearance.TextHAlign = HAlign.Center
        Summary.Appearance.TextVAlign = VAlign.Middle
        Summary.Appearance.BackColor = Color.White
        Summary.Appearance.BorderColor = Color.Black
    End Sub

    ''' <summary>
    ''' Adds a plain sum of the given column to UltraGrid2, shown without decimals.
    ''' </summary>
    Private Sub BuildCurrencySummaryshares(ByVal name As String, ByVal col As Infragistics.Win.UltraWinGrid.UltraGridColumn)

        Dim Summary As Infragistics.Win.UltraWinGrid.SummarySettings = UltraGrid2.DisplayLayout.Bands(0).Summaries.Add(name, Infragistics.Win.UltraWinGrid.SummaryType.Sum, col)

        Summary.SummaryPositionColumn = col
        Summary.SummaryPosition = CType(3, Infragistics.Win.UltraWinGrid.SummaryPosition)
        Summary.Appearance.FontData.Bold = DefaultableBoolean.True
        Summary.Appearance.ForeColor = Color.Black
        Summary.Appearance.TextHAlign = HAlign.Right
        Summary.DisplayFormat = "{0:#,##0}"
        Summary.Appearance.TextHAlign = HAlign.Center
        Summary.Appearance.TextVAlign = VAlign.Middle

        Summary.Appearance.BackColor = Color.White
        ' This resets the position chosen at the top, so the sum is shown under column 3 whatever
        ' column was passed in.
        Summary.SummaryPositionColumn = UltraGrid2.DisplayLayout.Bands(0).Columns(3)
        Summary.Appearance.BorderColor = Color.Black
    End Sub

    ''' <summary>
    ''' Bid-side counterpart of the weighted average: sum(Total) / sum(QTY) over UltraGrid1, using
    ''' the Total column added in UltraGrid1_InitializeLayout.
    ''' </summary>
    Private Sub BuildCurrencySummaryBID(ByVal name As String, ByVal col As Infragistics.Win.UltraWinGrid.UltraGridColumn)

        Dim Summary As Infragistics.Win.UltraWinGrid.SummarySettings = UltraGrid1.DisplayLayout.Bands(0).Summaries.Add(name, "sum([Total]) / sum([QTY]) ")
        Summary.SummaryPositionColumn = col
        Summary.SummaryPosition = CType(3, Infragistics.Win.UltraWinGrid.SummaryPosition)
        Summary.Appearance.FontData.Bold = DefaultableBoolean.True
        Summary.Appearance.ForeColor = Color.Black
        Summary.Appearance.TextHAlign = HAlign.Right
        Summary.DisplayFormat = "{0:#,##0.00#}"
        Summary.Appearance.TextHAlign = HAlign.Center
        Summary.Appearance.TextVAlign = VAlign.Middle
        Summary.Appearance.BackColor = Color.White
        Summary.Appearance.BorderColor = Color.Black
    End Sub

    Private Sub BuildCurrencySummaryshares1(ByVal name As String, ByVal col As Infragistics.Win.UltraWinGrid.UltraGridColumn)

        Dim Summary As Infragistics.Win.UltraWinGrid.SummarySettings = UltraGrid1.DisplayLayout.Bands(0).Summaries.Add(name, Infragistics.Win.UltraWinGrid.SummaryType.Sum, col)
        Summary.SummaryPositionColumn = col
        Summary.SummaryPosition = CType(3, Infragistics.Win.UltraWinGrid.SummaryPosition)
        Summary.Appearance.FontData.Bold = DefaultableBoolean.True
        Summary.Appearance.ForeColor = Color.Black
        Summary.Appearance.TextHAlign = HAlign.Right
        Summary.DisplayFormat = "{0:#,##0}"
        Summary.Appearance.TextHAlign = HAlign.Center
        Summary.Appearance.TextVAlign = VAlign.Middle
        Summary.Appearance.BackColor = Color.White
        ' As on the ask side, the quantity sum is finally placed under column 3 of UltraGrid1.
        Summary.SummaryPositionColumn = UltraGrid1.DisplayLayout.Bands(0).Columns(3)
        Summary.Appearance.BorderColor = Color.Black
    End Sub

    Private Sub UltraGrid1_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid1.InitializeLayout
        e.Layout.Override.SelectTypeRow = SelectType.None

        ' Total is Bid times QTY per row and is hidden; the weighted-average summary formula reads
        ' it by name.
        e.Layout.Bands(0).Columns.Add("Total")
        e.Layout.Bands(0).Columns("Total").Formula = "[Bid] * [QTY]"
        e.Layout.Bands(0).Columns("Total").Hidden = True


        ' The ColumnLayout style is what makes the RowLayoutColumnInfo label sizes set below take
        ' effect.
        UltraGrid1.DisplayLayout.Bands(0).RowLayoutStyle = RowLayoutStyle.ColumnLayout

        UltraGrid1.DisplayLayout.Bands(0).Override.AllowRowLayoutLabelSizing = RowLayoutSizing.Both

        Dim col As UltraGridColumn
        Dim labelHeight As Integer
        Dim layout As UltraGridLayout
        Dim oride As UltraGridOverride
        Dim enumerator As Infragistics.Win.UltraWinGrid.ColumnEnumerator = UltraGrid1.DisplayLayout.Bands(0).Columns.GetEnumerator()
        ' Every column, including the new Total, gets a 20-pixel header at its own width, and a
        ' 1x1 minimum lets the user shrink labels freely.
        Do While enumerator.MoveNext()
            col = CType(enumerator.Current, UltraGridColumn)
            labelHeight = 20
            col.RowLayoutColumnInfo.MinimumLabelSize = New Size(1, 1)
            col.RowLayoutColumnInfo.PreferredLabelSize = New Size(col.Width, labelHeight)
            col.RowLayoutColumnInfo.ActualLabelSize = New Size(col.Width, labelHeight)
        Loop
        layout = e.Layout
        oride = layout.Override
        layout.CaptionAppearance.FontData.Bold = DefaultableBoolean.True

    End Sub

    ''' <summary>
    ''' Each tick starts at most one fetch. It skips when the parent mode is 2, when the control is
    ''' hidden, or while the previous fetch still has working set.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If myparentmod = 2 Then Exit Sub
        If Not Me.Visible Then Exit Sub
        If working Then Exit Sub
        working = True
        ' While streaming with both grids empty, the control is re-initialised for mysym and myid.
        ' The thread started below then exits at once on isStream and clears working.
        If UltraGrid1.Rows.Count = 0 And UltraGrid2.Rows.Count = 0 And isStream = True Then
            Initlize(mysym, myid)
        End If
        ' A new thread is started per tick, and the working flag is what keeps these threads from
        ' overlapping.
        Dim workerThread As System.Threading.Thread = New System.Threading.Thread(AddressOf getMDPFromAPI)


        workerThread.Start()
    End Sub

    Private Sub UltraGrid2_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid2.InitializeLayout
        ' Total is Ask times Shares; the ask weighted-average formula depends on this column name.
        e.Layout.Bands(0).Columns.Add("Total")
        e.Layout.Bands(0).Columns("Total").Formula = "[Ask] * [Shares]"
        e.Layout.Bands(0).Columns("Total").Hidden = True

        UltraGrid2.DisplayLayout.Bands(0).RowLayoutStyle = RowLayoutStyle.ColumnLayout

        UltraGrid2.DisplayLayout.Bands(0).Override.AllowRowLayoutLabelSizing = RowLayoutSizing.Both

        Dim layout As UltraGridLayout
        Dim oride As UltraGridOverride
        layout = e.Layout
        oride = layout.Override

        layout.CaptionAppearance.FontData.Bold = DefaultableBoolean.True

        Dim col As UltraGridColumn
        Dim labelHeight As Integer

        Dim enumerator As Infragistics.Win.UltraWinGrid.ColumnEnumerator = UltraGrid2.DisplayLayout.Bands(0).Columns.GetEnumerator()
        Do While enumerator.MoveNext()
            col = CType(enumerator.Current, UltraGridColumn)
            labelHeight = 20
            col.RowLayoutColumnInfo.MinimumLabelSize = New Size(1, 1)
            col.RowLayoutColumnInfo.PreferredLabelSize = New Size(col.Width, labelHeight)
            col.RowLayoutColumnInfo.ActualLabelSize = New Size(col.Width, labelHeight)
        Loop
    End Sub

    ' The by-order grid's sell side formats its price cells as SuperMDP's does.
    Private Sub UltraGrid2_AfterCellUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles UltraGrid2.AfterCellUpdate
        Try


            If e.Cell.Column.Index = 0 Then
                ' Negative values get the "MKT" editor here, unlike the exact 99999 test in
                ' UltraGrid1. Every other value in column 0 uses BidAskFormatString.
                If Val(e.Cell.Value) < 0 Then
                    Dim FormatStringKey As String = "MKT"
                    ' EditorCache hands back an editor by key, so cells that share a format share
                    ' one editor.
                    Dim FE As EmbeddableEditorBase = EditorCache.GetEditor(FormatStringKey)

                    ' We set the Cell.Editor to point at the Embeddable Editor.
                    e.Cell.Editor = FE
                    Exit Sub
                Else

                    ' The key is read on every update, so a change to BidAskFormatString applies
                    ' to price cells as they are next updated.
                    Dim FormatStringKey As String = BidAskFormatString

                    ' We finally get the Embeddable Editor by calling GetEditor on our
                    ' EditorCache Class.
                    Dim FE As EmbeddableEditorBase = EditorCache.GetEditor(FormatStringKey)

                    ' We set the Cell.Editor to point at the Embeddable Editor.
                    e.Cell.Editor = FE
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
