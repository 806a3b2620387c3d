Option Compare Text
Imports System.IO
Imports Infragistics.Win.UltraWinGrid
Namespace CYBENIX
Partial Public Class WatchList2
    ''' <summary>
    ''' Lays the grid out once: loads the saved layout of this market (WLSettings2\MKTName WL2.SET,
    ''' as SaveWlSettings writes it, WLAR2 for Arabic) or the default one, then sets the headers,
    ''' the CMAP progress bar and row selection, as LineWatchlist.CustomizeAll does.
    ''' </summary>
    Public Sub CustomizeAll()
        If Customized Then
            Exit Sub
        End If
        HeadersDone = False
        Try
            If Not IsIndicesWL Then
                Dim suffix As String = If(Master.Lang = 1, "WLAR2.SET", "WL2.SET")
                If File.Exists(Master.SetFolder + "WLSettings2\" & Me.MKTName & suffix) Then
                    WlGrid.DisplayLayout.Load(Master.SetFolder + "WLSettings2\" & Me.MKTName & suffix)
                    If indicateToHideSec = True Then
                        indicateToHideSec = False
                    End If
                ElseIf MarketName = "FXCOM" Then
                    WlGrid.DisplayLayout.Load(Master.SetFolder + "WLSettings2\FXDEF" & suffix)
                Else
                    WlGrid.DisplayLayout.Load(Master.SetFolder + "WLSettings2\DEF" & suffix)
                End If
                WlGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
            End If
        Catch ex As Exception

        End Try

        WlGrid.AllowDrop = True
        WlGrid.DisplayLayout.Override.ResetHotTrackRowAppearance()
        WlGrid.DisplayLayout.Override.ResetHotTrackRowCellAppearance()
        WlGrid.DisplayLayout.Override.ResetHotTrackHeaderAppearance()

        Try
            implementOurSort()
            ClearHeaders(True)
        Catch ex As Exception

        End Try
        Try
            DirectCast(WlGrid.DisplayLayout.Bands(0).Columns(2).Header, Infragistics.Win.UltraWinGrid.HeaderBase).Caption = ""
            DirectCast(WlGrid.DisplayLayout.Bands(0).Columns(2).Header, Infragistics.Win.UltraWinGrid.HeaderBase).Appearance.Image = My.Resources.dir4
            DirectCast(WlGrid.DisplayLayout.Bands(0).Columns(2).Header, Infragistics.Win.UltraWinGrid.HeaderBase).Appearance.ImageHAlign = Infragistics.Win.HAlign.Center
            DirectCast(WlGrid.DisplayLayout.Bands(0).Columns(2).Header, Infragistics.Win.UltraWinGrid.HeaderBase).Appearance.ImageVAlign = Infragistics.Win.VAlign.Middle

            Try
                WlGrid.DisplayLayout.Bands(0).Columns("CMAP").CellAppearance.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
                WlGrid.DisplayLayout.Bands(0).Columns("CMAP").CellAppearance.BackColor = Color.Red
                WlGrid.DisplayLayout.Bands(0).Columns("CMAP").CellAppearance.BorderColor = Color.White
                CreateCashMapProgressBar()
            Catch ex As Exception

            End Try

            WlGrid.DisplayLayout.Override.HeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            WlGrid.DisplayLayout.Override.HeaderAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
            For Each col As UltraGridColumn In WlGrid.DisplayLayout.Bands(0).Columns
                DirectCast(col.Header, Infragistics.Win.UltraWinGrid.HeaderBase).Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
                DirectCast(col.Header, Infragistics.Win.UltraWinGrid.HeaderBase).Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            Next

            Customized = True
            HeadersDone = True
            WlGrid.DisplayLayout.UseFixedHeaders = False
            WlGrid.DisplayLayout.Override.CellClickAction = CellClickAction.RowSelect
        Catch EX As Exception

        End Try
    End Sub

    ''' <summary>Switches the thread to the given culture and applies this control's localized resources, where there are any, to it and each child control.</summary>
    Public Sub ApplyLocale(ByVal locale_name As String)
        Dim new_culture As New Globalization.CultureInfo(locale_name)
        Threading.Thread.CurrentThread.CurrentUICulture = new_culture
        Threading.Thread.CurrentThread.CurrentCulture = new_culture
        Try
            Dim resources As New System.ComponentModel.ComponentResourceManager(Me.GetType())
            resources.ApplyResources(Me, "$this", new_culture)
            For Each ctl As Control In Me.Controls
                ApplyLocaleToControl(ctl, resources, new_culture)
            Next ctl
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>The CMAP cell look the watchlists give their progress bars: "[Value] %", green fill over red, white text.</summary>
    Private Sub CMAPProgressBarSettings(ByVal bar As Infragistics.Win.UltraWinProgressBar.UltraProgressBar)
        bar.Text = "[Value] %"
        bar.UseOsThemes = Infragistics.Win.DefaultableBoolean.False
        bar.UseAppStyling = False
        bar.FillAppearance.BackColor = Color.Green
        bar.Appearance.BackColor = Color.Red
        bar.Appearance.ForeColor = Color.White
    End Sub

    ''' <summary>Gives the CMAP column a progress bar editor with CMAPProgressBarSettings.</summary>
    Private Sub CreateCashMapProgressBar()
        Dim bar As New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        CMAPProgressBarSettings(bar)
        WlGrid.DisplayLayout.Bands(0).Columns("CMAP").EditorComponent = bar
    End Sub

    ''' <summary>The one-shot cash-map timer (StartCashMapTimer): fetches the cash map of this list's tickers.</summary>
    Private Sub OneMinuteTimerCallback(ByVal state As Object)
        GetTickersCashMap(listOfTickers)
    End Sub

    ''' <summary>Every 2 s, on the grid's thread: puts the rows' template colours back (Reset_Cells) and those of the cells that a
    ''' quote coloured (BeforeCellUpdate's queue: RestByClass), as LineWatchlist's timer task does.</summary>
    Private Sub RestCellsTimerCallback(ByVal state As Object)
        If WlGrid.IsHandleCreated Then WlGrid.BeginInvoke(Sub()
                                                              Reset_Cells()
                                                              RestByClass()
                                                          End Sub)
    End Sub
    ''' <summary>As LineWatchlist.addHandlers after addMarkets: fetches the current quotes of this list's tickers once (listOfTickers, ",id,id").</summary>
    Private Sub MakeLinks()
        objfrmConnectionManager.GetTickerWatchlist(listOfTickers)
    End Sub
End Class
End Namespace
