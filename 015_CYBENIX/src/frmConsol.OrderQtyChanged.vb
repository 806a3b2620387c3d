' Holds part of frmConsol: its line shapes, a socket field, a sort-indicator filter, and
' OrderQtyChanged, which writes a new quantity into txtqty only when the form is not closed and
' the given id matches ordID.
Imports CYBENIX.CYBENIXCommon
Imports CYBENIXClasses
Imports System.Runtime.Remoting
Imports Excel = Microsoft.Office.Interop.Excel
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinGrid.ExcelExport

Namespace CYBENIX
Partial Public Class frmConsol
    Inherits System.Windows.Forms.Form

    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents LineShape4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents LineShape5 As Microsoft.VisualBasic.PowerPacks.LineShape

    Private WithEvents sock As New ZallaRex.SocketTCP

#Region " OrderQtyChanged"
    Public Sub OrderQtyChanged(ByVal id As String, ByVal newQty As String)
        If isclosed Then Exit Sub
        ' Any exception, such as CInt throwing on a non-numeric id, is swallowed, so the quantity
        ' box keeps its old value.
        Try

            'Check if order number is the current order number
            If CInt(id) = CInt(ordID) Then
                ' Val keeps only the leading number, so "12abc" shows as 12 and "abc" shows as 0.
                txtqty.Text = Val(newQty)
            End If
        Catch ex As Exception
        End Try

    End Sub
#End Region

#Region " Code for handling the Sorting"

    Protected WithEvents TheSortIndicatorRemover As New NoSortIndicatorsCreationFilter
#End Region

End Class
End Namespace
