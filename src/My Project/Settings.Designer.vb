Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property ackey() As String
            Get
                Return CType(Me("ackey"), String)
            End Get
            Set(value As String)
                Me("ackey") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property verifydate() As String
            Get
                Return CType(Me("verifydate"), String)
            End Get
            Set(value As String)
                Me("verifydate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("100")>
        Public Property top() As Integer
            Get
                Return CType(Me("top"), Integer)
            End Get
            Set(value As Integer)
                Me("top") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("60")>
        Public Property bottom() As Integer
            Get
                Return CType(Me("bottom"), Integer)
            End Get
            Set(value As Integer)
                Me("bottom") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Server=127.0.0.1;Database=example_labdata;uid=example_user;pwd=YOUR_PASSWORD")>
        Public ReadOnly Property connString() As String
            Get
                Return CType(Me("connString"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.WindowsApplication3.My.MySettings
            Get
                Return Global.WindowsApplication3.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
