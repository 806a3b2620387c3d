' Manages which columns of the watchlist grid's first band are hidden, through two combo boxes:
' CboHide lists visible columns that can be hidden and CboShow lists hidden ones that can be shown
' again. FillHide_Show builds both lists from per-column hidden flags kept in SetClass, or in
' SetClassMkt for FX markets, and the Arabic fill methods then translate the English captions in
' place. HideEmptyColumns and ShowEmptyColumns move columns without data between the lists,
' recording them through SetEmpty and HiddenArr, and the show path rebuilds both combos
' afterwards. The code also resets the saved layout file from a template, handles the dynamic-sort
' checkbox and toggles columns 40 and 41, saving that choice to a text file. Option Compare Text
' makes every string =, Like and Select Case comparison here case-insensitive.
Option Compare Text

Imports System.Threading.Thread
Imports log4net
Imports System.IO
Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
Partial Public Class LineWatchlist
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Only adds items, so a second call without clearing both combos first would list each caption
    ''' twice. A column whose flag says hidden is hidden in the grid and offered in CboShow; any
    ''' other is offered in CboHide but is not unhidden here, so its current Hidden state is kept.
    ''' The TickerID column, under its English or Arabic caption, goes in neither list.
    ''' </summary>
    Private Sub FillHide_Show() 'Set the combos


        ' Only columns 0 to 18 of band 0 are handled, so the grid needs at least 19 columns or the
        ' indexing throws.
        For x As Integer = 0 To 18


            ' MarketName is matched with Like, so any name containing FX, and "FOREX", use
            ' SetClassMkt; every other market uses SetClass.
            If Not MarketName = "FOREX" And Not MarketName Like "*FX*" Then

                ' Gethidden(x) reads the saved hidden flag for column x from the settings object
                ' chosen by the FX test above.
                If SetClass.Gethidden(x) Then

                    If Not WlGrid.DisplayLayout.Bands(0).Columns(x).Header.Caption = "TickerID" And
                           Not WlGrid.DisplayLayout.Bands(0).Columns(x).Header.Caption = "رمز" Then
                        WlGrid.DisplayLayout.Bands(0).Columns(x).Hidden = True
                        CboShow.Items.Add(WlGrid.DisplayLayout.Bands(0).Columns(x).Header.Caption)

                    End If

                Else


                    If Not WlGrid.DisplayLayout.Bands(0).Columns(x).Header.Caption = "TickerID" And
                           Not WlGrid.DisplayLayout.Bands(0).Columns(x).Header.Caption = "رمز" Then
                        CboHide.Items.Add(WlGrid.DisplayLayout.Bands(0).Columns(x).Header.Caption)
                    End If

                End If


            Else

                If SetClassMkt.Gethidden(x) Then

                    If Not WlGrid.DisplayLayout.Bands(0).Columns(x).Header.Caption = "TickerID" And
                           Not WlGrid.DisplayLayout.Bands(0).Columns(x).Header.Caption = "رمز" Then
                        WlGrid.DisplayLayout.Bands(0).Columns(x).Hidden = True
                        CboShow.Items.Add(WlGrid.DisplayLayout.Bands(0).Columns(x).Header.Caption)

                    End If

                Else


                    If Not WlGrid.DisplayLayout.Bands(0).Columns(x).Header.Caption = "TickerID" And
                           Not WlGrid.DisplayLayout.Bands(0).Columns(x).Header.Caption = "رمز" Then
                        CboHide.Items.Add(WlGrid.DisplayLayout.Bands(0).Columns(x).Header.Caption)
                    End If

                End If


            End If


        Next


        ' Translation runs only after both lists are complete, and only when WlLang is 1.
        If WlLang = 1 Then

            Fill_arabic_Hide()
            Fill_Arabic_Show()

        End If

    End Sub

    ''' <summary>
    ''' Rewrites each CboHide item in place. Captions with no Case, such as one already translated
    ''' to Arabic, are left unchanged, so a repeat call does nothing.
    ''' </summary>
    Private Sub Fill_arabic_Hide()

        ' Off the UI thread, the method re-enters itself through Invoke on the combo's thread and
        ' does the work there.
        If CboHide.InvokeRequired Then
            Dim d As New GeneralDelegate(AddressOf Fill_arabic_Hide)
            CboHide.Invoke(d)
        Else


            ' Assigning Items(i) replaces the entry without changing Count, so the index loop
            ' stays valid.
            For i As Integer = 0 To CboHide.Items.Count - 1

                Select Case CboHide.Items(i).ToString
                    Case "Symbol ID"
                        CboHide.Items(i) = "محدد الرمز"
                    Case "Symbol"
                        CboHide.Items(i) = "الرمز"
                    Case "Name"
                        CboHide.Items(i) = "الاسم"
                    Case " "
                        CboHide.Items(i) = " "
                    Case "P.Close"
                        CboHide.Items(i) = "الاغلاق السابق"
                    Case "High"
                        CboHide.Items(i) = "الأعلى"
                    Case "Low"
                        CboHide.Items(i) = "الأقل"
                    Case "Bid"
                        CboHide.Items(i) = "الطلب"
                    Case "Bid Vol"
                        CboHide.Items(i) = "حجم الطلب"
                    Case "Ask"
                        CboHide.Items(i) = "العرض"
                    Case "Ask Vol"
                        CboHide.Items(i) = "حجم العرض"
                    Case "Last"
                        CboHide.Items(i) = "السعر"
                    Case "Trades"
                        CboHide.Items(i) = "التداولات"
                    Case "%"
                        CboHide.Items(i) = "النسبة"
                    Case "Volume"
                        CboHide.Items(i) = "حجم التداول"
                    Case "Value"
                        CboHide.Items(i) = "القيمة"
                    Case "+/-"
                        CboHide.Items(i) = "التغيير"
                    Case "Avg.Price"
                        CboHide.Items(i) = "متوسط السعر"
                    Case "Shares"
                        CboHide.Items(i) = "الحصص"
                    Case "Shares Value"
                        CboHide.Items(i) = "قيمة الحصص "
                    Case "Gain/Loss"
                        CboHide.Items(i) = "الربح / الخسارة"
                    Case "%Gain/Loss"
                        CboHide.Items(i) = "% الربح / الخسارة"
                    Case "Avg Cost"
                        CboHide.Items(i) = "متوسط التكلفة "
                    Case "52 High"
                        CboHide.Items(i) = "الأعلى في 52"
                    Case "52 Low"
                        CboHide.Items(i) = "الأقل في 52"
                    Case "Open"
                        CboHide.Items(i) = "الافتتاح"
                End Select
            Next
        End If

    End Sub

    ''' <summary>
    ''' Same mapping as Fill_arabic_Hide but for CboShow, except that "%" and "+/-" keep their
    ''' symbols here instead of being replaced with words.
    ''' </summary>
    Private Sub Fill_Arabic_Show()

        If CboShow.InvokeRequired Then
            Dim d As New GeneralDelegate(AddressOf Fill_Arabic_Show)
            CboShow.Invoke(d)
        Else


            For i As Integer = 0 To CboShow.Items.Count - 1
                Select Case CboShow.Items(i).ToString
                    Case "Symbol ID"
                        CboShow.Items(i) = "محدد الرمز"
                    Case "Symbol"
                        CboShow.Items(i) = "الرمز"
                    Case "Name"
                        CboShow.Items(i) = "الاسم"
                    Case " "
                        CboShow.Items(i) = " "
                    Case "P.Close"
                        CboShow.Items(i) = "الاغلاق السابق"
                    Case "High"
                        CboShow.Items(i) = "الأعلى"
                    Case "Low"
                        CboShow.Items(i) = "الأقل"
                    Case "Bid"
                        CboShow.Items(i) = "الطلب"
                    Case "Bid Vol"
                        CboShow.Items(i) = "حجم الطلب"
                    Case "Ask"
                        CboShow.Items(i) = "العرض"
                    Case "Ask Vol"
                        CboShow.Items(i) = "حجم العرض"
                    Case "Last"
                        CboShow.Items(i) = "السعر"
                    Case "Trades"
                        CboShow.Items(i) = "التداولات"
                    Case "%"
                        CboShow.Items(i) = "%"
                    Case "Volume"
                        CboShow.Items(i) = "حجم التداول"
                    Case "Value"
                        CboShow.Items(i) = "القيمة"
                    Case "+/-"
                        CboShow.Items(i) = "+/-"
                    Case "Avg.Price"
                        CboShow.Items(i) = "متوسط السعر"
                    Case "Shares"
                        CboShow.Items(i) = "الحصص"
                    Case "Shares Value"
                        CboShow.Items(i) = "قيمة الحصص "
                    Case "Gain/Loss"
                        CboShow.Items(i) = "الربح / الخسارة"
                    Case "%Gain/Loss"
                        CboShow.Items(i) = "% الربح / الخسارة"
                    Case "Avg Cost"
                        CboShow.Items(i) = "متوسط التكلفة "
                    Case "52 High"
                        CboShow.Items(i) = "الأعلى في 52"
                    Case "52 Low"
                        CboShow.Items(i) = "الأقل في 52"
                    Case "Open"
                        CboShow.Items(i) = "الافتتاح"
                End Select
            Next
        End If

    End Sub

    ''' <summary>
    ''' Does nothing for an indices watchlist. Otherwise, once the user confirms DlgWLType, it
    ''' replaces the market's saved layout file for the current language with a template chosen by
    ''' WatchlistType and reapplies the layout.
    ''' </summary>
    Public Sub RestWatchlistLayout()

        ' Any failing delete, copy or refresh ends the reset with a message, and the steps after
        ' it are skipped.
        Try
            If Not IsIndicesWL Then
                indicateToHideSec = True
                Dim Box As New DlgWLType

                If Box.ShowDialog = DialogResult.OK Then
                    If Lang = 0 Then
                        ' File.Delete does not throw for a missing file, so a market with no saved
                        ' layout still reaches the copy. The file name ends in WLAR2.SET for
                        ' Arabic and WL2.SET otherwise.
                        IO.File.Delete(SetFolder & "WLSettings2\" & MKTName & "WL2.SET")
                    Else
                        IO.File.Delete(SetFolder & "WLSettings2\" & MKTName & "WLAR2.SET")
                    End If

                    ' WatchlistType is read after the dialog closes. For example, with Lang 1 and
                    ' WatchlistType 2 on a market named ABC, FXDEFWLAR2.SET is copied over
                    ' WLSettings2\ABCWLAR2.SET. A type other than 1, 2 or 3 copies nothing, so the
                    ' file stays deleted.
                    If WatchlistType = 1 Then ''Regular
                        If Lang = 0 Then
                            IO.File.Copy(SetFolder & "WLSettings2\DEFWL2.SET", SetFolder & "WLSettings2\" & MKTName &
                                         "WL2.SET", True)
                        Else
                            IO.File.Copy(SetFolder & "WLSettings2\DEFWLAR2.SET", SetFolder & "WLSettings2\" & MKTName &
                                         "WLAR2.SET", True)
                        End If

                    End If


                    If WatchlistType = 2 Then ''FOREX
                        If Lang = 0 Then
                            IO.File.Copy(SetFolder & "WLSettings2\FXDEFWL2.SET", SetFolder & "WLSettings2\" & MKTName &
                                         "WL2.SET", True)
                        Else
                            IO.File.Copy(SetFolder & "WLSettings2\FXDEFWLAR2.SET", SetFolder & "WLSettings2\" & MKTName &
                                         "WLAR2.SET", True)
                        End If
                    End If
                    If WatchlistType = 3 Then ''Bonds
                        If Lang = 0 Then
                            IO.File.Copy(SetFolder & "WLSettings2\BONDSWL2.SET", SetFolder & "WLSettings2\" & MKTName &
                                         "WL2.SET", True)
                        Else
                            IO.File.Copy(SetFolder & "WLSettings2\BONDSWLAR2.SET", SetFolder & "WLSettings2\" & MKTName &
                                         "WLAR2.SET", True)
                        End If
                    End If

                    ' The in-memory state is reset only after the file is in place: Customized is
                    ' turned off, CustomizeAll runs, the template marker is set to "0", and the
                    ' user template is pushed to every watchlist through Master.
                    Customized = False

                    CustomizeAll()

                    AppliedTemplate = "0"

                    Call Master.CallRefilctTemplateToAllWL(WLUserTemplate)
                    ' Column headers are turned back on at the end, whatever state they were in
                    ' before the reset.
                    WlGrid.DisplayLayout.Bands(0).ColHeadersVisible = True

                End If

            End If

        Catch theException As Exception
            MsgBox(theException.Message, MsgBoxStyle.Exclamation, "Reset watchlist")
        End Try

    End Sub

#Region "Hide Empty Columns"

    ''' <summary>
    ''' Changes made before HeadersDone is set are ignored, so the box's initial state neither hides
    ''' nor shows columns before the headers exist.
    ''' </summary>
    Private Sub ChkHideEmpty_CheckedChanged(sender As Object, e As EventArgs) _
        Handles ChkHideEmpty.CheckedChanged
        'Hide things that always return 0
        If HeadersDone Then
            If ChkHideEmpty.Checked Then
                HideEmptyColumns()

            Else
                ShowEmptyColumns()
            End If
        End If
    End Sub


    ''' <summary>
    '''     Hides non filled colums, which are empty or carry zeros
    '''     Shows the hidden columns to be viewed again in the comboes shoe\hide
    ''' </summary>
    Private Sub HideEmptyColumns()


        ' Any exception ends the whole pass silently, leaving later columns unchecked and the
        ' combos as they were at that point.
        Try

            Dim MatchFound As Boolean

            Dim ComboItemIndex As Integer

            ' Column 2 is skipped, so it is never treated as empty.
            For CellCounter As Integer = 0 To 18

                ' VariableFoundInColumn is a class field that is reset for each column and turns
                ' True at the first cell holding data.
                VariableFoundInColumn = False

                If CellCounter <> 2 Then

                    For Rows As Integer = 0 To WlGrid.Rows.Count - 1

                        ' A cell counts as data when Val gives a nonzero number or the value is
                        ' not numeric, and its text is not blank. For example, "0.00" gives Val 0
                        ' and is numeric, so it is empty; "12abc" gives Val 12, so it is data;
                        ' "abc" gives Val 0 but is not numeric, so it is data. Or does not
                        ' short-circuit, so Val and IsNumeric both run.
                        If CDbl(Val(WlGrid.Rows(Rows).Cells(CellCounter).Value)) <> 0 Or Not _
                                IsNumeric(WlGrid.Rows(Rows).Cells(CellCounter).Value) Then

                            If WlGrid.Rows(Rows).Cells(CellCounter).Value.ToString <> " " And
                               WlGrid.Rows(Rows).Cells(CellCounter).Value.ToString <> ("") Then

                                VariableFoundInColumn = True
                                Exit For

                            End If

                        End If

                    Next

                    'If value is not found the column is hideable
                    If Not VariableFoundInColumn Then

                        ' The empty flag goes to the same settings object that FillHide_Show
                        ' reads, chosen by the same FX test, so ShowEmptyColumns can later find
                        ' and clear it.
                        If Not MarketName = "FOREX" And Not MarketName Like "*FX*" Then
                            SetClass.SetEmpty(CellCounter, True)
                        Else
                            SetClassMkt.SetEmpty(CellCounter, True)
                        End If


                        ' Keeps a caption from being listed twice when it is already in CboShow,
                        ' for example because its hidden flag was set. Only newly hidden columns
                        ' go into HiddenArr.
                        MatchFound = False 'Controling the adding to comboes

                        For ComboItemIndex = 0 To CboShow.Items.Count - 1
                            If CboShow.Items(ComboItemIndex) =
                               WlGrid.DisplayLayout.Bands(0).Columns(CellCounter).Header.Caption Then
                                MatchFound = True
                                Exit For

                            End If
                        Next


                        If Not MatchFound Then
                            CboShow.Items.Add(WlGrid.DisplayLayout.Bands(0).Columns(CellCounter).Header.Caption)

                            HiddenArr.Add(WlGrid.DisplayLayout.Bands(0).Columns(CellCounter).Header.Caption)
                        End If


                        ' The column is located again by caption through GetItemIndex, which
                        ' returns the first column with that caption.
                        WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndex(WlGrid.DisplayLayout.Bands(0).Columns(
                            CellCounter).Header.Caption)).Hidden = True
                        ' Taken out of CboHide because a hidden column can no longer be hidden.
                        CboHide.Items.Remove(WlGrid.DisplayLayout.Bands(0).Columns(CellCounter).Header.Caption)

                        ' Count <> Nothing compares with 0, the default Integer, so this matches
                        ' the CboShow check below: each combo shows its first item whenever it has
                        ' any.
                        If CboHide.Items.Count <> Nothing Then
                            CboHide.Text = CboHide.Items(0)
                        End If


                        If CboShow.Items.Count <> 0 Then
                            CboShow.Text = CboShow.Items(0)
                        End If


                    End If

                End If

            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Maps a column index from 0 to 18 to its English caption and returns Nothing for any other
    ''' index. Index 17 gives "TickerID", the caption FillHide_Show keeps out of both combos.
    ''' </summary>
    Private Function GetItemName(ByVal IDXCTR As Integer) As String

        Select Case IDXCTR
            Case 0
                Return "Symbol ID"

            Case 1
                Return "Symbol"

            Case 2
                Return " "

            Case 3
                Return "Description"

            Case 4
                Return "P.Close"

            Case 5
                Return "High"

            Case 6
                Return "Low"

            Case 7
                Return "Bid"

            Case 8
                Return "Bid Vol"

            Case 9
                Return "Ask"

            Case 10
                Return "Ask Vol"

            Case 11
                Return "Last"

            Case 12
                Return "Trades"

            Case 13
                Return "%"

            Case 14
                Return "Volume"

            Case 15
                Return "Value"

            Case 16
                Return "+/-"

            Case 17
                Return "TickerID"

            Case 18
                Return "Avg.Price"

        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Searches band 0 headers in order, so the first match wins, and the match ignores case under
    ''' Option Compare Text. Returns -1 when no caption matches; both callers pass the result
    ''' straight to Columns(...).
    ''' </summary>
    Private Function GetItemIndex(ByVal ItemName As String) As Integer

        For counter = 0 To WlGrid.DisplayLayout.Bands(0).Columns.Count - 1

            If ItemName = WlGrid.DisplayLayout.Bands(0).Columns(counter).Header.Caption Then
                Return counter

            End If

        Next
        Return -1
    End Function

    ''' <summary>
    '''     Unhides all the hidden columns and removes them from the hidden collection
    '''     Replace the hidden items in the comboes
    ''' </summary>
    Private Sub ShowEmptyColumns()

        Dim CboShowItemIndex As Integer = CboShow.Items.Count - 1

        ' Columns flagged empty by HideEmptyColumns are unhidden and their flags cleared, in the
        ' settings object chosen by the same FX test.
        For colum As Integer = 0 To 18

            If Not MarketName = "FOREX" And Not MarketName Like "*FX*" Then
                If SetClass.GetEmpty(colum) Then
                    WlGrid.DisplayLayout.Bands(0).Columns(colum).Hidden = False
                    SetClass.SetEmpty(colum, False)

                End If
            Else
                If SetClassMkt.GetEmpty(colum) Then
                    WlGrid.DisplayLayout.Bands(0).Columns(colum).Hidden = False
                    SetClassMkt.SetEmpty(colum, False)

                End If
            End If


        Next


        ' HiddenArr holds captions added by HideEmptyColumns; each is looked up by caption and
        ' unhidden. The list is only read here.
        For x = 0 To HiddenArr.Count - 1
            WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndex(HiddenArr(x).ToString)).Hidden = False

        Next


        'COBOES FILLING 
        If WlLang = 0 Then

            ' Both combos are cleared first because FillHide_Show only adds items. FillHide_Show
            ' also re-hides every column whose Gethidden flag is set, so columns hidden through
            ' the settings stay hidden after the unhide passes above.
            CboShow.Items.Clear()
            CboHide.Items.Clear()

            FillHide_Show()

        Else

            CboShow.Items.Clear()
            CboHide.Items.Clear()

            FillHide_Show()

            ' When WlLang is 1, FillHide_Show has already translated, and this second pass changes
            ' nothing because translated captions match no Case. For any other nonzero WlLang,
            ' this is the only translation.
            Fill_arabic_Hide()
            Fill_Arabic_Show()
        End If


        ' Same selection as in HideEmptyColumns: the first item of each non-empty combo becomes
        ' its text.
        If CboHide.Items.Count <> Nothing Then
            CboHide.Text = CboHide.Items(0)
        End If


        If CboShow.Items.Count <> 0 Then
            CboShow.Text = CboShow.Items(0)
        End If


    End Sub


    ''' <summary>
    ''' Acts only after HeadersDone. Checking requires Sort_Index above 3: Sort_Index 3 shows the
    ''' message and unchecks the box, while 4 goes on to draw the arrow. Exceptions are swallowed
    ''' and ColorGrid still runs, except on the rejected path, where Exit Sub skips it in the outer
    ''' call and the nested unchecking call runs it instead.
    ''' </summary>
    Private Sub ChkDynamic_CheckedChanged(sender As Object, e As EventArgs) _
        Handles ChkDynamic.CheckedChanged

        Try

            If Not HeadersDone Then Exit Sub

            If ChkDynamic.Checked Then
                ' SortingTimerPeriod is reset before the column check, so it is cleared even when
                ' the choice is rejected.
                SortingTimerPeriod = 0

                If Not Sort_Index > 3 Then
                    MsgBox(
                        "Make sure to select a valid column for dynamic sorting " & "and notice that Symbol, " &
                        "Symbol Alias, Direction, and Description fields cannot be dynamically sorted",
                        MsgBoxStyle.Information, "Dynamic sorting")
                    ' Setting Checked to False here raises CheckedChanged again straight away.
                    ' That nested call runs the Else branch, clearing MSGDisplayed and
                    ' DynamicSorting.
                    ChkDynamic.Checked = False
                    Exit Sub
                End If


                ' SI picks the arrow image on the sort column's header: ImageUpi when True and
                ' ImageDowni when False, both aligned right.
                If SI Then ''Sending SI valeu while sorting
                    ' Sort_Index is the grid column index, as in SortWL.
                    WlGrid.DisplayLayout.Bands(0).Columns(Sort_Index).Header.Appearance.ImageHAlign =
                        Infragistics.Win.HAlign.Right
                    WlGrid.DisplayLayout.Bands(0).Columns(Sort_Index).Header.Appearance.Image = ImageUpi

                Else

                    WlGrid.DisplayLayout.Bands(0).Columns(Sort_Index).Header.Appearance.ImageHAlign =
                        Infragistics.Win.HAlign.Right
                    WlGrid.DisplayLayout.Bands(0).Columns(Sort_Index).Header.Appearance.Image = ImageDowni


                End If

            Else

                ' Unchecking clears only these two flags, so any header arrow drawn earlier stays
                ' in place.
                MSGDisplayed = False
                DynamicSorting = False

            End If

        Catch ex As Exception

        End Try
        ColorGrid()

    End Sub

    Private Sub ColorGrid()
    End Sub

    ''' <summary>
    ''' Toggles the menu item's check and, with it, the Hidden state of columns 40 and 41, saving 1
    ''' for shown or 0 for hidden to SVV.txt. The path is relative, so the file lives in the
    ''' process's current directory.
    ''' </summary>
    Private Sub ShowVolumeValueToolStripMenuItem_Click(sender As Object, e As EventArgs) _
        Handles ShowVolumeValueToolStripMenuItem.Click
        Try
            ' The file is opened before anything is toggled, so if opening fails the exception is
            ' swallowed and the menu and columns keep their state. OpenOrCreate does not truncate:
            ' the single digit overwrites the first character, so a file that holds one digit ends
            ' up holding the new one.
            Using CCF As FileStream = New FileStream("SVV.txt", FileMode.OpenOrCreate)
            ' Closing the writer in either branch also closes the underlying stream before Using
            ' disposes it.
            Dim CCFW As StreamWriter = New StreamWriter(CCF)

            If ShowVolumeValueToolStripMenuItem.Checked Then
                ShowVolumeValueToolStripMenuItem.Checked = False
                WlGrid.DisplayLayout.Bands(0).Columns(40).Hidden = True
                WlGrid.DisplayLayout.Bands(0).Columns(41).Hidden = True
                CCFW.Write(0)
                CCFW.Flush()
                CCFW.Close()

            ElseIf Not ShowVolumeValueToolStripMenuItem.Checked Then
                ShowVolumeValueToolStripMenuItem.Checked = True

                WlGrid.DisplayLayout.Bands(0).Columns(40).Hidden = False
                WlGrid.DisplayLayout.Bands(0).Columns(41).Hidden = False
                CCFW.Write(1)
                CCFW.Flush()
                CCFW.Close()
            End If
            End Using
        Catch ex As FileNotFoundException
        Catch ex As Exception
        End Try
    End Sub

#End Region
End Class
End Namespace
