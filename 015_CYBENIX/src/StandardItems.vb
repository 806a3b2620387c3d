Imports System.Windows.Forms

Namespace CYBENIX
Public Class StandardItems
    Public isConnected As String = "Not Available"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Starts hidden, so the host must set Visible before the indicators appear.
        Me.Visible = False
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim obj As FrmNewWatchlist
        ' The active MDI child must be a FrmNewWatchlist. With no such child open, obj is Nothing and
        ' the layout reset below is skipped.
        obj = TryCast(Master.frm.ActiveMdiChild(), FrmNewWatchlist)
        Master.frm.ttfilter.Text = ""

        Master.frm.ClearSymbolsFilter()
        If obj IsNot Nothing Then obj.WatchList1.RestWatchlistLayout()
    End Sub

    Private Sub cmdSHC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSHC.Click
        Master.frm.RestDefualteLayout()
    End Sub

    ''' <summary>
    ''' This parameter hides the isConnected field, so the field is neither read nor updated here.
    ''' </summary>
    Public Sub SetToolTipSOLVOVIA(ByVal isConnected As String)
        Dim xstr As String
        xstr = "Stream Status : " & isConnected & vbNewLine
        xstr = xstr & "Stream Server : " & StreamServer & vbNewLine
        UltraToolTipManager1.SetUltraToolTip(Me.BtnConnect, New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(xstr, Infragistics.Win.ToolTipImage.Info, "Streaming Info", Infragistics.Win.DefaultableBoolean.[True]))
        Me.BtnConnect.Size = New Size(36, 32)
    End Sub

    ''' <summary>
    ''' Reads the isConnected field, so set it before calling.
    ''' </summary>
    Public Sub SetToolTip()
        Dim xstr As String
        xstr = "RALMETEC Status : " & isConnected & vbNewLine
        xstr = xstr & "RALMETEC User Name : " & objfrmConnectionManager.IDCusername & vbNewLine
        xstr = xstr & "RALMETEC Server : " & objfrmConnectionManager.IDCserver & vbNewLine
        UltraToolTipManager1.SetUltraToolTip(Me.IDCCIndecator, New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo(xstr, Infragistics.Win.ToolTipImage.Info, "RALMETEC Info", Infragistics.Win.DefaultableBoolean.[True]))
    End Sub
End Class
End Namespace
