Namespace My.Resources

    ''' <summary>
    ''' The project's resources (My Project\Resources.resx, compiled to MoTe.Resources.resources).
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("MoTe.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Logo_MIROZO_Renronor() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Logo_MIROZO_Renronor"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
