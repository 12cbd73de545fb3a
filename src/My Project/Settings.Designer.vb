Namespace My

    ''' <summary>
    ''' The program's settings. Licensed is user scoped and False by default; the program only
    ''' reads it.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public ReadOnly Property Licensed() As Boolean
            Get
                Return CType(Me("Licensed"), Boolean)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.BlendCalc.My.MySettings
            Get
                Return Global.BlendCalc.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
