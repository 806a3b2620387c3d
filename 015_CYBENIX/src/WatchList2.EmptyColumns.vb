' Manages which columns the watchlist grid shows. It translates the captions in the hide and show
' combo boxes into Arabic, resets a watchlist's layout by replacing its settings file with a
' template, and hides or restores columns whose cells hold no real data. It also toggles dynamic
' sorting and the Volume and Value columns. The combo boxes, HiddenArr and the empty-column flags
' in SetClass or SetClassMkt are shared state: hiding moves captions from CboHide to CboShow and
' records flags, and restoring reads those flags back before the combos are rebuilt. Option
' Compare Text makes every string comparison here, including Select Case and Like, ignore case.
Option Compare Text

Imports CYBENIX.charts
Imports System.IO
Imports System.Drawing
Imports System.Xml.Serialization
Imports System.Collections.Generic
Imports log4net
Imports System.Xml.XPath
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTree

Namespace CYBENIX
Partial Public Class WatchList2
    Inherits System.Windows.Forms.UserControl

#Region " Variable Declaration "

#End Region
#Region " AutoComplete "
    ''' <summary>
    ''' Rewrites each CboHide entry in place, replacing an English caption with its Arabic one. When
    ''' called from another thread, it re-invokes itself through Invoke, so the loop itself always
    ''' runs on the control's thread. Entries with no matching case, including ones already
    ''' translated, are left as they are, so a second call changes nothing.
    ''' </summary>
    Private Sub Fill_arabic_Hide()

        If Me.CboHide.InvokeRequired = True Then
            Me.CboHide.Invoke(New GeneralDelegate(AddressOf Fill_arabic_Hide))
        Else
            ' The item count does not change inside the loop, because each entry is replaced
            ' rather than added or removed, so indexing by idx stays valid.
            Dim ctr, idx As Integer
            For idx = 0 To CboHide.Items.Count - 1

                ctr = idx
                Select Case CboHide.Items(idx).ToString
                    Case "Symbol ID"
                        CboHide.Items(ctr) = "محدد الرمز"
                    Case "Symbol"
                        CboHide.Items(ctr) = "الرمز"
                    Case "Name"
                        CboHide.Items(ctr) = "الاسم"
                    ' The single-space caption belongs to the blank column at index 2 and is kept
                    ' as it is, so its slot stays in the list.
                    Case " "
                        CboHide.Items(ctr) = " "
                    Case "P.Close"
                        CboHide.Items(ctr) = "الاغلاق السابق"
                    Case "High"
                        CboHide.Items(ctr) = "الأعلى"
                    Case "Low"
                        CboHide.Items(ctr) = "الأقل"
                    Case "Bid"
                        CboHide.Items(ctr) = "الطلب"
                    Case "Bid Vol"
                        CboHide.Items(ctr) = "حجم الطلب"
                    Case "Ask"
                        CboHide.Items(ctr) = "العرض"
                    Case "Ask Vol"
                        CboHide.Items(ctr) = "حجم العرض"
                    Case "Last"
                        CboHide.Items(ctr) = "السعر"
                    Case "Trades"
                        CboHide.Items(ctr) = "التداولات"
                    Case "%"
                        CboHide.Items(ctr) = "النسبة"
                    Case "Volume"
                        CboHide.Items(ctr) = "حجم التداول"
                    Case "Value"
                        CboHide.Items(ctr) = "القيمة"
                    Case "+/-"
                        CboHide.Items(ctr) = "التغيير"
                    Case "Avg.Price"
                        CboHide.Items(ctr) = "متوسط السعر"
                    Case "Shares"
                        CboHide.Items(ctr) = "الحصص"
                    Case "Shares Value"
                        CboHide.Items(ctr) = "قيمة الحصص "
                    Case "Gain/Loss"
                        CboHide.Items(ctr) = "الربح / الخسارة"
                    Case "%Gain/Loss"
                        CboHide.Items(ctr) = "% الربح / الخسارة"
                    Case "Avg Cost"
                        CboHide.Items(ctr) = "متوسط التكلفة "
                    Case "52 High"
                        CboHide.Items(ctr) = "الأعلى في 52"
                    Case "52 Low"
                        CboHide.Items(ctr) = "الأقل في 52"
                    Case "Open"
                        CboHide.Items(ctr) = "الافتتاح"
                End Select
            Next
        End If
    End Sub
    ''' <summary>
    ''' Does the same translation as Fill_arabic_Hide for CboShow, with the same thread marshalling.
    ''' Unlike the hide list, "%" and "+/-" keep their symbols here.
    ''' </summary>
    Private Sub Fill_Arabic_Show()
        If Me.CboShow.InvokeRequired = True Then
            Me.CboShow.Invoke(New GeneralDelegate(AddressOf Fill_Arabic_Show))
        Else
            Dim ctr, idx As Integer
            For idx = 0 To CboShow.Items.Count - 1

                ctr = idx
                Select Case CboShow.Items(idx).ToString
                    Case "Symbol ID"
                        CboShow.Items(ctr) = "محدد الرمز"
                    Case "Symbol"
                        CboShow.Items(ctr) = "الرمز"
                    Case "Name"
                        CboShow.Items(ctr) = "الاسم"
                    Case " "
                        CboShow.Items(ctr) = " "
                    Case "P.Close"
                        CboShow.Items(ctr) = "الاغلاق السابق"
                    Case "High"
                        CboShow.Items(ctr) = "الأعلى"
                    Case "Low"
                        CboShow.Items(ctr) = "الأقل"
                    Case "Bid"
                        CboShow.Items(ctr) = "الطلب"
                    Case "Bid Vol"
                        CboShow.Items(ctr) = "حجم الطلب"
                    Case "Ask"
                        CboShow.Items(ctr) = "العرض"
                    Case "Ask Vol"
                        CboShow.Items(ctr) = "حجم العرض"
                    Case "Last"
                        CboShow.Items(ctr) = "السعر"
                    Case "Trades"
                        CboShow.Items(ctr) = "التداولات"
                    Case "%"
                        CboShow.Items(ctr) = "%"
                    Case "Volume"
                        CboShow.Items(ctr) = "حجم التداول"
                    Case "Value"
                        CboShow.Items(ctr) = "القيمة"
                    Case "+/-"
                        CboShow.Items(ctr) = "+/-"
                    Case "Avg.Price"
                        CboShow.Items(ctr) = "متوسط السعر"
                    Case "Shares"
                        CboShow.Items(ctr) = "الحصص"
                    Case "Shares Value"
                        CboShow.Items(ctr) = "قيمة الحصص "
                    Case "Gain/Loss"
                        CboShow.Items(ctr) = "الربح / الخسارة"
                    Case "%Gain/Loss"
                        CboShow.Items(ctr) = "% الربح / الخسارة"
                    Case "Avg Cost"
                        CboShow.Items(ctr) = "متوسط التكلفة "
                    Case "52 High"
                        CboShow.Items(ctr) = "الأعلى في 52"
                    Case "52 Low"
                        CboShow.Items(ctr) = "الأقل في 52"
                    Case "Open"
                        CboShow.Items(ctr) = "الافتتاح"
                End Select
            Next
        End If
    End Sub
