Namespace My

    ' The user's settings, kept between runs. Form1 writes them to disk with My.Settings.Save().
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
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property ComPortPreset() As Integer
            Get
                Return CType(Me("ComPortPreset"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ComPortPreset") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("4800")> _
        Public Property BaudRatePreset() As String
            Get
                Return CType(Me("BaudRatePreset"), String)
            End Get
            Set(ByVal value As String)
                Me("BaudRatePreset") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property VoicePreset() As Integer
            Get
                Return CType(Me("VoicePreset"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("VoicePreset") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property VoiceEngPreset() As Boolean
            Get
                Return CType(Me("VoiceEngPreset"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("VoiceEngPreset") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property RateOfSpeechPreset() As Integer
            Get
                Return CType(Me("RateOfSpeechPreset"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("RateOfSpeechPreset") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property TimerPreset() As Integer
            Get
                Return CType(Me("TimerPreset"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("TimerPreset") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property TimedFrequency() As Boolean
            Get
                Return CType(Me("TimedFrequency"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("TimedFrequency") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property TimedMode() As Boolean
            Get
                Return CType(Me("TimedMode"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("TimedMode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property TimedSignal() As Boolean
            Get
                Return CType(Me("TimedSignal"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("TimedSignal") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property HandshakePreset() As Boolean
            Get
                Return CType(Me("HandshakePreset"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("HandshakePreset") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.Awh_Voice.My.MySettings
            Get
                Return Global.Awh_Voice.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
