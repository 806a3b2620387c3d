Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Reflection

Namespace CYBENIX
''' <summary>
''' Represents the manager for the sounds associated with a particular stock watcher.
''' </summary>
Public Class SoundManager
    Implements IDisposable

#Region "Private Members"

    ''' <summary>
    ''' One slot per SoundName, indexed by the enum's numeric value.
    ''' </summary>
    Private streams() As System.IO.Stream

#End Region ' Private Members

#Region "Constants"

    Private Shared ReadOnly namespaceName As String = "Infragistics.Win.Samples"

#End Region ' Constants

#Region "Static Methods"

    Private Shared _instance As SoundManager = Nothing

#End Region ' Static Methods

#Region "Instance Methods"

#Region "Constructor"

    ''' <summary>
    ''' Constructor.
    ''' </summary>
    Public Sub New()
        ' A VB array size is its upper bound, so this allocates SoundCount + 1 slots. With four
        ' sound names the indices run 0 to 4.
        Me.streams = New System.IO.Stream(Me.SoundCount) {}
    End Sub

#End Region ' Constructor

#Region "Properties"

    ''' <summary>
    ''' Created on first access with no locking, so the first access should come from one thread.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As SoundManager
        Get
            If _instance Is Nothing Then
                _instance = New SoundManager()
            End If

            Return _instance
        End Get
    End Property

    Public ReadOnly Property SoundCount() As Integer
        Get
            Return [Enum].GetNames(GetType(SoundName)).Length
        End Get
    End Property

#End Region ' Properties

#Region "Methods"

    ''' <summary>
    ''' Each call opens a new stream at the start and replaces the one stored for that name.
    ''' SoundName values must run from 0 without gaps to index the array.
    ''' </summary>
    Public Function GetSound(ByVal soundName As SoundName) As System.IO.Stream
        ' Convert the sound name to its corresponding index.
        Dim index As Integer = CInt(soundName)

        ' Create the resource name using the sound name and the object containing
        ' the resource - in this case, the executing assembly.
        Dim extension As String = "WAV"
        ' For example, SoundName.Notify gives "Infragistics.Win.Samples.Notify.WAV". Resource
        ' names are case-sensitive, and with no match the stored and returned stream is Nothing.
        Dim resourceName As String = String.Format("{0}.{1}.{2}", namespaceName, soundName.ToString(), extension)
        Dim assembly As Assembly = Assembly.GetExecutingAssembly()

        ' Load the sound from the resource into the corresponding stream.
        If Me.streams(index) IsNot Nothing Then Me.streams(index).Dispose()
        Me.streams(index) = assembly.GetManifestResourceStream(resourceName)

        ' Return the newly loaded stream.
        Return Me.streams(index)
    End Function

#End Region ' Methods

#End Region ' Instance Methods

#Region "IDisposable implementation"

    Public Sub Dispose() Implements System.IDisposable.Dispose
        ' Iterate through the streams clearing the ones that were loaded
        ' previously.
        Dim i As Integer
        For i = 0 To Me.SoundCount - 1
            If Me.streams(i) IsNot Nothing Then

                ' Close and dispose of the stream.
                Me.streams(i).Dispose()
                Me.streams(i) = Nothing
            End If
        Next
    End Sub

#End Region ' IDisposable implementation
End Class
End Namespace