#End Region

#Region "Layout"
    ''' <summary>
    ''' Works only for non-indices watchlists. When the user confirms DlgWLType, it deletes this
    ''' market's settings file for the current language and copies the template chosen by
    ''' Master.WatchlistType over it. For example, with Lang 0, MKTName "ADX" and type 2, ADXWL2.SET
    ''' is deleted and FXDEFWL2.SET is copied to ADXWL2.SET. Any nonzero Lang uses the AR names
    ''' instead. If WatchlistType is not 1, 2 or 3, the file is only deleted.
    ''' </summary>
    Public Sub RestWatchlistLayout()
        ' A failure in any step is swallowed, and the steps after it do not run.
        Try
            ' this use for edit
            If Not IsIndicesWL Then
                '-------------------------------------------------------------------
                indicateToHideSec = True

                Dim usrDlg As New DlgWLType()
                ' Cancelling the dialog leaves every settings file untouched.
                If usrDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If Master.Lang = 0 Then
                        ' This comparison ignores case because of Option Compare Text.
                        If MKTName = "My Web Watchlist" Then
                            File.Delete(Master.SetFolder & "WLSettings2\" & "MyWebWL2" & ".SET")
                        Else
                            File.Delete(Master.SetFolder & "WLSettings2\" & MKTName & "WL2" & ".SET")
                        End If
                    Else
                        ' "My Web Watchlist" gets its own fixed file name. Every type uses that
                        ' same fixed name for that watchlist.
                        If MKTName = "My Web Watchlist" Then
                            File.Delete(Master.SetFolder & "WLSettings2\" & "MyWebWLAR2" & ".SET")
                        Else
                            File.Delete(Master.SetFolder & "WLSettings2\" & MKTName & "WLAR2" & ".SET")
                        End If
                    End If

                    ' At most one of these three blocks runs, since WatchlistType holds one value.
                    ' Copy is called with overwrite True, so it succeeds whether or not the delete
                    ' above found a file.
                    If Master.WatchlistType = 1 Then
                        If Master.Lang = 0 Then
                            If MKTName = "My Web Watchlist" Then
                                File.Copy(Master.SetFolder & "WLSettings2\DEFWL2.SET", Master.SetFolder & "WLSettings2\MyWebWL2.SET", True)
                            Else
                                File.Copy(Master.SetFolder & "WLSettings2\DEFWL2.SET", Master.SetFolder & "WLSettings2\" & MKTName & "WL2.SET", True)
                            End If
                        Else
                            If MKTName = "My Web Watchlist" Then
                                File.Copy(Master.SetFolder & "WLSettings2\DEFWLAR2.SET", Master.SetFolder & "WLSettings2\MyWebWLAR2.SET", True)
                            Else
                                File.Copy(Master.SetFolder & "WLSettings2\DEFWLAR2.SET", Master.SetFolder & "WLSettings2\" & MKTName & "WLAR2.SET", True)
                            End If
                        End If
                    End If
                    If Master.WatchlistType = 2 Then
                        If Master.Lang = 0 Then
                            If MKTName = "My Web Watchlist" Then
                                File.Copy(Master.SetFolder & "WLSettings2\FXDEFWL2.SET", Master.SetFolder & "WLSettings2\MyWebWL2.SET", True)
                            Else
                                File.Copy(Master.SetFolder & "WLSettings2\FXDEFWL2.SET", Master.SetFolder & "WLSettings2\" & MKTName & "WL2.SET", True)
                            End If
                        Else
                            If MKTName = "My Web Watchlist" Then
                                File.Copy(Master.SetFolder & "WLSettings2\FXDEFWLAR2.SET", Master.SetFolder & "WLSettings2\MyWebWLAR2.SET", True)
                            Else
                                File.Copy(Master.SetFolder & "WLSettings2\FXDEFWLAR2.SET", Master.SetFolder & "WLSettings2\" & MKTName & "WLAR2.SET", True)
                            End If
                        End If
                    End If
                    If Master.WatchlistType = 3 Then
                        If Master.Lang = 0 Then
                            If MKTName = "My Web Watchlist" Then
                                File.Copy(Master.SetFolder & "WLSettings2\BONDSWL2.SET", Master.SetFolder & "WLSettings2\MyWebWL2.SET", True)
                            Else
                                File.Copy(Master.SetFolder & "WLSettings2\BONDSWL2.SET", Master.SetFolder & "WLSettings2\" & MKTName & "WL2.SET", True)
                            End If
                        Else
                            If MKTName = "My Web Watchlist" Then
                                File.Copy(Master.SetFolder & "WLSettings2\BONDSWLAR2.SET", Master.SetFolder & "WLSettings2\MyWebWLAR2.SET", True)
                            Else
                                File.Copy(Master.SetFolder & "WLSettings2\BONDSWLAR2.SET", Master.SetFolder & "WLSettings2\" & MKTName & "WLAR2.SET", True)
                            End If
                        End If
                    End If
                    ' The customisation state is reset and reapplied only after the settings file
                    ' has been replaced. The user template is then applied through Master.
                    Customized = False
                    CustomizeAll()
                    AppliedTemplate = "0"
                    Master.CallRefilctTemplateToAllWL(Master.WLUserTemplate)
                    Me.WlGrid.DisplayLayout.Bands(0).ColHeadersVisible = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Changes are ignored until HeadersDone is True, so setting the checkbox during setup does not
    ''' hide or show anything.
    ''' </summary>
    Private Sub ChkHideEmpty_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkHideEmpty.CheckedChanged
        If HeadersDone = True Then
            If ChkHideEmpty.Checked = True Then

                HideEmptyColumns()

            Else
                ShowEmptyColumns()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Scans grid columns 0 to 18, except column 2. A column counts as empty when every cell is
    ''' Nothing, DBNull, numerically zero, an empty string or a single space. For each empty column,
    ''' it sets the empty flag in the market's settings class, adds the caption to CboShow if it is
    ''' not there yet, hides the column and removes the caption from CboHide. Any exception ends the
    ''' scan silently, leaving earlier columns hidden.
    ''' </summary>
    Private Sub HideEmptyColumns()
        Try

            Dim col_ctr, col_count, row_ctr, row_count As Integer
            Dim flag As Integer = 0
            Dim BolCbo As Boolean
            col_ctr = 0
            ' The loop stops when col_ctr reaches 19, so it covers indices 0 to 18, the same range
            ' that ShowEmptyColumns restores.
            Do
                ' This shared field is cleared for each column, so a hit in one column does not
                ' carry over to the next.
                VariableFoundInColumn = False
                ' Index 2 is the blank-captioned column, which is never treated as empty.
                If col_ctr = 2 Then
                    'Do Nothing
                Else

                    row_ctr = 0

                    For row_ctr = 0 To Me.WlGrid.Rows.Count - 1
                        If IsNothing(Me.WlGrid.Rows(row_ctr).Cells(col_ctr).Value) OrElse IsDBNull(Me.WlGrid.Rows(row_ctr).Cells(col_ctr).Value) Then Continue For
                        ' A cell passes this test if Val gives a nonzero value or the text is not
                        ' numeric. For example, "0.00" is numeric with Val 0, so the cell is
                        ' skipped. "ABC" is not numeric, so it goes on to the blank check below.
                        If Not (Val(Me.WlGrid.Rows(row_ctr).Cells(col_ctr).Value) = 0) Or Not (IsNumeric(Me.WlGrid.Rows(row_ctr).Cells(col_ctr).Value)) Then
                            ' Only "" and exactly one space count as blank. Text such as two
                            ' spaces fails IsNumeric, so it counts as content.
                            If Not Me.WlGrid.Rows(row_ctr).Cells(col_ctr).Value.ToString = " " And Not Me.WlGrid.Rows(row_ctr).Cells(col_ctr).Value.ToString = "" Then
                                VariableFoundInColumn = True
                                Exit For
                            End If
                        End If
                    Next
                    If Not VariableFoundInColumn Then
                        ' changes Set class Mkt
                        If MarketName <> "FOREX" And Not MarketName Like "*FX*" Then
                            SetClass.SetEmpty(col_ctr, True)
                        Else
                            SetClassMkt.SetEmpty(col_ctr, True)
                        End If

                        BolCbo = False
                        ' Checks CboShow for this caption so it is not added twice. Only captions
                        ' newly added here go into HiddenArr, which ShowEmptyColumns later uses to
                        ' unhide those columns.
                        For col_count = 0 To CboShow.Items.Count - 1
                            If CboShow.Items(col_count).ToString = Me.WlGrid.DisplayLayout.Bands(0).Columns(col_ctr).Header.Caption Then
                                BolCbo = True
                                Exit For
                            End If
                        Next
                        If BolCbo = False Then
                            Me.CboShow.Items.Add(Me.WlGrid.DisplayLayout.Bands(0).Columns(col_ctr).Header.Caption)
                            Me.HiddenArr.Add(Me.WlGrid.DisplayLayout.Bands(0).Columns(col_ctr).Header.Caption)
                        End If
                        ' GetItemIndex looks the caption up as a key in the band's Columns
                        ' collection. This hides the column whose key equals the caption, which is
                        ' col_ctr itself when the key and the caption match.
                        Me.WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndex(Me.WlGrid.DisplayLayout.Bands(0).Columns(col_ctr).Header.Caption)).Hidden = True
                        Me.CboHide.Items.Remove(Me.WlGrid.DisplayLayout.Bands(0).Columns(col_ctr).Header.Caption)
                        ' After the removal, each combo displays its first remaining item, so
                        ' neither one keeps showing a caption that has moved.
                        If Me.CboHide.Items.Count <> 0 Then
                            Me.CboHide.Text = Me.CboHide.Items(0).ToString
                        End If
                        If Me.CboShow.Items.Count <> 0 Then
                            Me.CboShow.Text = Me.CboShow.Items(0).ToString
                        End If
                    End If
                End If
                col_ctr = col_ctr + 1
            Loop Until col_ctr = 19
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Maps indices 0 to 18 to the English default captions, with a single space for index 2 and
    ''' "TickerID" for index 17. For any other index the result is never assigned, so the function
    ''' returns Nothing.
    ''' </summary>
    Private Function GetItemName(ByVal IDXCTR As Integer) As String
        Select Case True
            Case IDXCTR = 0 : GetItemName = "Symbol ID"
            Case IDXCTR = 1 : GetItemName = "Symbol"
            Case IDXCTR = 2 : GetItemName = " "
            Case IDXCTR = 3 : GetItemName = "Description"
            Case IDXCTR = 4 : GetItemName = "P.Close"
            Case IDXCTR = 5 : GetItemName = "High"
            Case IDXCTR = 6 : GetItemName = "Low"
            Case IDXCTR = 7 : GetItemName = "Bid"
            Case IDXCTR = 8 : GetItemName = "Bid Vol"
            Case IDXCTR = 9 : GetItemName = "Ask"
            Case IDXCTR = 10 : GetItemName = "Ask Vol"
            Case IDXCTR = 11 : GetItemName = "Last"
            Case IDXCTR = 12 : GetItemName = "Trades"
            Case IDXCTR = 13 : GetItemName = "%"
            Case IDXCTR = 14 : GetItemName = "Volume"
            Case IDXCTR = 15 : GetItemName = "Value"
            Case IDXCTR = 16 : GetItemName = "+/-"
            Case IDXCTR = 17 : GetItemName = "TickerID"
            Case IDXCTR = 18 : GetItemName = "Avg.Price"
        End Select
    End Function
    ''' <summary>
    ''' Nothing gives -1. Any other name is looked up as a column key in band 0, and the result is
    ''' that column's position.
    ''' </summary>
    Private Function GetItemIndex(ByVal ItemName As String) As Integer
        If IsNothing(ItemName) Then
            Return -1
        End If
        Return WlGrid.DisplayLayout.Bands(0).Columns(ItemName).Index
    End Function
    ''' <summary>
    ''' Reverses HideEmptyColumns. For each index from 0 to 18 whose empty flag is set in the
    ''' market's settings class, it unhides the column and clears the flag. It then unhides every
    ''' column named in HiddenArr and rebuilds both combo boxes from scratch. Unlike
    ''' HideEmptyColumns, it has no Try, so exceptions reach the caller.
    ''' </summary>
    Private Sub ShowEmptyColumns()

        Dim col_ctr, col_count, row_ctr, row_count As Integer
        Dim BolCbo As Boolean
        Dim flag As Integer = 0
        For col_ctr = 0 To 18
            ' This is the same market test HideEmptyColumns uses, so the flags are read from the
            ' class that set them.
            If MarketName <> "FOREX" And Not MarketName Like "*FX*" Then
                ' changes Set class Mkt

                If SetClass.GetEmpty(col_ctr) = True Then
                    Me.WlGrid.DisplayLayout.Bands(0).Columns(col_ctr).Hidden = False
                    SetClass.SetEmpty(col_ctr, False)
                End If
            Else
                'check in Mkt Setting class FX

                If SetClassMkt.GetEmpty(col_ctr) = True Then
                    Me.WlGrid.DisplayLayout.Bands(0).Columns(col_ctr).Hidden = False
                    SetClassMkt.SetEmpty(col_ctr, False)
                End If
            End If
        Next

        For col_ctr = 0 To HiddenArr.Count - 1
            Me.WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndex(HiddenArr(col_ctr).ToString)).Hidden = False
        Next
        ' Both branches clear the combos and refill them through FillHide_Show. The Arabic branch
        ' then translates the lists, and that step must come after the refill, since the
        ' translation only matches the English captions.
        If WlLang = 0 Then
            Me.CboShow.Items.Clear()
            Me.CboHide.Items.Clear()
            Me.FillHide_Show()
        Else
            Me.CboShow.Items.Clear()
            Me.CboHide.Items.Clear()
            Me.FillHide_Show()
            Me.Fill_arabic_Hide()
            Me.Fill_Arabic_Show()
        End If
        If Me.CboHide.Items.Count <> 0 Then
            ' After the rebuild, each combo shows its first item.
            Me.CboHide.Text = Me.CboHide.Items(0)
        End If
        If Me.CboShow.Items.Count <> 0 Then
            Me.CboShow.Text = Me.CboShow.Items(0)
        End If
    End Sub

    ''' <summary>
    ''' Does nothing until HeadersDone is True, and then ColorGrid is not called either, because
    ''' Exit Sub leaves before that line. Turning the box on resets SortingTimerPeriod to 0 and puts
    ''' a direction arrow on the header of column Sort_Index. This handler never sets DynamicSorting
    ''' to True itself.
    ''' </summary>
    Private Sub ChkDynamic_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkDynamic.CheckedChanged
        Try
            If HeadersDone = False Then
                Exit Sub
            End If
            If ChkDynamic.Checked Then
                SortingTimerPeriod = 0

                ' Columns 0 to 3 are refused. For example, Sort_Index 3 shows the message and
                ' unchecks the box, while Sort_Index 4 gets the arrow.
                If Sort_Index <= 3 Then
                    MsgBox("Make sure to select a valid column for dynamic sorting and notice that Symbol, Symbol Alias, Direction, and Description fields cannot be dynamically sorted", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Dynamic sorting") ' <-------  User message box 
                    ' Unchecking the box raises this handler again with Checked False. That call
                    ' clears MSGDisplayed and DynamicSorting and runs ColorGrid, and then this
                    ' call exits without running ColorGrid.
                    ChkDynamic.Checked = False
                    Exit Sub
                End If

                If SI = True Then
                    ' The header arrow goes on column Sort_Index, the column SortWL sorts. SI True
                    ' shows the up arrow, False the down arrow.
                    Me.WlGrid.DisplayLayout.Bands(0).Columns(Sort_Index).Header.Appearance.ImageHAlign = HAlign.Right
                    Me.WlGrid.DisplayLayout.Bands(0).Columns(Sort_Index).Header.Appearance.Image = ImageUpi
                Else
                    Me.WlGrid.DisplayLayout.Bands(0).Columns(Sort_Index).Header.Appearance.ImageHAlign = HAlign.Right
                    Me.WlGrid.DisplayLayout.Bands(0).Columns(Sort_Index).Header.Appearance.Image = ImageDowni
                End If

            Else
                MSGDisplayed = False
                DynamicSorting = False
            End If
        Catch ex As Exception
        End Try
        ' Runs after every path that reaches the end of the Try, whether the box was turned on or
        ' off.
        ColorGrid()
    End Sub

    ' color
    Private Sub ColorGrid()

        Dim ctr As Integer

    End Sub
    ''' <summary>
    ''' Toggles the Volume and Value columns together and saves the new state as one digit, 1 for
    ''' shown and 0 for hidden, in SVV.txt. The file path is relative, so it resolves against the
    ''' current working directory. OpenOrCreate does not truncate, so the digit overwrites the first
    ''' character of an existing file. File errors are swallowed, which also skips the toggle.
    ''' </summary>
    Private Sub ShowVolumeValueToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowVolumeValueToolStripMenuItem.Click
        Try
            Using file As New System.IO.FileStream("SVV.txt", System.IO.FileMode.OpenOrCreate)
            Dim sw As StreamWriter = New StreamWriter(file)
            ' When the item is checked, the columns are hidden and 0 is written. When it is
            ' unchecked, the columns are shown and 1 is written.
            If ShowVolumeValueToolStripMenuItem.Checked = True Then
                ShowVolumeValueToolStripMenuItem.Checked = False
                ' The columns are found by their keys "Volume" and "Value", not by position.
                WlGrid.DisplayLayout.Bands(0).Columns("Volume").Hidden = True
                WlGrid.DisplayLayout.Bands(0).Columns("Value").Hidden = True

                sw.Write(0)
                sw.Flush()
                ' Closing the writer also closes the underlying FileStream. The Using block's
                ' later Dispose on that stream then has nothing left to do.
                sw.Close()
            ElseIf ShowVolumeValueToolStripMenuItem.Checked = False Then
                ShowVolumeValueToolStripMenuItem.Checked = True
                WlGrid.DisplayLayout.Bands(0).Columns("Volume").Hidden = False
                WlGrid.DisplayLayout.Bands(0).Columns("Value").Hidden = False
                sw.Write(1)
                sw.Flush()
                sw.Close()
            End If
            End Using
        Catch ex As System.IO.FileNotFoundException
        Catch ex As Exception
        End Try

    End Sub
#End Region
End Class
End Namespace
