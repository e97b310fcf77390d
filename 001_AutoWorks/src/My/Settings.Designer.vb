Namespace My

    Partial Friend NotInheritable Class MySettings

        ' The web addresses of the main page, the more-information page, the registration page and the
        ' registration server: they point at this machine.
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8765/")> _
        Public Property MainPage() As String
            Get
                Return CType(Me("MainPage"), String)
            End Get
            Set(value As String)
                Me("MainPage") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8765/more")> _
        Public Property MoreInfo() As String
            Get
                Return CType(Me("MoreInfo"), String)
            End Get
            Set(value As String)
                Me("MoreInfo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8765/reg")> _
        Public Property RegServer() As String
            Get
                Return CType(Me("RegServer"), String)
            End Get
            Set(value As String)
                Me("RegServer") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.AutoWorks.My.MySettings
            Get
                Return Global.AutoWorks.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
