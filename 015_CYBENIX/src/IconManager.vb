Imports System.Reflection

Namespace CYBENIX
''' <summary>
''' Represents the manager for the icons used by the stock watcher (the counterpart of SoundManager):
''' one bitmap per IconName, loaded once from the executing assembly's resources. An icon that the
''' assembly does not hold is a blank bitmap of the size its name ends with (_16 or _32).
''' </summary>
Public Class IconManager

    Private Shared ReadOnly namespaceName As String = "Infragistics.Win.Samples"
    Private Shared _instance As IconManager = Nothing
    Private ReadOnly bitmaps As New Dictionary(Of IconName, Image)

    Public Shared ReadOnly Property Instance() As IconManager
        Get
            If _instance Is Nothing Then
                _instance = New IconManager()
            End If
            Return _instance
        End Get
    End Property

    Public Function GetBitmap(ByVal iconName As IconName) As Image
        Dim bmp As Image = Nothing
        If Not bitmaps.TryGetValue(iconName, bmp) Then
            Dim resourceName As String = String.Format("{0}.{1}.png", namespaceName, iconName.ToString())
            Dim stream As System.IO.Stream = Assembly.GetExecutingAssembly().GetManifestResourceStream(resourceName)
            If stream IsNot Nothing Then
                bmp = Image.FromStream(stream)
            Else
                Dim size As Integer = CInt(iconName.ToString().Substring(iconName.ToString().LastIndexOf("_"c) + 1))
                bmp = New Bitmap(size, size)
            End If
            bitmaps(iconName) = bmp
        End If
        Return bmp
    End Function
End Class
End Namespace
