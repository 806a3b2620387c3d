Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
''' <summary>
''' The cash balances grid: one row per currency of the selected account (DsObjects.DtCashNew). In
''' the main window ("Balances" pane) it shows what MasterAPIConnection reports (Cashready) and
''' keeps the last report in Cash4NewConsole for new consoles; a console (Tag "Console") fills it
''' through doPortFromConsole. Double-clicking a balance raises SetGLValueHandler with it, so the
''' console can trade that amount. The column layout is saved per language.
''' </summary>
Public Class UCZCashCntrl
    Inherits System.Windows.Forms.UserControl

    Public Event SetGLValueHandler(ByVal GLBalance As Decimal)
    Public Event SaveLayout4ConsoleEvent()

    Friend WithEvents CashGrid As New UltraGrid
    Friend WithEvents MenuCash As New ContextMenuStrip
    Friend WithEvents ResetToolStripMenuItem As New ToolStripMenuItem("Reset layout")
    Public Cash4NewConsole As frmConsol4.portdata
    Private ForConsole As Boolean = False

    Public Sub New()
        CashGrid.Dock = DockStyle.Fill
        MenuCash.Items.Add(ResetToolStripMenuItem)
        CashGrid.ContextMenuStrip = MenuCash
        Controls.Add(CashGrid)
    End Sub

    Private Sub UCZCashCntrl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If DesignMode OrElse CStr(Tag) = "Console" Then Exit Sub
        Try
            AddHandler Master.objMasterAPIConnection.Cashready, AddressOf CashReady
        Catch ex As Exception
        End Try
        AddHandler Master.ClearAccTellCash, AddressOf ClearAcc
    End Sub

    Private Sub CashReady(ByVal UserId As String, ByVal username As String, ByVal Dt As DsObjects.DtCashNewDataTable)
        Dim p As frmConsol4.portdata
        p.id = UserId
        p.name = username
        p.ds = Dt
        doPortFromConsole(p)
    End Sub

    ''' <summary>Shows the balances of a portdata (id, name, cash table) on the grid's thread.</summary>
    Public Sub doPortFromConsole(ByVal obj As Object)
        If CashGrid.InvokeRequired Then
            ' After the window closes the grid has no handle to post to (the balances keep coming).
            If CashGrid.IsHandleCreated Then CashGrid.BeginInvoke(New Action(Of Object)(AddressOf doPortFromConsole), obj)
            Exit Sub
        End If
        Dim p As frmConsol4.portdata = CType(obj, frmConsol4.portdata)
        Cash4NewConsole = p
        If p.ds Is Nothing Then Exit Sub
        CashGrid.DataSource = p.ds.Copy()
    End Sub

    ''' <summary>Empties the grid when the account is cleared.</summary>
    Public Sub ClearAcc()
        If CashGrid.InvokeRequired Then
            CashGrid.BeginInvoke(New Action(AddressOf ClearAcc))
            Exit Sub
        End If
        Cash4NewConsole = Nothing
        CashGrid.DataSource = New DsObjects.DtCashNewDataTable
    End Sub

    Private Sub CashGrid_DoubleClickRow(sender As Object, e As DoubleClickRowEventArgs) Handles CashGrid.DoubleClickRow
        Try
            RaiseEvent SetGLValueHandler(CDec(Val(e.Row.Cells("cashBalance").Value.ToString.Replace(",", ""))))
        Catch ex As Exception
        End Try
    End Sub

#Region "Layout"
    Private Function LayoutFile(ByVal defaults As Boolean) As String
        Return Master.MyDataPath & "Cash" & If(ForConsole, "Console", "") & If(defaults, "DEFN", "") & If(Master.Lang = 0, "", "AR") & ".17.xml"
    End Function

    ''' <summary>Loads the console layout of the grid (mode "1") and from then on saves to it.</summary>
    Public Sub loadSettingForConsole(ByVal mode As String)
        ForConsole = (mode = "1")
        Try
            If IO.File.Exists(LayoutFile(False)) Then CashGrid.DisplayLayout.Load(LayoutFile(False), PropertyCategories.All)
        Catch ex As Exception
            Master.Logger(Name, Now, ex.ToString)
        End Try
    End Sub

    Public Sub CallSaveLayout4ConsoleEvent()
        RaiseEvent SaveLayout4ConsoleEvent()
    End Sub

    Public Sub SaveLayOutForConsole() Handles Me.SaveLayout4ConsoleEvent
        Try
            CashGrid.DisplayLayout.Save(LayoutFile(False))
            If Not IO.File.Exists(LayoutFile(True)) Then IO.File.Copy(LayoutFile(False), LayoutFile(True), True)
        Catch ex As Exception
            Master.Logger(Name, Now, ex.ToString)
        End Try
    End Sub

    Public Sub CashGrid_AfterColPosChanged(sender As Object, e As AfterColPosChangedEventArgs)
        SaveLayOutForConsole()
    End Sub

    Public Sub CashGrid_AfterColRegionSize(sender As Object, e As ColScrollRegionEventArgs)
        SaveLayOutForConsole()
    End Sub

    ''' <summary>Back to the default layout, with the internal currency columns hidden.</summary>
    Public Sub ResetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetToolStripMenuItem.Click
        Try
            If IO.File.Exists(LayoutFile(True)) Then CashGrid.DisplayLayout.Load(LayoutFile(True), PropertyCategories.All)
            With CashGrid.DisplayLayout.Bands(0).Columns
                For Each c As String In {"currencyId", "suspendedCurrency", "UserId"}
                    If .Exists(c) Then .Item(c).Hidden = True
                Next
            End With
        Catch ex As Exception
            Master.Logger(Name, Now, ex.ToString)
        End Try
    End Sub
#End Region
End Class
End Namespace
