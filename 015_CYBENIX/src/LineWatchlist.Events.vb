' Declares the events this watchlist control raises for buy, sell, chart, watchlist-edit and index
' requests, and holds a lazily created editor cache.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports System.Threading
Imports System.ComponentModel
Imports Infragistics.Win
Imports System.Collections.Concurrent
Imports log4net
Imports System.Timers
Imports Infragistics.Win.UltraWinEditors

Namespace CYBENIX
Partial Public Class LineWatchlist
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Shadows hides any inherited member with the same name, so handlers attached through a
    ''' base-class reference won't see these events.
    ''' </summary>
    Public Shadows Event BuyEvent As BuyEventEventHandler
    Public Shadows Event SellEvent As SellEventEventHandler
    Public Shadows Event ChartEvent As ChartEventEventHandler
    ''' <summary>
    ''' Created on first read; later reads return the instance stored in MyeditorCache2.
    ''' </summary>
    Private ReadOnly Property EditorCache() As EditorCache
        Get
            If MyeditorCache2 Is Nothing Then MyeditorCache2 = New EditorCache
            Return MyeditorCache2
        End Get
    End Property

    Public Shadows Event EditWatchList As EditWatchListEventHandler
    Friend Sub SetProcessWorkingSetSize()
        Try

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only forwards to do_con, passing False.
    ''' </summary>
    Sub sockout()
        do_con(False)
    End Sub
    Public Event IndicesFag3at As IndicesFag3atEventHandler
End Class
End Namespace
