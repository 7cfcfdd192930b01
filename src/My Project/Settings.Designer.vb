'Les paramètres de l'application (My.Settings), enregistrés par utilisateur.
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
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property valStart() As String
            Get
                Return CType(Me("valStart"), String)
            End Get
            Set(value As String)
                Me("valStart") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property valMINI() As String
            Get
                Return CType(Me("valMINI"), String)
            End Get
            Set(value As String)
                Me("valMINI") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property valNoUpdtAuto() As String
            Get
                Return CType(Me("valNoUpdtAuto"), String)
            End Get
            Set(value As String)
                Me("valNoUpdtAuto") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("name")>
        Public Property valNamePC() As String
            Get
                Return CType(Me("valNamePC"), String)
            End Get
            Set(value As String)
                Me("valNamePC") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property cnf_XposForm() As Integer
            Get
                Return CType(Me("cnf_XposForm"), Integer)
            End Get
            Set(value As Integer)
                Me("cnf_XposForm") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property cnf_YposForm() As Integer
            Get
                Return CType(Me("cnf_YposForm"), Integer)
            End Get
            Set(value As Integer)
                Me("cnf_YposForm") = value
            End Set
        End Property

        'La passerelle SMS de l'abonnement (URL_6) et le site de l'éditeur (URL_7): FreenauteSTART.exe.config peut les changer.
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("https://smsapi.free-mobile.fr/sendmsg?user=")>
        Public ReadOnly Property URL_6() As String
            Get
                Return CType(Me("URL_6"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://editeur.example/2016/updt/")>
        Public ReadOnly Property URL_7() As String
            Get
                Return CType(Me("URL_7"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.FreenauteSTART.My.MySettings
            Get
                Return Global.FreenauteSTART.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
