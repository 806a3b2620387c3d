Namespace CYBENIX
Partial Public Class frmConsol3
    ' The values this console hands from its worker threads to the UI thread (the same shapes as the other consoles').
    Public Structure portdata
        Public id As String
        Public name As String
        Public ds As DsObjects.DtCashNewDataTable
    End Structure
    Public Structure mystruct
        Public id As String
        Public dt As DsObjects.DtNewPortfDataTable
    End Structure
End Class

''' <summary>A sub-account of the selected client, as listed in the console's cbosub (shown by Name).</summary>
Public Class SubUsersData
    Public Property ID As String
    Public Property Name As String
    Public Sub New(ByVal id As String, ByVal name As String)
        Me.ID = id
        Me.Name = name
    End Sub
End Class
End Namespace
