Namespace My

    ''' <summary>
    ''' アプリケーション設定 (DorvaDor.exe.config の applicationSettings)。既定値はこの PC 上のサーバーを指す。
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Public Shared ReadOnly Property [Default]() As MySettings = CType(Synchronized(New MySettings()), MySettings)

        <Global.System.Configuration.ApplicationScopedSetting(),
         Global.System.Configuration.SpecialSetting(Global.System.Configuration.SpecialSetting.WebServiceUrl),
         Global.System.Configuration.DefaultSettingValue("http://localhost/DCAdmin/OBVILIO.asmx")>
        Public ReadOnly Property DcwsSampleSearchAddress_DCAdmin_OBVILIO() As String
            Get
                Return CType(Me("DcwsSampleSearchAddress_DCAdmin_OBVILIO"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSetting(),
         Global.System.Configuration.SpecialSetting(Global.System.Configuration.SpecialSetting.WebServiceUrl),
         Global.System.Configuration.DefaultSettingValue("http://localhost/GCService/BRAVEVIO.asmx")>
        Public ReadOnly Property DcwsSampleSearchAddress_GCService_BRAVEVIO() As String
            Get
                Return CType(Me("DcwsSampleSearchAddress_GCService_BRAVEVIO"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSetting(),
         Global.System.Configuration.SpecialSetting(Global.System.Configuration.SpecialSetting.WebServiceUrl),
         Global.System.Configuration.DefaultSettingValue("http://localhost/DCService/PRIVOTEC.asmx")>
        Public ReadOnly Property DcwsSampleSearchAddress_DCService_PRIVOTEC() As String
            Get
                Return CType(Me("DcwsSampleSearchAddress_DCService_PRIVOTEC"), String)
            End Get
        End Property

    End Class

End Namespace
