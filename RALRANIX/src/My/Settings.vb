' Application settings of RALRANIX (My.Settings): the base URLs of the download sites, read from
' applicationSettings in RALRANIX.exe.config (App.config). The defaults are the sites the code names.
Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Public Shared ReadOnly Property [Default] As MySettings = CType(Synchronized(New MySettings()), MySettings)

        ''' <summary>Update check at start and its R-script list.</summary>
        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("https://www.vendor.example/download/")>
        Public ReadOnly Property VendorURL As String
            Get
                Return CStr(Me("VendorURL"))
            End Get
        End Property

        ''' <summary>Help > Update.</summary>
        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("https://www.ruminant-system.example/download/")>
        Public ReadOnly Property RuminantSystemURL As String
            Get
                Return CStr(Me("RuminantSystemURL"))
            End Get
        End Property

        ''' <summary>The Access engine (support/) and the RALRANIX-for-R scripts (rscripts/).</summary>
        <Global.System.Configuration.ApplicationScopedSetting(), Global.System.Configuration.DefaultSettingValue("https://www.vendor-downloads.example/download/")>
        Public ReadOnly Property VendorDownloadsURL As String
            Get
                Return CStr(Me("VendorDownloadsURL"))
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings As MySettings
            Get
                Return MySettings.Default
            End Get
        End Property
    End Module

End Namespace
