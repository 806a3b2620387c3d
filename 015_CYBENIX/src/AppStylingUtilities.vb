' Loads Infragistics application styling from a resource embedded in this assembly, and silently
' does nothing when no resource by that name is found.
Namespace CYBENIX
Friend Class AppStylingUtilities
    Friend Shared Sub LoadStyleFromResource(ByVal resourceName As String)

        ' The Type overload looks the name up inside the namespace of AppStylingUtilities.
        Using stream As IO.Stream = GetType(AppStylingUtilities).Module.Assembly.GetManifestResourceStream(GetType(AppStylingUtilities), resourceName)
        If stream IsNot Nothing Then
            '	 Load the styles contained in the stream
            Infragistics.Win.AppStyling.StyleManager.Load(stream)
        End If
        End Using
    End Sub
End Class
End Namespace
