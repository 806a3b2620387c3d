' Designer-side half of a Windows Forms form: it declares take-profit and stop-loss entry
' controls, two thread-pool timers, and string and flag fields shared across the class. It also
' overrides Dispose to release the designer component container before the base form.
Imports CYBENIX.ObjectLayer
Imports System.ComponentModel
Imports CYBENIX.Common
Imports CYBENIX.Common.LogLevel
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports CYBENIX.TraderBroadcastMessages
Imports Infragistics.Win.UltraWinEditors
Imports MeldeTo

Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class GroupConsole
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The TP and SL controls come in matching sets of value or limit text boxes, market checkboxes
    ''' and labels. WithEvents lets handlers elsewhere in the class attach with Handles.
    ''' </summary>
    Friend WithEvents txtTPValue As System.Windows.Forms.TextBox
    Friend WithEvents lblSL As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblTP As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ChkSLMKT As System.Windows.Forms.CheckBox
    Friend WithEvents txtSLLimit As System.Windows.Forms.TextBox
    Friend WithEvents txtTPLimit As System.Windows.Forms.TextBox
    Friend WithEvents ChkTPMKT As System.Windows.Forms.CheckBox
    Friend WithEvents lblSLLimit As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblTPLimit As Infragistics.Win.Misc.UltraLabel

#Region " Constructor "
    ''' <summary>
    ''' System.Threading.Timer callbacks run on thread-pool threads, so any control access from them
    ''' must be marshalled to the UI thread.
    ''' </summary>
    Private DoItEveryXTimer As System.Threading.Timer
    Private DoItEveryXTimer2 As System.Threading.Timer

#End Region


#Region " Enums "

    Dim BuySell As String

    ''' <summary>
    ''' Public, so other classes can read or set it directly.
    ''' </summary>
    Public Submitting As Boolean
    Dim Expiry As String
    Dim Instruction As String
    Dim Response As String
    Dim OrderSource As String
    Dim ExpireDay As String
    Dim CustomerNumber As String
    Dim ok As Boolean
    Dim custodian As String

    Dim i As Integer

    Dim pr As String
    Public TickerId As String
    Public userid As Object
    Private subUserAccout As String

    Dim newMargin As String

    Public SelectedTID As String
    Public oldsymbol As String
    Private symb As String

    Public LookupTickerID As String
    Private selectedUser As String

#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True), and the
            ' container is Nothing when no components were added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
