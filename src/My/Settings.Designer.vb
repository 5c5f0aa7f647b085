Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property username() As String
            Get
                Return CType(Me("username"), String)
            End Get
            Set(ByVal value As String)
                Me("username") = value
            End Set
        End Property
    End Class

    Partial Friend Class MyApplication
        ' The settings are stored when the program shuts down, as SaveMySettingsOnExit asks.
        Private Sub SaveSettingsOnShutdown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shutdown
            If Me.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.DORLAVEL.My.MySettings
            Get
                Return Global.DORLAVEL.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
