Namespace My

    'My.Settings: the user settings that ReadInitValue reads and SaveConfig saves.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property Languange() As String
            Get
                Return CType(Me("Languange"), String)
            End Get
            Set(ByVal value As String)
                Me("Languange") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property COM() As String
            Get
                Return CType(Me("COM"), String)
            End Get
            Set(ByVal value As String)
                Me("COM") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ModName() As String
            Get
                Return CType(Me("ModName"), String)
            End Get
            Set(ByVal value As String)
                Me("ModName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Technician1() As String
            Get
                Return CType(Me("Technician1"), String)
            End Get
            Set(ByVal value As String)
                Me("Technician1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Technician2() As String
            Get
                Return CType(Me("Technician2"), String)
            End Get
            Set(ByVal value As String)
                Me("Technician2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Engineer() As String
            Get
                Return CType(Me("Engineer"), String)
            End Get
            Set(ByVal value As String)
                Me("Engineer") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Update() As String
            Get
                Return CType(Me("Update"), String)
            End Get
            Set(ByVal value As String)
                Me("Update") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.VCM100.My.MySettings
            Get
                Return Global.VCM100.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
