Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        'The address that Test Route pings.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("10.110.210.250")>
        Public ReadOnly Property TestAddress() As String
            Get
                Return CType(Me("TestAddress"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.ENE_MINI_ROUTE_Setter2.My.MySettings
            Get
                Return Global.ENE_MINI_ROUTE_Setter2.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
