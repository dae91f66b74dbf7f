Option Strict On
Option Explicit On

Namespace My
    
    ''' <summary>
    ''' The addresses of the planner services, application-scoped: the host program's .config may
    ''' override them; the defaults point at the planner services on this machine.
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8731/wsu/SSO.asmx")>  _
        Public ReadOnly Property TelsaLia_Planner_Syncronize_com_mylabora_wsu_SSO() As String
            Get
                Return CType(Me("TelsaLia_Planner_Syncronize_com_mylabora_wsu_SSO"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8731/ContextService.asmx")>  _
        Public ReadOnly Property TelsaLia_Planner_Syncronize_contextLookup_ContextService() As String
            Get
                Return CType(Me("TelsaLia_Planner_Syncronize_contextLookup_ContextService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8731/WS/EventsService.asmx")>  _
        Public ReadOnly Property TelsaLia_Planner_Syncronize_no_medarbeideren_ws_EventsManager() As String
            Get
                Return CType(Me("TelsaLia_Planner_Syncronize_no_medarbeideren_ws_EventsManager"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8731/WS/ContactsService.asmx")>  _
        Public ReadOnly Property TelsaLia_Planner_Syncronize_no_medarbeideren_ws_ContactsService() As String
            Get
                Return CType(Me("TelsaLia_Planner_Syncronize_no_medarbeideren_ws_ContactsService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8731/WS/ResourcesService.asmx")>  _
        Public ReadOnly Property TelsaLia_Planner_Syncronize_no_medarbeideren_Resources_ResourcesService() As String
            Get
                Return CType(Me("TelsaLia_Planner_Syncronize_no_medarbeideren_Resources_ResourcesService"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8731/DNS/Service.asmx")>  _
        Public ReadOnly Property TelsaLia_Planner_Syncronize_com_mylabora_DNS_Service() As String
            Get
                Return CType(Me("TelsaLia_Planner_Syncronize_com_mylabora_DNS_Service"),String)
            End Get
        End Property
    End Class
End Namespace
