' Sets up how the grouped order grid (iGridgrouped) looks and which columns users can pick. It
' colors cells in the Type and Status columns according to their exact text, in both English and
' Arabic. It also removes internal columns from the column chooser, captions the PFill column by
' language, and hides columns in band 0 on the UI thread. Finally, it runs a broker filter after
' orders are read when two flags allow it. Every grid method expects the named columns and bands
' to already exist in iGridgrouped's layout, because an exception ends the method at the first
' missing one.
Option Compare Text

#Region "Imports"

Imports System.Data.OleDb
Imports CYBENIX.ZalriVio

#End Region

Namespace CYBENIX
Partial Public Class Igroup
    Inherits UserControl

#Region "  Global  "


#End Region

#Region " iGridcons, iGridgrouped UltraGridExcelExporter1's Events "
    ''' <summary>
    ''' Excel export handler that forces band 0 headers to stay fixed on top in the layout passed
    ''' with the event. Only band 0 is changed; child bands keep their own header placement in the
    ''' exported sheet.
    ''' </summary>
    Private Sub UltraGridExcelExporter1_ExportStarted(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.ExcelExport.ExportStartedEventArgs)
        e.Layout.Bands(0).Override.HeaderPlacement = Infragistics.Win.UltraWinGrid.HeaderPlacement.FixedOnTop
    End Sub


#End Region

#Region "Initializing"


#End Region

    ''' <summary>
    ''' Builds two value-based appearances and attaches them to grid columns. Each
    ''' ConditionValueAppearance pairs a condition array with an appearance array by index, so
    ''' condition n uses appearance n. Reordering one array without the other puts colors on the
    ''' wrong values. Any exception, such as a missing column, is shown in a message box, and any
    ''' assignment made before it stays in effect.
    ''' </summary>
    Public Sub ApplyConditionalAppearnce()
        Try
            Dim ConditionValueAppearance As New Infragistics.Win.ConditionValueAppearance()
            Dim appearance0 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
            Dim appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
            Dim appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
            Dim appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()


            ' Every appearance in this method sets the same BackColor2, gradient style and bold
            ' flag. Only BackColor differs, and that is what tells the value groups apart.
            appearance0.BackColor = Color.Green
            appearance0.BackColor2 = Color.Transparent
            appearance0.BackGradientStyle = 37
            appearance0.FontData.Bold = 1
            appearance1.BackColor = Color.Green
            appearance1.BackColor2 = Color.Transparent
            appearance1.BackGradientStyle = 37
            appearance1.FontData.Bold = 1
            appearance12.BackColor = Color.Red
            appearance12.BackColor2 = Color.Transparent
            appearance12.BackGradientStyle = 37
            appearance12.FontData.Bold = 1
            appearance33.BackColor = Color.Red
            appearance33.BackColor2 = Color.Transparent
            appearance33.BackGradientStyle = 37
            appearance33.FontData.Bold = 1


            ' There are four conditions (upper bound 3), matched in order to four appearances.
            ' "Buy" and the Arabic value after it get green, and "Sell" and the Arabic value after
            ' it get red. Both arrays must keep the same length and order.
            ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(
                 New Infragistics.Win.ICondition(3) {New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Buy", False, GetType(String)),
                                            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "شراء", False, GetType(String)),
                                           New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Sell", False, GetType(String)),
                                            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "بيع", False, GetType(String))},
                 New Infragistics.Win.Appearance() {appearance0, appearance1, appearance12, appearance33})
            ' Type coloring is applied to band 0 only, so rows in child bands are not colored by
            ' Type.
            iGridgrouped.DisplayLayout.Bands(0).Columns("Type").ValueBasedAppearance = ConditionValueAppearance


            ''STATUS
            Dim appearance0p As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
            Dim appearance01 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
            Dim appearance12p As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
            Dim appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
            Dim appearance34p As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
            Dim appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()

            Dim appearance0p1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
            Dim appearance01p As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
            Dim appearance8p9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
            Dim appearance1p2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
            Dim appearance2p3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
            Dim appearance3p4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
            Dim appearance4p5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()

            Dim appearance34p56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()


            appearance0p.BackColor = Color.Blue
            appearance0p.BackColor2 = Color.Transparent
            appearance0p.BackGradientStyle = 37
            appearance0p.FontData.Bold = 1
            appearance01.BackColor = Color.Blue
            appearance01.BackColor2 = Color.Transparent
            appearance01.BackGradientStyle = 37
            appearance01.FontData.Bold = 1
            appearance12p.BackColor = Color.Red
            appearance12p.BackColor2 = Color.Transparent
            appearance12p.BackGradientStyle = 37
            appearance12p.FontData.Bold = 1
            appearance23.BackColor = Color.Red
            appearance23.BackColor2 = Color.Transparent
            appearance23.BackGradientStyle = 37
            appearance23.FontData.Bold = 1
            appearance34p.BackColor = Color.Green
            appearance34p.BackColor2 = Color.Transparent
            appearance34p.BackGradientStyle = 37
            appearance34p.FontData.Bold = 1
            appearance45.BackColor = Color.Green
            appearance45.BackColor2 = Color.Transparent
            appearance45.BackGradientStyle = 37
            appearance45.FontData.Bold = 1

            appearance0p1.BackColor = Color.Blue
            appearance0p1.BackColor2 = Color.Transparent
            appearance0p1.BackGradientStyle = 37
            appearance0p1.FontData.Bold = 1
            appearance01p.BackColor = Color.Blue
            appearance01p.BackColor2 = Color.Transparent
            appearance01p.BackGradientStyle = 37
            appearance01p.FontData.Bold = 1
            appearance8p9.BackColor = Color.Red
            appearance8p9.BackColor2 = Color.Transparent
            appearance8p9.BackGradientStyle = 37
            appearance8p9.FontData.Bold = 1
            appearance1p2.BackColor = Color.Red
            appearance1p2.BackColor2 = Color.Transparent
            appearance1p2.BackGradientStyle = 37
            appearance1p2.FontData.Bold = 1
            appearance2p3.BackColor = Color.Orange
            appearance2p3.BackColor2 = Color.Transparent
            appearance2p3.BackGradientStyle = 37
            appearance2p3.FontData.Bold = 1
            appearance3p4.BackColor = Color.Orange
            appearance3p4.BackColor2 = Color.Transparent
            appearance3p4.BackGradientStyle = 37
            appearance3p4.FontData.Bold = 1
            appearance4p5.BackColor = Color.Violet
            appearance4p5.BackColor2 = Color.Transparent
            appearance4p5.BackGradientStyle = 37
            appearance4p5.FontData.Bold = 1

            appearance34p56.BackColor = Color.Violet
            appearance34p56.BackColor2 = Color.Transparent
            appearance34p56.BackGradientStyle = 37
            appearance34p56.FontData.Bold = 1

            ' These appearances are declared late but still appear in the array. Position in the
            ' array, not declaration order, decides which value they color. appearance7p112 sits
            ' at index 16, so it colors the Arabic value before "Sent", and appearance7p8 at index
            ' 17 colors "Sent"; both are blue.
            Dim appearance5p6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
            Dim appearance6p7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()

            Dim appearance7p8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()

            appearance5p6.BackColor = Color.Purple
            appearance5p6.BackColor2 = Color.Transparent
            appearance5p6.BackGradientStyle = 37
            appearance5p6.FontData.Bold = 1

            appearance6p7.BackColor = Color.Purple
            appearance6p7.BackColor2 = Color.Transparent
            appearance6p7.BackGradientStyle = 37
            appearance6p7.FontData.Bold = 1

            Dim appearance7p112 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
            appearance7p8.BackColor = Color.Blue
            appearance7p8.BackColor2 = Color.Transparent
            appearance7p8.BackGradientStyle = 37
            appearance7p8.FontData.Bold = 1
            appearance7p112.BackColor = Color.Blue
            appearance7p112.BackColor2 = Color.Transparent
            appearance7p112.BackGradientStyle = 37
            appearance7p112.FontData.Bold = 1


            ' There are eighteen conditions (upper bound 17), matched by index to eighteen
            ' appearances. Each English status sits next to an Arabic value that gets the same
            ' color: Active and Pending blue, Rejected and Cancelled red, Completed green, Expired
            ' orange, Partially Filled violet, Suspended purple, Sent blue. For example, "Expired"
            ' is condition 11, so it takes appearance3p4, which is Orange.
            ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(
                 New Infragistics.Win.ICondition(17) {New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "فعّال", False, GetType(String)),
                                           New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Active", False, GetType(String)),
                                            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "مرفوض", False, GetType(String)),
                                            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Rejected", False, GetType(String)),
                                             New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Completed", False, GetType(String)),
                                            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "منجز", False, GetType(String)),
                                            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "قيد التنفيذ", False, GetType(String)),
                                            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Pending", False, GetType(String)),
                                            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "ملغى", False, GetType(String)),
                                            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Cancelled", False, GetType(String)),
                                            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "انتهت مدته", False, GetType(String)),
                                           New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Expired", False, GetType(String)),
                                             New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Partially Filled", False, GetType(String)),
                                             New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "منجز جزئيا", False, GetType(String)),
                                              New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Suspended", False, GetType(String)),
                                            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "موقوف", False, GetType(String)),
                                              New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "تم إرساله", False, GetType(String)),
                                            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Sent", False, GetType(String))},
                 New Infragistics.Win.Appearance() {appearance0p, appearance01, appearance12p, appearance23, appearance34p, appearance45, appearance0p1, appearance01p, appearance8p9, appearance1p2, appearance2p3, appearance3p4, appearance4p5, appearance34p56, appearance5p6, appearance6p7, appearance7p112, appearance7p8})

            ' One object is shared by the Status columns of both bands, so changing its conditions
            ' later affects both. If band 1 has no Status column, the exception comes after band 0
            ' and Type are already colored.
            iGridgrouped.DisplayLayout.Bands(0).Columns("Status").ValueBasedAppearance = ConditionValueAppearance
            iGridgrouped.DisplayLayout.Bands(1).Columns("Status").ValueBasedAppearance = ConditionValueAppearance
        Catch ex As Exception
            ' The message box shows the full exception text, including the stack trace.
            MsgBox(ex.ToString)
        Finally

        End Try

    End Sub
    ''' <summary>
    ''' Removes internal band 0 columns from the column chooser and sets the chooser caption for
    ''' PFill. Errors are dropped without any message, so a missing column name stops the With block
    ''' at that point. For example, if "wait" is absent, qty, OrdType and PFill are left unchanged.
    ''' </summary>
    Public Sub HideColsFromColumnsChoser()
        Try


            With iGridgrouped.DisplayLayout.Bands(0)
                .Columns("chk").ExcludeFromColumnChooser = 1
                .Columns("Tickerid").ExcludeFromColumnChooser = 1
                .Columns("Tickerserial").ExcludeFromColumnChooser = 1
                .Columns("BuySell").ExcludeFromColumnChooser = 1
                .Columns("wait").ExcludeFromColumnChooser = 1
                .Columns("qty").ExcludeFromColumnChooser = 1
                .Columns("OrdType").ExcludeFromColumnChooser = 1

                ' Lang 0 selects the English caption; any other value selects the Arabic one.
                If Lang = 0 Then
                    .Columns("PFill").ColumnChooserCaption = "PF Indicator"
                Else
                    .Columns("PFill").ColumnChooserCaption = "مؤشر المنجز جزئيا"
                End If
                ' When this control has the same Name as frm.IgroupComp, PFill is also removed
                ' from the chooser. Because of Option Compare Text, this = comparison ignores
                ' letter case.
                If Me.Name = frm.IgroupComp.Name Then
                    .Columns("PFill").ExcludeFromColumnChooser = 1
                End If


            End With

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Hides six band 0 columns, one of them by position (index 15) rather than by key. That hides
    ''' whichever column is sixteenth in the band, so adding or reordering earlier columns changes
    ''' which one disappears. Errors are dropped without any message.
    ''' </summary>
    Public Sub showCompletedTab()
        Try

            ' Returns before touching the grid when the control has no window handle yet, which
            ' BeginInvoke needs, or when the grid is disposed.
            If Not Me.IsHandleCreated Or iGridgrouped.IsDisposed Then Exit Sub
            If iGridgrouped.InvokeRequired Then
                ' When called from another thread, this queues the same method onto the grid's UI
                ' thread and returns at once, before any column is hidden. The queued call comes
                ' back into this method and takes the Else branch.
                iGridgrouped.BeginInvoke(New GeneralDelegate(AddressOf showCompletedTab))
            Else
                With iGridgrouped.DisplayLayout.Bands(0)
                    .Columns("chk").Hidden = True
                    .Columns("inv#").Hidden = True
                    .Columns(15).Hidden = True
                    .Columns("Price").Hidden = True
                    .Columns("Orign").Hidden = True
                    .Columns("MktTicket").Hidden = True
                End With
            End If
        Catch ex As Exception
        End Try
    End Sub
    Public Sub CheckSubUserIDtoShow()
    End Sub
    ''' <summary>
    ''' Returns at once when isMaino is set; otherwise it calls doFilterBroker only when ismyorder
    ''' is true. Exceptions thrown by doFilterBroker are discarded, so the caller never learns that
    ''' the filter failed.
    ''' </summary>
    Public Sub doafterreadingorders()
        If isMaino Then Exit Sub

        Try
            If ismyorder Then
                doFilterBroker()
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
