' Calls a remote SOAP service over HTTP to fetch arrays of UserContext, either for one user id or
' for a user within a top-level organization id, with a blocking and an event-based asynchronous
' form of each call. The constructor reads the endpoint from the application settings. The Url and
' UseDefaultCredentials properties share a flag, so credentials that were switched on
' automatically for a local endpoint are switched off again when the endpoint moves elsewhere.
' Each asynchronous call creates its completion callback on first use and passes it to
' InvokeAsync. That callback wraps the results into a typed argument and raises the matching
' Completed event.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace contextLookup
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ContextServiceSoap", [Namespace]:="http://services.example/PlannerServices/ContextService/09/01/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class ContextService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion delegate for the single-user asynchronous call, created on first use and
        ''' reused by later calls.
        ''' </summary>
        Private GetAvailableContextsForUserOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for the top-organization asynchronous call, created and reused the
        ''' same way.
        ''' </summary>
        Private GetAvailableContextsForUserInTopOrgOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the credential setting counts as the caller's own choice; only while it is
        ''' False can a Url change turn default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            Me.Url = Global.TelsaLia.Planner.Syncronize.My.MySettings.Default.TelsaLia_Planner_Syncronize_contextLookup_ContextService
            ' A localhost endpoint on port 1024 or higher gets default credentials automatically,
            ' marked as not explicit; any other endpoint is marked explicit, so later Url changes
            ' never touch its credentials.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must follow the assignment above, because that setter marks the choice explicit;
                ' resetting the flag here keeps the credential automatic.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Replaces the base Url so that moving the endpoint can undo automatic credentials.
        ''' Example: with automatic credentials on localhost port 8080, setting a remote host turns
        ''' them off, while setting localhost port 9000 keeps them.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' The old address is tested before it is overwritten below; swapping the order
                ' would test the new address twice.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Any assignment here, even False, counts as explicit, so later Url changes leave
                ' the value alone.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event GetAvailableContextsForUserCompleted As GetAvailableContextsForUserCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAvailableContextsForUserInTopOrgCompleted As GetAvailableContextsForUserInTopOrgCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/ContextService/09/01/GetAvailableContextsForUs"& _ 
            "er", RequestNamespace:="http://services.example/PlannerServices/ContextService/09/01/", ResponseNamespace:="http://services.example/PlannerServices/ContextService/09/01/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAvailableContextsForUser(ByVal id As System.Guid) As UserContext()
            ' The id is sent as the only request parameter, and the first response part holds the
            ' context array.
            Dim results() As Object = Me.Invoke("GetAvailableContextsForUser", New Object() {id})
            Return CType(results(0),UserContext())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAvailableContextsForUserAsync(ByVal id As System.Guid)
            Me.GetAvailableContextsForUserAsync(id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAvailableContextsForUserAsync(ByVal id As System.Guid, ByVal userState As Object)
            ' The delegate is built only once, so repeated asynchronous calls share one callback.
            If (Me.GetAvailableContextsForUserOperationCompleted Is Nothing) Then
                Me.GetAvailableContextsForUserOperationCompleted = AddressOf Me.OnGetAvailableContextsForUserOperationCompleted
            End If
            Me.InvokeAsync("GetAvailableContextsForUser", New Object() {id}, Me.GetAvailableContextsForUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAvailableContextsForUserOperationCompleted(ByVal arg As Object)
            ' If no handler is subscribed, the result is dropped. Otherwise the error, the
            ' cancellation flag and the caller's userState are passed through unchanged, so a
            ' failure reaches the handler through the event argument instead of being thrown here.
            If (Not (Me.GetAvailableContextsForUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAvailableContextsForUserCompleted(Me, New GetAvailableContextsForUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/ContextService/09/01/GetAvailableContextsForUs"& _ 
            "erInTopOrg", RequestNamespace:="http://services.example/PlannerServices/ContextService/09/01/", ResponseNamespace:="http://services.example/PlannerServices/ContextService/09/01/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAvailableContextsForUserInTopOrg(ByVal userId As System.Guid, ByVal toppOrgId As System.Guid) As UserContext()
            ' The parameter order, user then top organization, must match the order the service
            ' expects.
            Dim results() As Object = Me.Invoke("GetAvailableContextsForUserInTopOrg", New Object() {userId, toppOrgId})
            Return CType(results(0),UserContext())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAvailableContextsForUserInTopOrgAsync(ByVal userId As System.Guid, ByVal toppOrgId As System.Guid)
            Me.GetAvailableContextsForUserInTopOrgAsync(userId, toppOrgId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAvailableContextsForUserInTopOrgAsync(ByVal userId As System.Guid, ByVal toppOrgId As System.Guid, ByVal userState As Object)
            ' Same one-time delegate setup as the single-user call.
            If (Me.GetAvailableContextsForUserInTopOrgOperationCompleted Is Nothing) Then
                Me.GetAvailableContextsForUserInTopOrgOperationCompleted = AddressOf Me.OnGetAvailableContextsForUserInTopOrgOperationCompleted
            End If
            Me.InvokeAsync("GetAvailableContextsForUserInTopOrg", New Object() {userId, toppOrgId}, Me.GetAvailableContextsForUserInTopOrgOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAvailableContextsForUserInTopOrgOperationCompleted(ByVal arg As Object)
            ' Same pass-through of results, error, cancellation and userState as the single-user
            ' handler.
            If (Not (Me.GetAvailableContextsForUserInTopOrgCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAvailableContextsForUserInTopOrgCompleted(Me, New GetAvailableContextsForUserInTopOrgCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending asynchronous call that was started with this same userState
            ' object.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Nothing or an empty string gives False; any other text must parse as an absolute URI, or
        ''' the constructor throws. The host comparison ignores case. Example: localhost on port
        ''' 8080 gives True, while localhost on port 80, or a remote host on 8080, gives False.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
