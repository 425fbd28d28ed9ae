Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' The user-scoped settings of Settings.settings. Form1 saves them with Save(); there is no
    ''' save-on-exit handler, which would need My.Application (WindowsFormsApplicationBase).
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' Mono writes a setting still at its default as an empty value, which reads back as empty;
        ''' assigning each setting its own value first makes it write the value.
        ''' </summary>
        Public Overrides Sub Save()
            For Each p As Global.System.Configuration.SettingsProperty In Properties
                Me(p.Name) = Me(p.Name)
            Next
            MyBase.Save()
        End Sub

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("127.0.0.1")>
        Public Property host() As String
            Get
                Return CType(Me("host"), String)
            End Get
            Set(ByVal value As String)
                Me("host") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("garsania")>
        Public Property db() As String
            Get
                Return CType(Me("db"), String)
            End Get
            Set(ByVal value As String)
                Me("db") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("antuansis")>
        Public Property user() As String
            Get
                Return CType(Me("user"), String)
            End Get
            Set(ByVal value As String)
                Me("user") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("PASSWORD_PLACEHOLDER")>
        Public Property pass() As String
            Get
                Return CType(Me("pass"), String)
            End Get
            Set(ByVal value As String)
                Me("pass") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public Property userID() As Integer
            Get
                Return CType(Me("userID"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("userID") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public Property sucID() As Integer
            Get
                Return CType(Me("sucID"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("sucID") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public Property idPosnet() As Integer
            Get
                Return CType(Me("idPosnet"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("idPosnet") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.modTarjeta.My.MySettings
            Get
                Return Global.modTarjeta.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
