Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ' The conversion direction: "HightoLow", "LowtoHigh", or empty while none has been chosen.
        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property curSet() As String
            Get
                Return CType(Me("curSet"), String)
            End Get
            Set(ByVal value As String)
                Me("curSet") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.Office_Version_Converter.My.MySettings
            Get
                Return Global.Office_Version_Converter.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
