' Stands in for System.DirectoryServices.AccountManagement (.NET Framework), which Mono does not ship.
' Only what 014_EvsaTra (GlobalVars.IsAdministrator) calls: a context on this machine's account store, a
' user found by name and the groups that user belongs to, read from the local account files /etc/passwd
' and /etc/group. A group has the SID S-1-22-2-<gid> and a user S-1-22-1-<uid>; group 0 (root), the
' group that Mono's own WindowsPrincipal counts as Administrators, has the BUILTIN\Administrators SID.
Imports System.Security.Principal

Namespace System.DirectoryServices.AccountManagement
    Public Enum ContextType
        Machine = 0
        Domain = 1
    End Enum

    Public Class PrincipalContext
        Implements IDisposable

        Public Sub New(contextType As ContextType)
            If contextType <> ContextType.Machine Then Throw New NotSupportedException("Only the machine's own account store can be reached here.")
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public MustInherit Class Principal
        Public Property Name As String
        Public Property Sid As SecurityIdentifier
    End Class

    Public Class GroupPrincipal
        Inherits Principal
    End Class

    Public Class UserPrincipal
        Inherits Principal
        Private PrimaryGroup As String

        ''' <summary>The account named identityValue ("MACHINE\name" or "name"), or Nothing where there is none.</summary>
        Public Shared Function FindByIdentity(context As PrincipalContext, identityValue As String) As UserPrincipal
            Dim name As String = identityValue.Substring(identityValue.LastIndexOf("\"c) + 1)
            For Each fields In ReadAccounts("/etc/passwd")
                If fields.Length > 3 AndAlso fields(0) = name Then
                    Return New UserPrincipal With {.Name = name, .PrimaryGroup = fields(3), .Sid = New SecurityIdentifier("S-1-22-1-" & fields(2))}
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>The user's primary group and every group that lists the user as a member.</summary>
        Public Function GetAuthorizationGroups() As PrincipalSearchResult(Of Principal)
            Dim groups As New List(Of Principal)
            For Each fields In ReadAccounts("/etc/group")
                If fields.Length > 3 AndAlso (fields(2) = PrimaryGroup OrElse fields(3).Split(","c).Contains(Name)) Then
                    Dim sid As SecurityIdentifier = If(fields(2) = "0", New SecurityIdentifier(WellKnownSidType.BuiltinAdministratorsSid, Nothing), New SecurityIdentifier("S-1-22-2-" & fields(2)))
                    groups.Add(New GroupPrincipal With {.Name = fields(0), .Sid = sid})
                End If
            Next
            Return New PrincipalSearchResult(Of Principal)(groups)
        End Function

        Private Shared Function ReadAccounts(path As String) As IEnumerable(Of String())
            If Not IO.File.Exists(path) Then Return New String()() {}
            Return IO.File.ReadAllLines(path).Select(Function(l) l.Split(":"c))
        End Function
    End Class

    Public Class PrincipalSearchResult(Of T)
        Implements IEnumerable(Of T), IDisposable
        Private ReadOnly Items As List(Of T)

        Friend Sub New(items As List(Of T))
            Me.Items = items
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return Items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
