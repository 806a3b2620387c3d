' Switches the main form's visible text to Arabic and keeps the last mini watchlist choice between
' sessions. Two resource routines apply localized values from the form's resources by name,
' walking down either a control tree or a menu's drop-down items. ChangeOthersLang then hard-codes
' Arabic captions, fonts, alignment and right-to-left layout for toolbar labels, dock panes,
' buttons and grid headers. The grid header code indexes bands and columns by position, so those
' grids must already have their layout built before it runs. A saved setting pairs SaveLastMiniWL
' with GetLastMiniWL under one key.
Option Compare Text

Imports System.Globalization
Imports Infragistics

Namespace CYBENIX
Partial Public Class frmNewMaster3
    Inherits System.Windows.Forms.Form

#Region "Apply Locale to ContextStrip"
    ''' <summary>
    ''' Because item is typed Object, item.Name is resolved late, so any tool strip item with a Name
    ''' works. ApplyResources looks up keys of the form "name.Property" for the given culture and
    ''' copies each found value onto the item.
    ''' </summary>
    Private Sub ApplyLocaleToContextToolStripItem(ByVal item As Object, _
    ByVal component_resource_manager As System.ComponentModel.ComponentResourceManager, _
    ByVal culture_info As CultureInfo)
        ' An exception on the item itself skips all of its sub-items. A failure deeper down is
        ' caught by that nested call, which shows its own message, and the loop then carries on
        ' with the remaining siblings.
        Try
            ' Get the resource for this item.
            component_resource_manager.ApplyResources(item, item.Name, culture_info)

            ' Recurse over the item's subitems.
            If TypeOf item Is ToolStripMenuItem Then
                ' Only menu items are walked further; other item types get their own resources but
                ' no recursion.
                Dim tsmi As ToolStripMenuItem = DirectCast(item, ToolStripMenuItem)
                For Each sub_item As Object In tsmi.DropDownItems
                    ' Separators are passed over and never get resources applied.
                    If TypeOf sub_item Is ToolStripSeparator Then
                        ' Skip separators.
                    Else
                        ApplyLocaleToContextToolStripItem(sub_item, component_resource_manager, culture_info)
                    End If
                Next sub_item
            End If

        Catch ex As Exception
            ' One message box appears per failing item, so a menu with several missing keys shows
            ' several boxes in a row.
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Each group below has its own Try so that a missing pane key, column or toolbar label (the
    ''' buying power label at the top, which this toolbar lacks) leaves the other groups translated.
    ''' Code sitting directly in the outer Try (the grid toggle, the NetPosGrid bands) is different:
    ''' a failure there skips everything after it up to the menu item at the end.
    ''' </summary>
    Private Sub ChangeOthersLang()
        Try
            Try
                TLM1mm.Items.Item("ToolStripLabel6").Text = "القـدرة الشـرائـية :"
                TLM1mm.Items.Item("ToolStripLabel6").Font = New Font("Simplified Arabic", 9, FontStyle.Regular)
            Catch ex As Exception
            End Try
            ' These two labels and the user ID label sit directly in the outer Try. If any of them
            ' throws, every group below is skipped up to the menu item at the end.
            tlFilter.Text = "مصفي شاشة التداول"
            tlFilter.Font = New Font("Simplified Arabic", 9, FontStyle.Regular)
            TLUserIDLabel.Text = "الحساب"
            TLUserIDLabel.Font = New Font("Simplified Arabic", 9, FontStyle.Regular)
            Try
                ' The time is captured once, when this runs, shifted by Master.DiffTime minutes
                ' and formatted with the current culture's long time pattern. For example, a
                ' DiffTime of 60 at a local time of 10:00:00 shows 11:00:00. The caption keeps
                ' that time until something rewrites it.
                UltraDockManager1.ControlPanes.Item("watchlist").Text = "شاشة التداول  " & Now.AddMinutes(Master.DiffTime).ToLongTimeString & " @ +4 عن جرينتش"
                UltraDockManager1.ControlPanes.Item("watchlist").Settings.CaptionAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                UltraDockManager1.ControlPanes.Item("Nav").Text = "المتصفح"
                UltraDockManager1.ControlPanes.Item("Nav").Settings.CaptionAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                UltraDockManager1.ControlPanes.Item("Nav").Settings.CaptionAppearance.TextHAlign = Infragistics.Win.HAlign.Right

                UltraDockManager1.ControlPanes.Item("cnbc").Text = "الأخبار اليومية"
                UltraDockManager1.ControlPanes.Item("cnbc").Settings.CaptionAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            Catch ex As Exception

            End Try
            Try
                StandardItems1.Button3.Text = "ضبط شاشة التداول"
                StandardItems1.cmdSHC.Text = "إعادة ضبط  التصميم"
                ' The button grows by 55 and moves left by 55 so that its right edge stays put.
                ' For example, Left 300 and Width 100 become Left 245 and Width 155, with the
                ' right edge still at 400. These changes are relative, so every call adds them
                ' again on top of the last ones.
                StandardItems1.cmdSHC.Width += 55
                StandardItems1.cmdSHC.Left -= 55
                StandardItems1.Width += 15
                StandardItems1.Button3.TextAlign = ContentAlignment.MiddleCenter
                StandardItems1.cmdSHC.TextAlign = ContentAlignment.TopLeft
            Catch ex As Exception
            End Try


            ' Only this toolbar is switched to right-to-left; the form's other controls are not.
            TLM1mm.RightToLeft = RightToLeft.Yes
            ' The button caption names the language the user can switch back to.
            btnChangLang.Text = "En"
            Try
                UltraDockManager1.ControlPanes.Item("Panel2").Text = "محفظتي"
                UltraDockManager1.ControlPanes.Item("orders1").Text = "الطلبات"
                UltraDockManager1.ControlPanes.Item("Excuations").Text = "الطلبات المنفذة"
                UltraDockManager1.ControlPanes.Item("msg").Text = "رسائل"
                UltraDockManager1.ControlPanes.Item("Balances").Text = "ملخص النقد"
                UltraDockManager1.ControlPanes.Item("myorders").Text = "طلباتي"
                UltraDockManager1.ControlPanes.Item("NetPos").Text = "ملخص الطلبات"
                UltraDockManager1.ControlPanes.Item("Triggers").Text = "أوامر مشروطة"
                UltraDockManager1.ControlPanes.Item("alert").Text = "التنبيهات"
                UltraDockManager1.ControlPanes.Item("Pos2").Text = "محفظتي2"
                UltraDockManager1.ControlPanes.Item("Cash2").Text = "ملخص النقد2"


            Catch ex As Exception

            End Try

            Try


                ' Columns are addressed by position, and column 0 of IGMesg is left as it is.
                ' Columns 1 to 3 get bold 10-point Times New Roman headers.
                IGMesg.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الوقت/التاريخ"
                IGMesg.DisplayLayout.Bands(0).Columns(1).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                IGMesg.DisplayLayout.Bands(0).Columns(1).Header.Appearance.FontData.Name = "Times New Roman"
                IGMesg.DisplayLayout.Bands(0).Columns(1).Header.Appearance.FontData.SizeInPoints = 10

                IGMesg.DisplayLayout.Bands(0).Columns(2).Header.Caption = "رقم الطلب"
                IGMesg.DisplayLayout.Bands(0).Columns(2).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                IGMesg.DisplayLayout.Bands(0).Columns(2).Header.Appearance.FontData.Name = "Times New Roman"
                IGMesg.DisplayLayout.Bands(0).Columns(2).Header.Appearance.FontData.SizeInPoints = 10

                IGMesg.DisplayLayout.Bands(0).Columns(3).Header.Caption = "الرسالة"
                IGMesg.DisplayLayout.Bands(0).Columns(3).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                IGMesg.DisplayLayout.Bands(0).Columns(3).Header.Appearance.FontData.Name = "Times New Roman"
                IGMesg.DisplayLayout.Bands(0).Columns(3).Header.Appearance.FontData.SizeInPoints = 10

                ' Columns 2 and 3 centre their header text, while column 1 centres its cell text
                ' rather than its header.
                IGMesg.DisplayLayout.Bands(0).Columns(2).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                IGMesg.DisplayLayout.Bands(0).Columns(3).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                IGMesg.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

            Catch ex As Exception
            End Try
            Master.ToggelGridToAr(IGMesg)
            ' The tooltip follows Master.Lang, not the Arabic text this method has just set. The
            ' English branch keeps the current image; any other language also swaps in the English
            ' image.
            If Master.Lang = ZalriVio.enuLang.Eng Then
                btnChangLang.ToolTipText = "Change Language to Arabic"
            Else
                btnChangLang.Image = My.Resources.English_copy
                btnChangLang.ToolTipText = "تغيير إلى اللغة الانجليزية"
            End If



            Try

                ' UltraGrid1 and iGridDailyTotals use the same five captions at positions 0 to 4.
                ' If a grid has fewer than five columns, the captions set before the missing one
                ' stay and the rest of that grid's block is skipped.
                UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "الرمز"
                UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "النوع"
                UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "القيمه"
                UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Caption = "الكميه"
                UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.Caption = "الصافي"

                UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Appearance.FontData.Name = "Times New Roman"
                UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Appearance.FontData.SizeInPoints = 10
                UltraGrid1.DisplayLayout.Bands(0).Columns(0).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

                UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Appearance.FontData.Name = "Times New Roman"
                UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Appearance.FontData.SizeInPoints = 10
                UltraGrid1.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

                UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Appearance.FontData.Name = "Times New Roman"
                UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Appearance.FontData.SizeInPoints = 10
                UltraGrid1.DisplayLayout.Bands(0).Columns(2).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

                UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Appearance.FontData.Name = "Times New Roman"
                UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Appearance.FontData.SizeInPoints = 10
                UltraGrid1.DisplayLayout.Bands(0).Columns(3).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

                UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.Appearance.FontData.Name = "Times New Roman"
                UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.Appearance.FontData.SizeInPoints = 10
                UltraGrid1.DisplayLayout.Bands(0).Columns(4).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

            Catch ex As Exception
            End Try
            Try

                iGridDailyTotals.DisplayLayout.Bands(0).Columns(0).Header.Caption = "الرمز"
                iGridDailyTotals.DisplayLayout.Bands(0).Columns(1).Header.Caption = "النوع"
                iGridDailyTotals.DisplayLayout.Bands(0).Columns(2).Header.Caption = "القيمه"
                iGridDailyTotals.DisplayLayout.Bands(0).Columns(3).Header.Caption = "الكميه"
                iGridDailyTotals.DisplayLayout.Bands(0).Columns(4).Header.Caption = "الصافي"

                iGridDailyTotals.DisplayLayout.Bands(0).Columns(0).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                iGridDailyTotals.DisplayLayout.Bands(0).Columns(0).Header.Appearance.FontData.Name = "Times New Roman"
                iGridDailyTotals.DisplayLayout.Bands(0).Columns(0).Header.Appearance.FontData.SizeInPoints = 10
                iGridDailyTotals.DisplayLayout.Bands(0).Columns(0).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

                iGridDailyTotals.DisplayLayout.Bands(0).Columns(1).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                iGridDailyTotals.DisplayLayout.Bands(0).Columns(1).Header.Appearance.FontData.Name = "Times New Roman"
                iGridDailyTotals.DisplayLayout.Bands(0).Columns(1).Header.Appearance.FontData.SizeInPoints = 10
                iGridDailyTotals.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

                iGridDailyTotals.DisplayLayout.Bands(0).Columns(2).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                iGridDailyTotals.DisplayLayout.Bands(0).Columns(2).Header.Appearance.FontData.Name = "Times New Roman"
                iGridDailyTotals.DisplayLayout.Bands(0).Columns(2).Header.Appearance.FontData.SizeInPoints = 10
                iGridDailyTotals.DisplayLayout.Bands(0).Columns(2).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

                iGridDailyTotals.DisplayLayout.Bands(0).Columns(3).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                iGridDailyTotals.DisplayLayout.Bands(0).Columns(3).Header.Appearance.FontData.Name = "Times New Roman"
                iGridDailyTotals.DisplayLayout.Bands(0).Columns(3).Header.Appearance.FontData.SizeInPoints = 10
                iGridDailyTotals.DisplayLayout.Bands(0).Columns(3).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

                iGridDailyTotals.DisplayLayout.Bands(0).Columns(4).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                iGridDailyTotals.DisplayLayout.Bands(0).Columns(4).Header.Appearance.FontData.Name = "Times New Roman"
                iGridDailyTotals.DisplayLayout.Bands(0).Columns(4).Header.Appearance.FontData.SizeInPoints = 10
                iGridDailyTotals.DisplayLayout.Bands(0).Columns(4).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

            Catch ex As Exception
            End Try
            ' For the grouped grid, header font and alignment are set once per band through
            ' Override, so they apply to every header in that band. Only column 3 is made bold in
            ' each band.
            Dim Band0 As Infragistics.Win.UltraWinGrid.UltraGridBand
            Band0 = NetPosGrid1.iGridgrouped.DisplayLayout.Bands(0)
            Band0.Columns(0).Header.Caption = "السوق"
            Band0.Columns(1).Header.Caption = "القيمه"
            Band0.Columns(2).Header.Caption = "الكميه"
            Band0.Columns(3).Header.Caption = "القيمة الكلية"
            Band0.Columns(4).Header.Caption = "الصافي"
            Band0.Override.HeaderAppearance.FontData.Name = "Times New Roman"
            Band0.Override.HeaderAppearance.FontData.SizeInPoints = 10
            Band0.Override.HeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            Band0.Override.HeaderAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
            Band0.Columns(3).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

            ' This needs the grouped grid to have a second band. Without it, the outer Catch is
            ' reached and only the menu item below is still translated.
            Dim Band1 As Infragistics.Win.UltraWinGrid.UltraGridBand
            Band1 = NetPosGrid1.iGridgrouped.DisplayLayout.Bands(1)
            Band1.Columns(0).Header.Caption = "التاجر"
            Band1.Columns(1).Header.Caption = "القيمه"
            Band1.Columns(2).Header.Caption = "الحجم"
            Band1.Columns(3).Header.Caption = "القيمة الكلية"
            Band1.Columns(4).Header.Caption = "الصافي"
            Band1.Override.HeaderAppearance.FontData.Name = "Times New Roman"
            Band1.Override.HeaderAppearance.FontData.SizeInPoints = 10
            Band1.Override.HeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            Band1.Override.HeaderAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
            Band1.Columns(3).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True


        Catch ex As Exception
        End Try

        ' This sits outside every Try, so an exception here goes back to the caller of
        ' ChangeOthersLang.
        CustomerTradingPerformanceToolStripMenuItem.Text = "اداء تداول العمللاء"
        CustomerTradingPerformanceToolStripMenuItem.Font = New Font("Times New Roman", 10, FontStyle.Bold)


    End Sub

    '' Arabic 

    Public Sub ChngLang(ByVal Lang As String, ByVal ctl As Object)
        Dim c As Control
        ' Option Compare Text makes this comparison case-insensitive, so "AR" or "Ar" also match.
        ' The same string is used as the culture name. Any other value leaves the controls
        ' untouched.
        If Lang = "ar" Then
            ' ctl is Object, so its Controls collection is resolved late, and each element is
            ' assigned to a Control.
            For Each c In ctl.Controls

                ' A new resource manager is built for each child control. It always reads
                ' frmNewMaster3's resources, whatever container is passed in.
                Dim res As System.ComponentModel.ComponentResourceManager
                res = New System.ComponentModel.ComponentResourceManager(GetType(frmNewMaster3))

                ' This call is outside the Try. At the top level a failure ends the whole walk. In
                ' a nested call, the failure is swallowed by the parent's Try below and the parent
                ' moves on to its next child.
                res.ApplyResources(c, c.Name, New System.Globalization.CultureInfo(Lang))
                Try
                    ' The walk is depth-first: each child's own children are localized before the
                    ' loop reaches the next sibling.
                    If c.Controls.Count > 0 Then ChngLang("ar", c)
                Catch ex As Exception

                End Try
            Next
        End If

    End Sub

    ''' <summary>
    ''' The market name is stored in the per-user Visual Basic settings store under application
    ''' "CYBENIX", section "MiniWatchlist", key "LastWL", which is the key that GetLastMiniWL reads
    ''' back.
    ''' </summary>
    Sub SaveLastMiniWL()
        SaveSetting("CYBENIX", "MiniWatchlist", "LastWL", WatchList1.MarketName)
    End Sub

    Function GetLastMiniWL() As String
        ' If nothing has been saved under that key yet, the default name is returned instead.
        GetLastMiniWL = GetSetting("CYBENIX", "MiniWatchlist", "LastWL", "My Web Watchlist")
    End Function

End Class
End Namespace
