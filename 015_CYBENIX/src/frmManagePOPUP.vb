' Declares only the form's state fields: public values other code can read or set, plus private
' flags, a color and a grid row.
Imports Infragistics.Shared
Imports Infragistics.Win
Imports Infragistics.Win.Misc

Namespace CYBENIX
 
Partial Public Class frmManagePOPUP
   Public LastSelectedOrder As String
   Public LastSelectedRow As Integer
   Private InetUpdateData As String
   Private Quitting As Boolean
   Public IsSuspendedEnable As Boolean
   ''' <summary>
   ''' Holds an Infragistics grid row object, whereas LastSelectedRow stores only an Integer.
   ''' </summary>
   Private Selected_Row As Infragistics.Win.UltraWinGrid.UltraGridRow
   Public MYOrderID As Integer
   Public calledFromConsole As Boolean
   Private refreshed As Boolean
   Public working As Boolean
  Private col As System.Drawing.Color
  Private DotUsed As Boolean
  Public CellValBeforUpdate As String

 End Class

End Namespace
