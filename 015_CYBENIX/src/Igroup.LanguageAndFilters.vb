' Igroup is a user control that switches its menus and the iGridgrouped captions to Arabic when
' Master.Lang is 1, opens the selected order in a popup, and applies row filters to band 0 of the
' grid. DoFilterCompleted filters column 2 by Master.mappedUserId and column 17 through
' CybenixCustomExecutedFilter. doFilterBroker filters column 7 by Master.UserName, and only once,
' guarded by SettingFilterForBrokerIsDone. Both filter paths move to the grid's UI thread with
' Invoke, lock the grid, and suspend layout and row synchronization while they change conditions.
' The menu handlers read symbol and market from cells 5 and 6 of Selected_Row_parent to find a
' ticker id. Option Compare Text makes every "=" string test here ignore case.
Option Compare Text
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
Partial Public Class Igroup
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Overwrites the designer texts with Arabic ones. Most grid columns are addressed by position,
    ''' so these indexes must match the band's column order; an index that is out of range throws
    ''' into the constructor, because nothing here catches it.
    ''' </summary>
    Friend Sub ChangeLang()

        ResToolStripMenuItem.Text = "إعادة الطلب مرة أخرى            (R)"
        OrderHToolStripMenuItem.Text = "تاريخ الطلب                (H)"
        Mnususpend.Text = "إيقاف                         (S)"
        OrderRejectionResonToolStripMenuItem.Text = "سبب رفض الطلب"

        tlpop.Text = "الطلب في شاشة مستقلة"
        ChartsToolStripMenuItem.Text = "رسم بياني"
        SymbolInfoToolStripMenuItem.Text = "معلومات الرمز"
        MarketDepthToolStripMenuItem.Text = "عمق السوق"
        FullQuoteToolStripMenuItem.Text = "شاشة أسعار شاملة"
        SymbolTradesToolStripMenuItem.Text = "التوقيت و التداولات"
        ToolStripMenuItem9.Text = "إظهار/إخفاء الأعمدة"
        ToolStripMenuItem7.Text = "إعادة ضبط الأعمدة"
        AutoFitColumnsToWidthToolStripMenuItem.Text = "الأعمدة تملأ الشاشة"

        iGridgrouped.DisplayLayout.Bands(0).Columns(1).Header.Caption = "التاريخ"
        iGridgrouped.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextHAlign = HAlign.Center
        iGridgrouped.DisplayLayout.Bands(0).Columns("Fullname").Header.Caption = "إسم المستخدم"
        iGridgrouped.DisplayLayout.Bands(0).Columns(2).Header.Caption = "رقم المستخدم"
        iGridgrouped.DisplayLayout.Bands(0).Columns(2).Header.Appearance.TextHAlign = HAlign.Center
        iGridgrouped.DisplayLayout.Bands(0).Columns(15).Header.Caption = "المستخدم الفرعي"
        iGridgrouped.DisplayLayout.Bands(0).Columns(15).Header.Appearance.TextHAlign = HAlign.Center
        iGridgrouped.DisplayLayout.Bands(0).Columns(3).Header.Caption = "رقم الطلب"
        iGridgrouped.DisplayLayout.Bands(0).Columns(3).Header.Appearance.TextHAlign = HAlign.Center
        iGridgrouped.DisplayLayout.Bands(0).Columns(4).Header.Caption = "النوع"
        iGridgrouped.DisplayLayout.Bands(0).Columns(4).Header.Appearance.TextHAlign = HAlign.Center
        iGridgrouped.DisplayLayout.Bands(0).Columns(5).Header.Caption = "الرمز"
        iGridgrouped.DisplayLayout.Bands(0).Columns(5).Header.Appearance.TextHAlign = HAlign.Center
        iGridgrouped.DisplayLayout.Bands(0).Columns(19).Header.Caption = "الكمية"
        iGridgrouped.DisplayLayout.Bands(0).Columns(19).Header.Appearance.TextHAlign = HAlign.Center
        iGridgrouped.DisplayLayout.Bands(0).Columns(18).Header.Caption = " معدل السعر"
        iGridgrouped.DisplayLayout.Bands(0).Columns(18).Header.Appearance.TextHAlign = HAlign.Center
        iGridgrouped.DisplayLayout.Bands(0).Columns(6).Header.Caption = "السوق"
        iGridgrouped.DisplayLayout.Bands(0).Columns(6).Header.Appearance.TextHAlign = HAlign.Center
        iGridgrouped.DisplayLayout.Bands(0).Columns(7).Header.Caption = "وُضع من قبل"
        iGridgrouped.DisplayLayout.Bands(0).Columns(7).Header.Appearance.TextHAlign = HAlign.Center
        iGridgrouped.DisplayLayout.Bands(0).Columns(8).Header.Caption = "رقم الطلب في السوق"
        iGridgrouped.DisplayLayout.Bands(0).Columns(8).Header.Appearance.TextHAlign = HAlign.Center
        iGridgrouped.DisplayLayout.Bands(0).Columns(9).Header.Caption = "رقم التنفيذ"
        iGridgrouped.DisplayLayout.Bands(0).Columns(9).Header.Appearance.TextHAlign = HAlign.Center
        iGridgrouped.DisplayLayout.Bands(0).Columns(17).Header.Caption = "الحالة"
        iGridgrouped.DisplayLayout.Bands(0).Columns(17).Header.Appearance.TextHAlign = HAlign.Center
        iGridgrouped.DisplayLayout.Bands(0).Columns(22).Header.Caption = "الكميه الباقيه"
        iGridgrouped.DisplayLayout.Bands(0).Columns(22).Header.Appearance.TextHAlign = HAlign.Center
        iGridgrouped.DisplayLayout.Bands(0).Columns(23).Header.Caption = "الكمية الأصلية"
        iGridgrouped.DisplayLayout.Bands(0).Columns(23).Header.Appearance.TextHAlign = HAlign.Center
        iGridgrouped.DisplayLayout.Bands(0).Columns(24).Header.Caption = "المُنفّذ"
        iGridgrouped.DisplayLayout.Bands(0).Columns(24).Header.Appearance.TextHAlign = HAlign.Center
        iGridgrouped.DisplayLayout.Bands(0).Columns(20).Header.Caption = "أمين الحفظ"
        iGridgrouped.DisplayLayout.Bands(0).Columns(20).Header.Appearance.TextHAlign = HAlign.Center
        iGridgrouped.DisplayLayout.Bands(0).Columns(21).Header.Caption = "السعر"
        iGridgrouped.DisplayLayout.Bands(0).Columns(21).Header.Appearance.TextHAlign = HAlign.Center
        ' Band 1 is the child band shown under expandable band 0 rows, and it has its own column
        ' numbering.
        iGridgrouped.DisplayLayout.Bands(1).Columns(0).Header.Caption = "الرقم  الفرعي"
        iGridgrouped.DisplayLayout.Bands(1).Columns(0).Header.Appearance.TextHAlign = HAlign.Center
        iGridgrouped.DisplayLayout.Bands(1).Columns(1).Header.Caption = "الكميه"
        iGridgrouped.DisplayLayout.Bands(1).Columns(1).Header.Appearance.TextHAlign = HAlign.Center
        iGridgrouped.DisplayLayout.Bands(1).Columns(2).Header.Caption = "السعر"
        iGridgrouped.DisplayLayout.Bands(1).Columns(2).Header.Appearance.TextHAlign = HAlign.Center
        iGridgrouped.DisplayLayout.Bands(1).Columns(3).Header.Caption = "الحاله"
        iGridgrouped.DisplayLayout.Bands(1).Columns(3).Header.Appearance.TextHAlign = HAlign.Center
        iGridgrouped.DisplayLayout.Bands(1).Columns(9).Header.Caption = "المُنفّذ"
        iGridgrouped.DisplayLayout.Bands(1).Columns(9).Header.Appearance.TextHAlign = HAlign.Center

        iGridgrouped.DisplayLayout.Bands(1).Columns(10).Header.Caption = "التاريخ"
        iGridgrouped.DisplayLayout.Bands(1).Columns(10).Header.Appearance.TextHAlign = HAlign.Center

        iGridgrouped.DisplayLayout.Bands(1).Columns(11).Header.Caption = "رقم التنفيذ"
        iGridgrouped.DisplayLayout.Bands(1).Columns(11).Header.Appearance.TextHAlign = HAlign.Center

        NewAlertToolStripMenuItem.Text = "تنبيه جديد"
        NewConditionalOrderToolStripMenuItem.Text = "أمر مشروط جديد"
    End Sub
    ''' <summary>
    ''' Sets ext to "Ar" only on the Arabic path; otherwise ext keeps whatever value it already has.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' ChangeLang must run after InitializeComponent, because it writes to controls that
        ' InitializeComponent creates.
        If Master.Lang = 1 Then
            ChangeLang()
            ext = "Ar"
        End If

    End Sub
    Private Sub iGrid1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles iGridgrouped.MouseDoubleClick
    End Sub

    Private Sub tlpop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlpop.Click
        Try
            ' Expandable rows are band 0 parents and carry the order number in cell 3. For a
            ' selected child row, the id is read from its ParentRow. With no selection, Rows(0)
            ' throws and the empty Catch ends the click silently.
            If iGridgrouped.Selected.Rows(0).IsExpandable Then
                Dim mId As Integer = iGridgrouped.Selected.Rows(0).Cells(3).Value
                Dim mfrmManagePOPUP = New frmManagePOPUP(mId)
                mfrmManagePOPUP.StartPosition = FormStartPosition.CenterScreen
                mfrmManagePOPUP.Show()

            Else
                Dim mId As Integer = iGridgrouped.Selected.Rows(0).ParentRow.Cells(3).Value
                Dim mfrmManagePOPUP = New frmManagePOPUP(mId)
                mfrmManagePOPUP.StartPosition = FormStartPosition.CenterScreen
                mfrmManagePOPUP.Show()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the band 0 filters from scratch on each call: it clears the old conditions for
    ''' columns 17 and 2, then adds the user-id and custom status conditions.
    ''' </summary>
    Public Sub DoFilterCompleted()


        ' Hosted inside frmMultiOrders2, the grid is left unfiltered; because of Option Compare
        ' Text, this name test ignores case.
        If ParentForm.Name = "frmMultiOrders2" Then Exit Sub

        If Not IsHandleCreated Or iGridgrouped.IsDisposed Then Exit Sub
        ' Calls from other threads re-enter this method on the grid's thread and return at once,
        ' so the work below always runs on the UI thread.
        If iGridgrouped.InvokeRequired Then
            iGridgrouped.Invoke(New GeneralDelegate(AddressOf DoFilterCompleted))
            Exit Sub
        End If
        SyncLock iGridgrouped

            ' Suspending layout and row synchronization lets the changes below trigger a single
            ' refresh instead of one per condition.
            iGridgrouped.SuspendLayout()
            iGridgrouped.SuspendRowSynchronization()
            Try
                Dim operationsBand As Infragistics.Win.UltraWinGrid.UltraGridBand = iGridgrouped.DisplayLayout.Bands(0)

                iGridgrouped.DisplayLayout.FilterDropDownButtonImage = My.Resources.head
                iGridgrouped.DisplayLayout.FilterDropDownButtonImageActive = My.Resources.head

                operationsBand.Columns(17).AllowRowFiltering = DefaultableBoolean.True
                operationsBand.Columns(25).AllowRowFiltering = DefaultableBoolean.True
                ' AllRowsInBand applies the column filters to every row of band 0 together rather
                ' than to each row island separately.
                operationsBand.Override.RowFilterMode = RowFilterMode.AllRowsInBand
                ' Clearing first keeps repeated calls from piling up duplicate conditions.
                operationsBand.ColumnFilters(17).FilterConditions.Clear()


                operationsBand.Columns(2).AllowRowFiltering = DefaultableBoolean.True
                operationsBand.Override.RowFilterMode = RowFilterMode.AllRowsInBand
                operationsBand.ColumnFilters(2).FilterConditions.Clear()
                ' Normalizes the mapped id. Nothing becomes "0" and line feeds are removed. Blank,
                ' a single space, or "0" then filter with Like 0. For example, " 42" followed by a
                ' line feed becomes " 42", which is not blank, so Trim gives a Like "42"
                ' condition.
                If IsNothing(Master.mappedUserId) Then Master.mappedUserId = "0"
                Master.mappedUserId = Master.mappedUserId.Replace(vbLf, "")
                If Master.mappedUserId = "" Or Master.mappedUserId = " " Or Master.mappedUserId = "0" Then

                    operationsBand.ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, 0)
                Else
                    operationsBand.ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, Trim(Master.mappedUserId))

                End If


                ' The custom operator passes the decision for column 17 rows to
                ' CybenixCustomExecutedFilter; the empty string is the comparison value it
                ' receives.
                operationsBand.ColumnFilters(17).FilterConditions.Add(New CybenixCustomExecutedFilter(operationsBand.Columns(17), FilterComparisionOperator.Custom, ""))

            Catch ex As Exception
                ' A failure is only logged. Execution still reaches the resume calls after the Try
                ' block, so the grid does not stay suspended.
                Master.Logger("DoFilterCompleted()", Now, ex.ToString)
            End Try
            ' Layout and row synchronization are resumed, then Update forces the pending repaint
            ' at once.
            iGridgrouped.ResumeLayout()
            iGridgrouped.ResumeRowSynchronization()
            iGridgrouped.Update()

        End SyncLock

    End Sub
    Public Sub doFilterNotComplted()
    End Sub
    ''' <summary>
    ''' Sets the flag before calling GoSetFilterForBroker, so later calls skip the work.
    ''' GoSetFilterForBroker clears the flag again if applying the filter fails, which allows a
    ''' retry.
    ''' </summary>
    Public Sub doFilterBroker()
        Console.WriteLine(Name + " In do filter broker")
        If Not IsHandleCreated Or iGridgrouped.IsDisposed Then Exit Sub

        If Not SettingFilterForBrokerIsDone Then
            SettingFilterForBrokerIsDone = True
            GoSetFilterForBroker()
        End If

    End Sub
    ''' <summary>
    ''' Restricts band 0 to rows whose column 7 matches Master.UserName. IsDoFilterForBroker is True
    ''' only while the filter is being applied on the UI thread.
    ''' </summary>
    Private Sub GoSetFilterForBroker()


        ' Same thread-marshalling pattern as DoFilterCompleted: the worker-thread call re-invokes
        ' itself on the grid's thread and exits.
        If iGridgrouped.InvokeRequired Then
            iGridgrouped.Invoke(New GeneralDelegate(AddressOf GoSetFilterForBroker))
            Exit Sub
        End If
        IsDoFilterForBroker = True
        SyncLock iGridgrouped
            iGridgrouped.SuspendLayout()
            iGridgrouped.SuspendRowSynchronization()
            Try
                Dim operationsBand As Infragistics.Win.UltraWinGrid.UltraGridBand = iGridgrouped.DisplayLayout.Bands(0)

                iGridgrouped.DisplayLayout.FilterDropDownButtonImage = My.Resources.head
                iGridgrouped.DisplayLayout.FilterDropDownButtonImageActive = My.Resources.head
                operationsBand.Columns(7).AllowRowFiltering = DefaultableBoolean.True

                operationsBand.Override.RowFilterMode = RowFilterMode.AllRowsInBand

                ' The old column 7 conditions are cleared so that only the current user's name
                ' remains as a condition.
                operationsBand.ColumnFilters(7).FilterConditions.Clear()
                operationsBand.ColumnFilters(7).FilterConditions.Add(FilterComparisionOperator.Like, Master.UserName)

            Catch ex As Exception
                Master.Logger("GoSetFilterForBroker()", Now, ex.ToString)
                ' Resetting the flag lets a later doFilterBroker call try again after an error.
                SettingFilterForBrokerIsDone = False
            End Try
            iGridgrouped.ResumeLayout()
            iGridgrouped.ResumeRowSynchronization()
            iGridgrouped.Update()
        End SyncLock
        IsDoFilterForBroker = False

    End Sub
    ''' <summary>
    ''' Opens a chart for the selected order's symbol. The ticker id comes from GetTickerID, using
    ''' the symbol in cell 5, the fixed argument "1", and the market in cell 6.
    ''' </summary>
    Private Sub ChartsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChartsToolStripMenuItem.Click
        Master.BroadCastBackRequest()
        Dim symbol As String = Selected_Row_parent.Cells(5).Value

        Dim tid As String = GetTickerID(Selected_Row_parent.Cells(5).Value, "1", Selected_Row_parent.Cells(6).Value)


        ' Finds the main window among the open forms by the form's Name and hands it the ticker id
        ' and symbol.
        Dim frm As frmNewMaster3 = My.Application.OpenForms(frmNewMaster3.Name)
        frm.CallChart(tid, symbol)
    End Sub

    ''' <summary>
    ''' Resolves the selected row's ticker id and opens the full symbol information page for it in a
    ''' web content window. Any error is logged under the label "FinancalInfo()".
    ''' </summary>
    Private Sub SymbolInfoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SymbolInfoToolStripMenuItem.Click
        Try
            Dim tid As String = GetTickerID(Selected_Row_parent.Cells(5).Value, "1", Selected_Row_parent.Cells(6).Value)

            Dim mark As String = Master.TIDVSSymbol(tid)
            Dim mkt As String = Master.TidVsMKT(tid)
            ' The title combines the symbol and market that Master maps from the ticker id, for
            ' example "Symbol Info X@Y".
            Dim title As String = "Symbol Info " & mark & "@" & mkt
            ' This relative URL passes the ticker id, and its zero-valued display flags turn off
            ' the page's menu, header, spacing, breadcrumbs and commands.
            Dim url As String = "/brokers/full_symbol_info.php?tickerId=" & tid & "&displayMenu=0&displayHeader=0&displaySpace=0&displayBreadCrumbs=0&displayCommands=0"
            Master.Open_WEB_ContentPage(url, title, -1, -1, -1, -1, 0)
        Catch ex As Exception
            Master.Logger("FinancalInfo()", Now, ex.ToString())
        End Try
    End Sub
End Class
End Namespace
