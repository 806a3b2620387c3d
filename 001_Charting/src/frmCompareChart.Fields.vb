' Holds the state of a form that compares several symbols' price series over shared dates, and its
' constructor seeds the first symbol and ticker id, daily resolution, a 365 period and the chart's
' data path. The series lists, colors, date collections and busy flags here are fields shared by
' the form's other partial code.
Imports ModulusFE
Imports ModulusFE.BasicTypes
Imports System.Drawing
Imports System.Collections.Generic
Imports ModulusFE.GlobalData
Imports System.Threading.Thread
Imports System.ComponentModel


Imports CheckComboBoxControl
Imports ZalriVio
Imports ModulusFE.Tools
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinGrid


Partial Public Class frmCompareChart
    Inherits System.Windows.Forms.Form

    Dim ToolStripUltraCombo As New ToolUltraCombo
    Dim ToolStripCheckComboList As New CheckComboBoxControl.CheckedComboBox
    Public MySymbolsList As New List(Of DtSymbols)
    Public NumberOfSeries As Integer = 2
    Public TicId3 As String = ""
    Public TicId4 As String = ""
    Public TicId5 As String = ""
    ''' <summary>
    ''' SortedList keeps the dates in ascending order and throws on a duplicate date key, so each
    ''' date holds one SeriesStruc.
    ''' </summary>
    Dim AllSeries As New SortedList(Of Date, SeriesStruc) 'key=Date, AllSeries= abunch off serieses related to the date.
    Private SeriesList As New Dictionary(Of String, String)
    Dim Series1 As New List(Of String)
    Dim Series2 As New List(Of String)
    Dim Series3 As New List(Of String)
    Dim Series4 As New List(Of String)
    Dim Series5 As New List(Of String)
    Dim AvailableColors As New List(Of Color)
    Dim UsedColors As New List(Of Color)
    Dim SeriesToAdd As New List(Of String)
    Dim AddSymbol As New ToolStripButton
    Dim ToolSip As New ToolStripSeparator
    Dim TLLabel As New Label
    ''' <summary>
    ''' 365 records lines up with the one-year default period chosen below.
    ''' </summary>
    Dim NumberOfRecords As Integer = 365
    ''' <summary>
    ''' With no As clause, these two fields are typed Object and not inferred from their initial
    ''' values.
    ''' </summary>
    Dim SelectedMasterPeriod = TPeriod1Y
    Dim SelectedMinorPeriod = TD1
    Dim loadingCircle1 As New MRG.Controls.UI.LoadingCircle
    Dim CrossHairLable As New Label
    Private ShowCrossHair As Boolean = True
    Dim IsWorking As Boolean = False
    Dim HasNewDates As Boolean = False
    Private DatesG As New List(Of Date)
    Dim NewSerieses As New Hashtable
    Dim ChartColor As New Hashtable
    Dim SeriesFailedToUpdate As Boolean = False
    Dim GlobalDates As New SortedList(Of Date, String)
    Dim TempGDates As New SortedList(Of Date, Date)
    Dim SymbolVSRefValue As New Dictionary(Of String, Double)
    Dim Updating As Boolean = False
    ''' <summary>
    ''' InitializeComponent runs first so that designer-created controls such as ChartMaster exist
    ''' before DataPath is set on it.
    ''' </summary>
    Sub New(CurrentSymbol As String, CurrentTicId As String, DataPathx As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        TicId1 = CurrentTicId
        Symbol1 = CurrentSymbol
        Resolution = InnerPeriods._D1
        Period = 365
        ChartMaster.DataPath = DataPathx

    End Sub
End Class
