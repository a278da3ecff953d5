Namespace My.Resources

    ''' <summary>
    ''' Typed access to the resources in Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("SHOTools.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>
        ''' The form's background image. The file shipped is a plain dark placeholder.
        ''' </summary>
        Friend ReadOnly Property SHOToolsHintergrund4C() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SHOToolsHintergrund4C"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
