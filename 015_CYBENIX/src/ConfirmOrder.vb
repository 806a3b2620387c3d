Namespace CYBENIX
''' <summary>
''' The order confirmation the consoles and AddTrigger show before sending: side, quantity, symbol
''' and price, and the client it is for. Yes sends the order, No (or Escape) goes back to the
''' console.
''' </summary>
Public Class ConfirmOrder
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblQuestion As New Label
    Friend WithEvents buysell As New Label
    Friend WithEvents shares As New Label
    Friend WithEvents symbol As New Label
    Friend WithEvents Price As New Label
    Friend WithEvents lblname As New Label
    Friend WithEvents cmdYes As New Button
    Friend WithEvents cmdNo As New Button
    ''' <summary>Set by the consoles when the order being confirmed is a modification.</summary>
    Public IsMofifying As Boolean = False

    Public Sub New()
        Text = "Confirm Order"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(360, 150)
        lblQuestion.SetBounds(12, 12, 336, 20)
        buysell.SetBounds(12, 40, 70, 20)
        shares.SetBounds(84, 40, 90, 20)
        symbol.SetBounds(176, 40, 90, 20)
        Price.SetBounds(268, 40, 80, 20)
        lblname.SetBounds(12, 68, 336, 20)
        For Each l As Label In {buysell, shares, symbol, Price}
            l.Font = New Font(Font, FontStyle.Bold)
        Next
        cmdYes.Text = "Yes"
        cmdYes.DialogResult = DialogResult.Yes
        cmdYes.SetBounds(180, 108, 80, 28)
        cmdNo.Text = "No"
        cmdNo.DialogResult = DialogResult.No
        cmdNo.SetBounds(268, 108, 80, 28)
        Controls.AddRange(New Control() {lblQuestion, buysell, shares, symbol, Price, lblname, cmdYes, cmdNo})
        AcceptButton = cmdYes
        CancelButton = cmdNo
    End Sub

    Private Sub ConfirmOrder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Master.Lang = 0 Then
            lblQuestion.Text = If(IsMofifying, "Modify this order:", "Place this order:")
        Else
            lblQuestion.Text = If(IsMofifying, "تعديل هذا الأمر:", "وضع هذا الأمر:")
            cmdYes.Text = "نعم"
            cmdNo.Text = "لا"
        End If
    End Sub
End Class
End Namespace
