' When the form loads, it places a new MOWpf control inside ElementHost1 and binds it to
' MasterOrderManager as its data context.
Imports System.Windows.Controls
Imports System.Windows.Forms
Imports System.Windows.Forms.Integration

Namespace CYBENIX
Public Class testWPF

    Private Sub testWPF_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim MasterOrderTicketWpf = New MOWpf()
        ElementHost1.Child = MasterOrderTicketWpf
        MasterOrderTicketWpf.DataContext = MasterOrderManager
    End Sub
End Class
End Namespace
