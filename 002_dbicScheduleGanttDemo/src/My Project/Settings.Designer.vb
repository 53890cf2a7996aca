Option Strict On
Option Explicit On

Namespace My
    ''' <summary>
    ''' The user's settings from My Project\Settings.settings: FirstTimeRun is True until the
    ''' program saves it False after showing its instructions.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property FirstTimeRun() As Boolean
            Get
                Return CType(Me("FirstTimeRun"), Boolean)
            End Get
            Set(value As Boolean)
                Me("FirstTimeRun") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.dbicScheduleGanttDemo.My.MySettings
            Get
                Return Global.dbicScheduleGanttDemo.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
