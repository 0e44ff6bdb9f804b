Namespace My
    
    ''' <summary>
    ''' The project's application settings, read from the calling program's app.config
    ''' (section SMSWebService.com.telberen.services.My.MySettings). Kept in step with
    ''' Settings.settings.
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property
        
        ''' <summary>
        ''' The endpoint that smsWebService.New gives to its Url.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:8080/smsWebService.asmx")>  _
        Public ReadOnly Property SMSWebService_com_telberen_services_smsWebService() As String
            Get
                Return CType(Me("SMSWebService_com_telberen_services_smsWebService"),String)
            End Get
        End Property
    End Class
End Namespace
