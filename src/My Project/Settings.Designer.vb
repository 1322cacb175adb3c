Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        'Server, von dem altv.exe geladen wird.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("https://cdn.altv.mp/")> _
        Public ReadOnly Property ClientServerUrl() As String
            Get
                Return CType(Me("ClientServerUrl"), String)
            End Get
        End Property

        'Rohdateien des Projekt-Repositorys (CONFIG/..., version.txt, der Launcher selbst).
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("https://raw.githubusercontent.com/example-dev/Brivifen.Launcher/master/")> _
        Public ReadOnly Property RepositoryUrl() As String
            Get
                Return CType(Me("RepositoryUrl"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.Brivifen.Launcher.My.MySettings
            Get
                Return Global.Brivifen.Launcher.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
