Imports System.DirectoryServices.AccountManagement
Imports System.Security.Principal
Public Module GlobalVars
    Public UpgradeFileURL As String
    Public UpgradeFileFound As Boolean
    Public LocalFileLocation As String
    Public UserType As String = "client"
    Public LogFileName As String
    Public SelectedServerIP As String
    Public SelectedServerDir As String
    Public WinHttpReq As Object
    Public cybenixPath As String
    Public Toggle As Boolean
    Public PrivPeriod As Integer

    Public Function IsAdministrator() As Boolean
        Using PrincipalContext As New PrincipalContext(ContextType.Machine, Nothing)
            Return New GroupPrincipal(PrincipalContext, "Administrators").GetMembers(True).Where(Function(p) TypeOf p Is UserPrincipal).AsEnumerable().Any(Function(p) String.Equals(p.Sid.Value, WindowsIdentity.GetCurrent().User.Value, StringComparison.OrdinalIgnoreCase))
        End Using
    End Function

End Module
