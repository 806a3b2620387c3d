Namespace My.Resources
    ''' <summary>The program's images, from My/Resources.resx.</summary>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("EvsaTra.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property TaltaLor_64() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("TaltaLor_64"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property download64() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("download64"), System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
