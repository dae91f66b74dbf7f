Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace no.medarbeideren.Resources
    
    ''' <summary>
    ''' Client for the planner's ResourcesService SOAP binding: the blocking form of the operations
    ''' that the sync engine and the setup programs call. Its data types and event arguments are
    ''' in Reference.vb.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ResourcesServiceSoap", [Namespace]:="http://services.example/PlannerServices/09/02/")>  _
    Public Class ResourcesService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor sets the SOAP-over-HTTP defaults, such as a 100-second Timeout,
            ' before the endpoint is chosen on the next line.
            MyBase.New
            ' The endpoint comes from the application settings, so it can be changed in the config
            ' file without rebuilding. A caller may also set Url on the instance before its first
            ' call to point it elsewhere.
            Me.Url = Global.TelsaLia.Planner.Syncronize.My.MySettings.Default.TelsaLia_Planner_Syncronize_no_medarbeideren_Resources_ResourcesService
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetGroups", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetGroups(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid) As ResourceItem()
            ' Invoke looks up this method's SOAP attributes by the name passed, so the string must
            ' equal the VB method name. The values go out in array order as the wrapped request's
            ' child elements, with Username and Password sent as ordinary parameters. The call
            ' blocks until the response arrives and throws a SoapException for a returned fault,
            ' or a WebException for a transport failure or timeout.
            Dim results() As Object = Me.Invoke("GetGroups", New Object() {Username, Password, ProductId})
            ' Invoke returns the response values with the return value first. If the response has
            ' no array element, results(0) is Nothing, and if the element is present but empty it
            ' is an empty array, so callers must handle both.
            Return CType(results(0),ResourceItem())
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetLocations", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLocations(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid) As ResourceItem()
            ' The request has the same shape as GetGroups; only the operation name and SOAP action
            ' differ. A copied method must change both the Invoke name and the attribute's action,
            ' or the request reaches the wrong operation.
            Dim results() As Object = Me.Invoke("GetLocations", New Object() {Username, Password, ProductId})
            ' The cast cannot fail on a well-formed response, because the serializer has already
            ' built a ResourceItem array from this method's declared return type.
            Return CType(results(0),ResourceItem())
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetOrganizations", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOrganizations(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid) As ResourceItem()
            ' This proxy keeps no cookies unless CookieContainer is set, so no session carries
            ' over between requests and every call sends the credentials again as arguments.
            Dim results() As Object = Me.Invoke("GetOrganizations", New Object() {Username, Password, ProductId})
            Return CType(results(0),ResourceItem())
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetUsersLocations", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUsersLocations(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As System.Guid) As ResourceItem()
            ' PlannerUserId is the fourth argument, after ProductId. The array must follow the
            ' parameter list, because Invoke matches values to the method's parameters by
            ' position.
            Dim results() As Object = Me.Invoke("GetUsersLocations", New Object() {Username, Password, ProductId, PlannerUserId})
            Return CType(results(0),ResourceItem())
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetUsersOrganizations", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUsersOrganizations(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As System.Guid) As ResourceItem()
            Dim results() As Object = Me.Invoke("GetUsersOrganizations", New Object() {Username, Password, ProductId, PlannerUserId})
            Return CType(results(0),ResourceItem())
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetUsersContacts", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUsersContacts(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As System.Guid) As ResourceItem()
            Dim results() As Object = Me.Invoke("GetUsersContacts", New Object() {Username, Password, ProductId, PlannerUserId})
            Return CType(results(0),ResourceItem())
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetTopLevelOrg", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTopLevelOrg(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As System.Guid) As OrganizationWithAddress
            ' Unlike the other calls this returns one object rather than an array. An absent
            ' result element gives Nothing, which callers must test before reading the
            ' organization's fields.
            Dim results() As Object = Me.Invoke("GetTopLevelOrg", New Object() {Username, Password, ProductId, PlannerUserId})
            Return CType(results(0),OrganizationWithAddress)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetLabels", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLabels(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal OrganizationId As System.Guid) As LabelSerialized()
            ' OrganizationId takes the fourth slot where the GetUsers... calls send PlannerUserId.
            ' Any Guid passed here is serialized and sent, with no check on this side.
            Dim results() As Object = Me.Invoke("GetLabels", New Object() {Username, Password, ProductId, OrganizationId})
            Return CType(results(0),LabelSerialized())
        End Function
    End Class
End Namespace
