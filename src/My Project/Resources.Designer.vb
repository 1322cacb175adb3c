Namespace My.Resources

    'Stark typisierte Ressourcenklasse für Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Brivifen.Launcher.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property altv_dev() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("altv_dev"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property altv_stable() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("altv_stable"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
