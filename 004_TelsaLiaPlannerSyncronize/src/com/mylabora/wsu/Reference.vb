' Client proxy for a SOAP single-sign-on service that authenticates users, checks user names, runs
' password resets by e-mail or SMS and changes passwords. Each remote operation has a blocking
' method that passes its arguments to Invoke in signature order and casts the first result
' element. Each also has a pair of async overloads that create a per-operation completion delegate
' on first use and hand it to InvokeAsync, which later raises a matching Completed event carrying
' a results-wrapping event-args object. The event-args classes keep the raw results array and
' re-throw the call's error or cancellation before Result is read. Url and UseDefaultCredentials
' shadow the base properties and share a flag, so default credentials switched on automatically
' for a localhost endpoint are switched off again when Url later moves to a non-local endpoint.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.mylabora.wsu
    
    ''' <summary>
    ''' Proxy bound to the SSOSoap binding; the constructor reads its endpoint from application
    ''' settings, and every public operation funnels through the base class Invoke or InvokeAsync.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SSOSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class SSO
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for AuthUserAsync, left Nothing until the first async call and then
        ''' reused by every later one; each field below plays the same role for its own operation.
        ''' </summary>
        Private AuthUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RequestResetPasswordByEMailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UserNameExistsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HandleResetPasswordByEmailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HandleResetPasswordBySMSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RequestResetPasswordBySMSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSSOIDForLoginOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetPasswordOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetNewPasswordOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only when the constructor itself enabled default credentials for a localhost
        ''' endpoint; any assignment through the shadowed UseDefaultCredentials makes it True, which
        ''' stops the Url setter from overriding the caller's choice.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter, which compares against the previous base Url;
            ' when that is Nothing or String.Empty, IsLocalFileSystemWebService returns False and
            ' credentials are left untouched.
            Me.Url = Global.TelsaLia.Planner.Syncronize.My.MySettings.Default.TelsaLia_Planner_Syncronize_com_mylabora_wsu_SSO
            ' For example, host localhost on port 8080 qualifies because 8080 >= 1024, while the
            ' same host on port 80 does not and falls to the Else branch.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment runs through the shadowed property, which sets the flag to True,
                ' so the next line must come after it to record that the value was chosen
                ' automatically rather than by the caller.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local endpoint leaves credentials at the base default and marks them as
                ' settled, so later Url changes never switch them off.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that moving away from a localhost endpoint can undo the
        ''' automatic default-credentials choice made in the constructor.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the old Url is local, credentials were set
                ' automatically, and the new Url is not local; moving from localhost:8080 to a
                ' remote host disables them, but moving between two localhost ports keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False; going through the
                    ' shadowed setter would mark the value as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Assigned only after the check, because the check needs the previous base Url to
                ' decide whether it was local.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property only to record that the caller made a deliberate choice.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once True it stays True for the proxy's lifetime; nothing in this class resets
                ' it to False outside the constructor.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event AuthUserCompleted As AuthUserCompletedEventHandler
        
        '''<remarks/>
        Public Event RequestResetPasswordByEMailCompleted As RequestResetPasswordByEMailCompletedEventHandler
        
        '''<remarks/>
        Public Event UserNameExistsCompleted As UserNameExistsCompletedEventHandler
        
        '''<remarks/>
        Public Event HandleResetPasswordByEmailCompleted As HandleResetPasswordByEmailCompletedEventHandler
        
        '''<remarks/>
        Public Event HandleResetPasswordBySMSCompleted As HandleResetPasswordBySMSCompletedEventHandler
        
        '''<remarks/>
        Public Event RequestResetPasswordBySMSCompleted As RequestResetPasswordBySMSCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSSOIDForLoginCompleted As GetSSOIDForLoginCompletedEventHandler
        
        '''<remarks/>
        Public Event SetPasswordCompleted As SetPasswordCompletedEventHandler
        
        '''<remarks/>
        Public Event SetNewPasswordCompleted As SetNewPasswordCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/AuthUser", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AuthUser(ByVal username As String, ByVal password As String) As System.Guid
            ' Invoke serializes the array by position against this method's parameters, so the
            ' order must match the signature; a SOAP fault surfaces as a SoapException thrown
            ' here, and results(0) holds the returned Guid.
            Dim results() As Object = Me.Invoke("AuthUser", New Object() {username, password})
            Return CType(results(0),System.Guid)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AuthUserAsync(ByVal username As String, ByVal password As String)
            ' Supplies Nothing as userState; pass a distinct object through the other overload to
            ' tell concurrent calls apart or to cancel one with CancelAsync.
            Me.AuthUserAsync(username, password, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AuthUserAsync(ByVal username As String, ByVal password As String, ByVal userState As Object)
            ' The delegate is created once and cached, so repeated async calls do not allocate a
            ' new callback each time.
            If (Me.AuthUserOperationCompleted Is Nothing) Then
                Me.AuthUserOperationCompleted = AddressOf Me.OnAuthUserOperationCompleted
            End If
            ' The argument array mirrors the synchronous AuthUser call; when the request finishes,
            ' the base class calls the cached delegate with an InvokeCompletedEventArgs.
            Me.InvokeAsync("AuthUser", New Object() {username, password}, Me.AuthUserOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Bridges the base class completion callback to the public AuthUserCompleted event.
        ''' </summary>
        Private Sub OnAuthUserOperationCompleted(ByVal arg As Object)
            ' AuthUserCompletedEvent is the hidden delegate field behind the event and is Nothing
            ' when no handler is attached, in which case the completion is dropped silently.
            If (Not (Me.AuthUserCompletedEvent) Is Nothing) Then
                ' The base class always passes InvokeCompletedEventArgs here, so the cast does not
                ' need a type check.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results are passed unread even after an error or cancellation; the event-args
                ' Result property decides whether they may be used.
                RaiseEvent AuthUserCompleted(Me, New AuthUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RequestResetPasswordByEMail", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RequestResetPasswordByEMail(ByVal username As String) As Boolean
            ' The single Boolean the service returns comes back as results(0) and is unboxed here.
            Dim results() As Object = Me.Invoke("RequestResetPasswordByEMail", New Object() {username})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RequestResetPasswordByEMailAsync(ByVal username As String)
            ' Same as the other one-argument overloads: userState is Nothing, so the completion
            ' event cannot tell this call apart from other calls made the same way.
            Me.RequestResetPasswordByEMailAsync(username, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RequestResetPasswordByEMailAsync(ByVal username As String, ByVal userState As Object)
            ' Created lazily, just as for AuthUserAsync, so only operations that are actually used
            ' allocate a delegate.
            If (Me.RequestResetPasswordByEMailOperationCompleted Is Nothing) Then
                Me.RequestResetPasswordByEMailOperationCompleted = AddressOf Me.OnRequestResetPasswordByEMailOperationCompleted
            End If
            ' Only the user name is sent; the Boolean outcome is read later from the event args.
            Me.InvokeAsync("RequestResetPasswordByEMail", New Object() {username}, Me.RequestResetPasswordByEMailOperationCompleted, userState)
        End Sub
        
        Private Sub OnRequestResetPasswordByEMailOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the finished request's outcome, including any error, is
            ' never seen by the caller.
            If (Not (Me.RequestResetPasswordByEMailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState come straight from the base class so handlers can
                ' check them before reading Result.
                RaiseEvent RequestResetPasswordByEMailCompleted(Me, New RequestResetPasswordByEMailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UserNameExists", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UserNameExists(ByVal username As String) As Boolean
            ' Sends the user name as the only wrapped element and unboxes the Boolean reply; a
            ' fault throws instead of returning False.
            Dim results() As Object = Me.Invoke("UserNameExists", New Object() {username})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UserNameExistsAsync(ByVal username As String)
            ' Delegates to the userState overload with Nothing.
            Me.UserNameExistsAsync(username, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UserNameExistsAsync(ByVal username As String, ByVal userState As Object)
            ' Lazily creates the callback that routes completion to UserNameExistsCompleted.
            If (Me.UserNameExistsOperationCompleted Is Nothing) Then
                Me.UserNameExistsOperationCompleted = AddressOf Me.OnUserNameExistsOperationCompleted
            End If
            ' The argument array must stay in step with the synchronous UserNameExists call.
            Me.InvokeAsync("UserNameExists", New Object() {username}, Me.UserNameExistsOperationCompleted, userState)
        End Sub
        
        Private Sub OnUserNameExistsOperationCompleted(ByVal arg As Object)
            ' Skips raising when no handler is subscribed.
            If (Not (Me.UserNameExistsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the raw results so the Boolean can be read through
                ' UserNameExistsCompletedEventArgs.Result.
                RaiseEvent UserNameExistsCompleted(Me, New UserNameExistsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HandleResetPasswordByEmail", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HandleResetPasswordByEmail(ByVal username As String, ByVal requestid As String, ByVal newPassword As String) As Boolean
            ' Arguments go in the order user name, request id, new password; reordering the array
            ' would send each value under the wrong parameter.
            Dim results() As Object = Me.Invoke("HandleResetPasswordByEmail", New Object() {username, requestid, newPassword})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HandleResetPasswordByEmailAsync(ByVal username As String, ByVal requestid As String, ByVal newPassword As String)
            ' Forwards all three values unchanged, adding a Nothing userState.
            Me.HandleResetPasswordByEmailAsync(username, requestid, newPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HandleResetPasswordByEmailAsync(ByVal username As String, ByVal requestid As String, ByVal newPassword As String, ByVal userState As Object)
            ' Completion delegate for this operation is built on first use only.
            If (Me.HandleResetPasswordByEmailOperationCompleted Is Nothing) Then
                Me.HandleResetPasswordByEmailOperationCompleted = AddressOf Me.OnHandleResetPasswordByEmailOperationCompleted
            End If
            ' Uses the same three-element order as HandleResetPasswordByEmail.
            Me.InvokeAsync("HandleResetPasswordByEmail", New Object() {username, requestid, newPassword}, Me.HandleResetPasswordByEmailOperationCompleted, userState)
        End Sub
        
        Private Sub OnHandleResetPasswordByEmailOperationCompleted(ByVal arg As Object)
            ' Event raised only if someone listens.
            If (Not (Me.HandleResetPasswordByEmailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers read the Boolean through
                ' HandleResetPasswordByEmailCompletedEventArgs.Result after checking Error.
                RaiseEvent HandleResetPasswordByEmailCompleted(Me, New HandleResetPasswordByEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HandleResetPasswordBySMS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HandleResetPasswordBySMS(ByVal username As String, ByVal token As String, ByVal newPassword As String) As Boolean
            ' The token sits in the second position, where the e-mail variant sends its request
            ' id; the reply is unboxed as Boolean.
            Dim results() As Object = Me.Invoke("HandleResetPasswordBySMS", New Object() {username, token, newPassword})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HandleResetPasswordBySMSAsync(ByVal username As String, ByVal token As String, ByVal newPassword As String)
            ' Nothing as userState, like the other short overloads.
            Me.HandleResetPasswordBySMSAsync(username, token, newPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HandleResetPasswordBySMSAsync(ByVal username As String, ByVal token As String, ByVal newPassword As String, ByVal userState As Object)
            ' Lazily creates the callback for HandleResetPasswordBySMSCompleted.
            If (Me.HandleResetPasswordBySMSOperationCompleted Is Nothing) Then
                Me.HandleResetPasswordBySMSOperationCompleted = AddressOf Me.OnHandleResetPasswordBySMSOperationCompleted
            End If
            ' Keeps the user name, token, new password order used by the blocking call.
            Me.InvokeAsync("HandleResetPasswordBySMS", New Object() {username, token, newPassword}, Me.HandleResetPasswordBySMSOperationCompleted, userState)
        End Sub
        
        Private Sub OnHandleResetPasswordBySMSOperationCompleted(ByVal arg As Object)
            ' No handler means no event and no allocation of event args.
            If (Not (Me.HandleResetPasswordBySMSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results travel inside HandleResetPasswordBySMSCompletedEventArgs.
                RaiseEvent HandleResetPasswordBySMSCompleted(Me, New HandleResetPasswordBySMSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RequestResetPasswordBySMS", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RequestResetPasswordBySMS(ByVal username As String) As Boolean
            ' Mirrors RequestResetPasswordByEMail with a different SOAP action; only the user name
            ' is sent and a Boolean comes back.
            Dim results() As Object = Me.Invoke("RequestResetPasswordBySMS", New Object() {username})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RequestResetPasswordBySMSAsync(ByVal username As String)
            ' Forwards with a Nothing userState.
            Me.RequestResetPasswordBySMSAsync(username, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RequestResetPasswordBySMSAsync(ByVal username As String, ByVal userState As Object)
            ' Callback created once and cached in its own field.
            If (Me.RequestResetPasswordBySMSOperationCompleted Is Nothing) Then
                Me.RequestResetPasswordBySMSOperationCompleted = AddressOf Me.OnRequestResetPasswordBySMSOperationCompleted
            End If
            ' One-element argument array, matching the blocking method.
            Me.InvokeAsync("RequestResetPasswordBySMS", New Object() {username}, Me.RequestResetPasswordBySMSOperationCompleted, userState)
        End Sub
        
        Private Sub OnRequestResetPasswordBySMSOperationCompleted(ByVal arg As Object)
            ' Raised only when a handler is attached.
            If (Not (Me.RequestResetPasswordBySMSCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean is exposed through
                ' RequestResetPasswordBySMSCompletedEventArgs.Result.
                RaiseEvent RequestResetPasswordBySMSCompleted(Me, New RequestResetPasswordBySMSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetSSOIDForLogin", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSSOIDForLogin(ByVal username As String, ByVal password As String, ByVal lookupLogin As String) As System.Guid
            ' Sends the caller's own user name and password followed by the login to look up, and
            ' returns results(0) as a Guid.
            Dim results() As Object = Me.Invoke("GetSSOIDForLogin", New Object() {username, password, lookupLogin})
            Return CType(results(0),System.Guid)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSSOIDForLoginAsync(ByVal username As String, ByVal password As String, ByVal lookupLogin As String)
            ' Adds a Nothing userState to the three credentials arguments.
            Me.GetSSOIDForLoginAsync(username, password, lookupLogin, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSSOIDForLoginAsync(ByVal username As String, ByVal password As String, ByVal lookupLogin As String, ByVal userState As Object)
            ' Lazily creates the callback for GetSSOIDForLoginCompleted.
            If (Me.GetSSOIDForLoginOperationCompleted Is Nothing) Then
                Me.GetSSOIDForLoginOperationCompleted = AddressOf Me.OnGetSSOIDForLoginOperationCompleted
            End If
            ' Argument order must match GetSSOIDForLogin: user name, password, lookup login.
            Me.InvokeAsync("GetSSOIDForLogin", New Object() {username, password, lookupLogin}, Me.GetSSOIDForLoginOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSSOIDForLoginOperationCompleted(ByVal arg As Object)
            ' Skipped when nothing has subscribed.
            If (Not (Me.GetSSOIDForLoginCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Guid is read later through GetSSOIDForLoginCompletedEventArgs.Result.
                RaiseEvent GetSSOIDForLoginCompleted(Me, New GetSSOIDForLoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SetPassword", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SetPassword(ByVal username As String, ByVal password As String, ByVal manipUser As String, ByVal newPassword As String)
            ' The service returns no value, so the results array is discarded; failures still
            ' surface as exceptions from Invoke.
            Me.Invoke("SetPassword", New Object() {username, password, manipUser, newPassword})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetPasswordAsync(ByVal username As String, ByVal password As String, ByVal manipUser As String, ByVal newPassword As String)
            ' Forwards the four strings with Nothing as userState.
            Me.SetPasswordAsync(username, password, manipUser, newPassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetPasswordAsync(ByVal username As String, ByVal password As String, ByVal manipUser As String, ByVal newPassword As String, ByVal userState As Object)
            ' Callback for SetPasswordCompleted, created on first async use.
            If (Me.SetPasswordOperationCompleted Is Nothing) Then
                Me.SetPasswordOperationCompleted = AddressOf Me.OnSetPasswordOperationCompleted
            End If
            ' Four-element array in the signature order: user name, password, the user being
            ' changed, new password.
            Me.InvokeAsync("SetPassword", New Object() {username, password, manipUser, newPassword}, Me.SetPasswordOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetPasswordOperationCompleted(ByVal arg As Object)
            ' Handlers are optional; without one the outcome is lost.
            If (Not (Me.SetPasswordCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Uses plain AsyncCompletedEventArgs because the operation has no return value, so
                ' Results are deliberately not passed on.
                RaiseEvent SetPasswordCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SetNewPassword", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetNewPassword(ByVal username As String, ByVal oldpassword As String, ByVal newpassword As String) As Boolean
            ' Sends user name, old password and new password in that order and unboxes the Boolean
            ' reply.
            Dim results() As Object = Me.Invoke("SetNewPassword", New Object() {username, oldpassword, newpassword})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SetNewPasswordAsync(ByVal username As String, ByVal oldpassword As String, ByVal newpassword As String)
            ' Nothing as userState, like the other short overloads.
            Me.SetNewPasswordAsync(username, oldpassword, newpassword, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetNewPasswordAsync(ByVal username As String, ByVal oldpassword As String, ByVal newpassword As String, ByVal userState As Object)
            ' Lazily creates the callback for SetNewPasswordCompleted.
            If (Me.SetNewPasswordOperationCompleted Is Nothing) Then
                Me.SetNewPasswordOperationCompleted = AddressOf Me.OnSetNewPasswordOperationCompleted
            End If
            ' Must keep the same order as the blocking SetNewPassword.
            Me.InvokeAsync("SetNewPassword", New Object() {username, oldpassword, newpassword}, Me.SetNewPasswordOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetNewPasswordOperationCompleted(ByVal arg As Object)
            ' Raised only when a handler exists.
            If (Not (Me.SetNewPasswordCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean reply is read through SetNewPasswordCompletedEventArgs.Result.
                RaiseEvent SetNewPasswordCompleted(Me, New SetNewPasswordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending call started with this userState object; calls started through
            ' the overloads without userState used Nothing as their state.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only for an absolute URL whose host text is localhost in any letter case
        ''' and whose port is 1024 or higher.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and String.Empty count as not local, which covers a proxy whose Url has not
            ' been assigned yet.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws UriFormatException for a relative or malformed string, so
            ' any Url passed here must be absolute.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Only the host text is compared, so a numeric loopback address is not treated as
            ' local; the port test excludes default ports such as 80 and 443.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AuthUserCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results array from the completed call; element 0 holds the Guid.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly, such as the proxy's completion handler, creates
        ''' these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Guid
            Get
                ' Throws a TargetInvocationException wrapping Error if the call failed, or an
                ' InvalidOperationException if it was cancelled, so a bad results array is never
                ' read.
                Me.RaiseExceptionIfNecessary
                ' Unboxes the Guid the service returned.
                Return CType(Me.results(0),System.Guid)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RequestResetPasswordByEMailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Results array whose first element is the Boolean reply.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Stores the array as given; the base class keeps the error, cancellation flag and user
        ''' state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Guards the read exactly as AuthUserCompletedEventArgs does.
                Me.RaiseExceptionIfNecessary
                ' Unboxes element 0 as Boolean.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UserNameExistsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw reply to UserNameExists.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Created only by OnUserNameExistsOperationCompleted in the shown code.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Reading Result after a failed or cancelled call throws instead of returning
                ' False.
                Me.RaiseExceptionIfNecessary
                ' Element 0 is unboxed as Boolean.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HandleResetPasswordByEmailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw reply to HandleResetPasswordByEmail.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Passes error state to the base class and keeps the results.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Re-throws the call's failure before the value is read.
                Me.RaiseExceptionIfNecessary
                ' Boolean from element 0.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HandleResetPasswordBySMSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw reply to HandleResetPasswordBySMS.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same constructor shape as every other results-carrying args class here.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws if the call failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                ' Unboxes the Boolean reply.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RequestResetPasswordBySMSCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw reply to RequestResetPasswordBySMS.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Keeps the results for the Result property.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Same guard as the other Result getters.
                Me.RaiseExceptionIfNecessary
                ' Element 0 as Boolean.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SetNewPasswordCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw reply to SetNewPassword; the class is Partial, unlike the classes above.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built by OnSetNewPasswordOperationCompleted.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Checks Error and Cancelled before the results are touched.
                Me.RaiseExceptionIfNecessary
                ' Unboxes the Boolean reply.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetSSOIDForLoginCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw reply to GetSSOIDForLogin, with the Guid in element 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Stores the results next to the base class completion state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Guid
            Get
                ' Throws instead of returning a Guid when the lookup failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                ' Unboxes the Guid from element 0.
                Return CType(Me.results(0),System.Guid)
            End Get
        End Property
    End Class
    
End Namespace
