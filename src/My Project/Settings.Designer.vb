Namespace My
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Shared Sub New()
            ' Saves the settings when the application shuts down, if My.Application.SaveMySettingsOnExit is set.
            AddHandler My.Application.Shutdown, Sub(sender, e)
                                                    If My.Application.SaveMySettingsOnExit Then defaultInstance.Save()
                                                End Sub
        End Sub

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ' The four channels of SetingSerialPort, as JSON (Form1.loadSeting and saveSeting).
        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property SerialPortSettings() As String
            Get
                Return CType(Me("SerialPortSettings"), String)
            End Get
            Set(value As String)
                Me("SerialPortSettings") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.MultiSerialPortCommu.My.MySettings
            Get
                Return Global.MultiSerialPortCommu.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
