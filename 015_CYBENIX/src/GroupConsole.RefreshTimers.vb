Option Compare Text

Imports System.Threading

Namespace CYBENIX
Partial Public Class GroupConsole
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Timer callbacks (pool threads): the group's members and the selected ticker's holdings are
    ''' reloaded, then each timer is re-armed 1200 ms on, as frmConsol4 does for its balances.
    ''' </summary>
    Private Sub DoItEveryX(ByVal state As Object)
        If MeIsClosed Or Me.IsDisposed Then Exit Sub
        If Not isGettingGroupMembers Then getGroupMembers()
        If Not MeIsClosed Then DoItEveryXTimer.Change(20 * 60, Timeout.Infinite)
    End Sub

    Private Sub DoItEveryX2(ByVal state As Object)
        If MeIsClosed Or Me.IsDisposed Then Exit Sub
        If Not isGettingGroupTickerHoldingsMembers Then GetTickerHoldings()
        If Not MeIsClosed Then DoItEveryXTimer2.Change(20 * 60, Timeout.Infinite)
    End Sub
End Class
End Namespace
