Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' Application settings of RegCommon. The registration web service has no server here: its URL
    ''' points at this machine, where nothing answers, so every licence call fails and the program
    ''' takes its offline path.
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1/Registration/WS_Registration.asmx")>
        Public ReadOnly Property RegCommon_wsEVRETIX_WS_Registration() As String
            Get
                Return CType(Me("RegCommon_wsEVRETIX_WS_Registration"), String)
            End Get
        End Property
    End Class
End Namespace
