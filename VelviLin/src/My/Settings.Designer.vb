Namespace My

    ''' <summary>
    ''' The library's settings: the addresses of the licence and version web service, which the
    ''' proxies in localhost/ read, and of the FTP server that cFTP uploads to. They point at the
    ''' stand-ins on this machine.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/TelroTroWebService.asmx")> _
        Public ReadOnly Property TelroTroTools_TelroTroWebService_TelroTroWebService() As String
            Get
                Return CType(Me("TelroTroTools_TelroTroWebService_TelroTroWebService"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8642/TelroTroWebService.asmx")> _
        Public ReadOnly Property TelroTroTools_localhost_TelroTroWebService() As String
            Get
                Return CType(Me("TelroTroTools_localhost_TelroTroWebService"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("127.0.0.1:2121")> _
        Public ReadOnly Property FTPServer() As String
            Get
                Return CType(Me("FTPServer"), String)
            End Get
        End Property
    End Class
End Namespace
