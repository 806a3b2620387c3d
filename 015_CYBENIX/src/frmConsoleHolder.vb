' Hosts a console control and subscribes its symbol-update handlers to the data manager's start
' and stop events on load, removing them again when the form closes.
Option Explicit On
Imports System.ComponentModel

Namespace CYBENIX
Public Class frmConsoleHolder

    Private Sub frmConsoleHolder_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Pressing Enter anywhere on the form clicks the console's submit button.
        Me.AcceptButton = SniperConsole1.cmdSubmit

        Me.loadasTopMost()

        Me.Diablemax()

        AddHandler Datamanager.StartUpdateSymbols, AddressOf SniperConsole1.startUpdateSymbol
        AddHandler Datamanager.StopUpdateSymbols, AddressOf SniperConsole1.stopUpdateSymbol

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub frmConsoleHolder_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        ' Any exception from these calls is swallowed so closing proceeds, and one thrown by
        ' discon skips both RemoveHandler calls.
        Try
            SniperConsole1.TickerRow21.discon()
            RemoveHandler DataManager.StartUpdateSymbols, AddressOf SniperConsole1.startUpdateSymbol
            RemoveHandler DataManager.StopUpdateSymbols, AddressOf SniperConsole1.stopUpdateSymbol
        Catch ex As Exception

        End Try

    End Sub

End Class
End Namespace
