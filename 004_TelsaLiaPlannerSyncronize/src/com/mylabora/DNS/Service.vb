Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.mylabora.DNS
    
    ''' <summary>
    ''' Client for the planner's address service: maps a service name (SSO, PlannerEvents2,
    ''' PlannerResources2) to the URL of that service. An unknown name gives "" and an error text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Sub New()
            ' The base SOAP client constructor runs first; only after it does the address from
            ' settings replace Url.
            MyBase.New
            ' The service address comes from application settings, and a caller may set Url to
            ' another address before calling GetServerAddress.
            Me.Url = Global.TelsaLia.Planner.Syncronize.My.MySettings.Default.TelsaLia_Planner_Syncronize_com_mylabora_DNS_Service
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetServerAddress", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetServerAddress(ByVal serviceName As String, ByRef errorDescription As String) As String
            ' The request carries serviceName and the caller's current errorDescription; the
            ' returned array holds the return value first, then each ByRef parameter in
            ' declaration order.
            Dim results() As Object = Me.Invoke("GetServerAddress", New Object() {serviceName, errorDescription})
            ' Whatever the caller passed in is overwritten by the service's error text, which
            ' tells why a lookup gave an empty address.
            errorDescription = CType(results(1),String)
            ' The address string for the requested service name; it is "" when the name is not
            ' known.
            Return CType(results(0),String)
        End Function
    End Class
End Namespace
