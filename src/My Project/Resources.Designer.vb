Namespace My.Resources

    ''' <summary>
    ''' Reads the resources of My Project\Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("X10Fenster.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Bullseye() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Bullseye"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
