Imports System.IO
Imports System.ComponentModel
Imports Infragistics.Win.AppStyling

Namespace CYBENIX
''' <summary>
''' A wrapper class around a FileSystemWatcher. This watcher monitors the appropriate
''' style library, and invokes a specified delegate when the style library file has
''' changed.
''' </summary>
Class StyleLibraryWatcher
    Private m_fileSystemWatcher As FileSystemWatcher = Nothing
    Private synchronizingObject As ISynchronizeInvoke = Nothing

    ''' <summary>
    ''' Initializes a new instance of <see cref="StyleLibraryWatcher"/>.
    ''' </summary>
    Friend Sub New(ByVal synchronizingObject As ISynchronizeInvoke)

        ' Changed events are marshalled onto this object's thread, so StyleManager.Load runs there
        ' rather than on a thread-pool thread.
        Me.synchronizingObject = synchronizingObject
    End Sub


    Private ReadOnly Property FileSystemWatcher() As FileSystemWatcher
        Get
            ' Lazily construct the FileSystemWatcher.
            If Me.m_fileSystemWatcher Is Nothing Then
                Me.m_fileSystemWatcher = New FileSystemWatcher()

                ' Set up an event so that we can handle when the file is changed.
                ' As we know this object will handle it correctly, just hook up
                ' our internal handler directly.
                AddHandler Me.m_fileSystemWatcher.Changed, AddressOf Me.FileSystemWatcher_Changed
            End If

            Return Me.m_fileSystemWatcher
        End Get
    End Property

    ''' <summary>
    ''' Points the watcher at a single file. Passing Nothing stops events but keeps the watcher for
    ''' later reuse.
    ''' </summary>
    Friend Sub UpdateStatus(ByVal fileToWatch As FileInfo)
        ' If we have no file to watch, turn off file system notifications entirely.
        If fileToWatch Is Nothing Then
            Me.FileSystemWatcher.EnableRaisingEvents = False
            Exit Sub
        End If

        Me.FileSystemWatcher.SynchronizingObject = Me.synchronizingObject

        ' Ensure that we are informed of all appropriate changes to the file.
        Me.FileSystemWatcher.NotifyFilter = NotifyFilters.LastWrite

        ' Update the watcher to watch the appropriate file.
        Me.FileSystemWatcher.Path = fileToWatch.DirectoryName
        ' Setting Path throws ArgumentException if the file's folder does not exist.
        Me.FileSystemWatcher.Filter = fileToWatch.Name

        Me.FileSystemWatcher.EnableRaisingEvents = True
    End Sub

    Private Sub FileSystemWatcher_Changed(ByVal sender As Object, ByVal e As FileSystemEventArgs)
        Try

            ' One save can raise several Changed events, so the library may load more than once
            ' per edit. Only IOException is ignored, as when the file is still locked; other
            ' exceptions propagate.
            StyleManager.Load(e.FullPath)
        Catch ex As System.IO.IOException
            ' If the load fails, just ignore it and move on.
        End Try
    End Sub

End Class
End Namespace
