Namespace My.Resources

    'The program's strongly typed resources, read from My Project\Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("App.Ui.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property eRCM_Thermo_Splash_2023() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("eRCM_Thermo_Splash_2023"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
