' Applies quantity updates to the order this form shows and switches keyboard input to an English
' layout. Updates are ignored once isclosed is True.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTree
Imports ZallaRex
Imports Infragistics.Win.UltraWinGrid
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Namespace CYBENIX
Partial Public Class frmConsol5
    Inherits System.Windows.Forms.Form

    Public WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Public WithEvents UltraTabControl2 As Infragistics.Win.UltraWinTabControl.UltraTabControl

    Private WithEvents sock As New SocketTCP

    Protected WithEvents TheSortIndicatorRemover As New NoSortIndicatorsCreationFilter


    Public Sub OrderQtyChanged(ByVal id As String, ByVal newQty As String)
        If isclosed = True Then Exit Sub
        Try


            ' CInt compares the ids numerically, so "007" matches an ordID of 7. A non-numeric id
            ' throws, the empty Catch discards it, and txtqty stays unchanged.
            If CInt(id) = CInt(ordID) Then
                ' Val reads only leading digits, so "12abc" shows 12 and text with no leading
                ' digits shows 0.
                Me.txtqty.Text() = Val(newQty)
            End If


        Catch ex As Exception

        End Try
    End Sub

    Public Sub SetLang()
        ' The first installed language whose English culture name starts with "eng" wins. If none
        ' matches, the input language stays as it was.
        For Each lang As Windows.Forms.InputLanguage In Windows.Forms.InputLanguage.InstalledInputLanguages
            If lang.Culture.EnglishName.ToLower.StartsWith("eng") = True Then
                Windows.Forms.InputLanguage.CurrentInputLanguage = lang
                Exit Sub
            End If
        Next
    End Sub

    Public Event nameReady As nameReadyEventHandler
    Public Event DsReady As DsReadyEventHandler
    Public Event dsReady2 As dsReady2EventHandler


    Public Event CSubUser As CSubUserEventHandler

End Class
End Namespace
