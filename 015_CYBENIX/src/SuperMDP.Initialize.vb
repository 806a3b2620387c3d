' Keeps the chosen symbol and ticker index in fields, then starts DoMDP on a background task, but
' only while this control is visible.
Imports System.Net.Sockets
Imports System.Threading
Imports System.Threading.Tasks
Imports Newtonsoft.Json
Imports CookComputing.XmlRpc
Imports System.Security.Permissions
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinToolbars
Imports log4net

Namespace CYBENIX
Partial Public Class SuperMDP
    Inherits System.Windows.Forms.UserControl

    Public WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Public WithEvents UltraGrid2 As Infragistics.Win.UltraWinGrid.UltraGrid
    Public WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid

    '控件出发事件

#Region "用户控件属性"

    ''' <summary>
    ''' Hides only the label; the two grids keep their visibility.
    ''' </summary>
    Public Sub HideCon()
        UltraLabel1.Visible = False
    End Sub

    Public Sub ShowCon()
        UltraLabel1.Visible = True
    End Sub

#End Region

#Region "BidAskSocket"

    Public Sub Initlize(Selectedsymbol As String, tickerIdx As String)

        ' A hidden control returns at once, so the stored symbol and ticker stay unchanged and no
        ' task starts.
        If Me.Visible = False Then
            Exit Sub
        End If

        ' Both values are set before the task is started.
        mysymbol = Selectedsymbol
        myticker = tickerIdx

        Task.Factory.StartNew(Sub() DoMDP())

        ConncectedForThisTicker = False

    End Sub

#End Region

End Class
End Namespace
