' Handles menu clicks and the account-number box on the main MDI form. The chart handlers share
' one flow: show the frmOpenChart dialog, call CallChart with the id and symbol held on Master
' only when the result is OK, then dispose the dialog. The watchlist handler reuses an open tab
' when FindTab finds one, and otherwise creates and shows a new MDI child. Keystrokes in
' TLAccountNo are filtered, then clearAcc is queued to reset the customer display and Master's
' position, cash and trigger views. Option Compare Text makes the = and <> string tests here
' case-insensitive.
Option Compare Text
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinDock
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTabbedMdi


Namespace CYBENIX
Partial Public Class frmNewMaster3
        Inherits System.Windows.Forms.Form

    Private Sub frmNewMaster3_SystemColorsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SystemColorsChanged
       
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The active MDI child must be a FrmNewWatchlist for this conversion to succeed; its
        ' window caption is passed to the column chooser.
        Dim obj As FrmNewWatchlist = MyBase.ActiveMdiChild
        obj.WatchList1.WlGrid.ShowColumnChooser(obj.Text)
    End Sub
    Private Sub TLCustom_Click(sender As Object, e As EventArgs)
        Try

            Dim obj As Charting.frmMainChartWpf
            Dim st As Boolean

        Catch ex As Exception

        End Try

    End Sub
    Private Sub ToolStripMenuItem48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem48.Click
        ' checkWindows runs after the toggle, so it sees the panel's new visibility.
        IndexHolder1.Visible = Not IndexHolder1.Visible
        checkWindows()
    End Sub

    Private Sub OpenChartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenChartToolStripMenuItem.Click

        Dim kobj As New frmOpenChart
        If kobj.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' CallChart reads the chart id and symbol from Master, so the dialog result only
            ' decides whether a chart opens.
            CallChart(Master.chrTid, Master.chrSymbol)
        End If
        kobj.Dispose()

    End Sub

    ''' <summary>
    ''' Public form of the menu handler's flow, so code outside this form can start the same chart
    ''' dialog.
    ''' </summary>
    Public Sub NewchartFromEvent()

        Dim kobj As New frmOpenChart
        If kobj.ShowDialog = Windows.Forms.DialogResult.OK Then
            CallChart(Master.chrTid, Master.chrSymbol)
        End If
        kobj.Dispose()

    End Sub
    Private Sub ChartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChartToolStripMenuItem.Click

        Dim kobj As New frmOpenChart
        ' TopMost keeps the chooser above other top-level windows while it is open.
        kobj.TopMost = True
        If kobj.ShowDialog = Windows.Forms.DialogResult.OK Then
            CallChart(Master.chrTid, Master.chrSymbol)
        End If
        kobj.Dispose()

    End Sub
    Private Sub MyWebWatchlistToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyWebWatchlistToolStripMenuItem.Click
        Definitions.SelectedMkt = "My Web Watchlist"
        ' SelectedMkt is set before the lookup; when the tab already exists, the handler returns
        ' without opening a second copy.
        If FindTab(Definitions.SelectedMkt) Then Return
        Dim obj As New FrmNewWatchlist(False, Master.UserName, PublicDiff.pass, Master.UserType, Master.StreamServer, Master.StreamPort, "My Web Watchlist", Master.MyWebSymbols, Master.Lang, 0, False, False)
        ' Both flags are set before Show, so the child already has them when it first appears.
        obj.WatchList1.WatchlistDocked = False
        obj.WatchList1.isWebWatchlist = True
        obj.MdiParent = Me
        obj.Show()

    End Sub
    Private Sub MangeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MangeToolStripMenuItem.Click
        ' The back and front requests wrap the modal dialog, and the front request runs only after
        ' the dialog closes.
        Master.BroadCastBackRequest()
        Dim obj As New frmCustomeWatchlist
        obj.ShowDialog()
        Master.BroadCastFrontRequiest()
    End Sub

    Private Sub TLAccountNo_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TLAccountNo.ForeColorChanged

    End Sub

    Private Sub TLAccountNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TLAccountNo.GotFocus
        ' Switches to the first installed English input language so typed keys come through as
        ' Latin digits.
        SetLang()
        TLAccountNo.SelectAll()
    End Sub


    Private Sub TLAccountNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TLAccountNo.KeyPress
        If My.Computer.Keyboard.CtrlKeyDown Then
            ' Ctrl+F arrives as character code 6; it refreshes orders for the typed account and is
            ' swallowed.
            If e.KeyChar = ChrW(6) Then
                Master.objMasterAPIConnection.ForceRefreshOrdersOfCustomer(TLAccountNo.Text)
                e.Handled = True
            End If
        End If
        Dim digits As String = "0123456789mM"

        If e.KeyChar = Chr(Keys.Back) Then
            'exit if they pressed back
        ElseIf e.KeyChar = Chr(Keys.Tab) Then
            'exit if they pressed tab
        Else
            ' This Arabic letter is turned into 'm' before filtering, so it is accepted like m.
            If e.KeyChar = "ة" Then e.KeyChar = "m"c
            If digits.IndexOf(e.KeyChar) = -1 Then
                'if the character entered is not in our string above then kill it
                e.Handled = True
            Else
                Master.UserActive.Clear()
                ' BeginInvoke runs clearAcc after the keystroke has been applied, so clearAcc sees
                ' the updated text.
                Me.BeginInvoke(New Definitions.GeneralDelegate(AddressOf clearAcc))
            End If
        End If
    End Sub
    Sub SetLang()

        For Each il As InputLanguage In InputLanguage.InstalledInputLanguages()
            If il.Culture.EnglishName.ToLower.StartsWith("eng") Then
                InputLanguage.CurrentInputLanguage = il
                Return
            End If
        Next
    End Sub

    Sub clearAcc()
        ' Calls from another thread are marshalled to the UI thread before any control is touched.
        If Me.InvokeRequired Then
            Me.Invoke(New Definitions.GeneralDelegate(AddressOf clearAcc))
        Else
            If TlAccountName.Text <> "" Then TlAccountName.Text = ""
            If TLlblNAme.Text <> "Customer" Then TLlblNAme.Text = "Customer"

            dsp.DtPositions.Rows.Clear()

            Master.ClearAcc4Positions()
            Master.ClearAcc4CashCntrl()
            Master.ClearAcc4TriggersCntrl()
            ' Example: typing 0 into an empty box leaves the text "0", so an empty userData with
            ' UserId "0" is passed to catchname.
            If TLAccountNo.Text = "0" Then
                Dim u As New MasterAPIConnection.userData
                u.Balnce = ""
                u.UserId = "0"
                u.Username = ""
                u.Portfoilio = ""
                u.subUsers = ""
                catchname(u)
            End If
            If TLlblNAme.Text <> "Customer" Then TLlblNAme.Text = "Customer"
        End If
    End Sub

    Private Sub TLAccountNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TLAccountNo.KeyUp
        If e.KeyData = Keys.Enter Then
            e.Handled = True


            ' Enter is turned into Tab, which moves focus to the next control.
            SendKeys.Send("{TAB}")

        End If
    End Sub
    Sub OpenApproveOrders()
        Dim _ResPage As String
        Dim postData As String = ""

        _ResPage = "/brokers/approve_orders.php?displayMenu=0"

        Master.Open_WEB_ContentPage(_ResPage, postData, -1, -1, -1, -1, 0)
    End Sub
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click, TLMenApproveOrders.Click

        OpenApproveOrders()


    End Sub

    Function GroupBy(ByVal i_sGroupByColumn As String, ByVal i_sAggregateColumn As String, ByVal i_dSourceTable As System.ComponentModel.BindingList(Of ZalriVio.Orders)) As ZalriVio.Orders

        Return Nothing
    End Function


End Class
End Namespace
