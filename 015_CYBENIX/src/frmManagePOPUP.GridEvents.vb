' Option Compare Text makes every = string comparison here case-insensitive. The code handles
' events for the orders grid and the symbol picker on this popup. Choosing or entering a symbol
' sets NeedSpSymbol and MSymbol, shows the symbol's market name in LBLMKT, and then calls
' doFilter. The grid's header checkbox decides whether cmdCancelAll is enabled. For rows in a
' Pending or Active state, InitializeRow gives the Price cell a drop-down editor offering the
' current price or "Mkt". It gets that editor through the shared editorsValueList field, which
' GetValueListData fills.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports System.Data
Imports ZalriVio

Namespace CYBENIX
Partial Public Class frmManagePOPUP
    Inherits OwnTitleBar.Form1

    Private Sub iGrid1_AfterHeaderCheckStateChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterHeaderCheckStateChangedEventArgs) Handles iGrid1.AfterHeaderCheckStateChanged
        ' The header reports Indeterminate when only some rows are checked, so the button is
        ' enabled as soon as at least one row is checked.
        If (e.Column.GetHeaderCheckedState(iGrid1.Rows) = CheckState.Indeterminate) Or (e.Column.GetHeaderCheckedState(iGrid1.Rows) = CheckState.Checked) Then
            cmdCancelAll.Enabled = True
        Else
            cmdCancelAll.Enabled = False
        End If
    End Sub

    Private Sub cbSymbols_GotFocus(sender As Object, e As EventArgs) Handles cbSymbols.GotFocus
        Try
            cbSymbols.TextRenderingMode = TextRenderingMode.GDI
            ' Selecting the whole text lets the next keystrokes replace the current symbol instead
            ' of adding to it.
            cbSymbols.Textbox.SelectAll()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cbSymbols_KeyDown(sender As Object, e As KeyEventArgs) Handles cbSymbols.KeyDown
        Try
            If e.KeyCode.Equals(Keys.Enter) Then
                ' Pressing Enter on an empty box clears the symbol filter and shows "All Symbols"
                ' again.
                If cbSymbols.Text.Length = 0 Then
                    cbSymbols.Text = "All Symbols"
                    LBLMKT.Text = ""
                    NeedSpSymbol = False
                Else
                    NeedSpSymbol = True
                    MSymbol = cbSymbols.Text
                    ' SelectedRow is Nothing when the typed text matches no row in the list, so
                    ' the market label is cleared instead.
                    If cbSymbols.SelectedRow IsNot Nothing Then
                        LBLMKT.Text = cbSymbols.SelectedRow.GetCellValue("MarketName").ToString
                    Else
                        LBLMKT.Text = ""
                    End If
                End If
                doFilter()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cbSymbols_Leave(sender As Object, e As EventArgs) Handles cbSymbols.Leave
        ' Single quotes are doubled to escape them in the DataTable.Select expression, so the text
        ' A'B becomes 'A''B'. Trim ignores spaces at either end.
        Dim Drow() As DataRow = ObjDsAll.DtSymbols.Select("SymbolAlias = '" & Trim(cbSymbols.Text).Replace("'", "''") & "'")
        ' An alias with no match only resets what the box and label show. NeedSpSymbol and MSymbol
        ' stay as they are, and doFilter is not called.
        If Drow.Length = 0 Then
            cbSymbols.Text = "All Symbols"
            LBLMKT.Text = ""
        End If
    End Sub

    Private Sub cbSymbols_RowSelected(ByVal sender As Object, ByVal e As RowSelectedEventArgs) Handles cbSymbols.RowSelected
        ' Because of Option Compare Text, "all symbols" also counts as the reset value here.
        If cbSymbols.Text = "All Symbols" Or cbSymbols.Text.Length = 0 Then
            cbSymbols.Text = "All Symbols"
            NeedSpSymbol = False
            LBLMKT.Text = ""
        Else
            NeedSpSymbol = True
            MSymbol = cbSymbols.Text
            If cbSymbols.SelectedRow IsNot Nothing Then
                LBLMKT.Text = cbSymbols.SelectedRow.GetCellValue("MarketName").ToString
            Else
                LBLMKT.Text = ""
            End If
        End If
        doFilter()
    End Sub

    Private Sub cboGroupID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGroupID.SelectedIndexChanged

    End Sub

    Private Sub iGrid1_AfterRowEditTemplateClosed(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterRowEditTemplateClosedEventArgs) Handles iGrid1.AfterRowEditTemplateClosed

    End Sub

    Private Sub iGrid1_BeforeCellUpdate(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeCellUpdateEventArgs) Handles iGrid1.BeforeCellUpdate
        Dim nValue As Object
        ' Column 5 holds the order side and column 13 the order state, in English or Arabic text.
        ' Every branch assigns WLtemplateDefault.PRowForeColor, so a new value in either column
        ' gets that colour whatever it is.
        Select Case e.Cell.Column.Index
            Case 5 'side
                nValue = e.NewValue
                If nValue = "Buy" OrElse nValue = "شراء" Then
                    e.Cell.Appearance.ForeColor = WLtemplateDefault.PRowForeColor
                Else
                    e.Cell.Appearance.ForeColor = WLtemplateDefault.PRowForeColor
                End If
            Case 13
                nValue = e.NewValue
                If nValue = "Pending" OrElse nValue = "Active" OrElse nValue = "فعّال" OrElse nValue = "قيد التنفيذ" Then
                    e.Cell.Appearance.ForeColor = WLtemplateDefault.PRowForeColor
                ElseIf nValue = "Completed" OrElse nValue = "منجز" Then
                    e.Cell.Appearance.ForeColor = WLtemplateDefault.PRowForeColor
                Else
                    e.Cell.Appearance.ForeColor = WLtemplateDefault.PRowForeColor
                End If
        End Select
    End Sub

    Private Sub iGrid1_BeforeCellCancelUpdate(ByVal sender As Object, ByVal e As CancelableCellEventArgs) Handles iGrid1.BeforeCellCancelUpdate

    End Sub

    ''' <summary>
    ''' For a price "12.50", the list holds "12.50" and "Mkt". Each call replaces the
    ''' editorsValueList field with a new list. That list has one item, and its Tag holds the combo
    ''' editor built on those choices.
    ''' </summary>
    Function GetValueListData(ByVal price As String) As Infragistics.Win.ValueList
        ' create and populate the value list
        Dim priceValueList As ValueList = New ValueList()
        Dim embeddableEditor As EmbeddableEditorBase = Nothing

        Dim eSettings As Infragistics.Win.UltraWinEditors.DefaultEditorOwnerSettings = Nothing

        editorsValueList = New ValueList()
        eSettings = New Infragistics.Win.UltraWinEditors.DefaultEditorOwnerSettings()
        priceValueList.ValueListItems.Add(price)
        priceValueList.ValueListItems.Add("Mkt")
        eSettings.ValueList = priceValueList
        eSettings.DataType = GetType(String)

        embeddableEditor = New EditorWithCombo(New Infragistics.Win.UltraWinEditors.DefaultEditorOwner(eSettings))
        editorsValueList.ValueListItems.Add("Drop-down using ValueList").Tag = embeddableEditor
        Return editorsValueList
    End Function


    Private Sub iGrid1_InitializeRow(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs)
        Dim Price As String = e.Row.Cells("Price").Text
        ' Cell 13 is the same state column that BeforeCellUpdate colours.
        Dim State As String = e.Row.Cells(13).Text

        If State = "Pending" Or State = "Active" Or State = "فعّال" Or State = "قيد التنفيذ" Then

            ' Commas are removed only for the numeric test, so "1,234.5" passes. The drop-down
            ' still shows the original text with its comma.
            If IsNumeric(Price.Replace(",", "")) Then
                Dim vl As ValueList = GetValueListData(e.Row.Cells("Price").Text)
                Dim embedEdit As EmbeddableEditorBase = Nothing
                ' The editor is read from the editorsValueList field instead of vl. This gives the
                ' same editor, because GetValueListData returns that field.
                embedEdit = editorsValueList.ValueListItems(0).Tag
                e.Row.Cells("Price").Editor = embedEdit
            End If
        End If
    End Sub


    Private Sub iGrid1_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles iGrid1.MouseHover
        ' ShowPanle runs on each hover over the grid.
        ShowPanle()
    End Sub
End Class
End Namespace
