' Keeps process-wide state shared across forms, such as server locations, the user type and the
' upgrade URL, which Checker fills in. IsAdministrator decides administrator rights first from the
' current token's role, then from the user's group membership.
Imports System.DirectoryServices.AccountManagement
Imports System.Security.Principal
Public Module GlobalVars
    Public UpgradeFileURL As String
    Public UpgradeFileFound As Boolean
    Public LocalFileLocation As String
    ''' <summary>
    ''' Defaults to "client" until Checker overwrites it from the command line.
    ''' </summary>
    Public UserType As String = "client"
    Public LogFileName As String
    Public SelectedServerIP As String
    Public SelectedServerDir As String
    Public WinHttpReq As Object
    Public cybenixPath As String
    Public Toggle As Boolean
    Public PrivPeriod As Integer
    Public ServerPath As String = "http://www.vendor.example"
    Public ServerIP As String = "feed.vendor.example"
    ''' <summary>
    ''' Resolved once, when the module is initialised, to the roaming application data folder.
    ''' </summary>
    Public tmpFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    ''' <summary>
    ''' Returns False instead of throwing, because any exception sets the result to False.
    ''' </summary>
    Public Function IsAdministrator() As Boolean
        Dim _IsAdmin As Boolean = False
        Try

            ' Get the currently logged in user
            Dim User As New WindowsPrincipal(WindowsIdentity.GetCurrent())
            _IsAdmin = User.IsInRole(WindowsBuiltInRole.Administrator)
            ' Under UAC a filtered token can fail the role check, so the user's groups are checked
            ' as well.
            If _IsAdmin = False Then
                'Probably failed due to UAC
                'Check if the user is a domain admin
                Dim oDomainPrincipal As System.DirectoryServices.AccountManagement.PrincipalContext = Nothing
                ' GetComputerDomain throws when the machine is not in a domain; oDomainPrincipal
                ' then stays Nothing, and the local machine context is used.
                Try
                    Dim oComputerDomain = System.DirectoryServices.ActiveDirectory.Domain.GetComputerDomain
                    oDomainPrincipal = New System.DirectoryServices.AccountManagement.PrincipalContext(System.DirectoryServices.AccountManagement.ContextType.Domain)
                Catch : End Try
                If oDomainPrincipal Is Nothing Then
                    oDomainPrincipal = New System.DirectoryServices.AccountManagement.PrincipalContext(System.DirectoryServices.AccountManagement.ContextType.Machine)
                End If
                Dim loUser As System.DirectoryServices.AccountManagement.UserPrincipal = _
                    System.DirectoryServices.AccountManagement.UserPrincipal.FindByIdentity(oDomainPrincipal, _
                        System.Security.Principal.WindowsIdentity.GetCurrent().Name)
                ' FindByIdentity returns Nothing when no account matches, and the result then
                ' stays False.
                If loUser Is Nothing = False Then
                    Dim loGroups As System.DirectoryServices.AccountManagement.PrincipalSearchResult(Of System.DirectoryServices.AccountManagement.Principal)
                    loGroups = loUser.GetAuthorizationGroups
                    ' True if any authorization group, including nested groups, has one of the
                    ' four administrator SIDs.
                    _IsAdmin = loGroups.Any(Function(p) p.Sid.IsWellKnown(WellKnownSidType.BuiltinAdministratorsSid) _
                                            OrElse p.Sid.IsWellKnown(WellKnownSidType.AccountDomainAdminsSid) _
                                             OrElse p.Sid.IsWellKnown(WellKnownSidType.AccountAdministratorSid) _
                                             OrElse p.Sid.IsWellKnown(WellKnownSidType.AccountEnterpriseAdminsSid))
                End If
            End If

        Catch ex As Exception
            _IsAdmin = False

        End Try
        Return _IsAdmin

    End Function

End Module
