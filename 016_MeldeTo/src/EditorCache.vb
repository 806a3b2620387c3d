Imports System.Collections.Generic
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors

''' <summary>
''' Use a cache of 1 or more EmbeddableEditorBase instances
''' </summary>
Public Class EditorCache

    ''' <summary>
    ''' Keyed by format string and created on the first CreateNewEditor call.
    ''' </summary>
    Private editorsDictionary As Dictionary(Of String, EmbeddableEditorBase)

    ''' <summary>
    ''' Create a new editor based on the format passed-in
    ''' </summary>
    ''' <param name="format">Can be nothing or empty to create plain text editor</param>
    Public Function GetEditor(ByVal format As String) As EmbeddableEditorBase
        ' Get the existing editor for this format, if any
        '
        Dim result As EmbeddableEditorBase = GetExistingEditor(format)

        ' Is there one already?
        '
        If (result IsNot Nothing) Then
            ' Every caller asking for the same format shares this one instance.
            Return result
        End If

        Return CreateNewEditor(format)
    End Function

    ''' <summary>
    ''' Get the existing editor for this format, if any
    ''' </summary>
    Private Function GetExistingEditor(ByVal format As String) As EmbeddableEditorBase
        ' Before any editor is created there is no dictionary, so nothing can be found.
        If (Me.editorsDictionary Is Nothing) Then
            Return Nothing
        End If

        Dim result As EmbeddableEditorBase = Nothing

        ' A format of Nothing is looked up under the empty string, as both give plain text.
        If (Me.editorsDictionary.TryGetValue(If(format, String.Empty), result)) Then
            Return result
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Create a new editor for this format
    ''' </summary>
    Public Function CreateNewEditor(ByVal format As String) As EmbeddableEditorBase
        ' The text editor displays values with this format; Nothing or empty gives plain text.
        Dim editorOwnerSettings As New DefaultEditorOwnerSettings()
        editorOwnerSettings.Format = format

        Dim editorOwner As New DefaultEditorOwner(editorOwnerSettings)

        Dim result As EmbeddableEditorBase = New EditorWithText(editorOwner)

        If (Me.editorsDictionary Is Nothing) Then
            Me.editorsDictionary = New Dictionary(Of String, EmbeddableEditorBase)
        End If

        Me.editorsDictionary(If(format, String.Empty)) = result

        Return result
    End Function

    ''' <summary>
    ''' Dispose of the cache of editors
    ''' </summary>
    Public Sub Dispose()
        If (Me.editorsDictionary IsNot Nothing) Then

            ' With Count 0 the upper bound is -1, giving an empty array, so the loop does nothing.
            Dim editors(Me.editorsDictionary.Count - 1) As EmbeddableEditorBase
            ' Copying the values first means the dictionary is not enumerated while editors are
            ' disposed.
            Me.editorsDictionary.Values.CopyTo(editors, 0)

            For Each editor As EmbeddableEditorBase In editors
                editor.Dispose()
            Next editor
        End If
    End Sub
End Class
