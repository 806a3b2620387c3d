Imports OP_CLS
Imports System.Data.SqlClient
Imports PopupColorUI
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinGrid
Imports System.Globalization
Imports System.Resources
Imports System.Threading
Imports System.Timers
Imports Microsoft.Win32
Imports System.Deployment.Application
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinTabs
Imports System.Web
Imports ZalriVio.Methods
Imports System.ServiceModel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Newtonsoft.Json
Imports Telerik.WinControls

Namespace CYBENIX
Partial Public Class frmNewMaster3
    Inherits System.Windows.Forms.Form

    Private Sub LateDeleteFQ_Elapsed(ByVal sender As Object, ByVal e As ElapsedEventArgs)

        ' Deleting will be performed when user logs out, instead of occuring when a new ticker is added

    End Sub

    ''' <summary>
    ''' Expects the sender to be a MyUIElement. Any other sender makes the assignment fail at run
    ''' time.
    ''' </summary>
    Private Sub theUltraTabControlCreationFilter_MyClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UIElementEventArgs)
        cliecked = True

        Dim y As MyUIElement
        y = sender
        Dim theTabManager As Infragistics.Win.UltraWinTabs.TabManager
        theTabManager = y.Tag
        Dim c As New frmOpenChart
        ' This back request is paired with the front request at the end. Both run whether or not
        ' the dialog returns OK, so any early exit added in between must still reach the front
        ' request.
        BroadCastBackRequest()
        UltraTabbedMdiManager1.TabGroupSettings.SpaceAfterTabs = 90
        ' CallChart runs only on OK and uses chrTid and chrSymbol as they stand once the dialog
        ' has closed.
        If c.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            CallChart(chrTid, chrSymbol)
        End If
        c.Dispose()
        BroadCastFrontRequiest()
    End Sub

    ''' <summary>
    ''' Acts only when the given row sits at visible index 0 and the grouped grid's first row is
    ''' expandable. That row is then kept at position 0 and scrolled into view.
    ''' </summary>
    Public Sub doIntirow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.UltraGridRow)
        If e.VisibleIndex = 0 Then
            If IgroupComp.iGridgrouped.Rows(0).IsExpandable Then
                IgroupComp.iGridgrouped.Rows(0).ParentCollection.Move(IgroupComp.iGridgrouped.Rows(0), 0)
                IgroupComp.iGridgrouped.ActiveRowScrollRegion.ScrollRowIntoView(IgroupComp.iGridgrouped.Rows(0))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets both the UI and the formatting culture, but only on the calling thread. An unknown
    ''' locale name makes the CultureInfo constructor throw before anything changes.
    ''' </summary>
    Private Sub ApplyLocale(ByVal locale_name As String)
        Dim culture_info As New CultureInfo(locale_name)
        ' Resources are looked up under this form's type, so every control and menu item must be
        ' named to match its resource keys.
        Dim component_resource_manager As New ComponentResourceManager(Me.GetType)
        Thread.CurrentThread.CurrentUICulture = culture_info
        Thread.CurrentThread.CurrentCulture = culture_info

        ' ChangeOthersLang runs after the thread culture is switched and before this form's
        ' controls are updated.
        ChangeOthersLang()
        ' Apply resources to the controls on the form.
        For Each ctl As Control In Me.Controls
            ' Only controls inside Me.Controls are reached. Menu items reach their resources
            ' through the MenuStrip branch below.
            ApplyLocaleToControl(ctl, component_resource_manager, culture_info)
        Next ctl

        ' Make the resource manager.
        Dim rm As New ResourceManager("Localized.frmNewMaster3", Me.GetType.Assembly)
    End Sub

    ''' <summary>
    ''' ApplyResources matches by ctl.Name, so a control whose name has no resource entries keeps
    ''' its current values.
    ''' </summary>
    Private Sub ApplyLocaleToControl(ByVal ctl As System.Windows.Forms.Control, ByVal component_resource_manager As ComponentResourceManager, ByVal culture_info As System.Globalization.CultureInfo)
        ' Set the control's localized text.
        component_resource_manager.ApplyResources(ctl, ctl.Name, culture_info)

        ' Apply locale to the control's children.
        If TypeOf ctl Is MenuStrip Then
            ' Treat MenuStrip as a special case
            ' since calling ApplyLocaleToControl followed
            ' by a FOR loop for the base class would
            ' apply the properties twice to the items
            ' on the MenuStrip.
            Dim menustrip As System.Windows.Forms.MenuStrip = CType(ctl, MenuStrip)
            ' Only top-level items are handled here. Submenus at any depth are reached by
            ' recursion in ApplyLocaleToToolStripItem.
            For Each item As System.Windows.Forms.ToolStripMenuItem In menustrip.Items
                ApplyLocaleToToolStripItem(item, component_resource_manager, culture_info)
            Next
        Else
            ' Step through the control's children.
            For Each child As Control In ctl.Controls
                ApplyLocaleToControl(child, component_resource_manager, culture_info)
            Next child
        End If
    End Sub

    Private Sub ApplyLocaleToToolStripItem(ByVal item As System.Windows.Forms.ToolStripItem, ByVal component_resource_manager As ComponentResourceManager, ByVal culture_info As System.Globalization.CultureInfo)
        ' Set the control's localized text.
        component_resource_manager.ApplyResources(item, item.Name, culture_info)

        ' Apply locale to the control's children.
        If TypeOf item Is System.Windows.Forms.ToolStripMenuItem Then
            ' Only menu items have drop-down children. Other item types get their own resources
            ' and the walk stops there.
            Dim tsmi As System.Windows.Forms.ToolStripMenuItem = CType(item, ToolStripMenuItem)
            For Each dropdownitem As System.Windows.Forms.ToolStripItem In tsmi.DropDownItems
                ApplyLocaleToToolStripItem(dropdownitem, component_resource_manager, culture_info)
            Next
        End If
    End Sub
End Class
End Namespace
