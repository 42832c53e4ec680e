Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property RegistrationName() As String
            Get
                Return CType(Me("RegistrationName"), String)
            End Get
            Set(ByVal value As String)
                Me("RegistrationName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property RegistrationType() As String
            Get
                Return CType(Me("RegistrationType"), String)
            End Get
            Set(ByVal value As String)
                Me("RegistrationType") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LicenseData() As String
            Get
                Return CType(Me("LicenseData"), String)
            End Get
            Set(ByVal value As String)
                Me("LicenseData") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Copy2Clipboard() As Boolean
            Get
                Return CType(Me("Copy2Clipboard"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Copy2Clipboard") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ExitAutomatically() As Boolean
            Get
                Return CType(Me("ExitAutomatically"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ExitAutomatically") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("3000")> _
        Public Property ExitInterval() As Integer
            Get
                Return CType(Me("ExitInterval"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ExitInterval") = value
            End Set
        End Property

    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.uidMaker.My.MySettings
            Get
                Return Global.uidMaker.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace
