Option Strict On
Option Explicit On

Namespace My

    'The game's user settings (Settings.settings): names, speed, round, totals and games won,
    'kept between runs by My.Settings.Save().
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        'Mono writes a setting that was not changed in this run as a blank value, so every
        'setting is set again before the save.
        Public Overrides Sub Save()
            For Each Setting As Global.System.Configuration.SettingsProperty In Me.Properties
                Me(Setting.Name) = Me(Setting.Name)
            Next
            MyBase.Save()
        End Sub

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Player")> _
        Public Property Sname() As String
            Get
                Return CType(Me("Sname"), String)
            End Get
            Set(ByVal value As String)
                Me("Sname") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("West")> _
        Public Property Wname() As String
            Get
                Return CType(Me("Wname"), String)
            End Get
            Set(ByVal value As String)
                Me("Wname") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("North")> _
        Public Property Nname() As String
            Get
                Return CType(Me("Nname"), String)
            End Get
            Set(ByVal value As String)
                Me("Nname") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("East")> _
        Public Property Ename() As String
            Get
                Return CType(Me("Ename"), String)
            End Get
            Set(ByVal value As String)
                Me("Ename") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property RoundNumber() As Integer
            Get
                Return CType(Me("RoundNumber"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("RoundNumber") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("200")> _
        Public Property Speed() As Integer
            Get
                Return CType(Me("Speed"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Speed") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property NGWP() As Integer
            Get
                Return CType(Me("NGWP"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NGWP") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property NGWW() As Integer
            Get
                Return CType(Me("NGWW"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NGWW") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property NGWN() As Integer
            Get
                Return CType(Me("NGWN"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NGWN") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property NGWE() As Integer
            Get
                Return CType(Me("NGWE"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("NGWE") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property TotalScoreP() As Integer
            Get
                Return CType(Me("TotalScoreP"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("TotalScoreP") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property TotalScoreW() As Integer
            Get
                Return CType(Me("TotalScoreW"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("TotalScoreW") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property TotalScoreN() As Integer
            Get
                Return CType(Me("TotalScoreN"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("TotalScoreN") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property TotalScoreE() As Integer
            Get
                Return CType(Me("TotalScoreE"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("TotalScoreE") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property GameSaved() As Boolean
            Get
                Return CType(Me("GameSaved"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("GameSaved") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Registered() As Boolean
            Get
                Return CType(Me("Registered"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Registered") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.Contract_RummyII.My.MySettings
            Get
                Return Global.Contract_RummyII.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
