Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=127.0.0.1,1433;Initial Catalog=JALRORIA;User ID=sa;Password=sa")>
        Public ReadOnly Property ConString() As String
            Get
                Return CType(Me("ConString"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("/srv/ftp/")>
        Public ReadOnly Property FTP實體位置() As String
            Get
                Return CType(Me("FTP實體位置"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("127.0.0.1/attachments")>
        Public ReadOnly Property FTP位置() As String
            Get
                Return CType(Me("FTP位置"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("anonymous")>
        Public ReadOnly Property FTP帳號() As String
            Get
                Return CType(Me("FTP帳號"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property FTP密碼() As String
            Get
                Return CType(Me("FTP密碼"), String)
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.JALRORIA.My.MySettings
            Get
                Return Global.JALRORIA.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
