' Copies a changed quantity into the form's quantity box when it belongs to this form's order, and
' switches the keyboard layout to English.
Imports VB = Microsoft.VisualBasic
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win
Imports Infragistics.Shared
Imports Infragistics.Win.UltraWinCalcManager

Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form

    Private WithEvents sock As New ZallaRex.SocketTCP

    Public Sub OrderQtyChanged(ByVal id As String, ByVal newQty As String)
        If IsClosed Then Exit Sub
        If Not RdQty.Checked Then Exit Sub
        Try
            ' Val reads the leading number, so "12abc" gives 12; a non-numeric id makes CInt
            ' throw, which is swallowed.
            If CInt(id) = CInt(ordID) Then txtqty.Text = CDec(Val(newQty)).ToString
        Catch
        End Try
    End Sub
    Public Sub SetLang()
        For Each inp As InputLanguage In InputLanguage.InstalledInputLanguages
            ' The first installed layout whose English culture name starts with "eng" wins; with
            ' none, the layout is left unchanged.
            If inp.Culture.EnglishName.ToLower.StartsWith("eng") Then
                InputLanguage.CurrentInputLanguage = inp
                Exit For
            End If
        Next
    End Sub

End Class
End Namespace
