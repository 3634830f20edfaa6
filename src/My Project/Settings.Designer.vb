Namespace My

    ''' <summary>
    ''' Application-scoped settings; a host overrides them in its App.config, section
    ''' applicationSettings/TORTERIO.RegUpdate.My.MySettings.
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.registration-vendor.example/register/Reg.asmx")>
        Public ReadOnly Property CalvoRio_WebRegister_Reg() As String
            Get
                Return CType(Me("CalvoRio_WebRegister_Reg"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Https://reports.example/download/Berichtupload/")>
        Public ReadOnly Property as_UploadUrl() As String
            Get
                Return CType(Me("as_UploadUrl"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property as_UploadUser() As String
            Get
                Return CType(Me("as_UploadUser"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property as_UploadPwd() As String
            Get
                Return CType(Me("as_UploadPwd"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.TORTERIO.RegUpdate.My.MySettings
            Get
                Return Global.TORTERIO.RegUpdate.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
