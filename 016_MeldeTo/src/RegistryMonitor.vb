' Detects changes to one registry key by polling. The constructor splits the name into a hive and
' a subkey path and takes a first text snapshot of the key's values. A System.Threading.Timer then
' calls Poll, which compares a fresh snapshot with the last one and raises RegChanged on any
' difference, on a thread-pool thread. Dispose stops the timer.
Imports Microsoft.Win32

Namespace Global.RegistryUtils
    ''' <summary>
    ''' Watches one registry key, given by its full name ("HKEY_CURRENT_USER\SOFTWARE\..."), and raises
    ''' RegChanged when its values change. The key is read again every two seconds from creation on.
    ''' </summary>
    Public Class RegistryMonitor
        Implements IDisposable

        Public Event RegChanged As EventHandler

        Private ReadOnly _root As RegistryKey
        Private ReadOnly _subKey As String
        Private _last As String
        Private ReadOnly _timer As System.Threading.Timer

        Public Sub New(ByVal name As String)
            Dim i As Integer = name.IndexOf("\"c)
            Dim hive As String = If(i < 0, name, name.Substring(0, i))
            _subKey = If(i < 0, "", name.Substring(i + 1))
            Select Case hive.ToUpperInvariant()
                Case "HKEY_LOCAL_MACHINE" : _root = Registry.LocalMachine
                Case "HKEY_CLASSES_ROOT" : _root = Registry.ClassesRoot
                Case "HKEY_USERS" : _root = Registry.Users
                ' Any other hive name falls back to the current user. Example: "HKEY_USERS\S\X"
                ' gives hive HKEY_USERS and subkey "S\X".
                Case Else : _root = Registry.CurrentUser
            End Select
            ' Taking the first snapshot before the timer starts means only later changes raise the
            ' event.
            _last = Snapshot()
            _timer = New System.Threading.Timer(AddressOf Poll, Nothing, 2000, 2000)
        End Sub

        Private Function Snapshot() As String
            Try
                Using k As RegistryKey = _root.OpenSubKey(_subKey)
                    ' A missing key snapshots as "", so a key that appears or disappears with
                    ' values counts as a change.
                    If k Is Nothing Then Return ""
                    Dim sb As New System.Text.StringBuilder
                    For Each n As String In k.GetValueNames()
                        sb.Append(n).Append("=").Append(Convert.ToString(k.GetValue(n))).Append(ControlChars.Lf)
                    Next
                    Return sb.ToString()
                End Using
            Catch ex As Exception
                ' On a read error the previous snapshot is kept, so a failed read never counts as
                ' a change.
                Return _last
            End Try
        End Function

        Private Sub Poll(ByVal state As Object)
            Dim now As String = Snapshot()
            If now <> _last Then
                _last = now
                RaiseEvent RegChanged(Me, EventArgs.Empty)
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _timer.Dispose()
        End Sub
    End Class
End Namespace
