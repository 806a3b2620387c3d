' Implements a small modal time dialog driven through public fields: the caller sets x, y and
' OldVal before showing it, then reads Result, which stays "Cancel" unless Done is clicked.
Namespace CYBENIX
Public Class frmSelectTime
    Public Result As String = "Cancel"
    Public OldVal As String = ""
    Public x As Short = 0
    Public y As Short = 0
    Private Sub frmTimeContainer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load reads x and y, so they must be assigned before ShowDialog.
        Me.Location = New System.Drawing.Point(x, y)
    End Sub

    Private Sub btnNow_Click(sender As Object, e As EventArgs) Handles btnNow.Click
        UcTimePicker1.setNow()
    End Sub

    Private Sub BtnDone_Click(sender As Object, e As EventArgs) Handles BtnDone.Click
        Result = "OK"
        Me.Close()
    End Sub

    Private Sub frmSelectTime_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Result = "Cancel"
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape from the picker counts as a cancel.
    ''' </summary>
    Private Sub EscapeTimePicker() Handles UcTimePicker1.EscapeTimePicker
        Result = "Cancel"
        Me.Close()
    End Sub
End Class
End Namespace
