Namespace My

    'User-scoped settings (Settings.settings): Save keeps them between runs.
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
         Global.System.Configuration.DefaultSettingValueAttribute("Your Name")> _
        Public Property PlayersName() As String
            Get
                Return CType(Me("PlayersName"), String)
            End Get
            Set(ByVal value As String)
                Me("PlayersName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Partner Name")> _
        Public Property PartnerName() As String
            Get
                Return CType(Me("PartnerName"), String)
            End Get
            Set(ByVal value As String)
                Me("PartnerName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("West Name")> _
        Public Property WestName() As String
            Get
                Return CType(Me("WestName"), String)
            End Get
            Set(ByVal value As String)
                Me("WestName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("East Name")> _
        Public Property EastName() As String
            Get
                Return CType(Me("EastName"), String)
            End Get
            Set(ByVal value As String)
                Me("EastName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property NGWYou() As Integer
            Get
                Return CType(Me("NGWYou"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NGWYou") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property NGWThem() As Integer
            Get
                Return CType(Me("NGWThem"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NGWThem") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property SoundOn() As Boolean
            Get
                Return CType(Me("SoundOn"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SoundOn") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property AnimOn() As Boolean
            Get
                Return CType(Me("AnimOn"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AnimOn") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("300")> _
        Public Property Speed() As Integer
            Get
                Return CType(Me("Speed"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Speed") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.EuchreII.My.MySettings
            Get
                Return Global.EuchreII.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
