' Exposes one application-scoped setting, the licence web service's address, through a single
' shared instance. The config file's value takes precedence over the built-in default.
Imports System.Configuration

Namespace My
    ''' <summary>
    ''' Application settings, read from App.exe.config (applicationSettings/My.MySettings).
    ''' </summary>
    Friend NotInheritable Class MySettings
        Inherits ApplicationSettingsBase

        ''' <summary>
        ''' Synchronized locks access from several threads. CType is needed because Synchronized
        ''' returns SettingsBase.
        ''' </summary>
        Public Shared ReadOnly [Default] As MySettings = CType(Synchronized(New MySettings), MySettings)

        <ApplicationScopedSetting(), SpecialSetting(SpecialSetting.WebServiceUrl),
         DefaultSettingValue("http://127.0.0.1:8080/licence/GalderoLicenseWebService.asmx")>
        Public ReadOnly Property Register_GalderoLicenseWebServiceReference_GalderoLicenseWebService As String
            Get
                ' The indexer looks the setting up by this exact string and returns Object.
                Return CStr(Me("Register_GalderoLicenseWebServiceReference_GalderoLicenseWebService"))
            End Get
        End Property
    End Class
End Namespace
