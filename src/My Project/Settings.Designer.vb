Option Strict Off
Option Explicit On

Namespace My

    ''' <summary>
    ''' The program's settings: cnnstring (the connection string) and PrintName (the printer).
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=127.0.0.1,1433;Initial Catalog=dyeing;User ID=sa;Password=dyeing;Pooling=false")>
        Public ReadOnly Property cnnstring() As String
            Get
                Return CType(Me("cnnstring"), String)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property PrintName() As String
            Get
                Return CType(Me("PrintName"), String)
            End Get
            Set(ByVal value As String)
                Me("PrintName") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.dyeing.My.MySettings
            Get
                Return Global.dyeing.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
