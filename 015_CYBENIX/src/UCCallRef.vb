' Provides a removable row control with an action choice, a call reference number box and a time
' box. Clicking the close picture removes nothing itself; it raises RemoveAction with the
' control's Tag so the owner can drop the row. The time box is filled through a modal
' frmSelectTime dialog, opened by mouse or keystroke, whose Result decides whether the picked time
' or the earlier text is kept.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid
Imports ZalriVio
Imports System.Windows.Forms
Imports Infragistics.Win


Namespace CYBENIX
Public Class UCCallRef

    Public Event RemoveAction(AID As Integer)


    Private Sub pic1_MouseClick(sender As Object, e As MouseEventArgs) Handles pic1.MouseClick
        'Remove Current Action from the list 
        Dim ans As Boolean = True
        ' Passes the action id held in Tag; the owner's handler does the actual removal.
        RaiseEvent RemoveAction(CInt(Tag))
    End Sub

    ''' <summary>
    ''' The close picture swaps among pressed, hover and normal images, and leaving restores
    ''' closeIcon8.
    ''' </summary>
    Private Sub pic1_MouseDown(sender As Object, e As MouseEventArgs) Handles pic1.MouseDown
        pic1.Image = My.Resources.CloseMusDown
    End Sub

    Private Sub pic1_MouseEnter(sender As Object, e As EventArgs) Handles pic1.MouseEnter
        pic1.Image = My.Resources.CloseMusOver
    End Sub
    Private Sub pic1_MouseHover(sender As Object, e As EventArgs) Handles pic1.MouseHover
        pic1.Image = My.Resources.CloseMusOver
    End Sub
    Private Sub pic1_MouseLeave(sender As Object, e As EventArgs) Handles pic1.MouseLeave
        pic1.Image = My.Resources.closeIcon8
    End Sub

    Private Sub CBAction_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBAction.SelectedIndexChanged
        txtCallRefNo.Focus()
    End Sub


    Private Sub TxtTime_Enter(sender As Object, e As EventArgs) Handles TxtTime.Enter

    End Sub

    Private Sub TxtTime_MouseDown(sender As Object, e As MouseEventArgs) Handles TxtTime.MouseDown
        ShowTimePicker()
    End Sub

    ''' <summary>
    ''' Places the dialog just below TxtTime by summing the box, control and parent form positions.
    ''' A sum beyond Short range or a missing ParentForm throws, and the Catch shows the exception
    ''' text.
    ''' </summary>
    Private Sub ShowTimePicker()
        Try
            Using TF As New frmSelectTime
            TF.x = CType(TxtTime.Location.X + Location.X + ParentForm.Location.X, Short)
            TF.y = CType(TxtTime.Location.Y + TxtTime.Height + 33 + Location.Y + ParentForm.Location.Y, Short)
            TF.OldVal = TxtTime.Text

            TF.ShowDialog()
            If TF.Result = "OK" Then
                TxtTime.Text = TF.UcTimePicker1.lblTime.Text
            Else
                If TF.OldVal <> "" Then
                    TxtTime.Text = TF.OldVal
                End If
            End If
            End Using
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub TxtTime_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtTime.KeyDown
        ' Every key except Tab opens the picker, so Tab can still move focus out.
        If e.KeyCode <> Keys.Tab Then
            ShowTimePicker()
        ElseIf e.KeyCode = Keys.Enter Then
            ShowTimePicker()
        End If

    End Sub
End Class
End Namespace
