Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace no.medarbeideren.Contacts

    ''' <summary>
    ''' Client for the contact service over SOAP. Each operation has a blocking method, two async
    ''' overloads and a Completed event. DebuggerStepThrough makes the debugger step over these
    ''' members rather than into them. Credentials, where an operation takes them, travel as
    ''' arguments on every call; the class holds no login state.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ContactsServiceSoap", [Namespace]:="http://mylabora.com/PlannerServices/09/02/")>  _
    Public Class ContactsService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' One callback field per operation. Each is filled on the first async call of its
        ''' operation and kept for the life of the instance.
        ''' </summary>
        Private SearchForContactOperationCompleted As System.Threading.SendOrPostCallback

        Private GetGroupsForContactOperationCompleted As System.Threading.SendOrPostCallback

        Private GetGroupsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetGroupContactPersonsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetGroupsWithContactPersonsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetStaffPersonForOrganizationOperationCompleted As System.Threading.SendOrPostCallback

        Private GetContactsForHomeOrgOperationCompleted As System.Threading.SendOrPostCallback

        Private GetContactsOfOrganizationOperationCompleted As System.Threading.SendOrPostCallback

        Private GetContactsOfOrgsOperationCompleted As System.Threading.SendOrPostCallback

        Private EditGroupOperationCompleted As System.Threading.SendOrPostCallback

        Private CreateNewGroupOperationCompleted As System.Threading.SendOrPostCallback

        Private AddContactPersonsToGroupOperationCompleted As System.Threading.SendOrPostCallback

        Private RemoveContactPersonsFromGroupOperationCompleted As System.Threading.SendOrPostCallback

        Private AddContactsToGroupOperationCompleted As System.Threading.SendOrPostCallback

        Private AddContactToGroupsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetContactThumbnailsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetContactPicturesOperationCompleted As System.Threading.SendOrPostCallback

        Private RemoveContactFromGroupsOperationCompleted As System.Threading.SendOrPostCallback

        Private RemoveContactsFromGroupOperationCompleted As System.Threading.SendOrPostCallback

        Private RemoveContactsFromOrganizationOperationCompleted As System.Threading.SendOrPostCallback

        Private DeleteGroupOperationCompleted As System.Threading.SendOrPostCallback

        Private GetGroupMembersWithPictureOperationCompleted As System.Threading.SendOrPostCallback

        Private GetDistinctMembersOfMultipleGroupsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetMembersOfGroupOperationCompleted As System.Threading.SendOrPostCallback

        Private GetWebGroupsOperationCompleted As System.Threading.SendOrPostCallback

        Private RegisterSingleContactOperationCompleted As System.Threading.SendOrPostCallback

        Private RegisterSingleContactAndAddToGroupOperationCompleted As System.Threading.SendOrPostCallback

        Private RegisterPictureContactAndAddToGroupOperationCompleted As System.Threading.SendOrPostCallback

        Private RegisterContactAndAddToGroupOperationCompleted As System.Threading.SendOrPostCallback

        Private EditMyContactInfoOperationCompleted As System.Threading.SendOrPostCallback

        Private GetMyContactInfoOperationCompleted As System.Threading.SendOrPostCallback

        Private GetHomeOrgIdOperationCompleted As System.Threading.SendOrPostCallback

        Private GetContactOperationCompleted As System.Threading.SendOrPostCallback

        Private GetContactsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetGroupOperationCompleted As System.Threading.SendOrPostCallback

        Private CreateContactAndAddToGroupOperationCompleted As System.Threading.SendOrPostCallback

        Private CreateContactAndAddToOrganizationOperationCompleted As System.Threading.SendOrPostCallback

        Private GetGroupsForOrganizationOperationCompleted As System.Threading.SendOrPostCallback

        Private UpdateContactPictureOperationCompleted As System.Threading.SendOrPostCallback

        Private EditContactOperationCompleted As System.Threading.SendOrPostCallback

        Private CreateNewFamilyOperationCompleted As System.Threading.SendOrPostCallback

        Private AddContactsToFamilyOperationCompleted As System.Threading.SendOrPostCallback

        Private AddContactsToOrganizationOperationCompleted As System.Threading.SendOrPostCallback

        Private AddCustomFieldToGroupOperationCompleted As System.Threading.SendOrPostCallback

        Private AddCustomFieldStringValueOperationCompleted As System.Threading.SendOrPostCallback

        Private CreateContactOperationCompleted As System.Threading.SendOrPostCallback

        Private AddRelationshipsOperationCompleted As System.Threading.SendOrPostCallback

        Private RegisterContactAndAddToGroupWithCustomFieldsOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' True once a caller has set UseDefaultCredentials or the constructor found a non-local
        ''' address. False only while default credentials are on solely because the starting address
        ''' is local. The Url setter may switch them off only while this is false.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        ''' <summary>
        ''' Reads the address from application settings each time an instance is built, so a changed
        ''' setting affects only instances created afterwards. A local address switches default
        ''' credentials on. Any other address leaves them off and counts as an explicit choice.
        ''' </summary>
        Public Sub New()
            ' The base constructor runs first and the instance holds no address yet. When the next
            ' line assigns Url, the setter therefore tests an empty old address, and
            ' IsLocalFileSystemWebService returns False for it. The credential reset cannot fire
            ' on this first assignment, whatever the setting holds.
            MyBase.New
            ' Goes through the shadowed Url setter below, so the local-to-remote rule applies to
            ' this first assignment too.
            Me.Url = My.MySettings.Default.TelsaLia_Planner_Syncronize_no_medarbeideren_ws_ContactsService
            ' Worked example: a setting naming localhost on port 8080 passes both tests in
            ' IsLocalFileSystemWebService, so this branch runs. The same host with no port written
            ' takes the scheme's default, 80 for http. That is below 1024, so the Else branch runs
            ' instead and the instance counts as remote from the start.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Default credentials act at the HTTP level: they offer the identity the process
                ' runs under when the server asks for integrated Windows authentication. They are
                ' separate from the Username and Password values that most operations below carry
                ' inside the SOAP message itself.
                Me.UseDefaultCredentials = true
                ' This line must come after the one above. Setting UseDefaultCredentials through
                ' the shadowed property sets the explicit flag to true. Clearing it here records
                ' that default credentials are on only because the address is local, so a later
                ' move to a remote address may switch them off again.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A starting address that is not local counts as an explicit choice. From then on
                ' the Url setter never changes UseDefaultCredentials for this instance, whatever
                ' addresses are set later.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub

        ''' <summary>
        ''' Declared Shadows, not Overrides, so the credential reset runs only when Url is set
        ''' through a reference typed as this class. Setting Url through a base-class reference goes
        ''' straight to the base property and skips the check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' Reading the address never changes the explicit flag or the credentials. Only the
                ' setter below does that.
                Return MyBase.Url
            End Get
            Set
                ' The old address is read from MyBase.Url before the new value is stored, so this
                ' compares the old address with the new one. If the check moved below the
                ' assignment it would only ever see the new address and the reset would never
                ' fire. This setter only switches credentials off, never on. Pointing a remote
                ' instance at a local address later leaves UseDefaultCredentials as it was.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Runs only when all three hold: the address was local, default credentials
                    ' were switched on by the constructor rather than by a caller, and the new
                    ' address is not local. The current user's default credentials then stop going
                    ' to the new host.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Worked trace: an instance built on localhost port 8080 starts with the flag
                ' false and default credentials on. Setting a remote address passes all three
                ' tests, so credentials go off while the flag stays false. Setting localhost port
                ' 8080 again finds the old address not local, so credentials stay off until a
                ' caller sets them.
                MyBase.Url = value
            End Set
        End Property

        ''' <summary>
        ''' Also Shadows. Any assignment made through this class marks the choice as explicit, and
        ''' after that changing Url no longer touches it. An assignment through a base-class
        ''' reference does not set the flag, so the Url setter may still switch credentials off
        ''' later.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' Returns the base value. The constructor and the Url setter can change it without
                ' going through this property, so the value read here need not be the last one a
                ' caller assigned.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Example: on an instance built for localhost port 8080, a caller who sets False
                ' here fixes it at False, and one who sets True fixes it at True. In the True case
                ' a later move to a remote host keeps sending default credentials there, because
                ' the Url setter now sees the flag as true.
                MyBase.UseDefaultCredentials = value
                ' Set on every assignment, including one that stores the value already held. After
                ' the constructor nothing in this class clears the flag again, so the first
                ' assignment made through this class lasts for the life of the instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property

        ''' <summary>
        ''' Each Completed event is raised only from its matching On...OperationCompleted method,
        ''' and only if a handler is attached when the call finishes.
        ''' </summary>
        Public Event SearchForContactCompleted As SearchForContactCompletedEventHandler

        Public Event GetGroupsForContactCompleted As GetGroupsForContactCompletedEventHandler

        Public Event GetGroupsCompleted As GetGroupsCompletedEventHandler

        Public Event GetGroupContactPersonsCompleted As GetGroupContactPersonsCompletedEventHandler

        Public Event GetGroupsWithContactPersonsCompleted As GetGroupsWithContactPersonsCompletedEventHandler

        Public Event GetStaffPersonForOrganizationCompleted As GetStaffPersonForOrganizationCompletedEventHandler

        Public Event GetContactsForHomeOrgCompleted As GetContactsForHomeOrgCompletedEventHandler

        Public Event GetContactsOfOrganizationCompleted As GetContactsOfOrganizationCompletedEventHandler

        Public Event GetContactsOfOrgsCompleted As GetContactsOfOrgsCompletedEventHandler

        Public Event EditGroupCompleted As EditGroupCompletedEventHandler

        Public Event CreateNewGroupCompleted As CreateNewGroupCompletedEventHandler

        Public Event AddContactPersonsToGroupCompleted As AddContactPersonsToGroupCompletedEventHandler

        Public Event RemoveContactPersonsFromGroupCompleted As RemoveContactPersonsFromGroupCompletedEventHandler

        Public Event AddContactsToGroupCompleted As AddContactsToGroupCompletedEventHandler

        Public Event AddContactToGroupsCompleted As AddContactToGroupsCompletedEventHandler

        Public Event GetContactThumbnailsCompleted As GetContactThumbnailsCompletedEventHandler

        Public Event GetContactPicturesCompleted As GetContactPicturesCompletedEventHandler

        Public Event RemoveContactFromGroupsCompleted As RemoveContactFromGroupsCompletedEventHandler

        Public Event RemoveContactsFromGroupCompleted As RemoveContactsFromGroupCompletedEventHandler

        Public Event RemoveContactsFromOrganizationCompleted As RemoveContactsFromOrganizationCompletedEventHandler

        Public Event DeleteGroupCompleted As DeleteGroupCompletedEventHandler

        Public Event GetGroupMembersWithPictureCompleted As GetGroupMembersWithPictureCompletedEventHandler

        Public Event GetDistinctMembersOfMultipleGroupsCompleted As GetDistinctMembersOfMultipleGroupsCompletedEventHandler

        Public Event GetMembersOfGroupCompleted As GetMembersOfGroupCompletedEventHandler

        Public Event GetWebGroupsCompleted As GetWebGroupsCompletedEventHandler

        Public Event RegisterSingleContactCompleted As RegisterSingleContactCompletedEventHandler

        Public Event RegisterSingleContactAndAddToGroupCompleted As RegisterSingleContactAndAddToGroupCompletedEventHandler

        Public Event RegisterPictureContactAndAddToGroupCompleted As RegisterPictureContactAndAddToGroupCompletedEventHandler

        Public Event RegisterContactAndAddToGroupCompleted As RegisterContactAndAddToGroupCompletedEventHandler

        Public Event EditMyContactInfoCompleted As EditMyContactInfoCompletedEventHandler

        Public Event GetMyContactInfoCompleted As GetMyContactInfoCompletedEventHandler

        ''' <summary>
        ''' The arguments built for this event wrap a Guid. The blocking method unboxes its result
        ''' into a structure, so a failed call has to be recognised by Error rather than by
        ''' inspecting the Guid.
        ''' </summary>
        Public Event GetHomeOrgIdCompleted As GetHomeOrgIdCompletedEventHandler

        Public Event GetContactCompleted As GetContactCompletedEventHandler

        Public Event GetContactsCompleted As GetContactsCompletedEventHandler

        Public Event GetGroupCompleted As GetGroupCompletedEventHandler

        ''' <summary>
        ''' Raised with plain System.ComponentModel.AsyncCompletedEventArgs, so handlers get no
        ''' Result. The same holds for the events of CreateContactAndAddToOrganization,
        ''' UpdateContactPicture, AddContactsToOrganization, AddCustomFieldStringValue and
        ''' AddRelationships. Together with this one, those are the six operations here that return
        ''' nothing.
        ''' </summary>
        Public Event CreateContactAndAddToGroupCompleted As CreateContactAndAddToGroupCompletedEventHandler

        Public Event CreateContactAndAddToOrganizationCompleted As CreateContactAndAddToOrganizationCompletedEventHandler

        Public Event GetGroupsForOrganizationCompleted As GetGroupsForOrganizationCompletedEventHandler

        Public Event UpdateContactPictureCompleted As UpdateContactPictureCompletedEventHandler

        Public Event EditContactCompleted As EditContactCompletedEventHandler

        Public Event CreateNewFamilyCompleted As CreateNewFamilyCompletedEventHandler

        Public Event AddContactsToFamilyCompleted As AddContactsToFamilyCompletedEventHandler

        Public Event AddContactsToOrganizationCompleted As AddContactsToOrganizationCompletedEventHandler

        Public Event AddCustomFieldToGroupCompleted As AddCustomFieldToGroupCompletedEventHandler

        Public Event AddCustomFieldStringValueCompleted As AddCustomFieldStringValueCompletedEventHandler

        ''' <summary>
        ''' Carries the Guid that CreateContact returns. Of the three operations whose names begin
        ''' with CreateContact, this is the only one whose event brings back a value.
        ''' </summary>
        Public Event CreateContactCompleted As CreateContactCompletedEventHandler

        Public Event AddRelationshipsCompleted As AddRelationshipsCompletedEventHandler

        Public Event RegisterContactAndAddToGroupWithCustomFieldsCompleted As RegisterContactAndAddToGroupWithCustomFieldsCompletedEventHandler

        ''' <summary>
        ''' Invoke finds this method by the name string and builds the message from this attribute
        ''' and the method's parameters. The string must therefore equal the method name, and the
        ''' object array must list the arguments in parameter order. Under literal, wrapped use each
        ''' parameter name becomes an element name inside the request wrapper. Renaming a parameter,
        ''' even only changing its case, changes what the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/SearchForContact", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SearchForContact(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal userid As System.Guid, ByVal searchstring As String) As SearchResultContact()
            ' Each Invoke argument array is an Object(), so the compiler checks neither its order
            ' nor its types against the signature. Here it must list Username, Password,
            ' ProductId, userid and searchstring exactly as declared. The reply element
            ' SearchForContactResult inside SearchForContactResponse becomes results(0).
            Dim results() As Object = Me.Invoke("SearchForContact", New Object() {Username, Password, ProductId, userid, searchstring})
            ' Invoke throws SoapException when the service answers with a fault, and WebException
            ' when the transport fails, so this line runs only on a normal reply. If the reply
            ' carries no array, the cast yields Nothing. Callers must allow for Nothing as well as
            ' an empty array.
            Return CType(results(0),SearchResultContact())
        End Function

        ''' <summary>
        ''' Shorthand for the overload below with Nothing as state. Calls started this way cannot be
        ''' singled out by CancelAsync.
        ''' </summary>
        Public Overloads Sub SearchForContactAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal userid As System.Guid, ByVal searchstring As String)
            ' Any number of calls started this way may be pending at once, because the uniqueness
            ' rule of InvokeAsync applies only to a userState that is not Nothing. If two
            ' overlapping calls are given the same non-Nothing object, the second one throws
            ' ArgumentException.
            Me.SearchForContactAsync(Username, Password, ProductId, userid, searchstring, Nothing)
        End Sub

        ''' <summary>
        ''' Returns at once, and the outcome arrives through SearchForContactCompleted. InvokeAsync
        ''' captures the SynchronizationContext current at this call. In Windows Forms, a call
        ''' started on the UI thread therefore raises its event on that thread. userState comes back
        ''' unchanged in the event arguments and is what CancelAsync matches against.
        ''' </summary>
        Public Overloads Sub SearchForContactAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal userid As System.Guid, ByVal searchstring As String, ByVal userState As Object)
            ' The delegate is created on the first async call of this operation and reused for
            ' every later one.
            If (Me.SearchForContactOperationCompleted Is Nothing) Then
                ' The delegate is bound to this instance, and InvokeAsync keeps the reference it
                ' was handed. Calls already pending therefore keep reporting to this instance
                ' through that delegate.
                Me.SearchForContactOperationCompleted = AddressOf Me.OnSearchForContactOperationCompleted
            End If
            ' The name given here is the blocking method's, so the async call reuses that method's
            ' SOAP attribute and parameter list. The array order must match that method's
            ' signature.
            Me.InvokeAsync("SearchForContact", New Object() {Username, Password, ProductId, userid, searchstring}, Me.SearchForContactOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' InvokeAsync passes an InvokeCompletedEventArgs to this callback, which repackages it as
        ''' the typed arguments of the public event.
        ''' </summary>
        Private Sub OnSearchForContactOperationCompleted(ByVal arg As Object)
            ' SearchForContactCompletedEvent is the hidden field behind the event. It is tested at
            ' completion time, not at call time. With no handler attached the outcome is dropped,
            ' including any Error, and nothing else reports a failed call.
            If (Not (Me.SearchForContactCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled travel alongside Results, so handlers must check them before
                ' using the returned contacts.
                RaiseEvent SearchForContactCompleted(Me, New SearchForContactCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns the groups for one contact; the array may be Nothing when the reply carries
        ''' none.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/GetGroupsForContact", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetGroupsForContact(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid) As GroupWithParentId()
            ' Sends Username, Password, ProductId and ContactId as children of the
            ' GetGroupsForContact element. Swapping ProductId and ContactId in this array would
            ' still compile, since both are Guid, but each value would then travel under the
            ' other's element name.
            Dim results() As Object = Me.Invoke("GetGroupsForContact", New Object() {Username, Password, ProductId, ContactId})
            Return CType(results(0),GroupWithParentId())
        End Function

        ''' <summary>
        ''' Starts the call with no state, so a GetGroupsForContactCompleted handler cannot tell two
        ''' such calls apart by UserState. When several may be pending, pass a distinct object
        ''' through the next overload.
        ''' </summary>
        Public Overloads Sub GetGroupsForContactAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid)
            Me.GetGroupsForContactAsync(Username, Password, ProductId, ContactId, Nothing)
        End Sub

        Public Overloads Sub GetGroupsForContactAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid, ByVal userState As Object)
            If (Me.GetGroupsForContactOperationCompleted Is Nothing) Then
                Me.GetGroupsForContactOperationCompleted = AddressOf Me.OnGetGroupsForContactOperationCompleted
            End If
            ' Only the blocking method's parameter names reach the wire. The names in these async
            ' overloads can change freely, but the order of this array cannot.
            Me.InvokeAsync("GetGroupsForContact", New Object() {Username, Password, ProductId, ContactId}, Me.GetGroupsForContactOperationCompleted, userState)
        End Sub

        Private Sub OnGetGroupsForContactOperationCompleted(ByVal arg As Object)
            ' RaiseEvent by itself already does nothing when no handler is attached. This test
            ' also skips the cast and the allocation of typed arguments for a result nobody will
            ' read.
            If (Not (Me.GetGroupsForContactCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers read the groups from typed arguments built on invokeArgs.Results. The
                ' first element of Results is the value the blocking GetGroupsForContact would
                ' have returned for the same request.
                RaiseEvent GetGroupsForContactCompleted(Me, New GetGroupsForContactCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Sends only credentials and product; the array may be Nothing when the reply carries
        ''' none.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/GetGroups", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetGroups(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid) As GroupWithParentId()
            ' Carries only the three common values and no id to narrow the request.
            ' GetGroupsForOrganization adds OrgId and returns the same GroupWithParentId type.
            Dim results() As Object = Me.Invoke("GetGroups", New Object() {Username, Password, ProductId})
            ' The returned items have the same GroupWithParentId type that EditGroup takes. An
            ' element taken from this array can therefore be changed and passed to EditGroup
            ' without conversion.
            Return CType(results(0),GroupWithParentId())
        End Function

        Public Overloads Sub GetGroupsAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid)
            Me.GetGroupsAsync(Username, Password, ProductId, Nothing)
        End Sub

        Public Overloads Sub GetGroupsAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal userState As Object)
            If (Me.GetGroupsOperationCompleted Is Nothing) Then
                Me.GetGroupsOperationCompleted = AddressOf Me.OnGetGroupsOperationCompleted
            End If
            Me.InvokeAsync("GetGroups", New Object() {Username, Password, ProductId}, Me.GetGroupsOperationCompleted, userState)
        End Sub

        Private Sub OnGetGroupsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetGroupsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on the context captured when GetGroupsAsync was called. With no context
                ' captured, as in a console program, the handler runs on a thread-pool thread, and
                ' code touching UI controls must marshal back itself.
                RaiseEvent GetGroupsCompleted(Me, New GetGroupsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' One group id. The result array may be Nothing when the reply carries none.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/GetGroupContactPersons", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetGroupContactPersons(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal GroupId As System.Guid) As ContactSerialized()
            ' Sends ProductId with a capital P. GetMembersOfGroup sends the same four values to
            ' another operation but names the third one productId, and both return
            ' ContactSerialized. Code moved between them must keep each method's own parameter
            ' casing.
            Dim results() As Object = Me.Invoke("GetGroupContactPersons", New Object() {Username, Password, ProductId, GroupId})
            Return CType(results(0),ContactSerialized())
        End Function

        Public Overloads Sub GetGroupContactPersonsAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal GroupId As System.Guid)
            Me.GetGroupContactPersonsAsync(Username, Password, ProductId, GroupId, Nothing)
        End Sub

        Public Overloads Sub GetGroupContactPersonsAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal GroupId As System.Guid, ByVal userState As Object)
            If (Me.GetGroupContactPersonsOperationCompleted Is Nothing) Then
                Me.GetGroupContactPersonsOperationCompleted = AddressOf Me.OnGetGroupContactPersonsOperationCompleted
            End If
            Me.InvokeAsync("GetGroupContactPersons", New Object() {Username, Password, ProductId, GroupId}, Me.GetGroupContactPersonsOperationCompleted, userState)
        End Sub

        Private Sub OnGetGroupContactPersonsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetGroupContactPersonsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetGroupContactPersonsCompleted(Me, New GetGroupContactPersonsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' GroupIds is sent whole in one message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/GetGroupsWithContactPersons", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetGroupsWithContactPersons(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal GroupIds() As System.Guid) As GroupWithContactPersonsSerialized()
            ' GroupIds goes out as one element holding one child per Guid, in array order. A
            ' hundred ids make one request, not a hundred.
            Dim results() As Object = Me.Invoke("GetGroupsWithContactPersons", New Object() {Username, Password, ProductId, GroupIds})
            ' The reply array is returned as received. Nothing here reorders it or checks it
            ' against GroupIds, so its length and order are whatever the service sent.
            Return CType(results(0),GroupWithContactPersonsSerialized())
        End Function

        Public Overloads Sub GetGroupsWithContactPersonsAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal GroupIds() As System.Guid)
            Me.GetGroupsWithContactPersonsAsync(Username, Password, ProductId, GroupIds, Nothing)
        End Sub

        Public Overloads Sub GetGroupsWithContactPersonsAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal GroupIds() As System.Guid, ByVal userState As Object)
            If (Me.GetGroupsWithContactPersonsOperationCompleted Is Nothing) Then
                Me.GetGroupsWithContactPersonsOperationCompleted = AddressOf Me.OnGetGroupsWithContactPersonsOperationCompleted
            End If
            Me.InvokeAsync("GetGroupsWithContactPersons", New Object() {Username, Password, ProductId, GroupIds}, Me.GetGroupsWithContactPersonsOperationCompleted, userState)
        End Sub

        Private Sub OnGetGroupsWithContactPersonsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetGroupsWithContactPersonsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetGroupsWithContactPersonsCompleted(Me, New GetGroupsWithContactPersonsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' This operation's parameters are named username, password and productId in lower case, so
        ''' the request elements go out with exactly those names. Most other operations use Username
        ''' and Password. Keep each operation's casing as it is.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/GetStaffPersonForOrganization", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStaffPersonForOrganization(ByVal username As String, ByVal password As String, ByVal productId As System.Guid, ByVal organizationId As System.Guid) As StaffFunctionS()
            ' Worked example of the casing rule: the request carries the elements username,
            ' password, productId and organizationId. Renaming the first parameter to Username
            ' here would change that element's name to Username on the wire.
            Dim results() As Object = Me.Invoke("GetStaffPersonForOrganization", New Object() {username, password, productId, organizationId})
            ' StaffFunctionS is neither returned nor sent by any other operation in this class, so
            ' items from this call cannot be passed straight to another method here.
            Return CType(results(0),StaffFunctionS())
        End Function

        Public Overloads Sub GetStaffPersonForOrganizationAsync(ByVal username As String, ByVal password As String, ByVal productId As System.Guid, ByVal organizationId As System.Guid)
            Me.GetStaffPersonForOrganizationAsync(username, password, productId, organizationId, Nothing)
        End Sub

        Public Overloads Sub GetStaffPersonForOrganizationAsync(ByVal username As String, ByVal password As String, ByVal productId As System.Guid, ByVal organizationId As System.Guid, ByVal userState As Object)
            If (Me.GetStaffPersonForOrganizationOperationCompleted Is Nothing) Then
                Me.GetStaffPersonForOrganizationOperationCompleted = AddressOf Me.OnGetStaffPersonForOrganizationOperationCompleted
            End If
            Me.InvokeAsync("GetStaffPersonForOrganization", New Object() {username, password, productId, organizationId}, Me.GetStaffPersonForOrganizationOperationCompleted, userState)
        End Sub

        Private Sub OnGetStaffPersonForOrganizationOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStaffPersonForOrganizationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStaffPersonForOrganizationCompleted(Me, New GetStaffPersonForOrganizationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' No organization id is sent; only credentials and product go out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/GetContactsForHomeOrg", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetContactsForHomeOrg(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid) As ContactSerialized()
            ' Mixed casing within one request: Username and Password start with capitals, while
            ' productId is lower case. Each element is named exactly as its parameter.
            Dim results() As Object = Me.Invoke("GetContactsForHomeOrg", New Object() {Username, Password, productId})
            ' The reply type matches GetContactsOfOrganization and GetContactsOfOrgs, so all three
            ' can feed the same downstream code. They differ in the organization ids the request
            ' names: none here, one in GetContactsOfOrganization, and an array in
            ' GetContactsOfOrgs.
            Return CType(results(0),ContactSerialized())
        End Function

        Public Overloads Sub GetContactsForHomeOrgAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid)
            Me.GetContactsForHomeOrgAsync(Username, Password, productId, Nothing)
        End Sub

        Public Overloads Sub GetContactsForHomeOrgAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal userState As Object)
            If (Me.GetContactsForHomeOrgOperationCompleted Is Nothing) Then
                Me.GetContactsForHomeOrgOperationCompleted = AddressOf Me.OnGetContactsForHomeOrgOperationCompleted
            End If
            Me.InvokeAsync("GetContactsForHomeOrg", New Object() {Username, Password, productId}, Me.GetContactsForHomeOrgOperationCompleted, userState)
        End Sub

        Private Sub OnGetContactsForHomeOrgOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetContactsForHomeOrgCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetContactsForHomeOrgCompleted(Me, New GetContactsForHomeOrgCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' One organization id. The result array may be Nothing when the reply carries none.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/GetContactsOfOrganization", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetContactsOfOrganization(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal OrgId As System.Guid) As ContactSerialized()
            ' The organization goes out as OrgId. GetWebGroups sends organizationId and
            ' RemoveContactsFromOrganization sends OrganizationId, so the element name for an
            ' organization depends on the method.
            Dim results() As Object = Me.Invoke("GetContactsOfOrganization", New Object() {Username, Password, productId, OrgId})
            Return CType(results(0),ContactSerialized())
        End Function

        Public Overloads Sub GetContactsOfOrganizationAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal OrgId As System.Guid)
            Me.GetContactsOfOrganizationAsync(Username, Password, productId, OrgId, Nothing)
        End Sub

        Public Overloads Sub GetContactsOfOrganizationAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal OrgId As System.Guid, ByVal userState As Object)
            If (Me.GetContactsOfOrganizationOperationCompleted Is Nothing) Then
                Me.GetContactsOfOrganizationOperationCompleted = AddressOf Me.OnGetContactsOfOrganizationOperationCompleted
            End If
            Me.InvokeAsync("GetContactsOfOrganization", New Object() {Username, Password, productId, OrgId}, Me.GetContactsOfOrganizationOperationCompleted, userState)
        End Sub

        Private Sub OnGetContactsOfOrganizationOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetContactsOfOrganizationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetContactsOfOrganizationCompleted(Me, New GetContactsOfOrganizationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' OrgIds is sent whole in one message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/GetContactsOfOrgs", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetContactsOfOrgs(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal OrgIds() As System.Guid) As ContactSerialized()
            ' OrgIds keeps the casing of OrgId in GetContactsOfOrganization. An empty array still
            ' sends the OrgIds element, just with no children.
            Dim results() As Object = Me.Invoke("GetContactsOfOrgs", New Object() {Username, Password, productId, OrgIds})
            ' Contacts for all listed organizations arrive in one array. Nothing here removes
            ' duplicates, so a contact appears as often as the service sends it.
            Return CType(results(0),ContactSerialized())
        End Function

        Public Overloads Sub GetContactsOfOrgsAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal OrgIds() As System.Guid)
            Me.GetContactsOfOrgsAsync(Username, Password, productId, OrgIds, Nothing)
        End Sub

        Public Overloads Sub GetContactsOfOrgsAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal OrgIds() As System.Guid, ByVal userState As Object)
            If (Me.GetContactsOfOrgsOperationCompleted Is Nothing) Then
                Me.GetContactsOfOrgsOperationCompleted = AddressOf Me.OnGetContactsOfOrgsOperationCompleted
            End If
            Me.InvokeAsync("GetContactsOfOrgs", New Object() {Username, Password, productId, OrgIds}, Me.GetContactsOfOrgsOperationCompleted, userState)
        End Sub

        Private Sub OnGetContactsOfOrgsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetContactsOfOrgsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetContactsOfOrgsCompleted(Me, New GetContactsOfOrgsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The whole group object is sent; there is no partial update on this side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/EditGroup", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EditGroup(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal Group As GroupWithParentId) As Boolean
            ' Group is written as one nested element holding the object's serialized members.
            ' GetGroup and GetGroups return this same GroupWithParentId type, so a fetched group
            ' can be changed and sent back through this call.
            Dim results() As Object = Me.Invoke("EditGroup", New Object() {Username, Password, productId, Group})
            ' A False here is the service's answer. Faults and transport errors never arrive as
            ' False, only as exceptions from Invoke.
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub EditGroupAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal Group As GroupWithParentId)
            Me.EditGroupAsync(Username, Password, productId, Group, Nothing)
        End Sub

        Public Overloads Sub EditGroupAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal Group As GroupWithParentId, ByVal userState As Object)
            If (Me.EditGroupOperationCompleted Is Nothing) Then
                Me.EditGroupOperationCompleted = AddressOf Me.OnEditGroupOperationCompleted
            End If
            ' Two pending EditGroupAsync calls for the same group send two full updates. Nothing
            ' on this side orders them, so the outcome depends on the order in which the service
            ' handles them.
            Me.InvokeAsync("EditGroup", New Object() {Username, Password, productId, Group}, Me.EditGroupOperationCompleted, userState)
        End Sub

        Private Sub OnEditGroupOperationCompleted(ByVal arg As Object)
            If (Not (Me.EditGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' When Error is set, Results carries no answer from the service. A handler should
                ' test Error and Cancelled before it reads the Boolean.
                RaiseEvent EditGroupCompleted(Me, New EditGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The caller is identified by ssoId rather than by username and password. The reply is a
        ''' GroupSerializable, a different type from the GroupWithParentId that is sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/CreateNewGroup", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateNewGroup(ByVal ssoId As System.Guid, ByVal productId As System.Guid, ByVal Group As GroupWithParentId) As GroupSerializable
            ' The request holds ssoId with a lower-case s, plus productId. EditMyContactInfo and
            ' GetMyContactInfo send SSOId in capitals, so the SSO id element is named differently
            ' depending on the operation.
            Dim results() As Object = Me.Invoke("CreateNewGroup", New Object() {ssoId, productId, Group})
            ' The created group comes back as GroupSerializable, but EditGroup takes a
            ' GroupWithParentId. To edit the new group through EditGroup, a caller first needs
            ' that other type, for example from GetGroup.
            Return CType(results(0),GroupSerializable)
        End Function

        ''' <summary>
        ''' Passes Nothing as state. CreateNewGroupCompleted handlers then see UserState as Nothing
        ''' and must tell pending calls apart some other way.
        ''' </summary>
        Public Overloads Sub CreateNewGroupAsync(ByVal ssoId As System.Guid, ByVal productId As System.Guid, ByVal Group As GroupWithParentId)
            Me.CreateNewGroupAsync(ssoId, productId, Group, Nothing)
        End Sub

        Public Overloads Sub CreateNewGroupAsync(ByVal ssoId As System.Guid, ByVal productId As System.Guid, ByVal Group As GroupWithParentId, ByVal userState As Object)
            If (Me.CreateNewGroupOperationCompleted Is Nothing) Then
                Me.CreateNewGroupOperationCompleted = AddressOf Me.OnCreateNewGroupOperationCompleted
            End If
            Me.InvokeAsync("CreateNewGroup", New Object() {ssoId, productId, Group}, Me.CreateNewGroupOperationCompleted, userState)
        End Sub

        Private Sub OnCreateNewGroupOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateNewGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateNewGroupCompleted(Me, New CreateNewGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' ContactIds is sent whole in one message. The Boolean is the service's own answer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/AddContactPersonsToGroup", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddContactPersonsToGroup(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal GroupId As System.Guid) As Boolean
            ' Contacts come first, then GroupId. RemoveContactPersonsFromGroup takes an identical
            ' parameter list, so calling one in place of the other compiles without complaint.
            Dim results() As Object = Me.Invoke("AddContactPersonsToGroup", New Object() {Username, Password, productId, ContactIds, GroupId})
            ' The Boolean is the only outcome reported for the whole batch. It has no per-contact
            ' detail, so a False does not say which of the ContactIds were affected.
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub AddContactPersonsToGroupAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal GroupId As System.Guid)
            Me.AddContactPersonsToGroupAsync(Username, Password, productId, ContactIds, GroupId, Nothing)
        End Sub

        Public Overloads Sub AddContactPersonsToGroupAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal GroupId As System.Guid, ByVal userState As Object)
            If (Me.AddContactPersonsToGroupOperationCompleted Is Nothing) Then
                Me.AddContactPersonsToGroupOperationCompleted = AddressOf Me.OnAddContactPersonsToGroupOperationCompleted
            End If
            Me.InvokeAsync("AddContactPersonsToGroup", New Object() {Username, Password, productId, ContactIds, GroupId}, Me.AddContactPersonsToGroupOperationCompleted, userState)
        End Sub

        Private Sub OnAddContactPersonsToGroupOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddContactPersonsToGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddContactPersonsToGroupCompleted(Me, New AddContactPersonsToGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' ContactIds is sent whole in one message. The Boolean is the service's own answer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/RemoveContactPersonsFromGroup", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveContactPersonsFromGroup(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal GroupId As System.Guid) As Boolean
            ' Mirrors AddContactPersonsToGroup: the same five elements in the same order, sent
            ' under a different operation name.
            Dim results() As Object = Me.Invoke("RemoveContactPersonsFromGroup", New Object() {Username, Password, productId, ContactIds, GroupId})
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub RemoveContactPersonsFromGroupAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal GroupId As System.Guid)
            Me.RemoveContactPersonsFromGroupAsync(Username, Password, productId, ContactIds, GroupId, Nothing)
        End Sub

        Public Overloads Sub RemoveContactPersonsFromGroupAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal GroupId As System.Guid, ByVal userState As Object)
            If (Me.RemoveContactPersonsFromGroupOperationCompleted Is Nothing) Then
                Me.RemoveContactPersonsFromGroupOperationCompleted = AddressOf Me.OnRemoveContactPersonsFromGroupOperationCompleted
            End If
            Me.InvokeAsync("RemoveContactPersonsFromGroup", New Object() {Username, Password, productId, ContactIds, GroupId}, Me.RemoveContactPersonsFromGroupOperationCompleted, userState)
        End Sub

        Private Sub OnRemoveContactPersonsFromGroupOperationCompleted(ByVal arg As Object)
            If (Not (Me.RemoveContactPersonsFromGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RemoveContactPersonsFromGroupCompleted(Me, New RemoveContactPersonsFromGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Same parameters and order as AddContactPersonsToGroup, but the SOAP operation is
        ''' different.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/AddContactsToGroup", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddContactsToGroup(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal GroupId As System.Guid) As Boolean
            Dim results() As Object = Me.Invoke("AddContactsToGroup", New Object() {Username, Password, productId, ContactIds, GroupId})
            ' True or False comes from the service reply. Nothing here checks that ContactIds
            ' holds any ids, so an empty array is sent as it is.
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub AddContactsToGroupAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal GroupId As System.Guid)
            Me.AddContactsToGroupAsync(Username, Password, productId, ContactIds, GroupId, Nothing)
        End Sub

        Public Overloads Sub AddContactsToGroupAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal GroupId As System.Guid, ByVal userState As Object)
            If (Me.AddContactsToGroupOperationCompleted Is Nothing) Then
                Me.AddContactsToGroupOperationCompleted = AddressOf Me.OnAddContactsToGroupOperationCompleted
            End If
            Me.InvokeAsync("AddContactsToGroup", New Object() {Username, Password, productId, ContactIds, GroupId}, Me.AddContactsToGroupOperationCompleted, userState)
        End Sub

        Private Sub OnAddContactsToGroupOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddContactsToGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddContactsToGroupCompleted(Me, New AddContactsToGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' One contact and many groups; the argument order is the reverse of AddContactsToGroup.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/AddContactToGroups", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddContactToGroups(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactId As System.Guid, ByVal GroupIds() As System.Guid) As Boolean
            ' Worked example: adding contact C to groups G1 and G2 sends one request, with
            ' ContactId C and GroupIds holding G1 then G2. Doing the same through
            ' AddContactsToGroup takes two requests, one per group.
            Dim results() As Object = Me.Invoke("AddContactToGroups", New Object() {Username, Password, productId, ContactId, GroupIds})
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub AddContactToGroupsAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactId As System.Guid, ByVal GroupIds() As System.Guid)
            Me.AddContactToGroupsAsync(Username, Password, productId, ContactId, GroupIds, Nothing)
        End Sub

        Public Overloads Sub AddContactToGroupsAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactId As System.Guid, ByVal GroupIds() As System.Guid, ByVal userState As Object)
            If (Me.AddContactToGroupsOperationCompleted Is Nothing) Then
                Me.AddContactToGroupsOperationCompleted = AddressOf Me.OnAddContactToGroupsOperationCompleted
            End If
            Me.InvokeAsync("AddContactToGroups", New Object() {Username, Password, productId, ContactId, GroupIds}, Me.AddContactToGroupsOperationCompleted, userState)
        End Sub

        Private Sub OnAddContactToGroupsOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddContactToGroupsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddContactToGroupsCompleted(Me, New AddContactToGroupsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' maxWidth and maxHeight are sent unchecked; any limit on them is enforced only by the
        ''' service. ContactIds is sent whole.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/GetContactThumbnails", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetContactThumbnails(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal maxWidth As Integer, ByVal maxHeight As Integer) As ContactPicture()
            ' Six elements in this order: Username, Password, productId, ContactIds, maxWidth,
            ' maxHeight. Swapping the two Integer values compiles and sends the width as the
            ' height.
            Dim results() As Object = Me.Invoke("GetContactThumbnails", New Object() {Username, Password, productId, ContactIds, maxWidth, maxHeight})
            ' ContactPicture is also what GetContactPictures returns, so display code can take
            ' either result. The two requests differ in that this one adds the two size bounds.
            Return CType(results(0),ContactPicture())
        End Function

        Public Overloads Sub GetContactThumbnailsAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal maxWidth As Integer, ByVal maxHeight As Integer)
            Me.GetContactThumbnailsAsync(Username, Password, productId, ContactIds, maxWidth, maxHeight, Nothing)
        End Sub

        Public Overloads Sub GetContactThumbnailsAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal maxWidth As Integer, ByVal maxHeight As Integer, ByVal userState As Object)
            If (Me.GetContactThumbnailsOperationCompleted Is Nothing) Then
                Me.GetContactThumbnailsOperationCompleted = AddressOf Me.OnGetContactThumbnailsOperationCompleted
            End If
            Me.InvokeAsync("GetContactThumbnails", New Object() {Username, Password, productId, ContactIds, maxWidth, maxHeight}, Me.GetContactThumbnailsOperationCompleted, userState)
        End Sub

        Private Sub OnGetContactThumbnailsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetContactThumbnailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetContactThumbnailsCompleted(Me, New GetContactThumbnailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The pictures are returned in one reply, so reply size grows with the number of ids.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/GetContactPictures", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetContactPictures(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid) As ContactPicture()
            Dim results() As Object = Me.Invoke("GetContactPictures", New Object() {Username, Password, productId, ContactIds})
            Return CType(results(0),ContactPicture())
        End Function

        Public Overloads Sub GetContactPicturesAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid)
            Me.GetContactPicturesAsync(Username, Password, productId, ContactIds, Nothing)
        End Sub

        Public Overloads Sub GetContactPicturesAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal userState As Object)
            If (Me.GetContactPicturesOperationCompleted Is Nothing) Then
                Me.GetContactPicturesOperationCompleted = AddressOf Me.OnGetContactPicturesOperationCompleted
            End If
            ' Several picture requests may be pending at once if each is started with Nothing or
            ' with its own state. Every reply arrives through GetContactPicturesCompleted and is
            ' told apart only by UserState.
            Me.InvokeAsync("GetContactPictures", New Object() {Username, Password, productId, ContactIds}, Me.GetContactPicturesOperationCompleted, userState)
        End Sub

        Private Sub OnGetContactPicturesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetContactPicturesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetContactPicturesCompleted(Me, New GetContactPicturesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' One contact and many groups; the argument order is the reverse of
        ''' RemoveContactsFromGroup.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/RemoveContactFromGroups", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveContactFromGroups(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactId As System.Guid, ByVal GroupIds() As System.Guid) As Boolean
            ' ContactId, a single Guid, comes before GroupIds, an array. Passing them the other
            ' way round does not compile, because the types differ.
            Dim results() As Object = Me.Invoke("RemoveContactFromGroups", New Object() {Username, Password, productId, ContactId, GroupIds})
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub RemoveContactFromGroupsAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactId As System.Guid, ByVal GroupIds() As System.Guid)
            Me.RemoveContactFromGroupsAsync(Username, Password, productId, ContactId, GroupIds, Nothing)
        End Sub

        Public Overloads Sub RemoveContactFromGroupsAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactId As System.Guid, ByVal GroupIds() As System.Guid, ByVal userState As Object)
            If (Me.RemoveContactFromGroupsOperationCompleted Is Nothing) Then
                Me.RemoveContactFromGroupsOperationCompleted = AddressOf Me.OnRemoveContactFromGroupsOperationCompleted
            End If
            Me.InvokeAsync("RemoveContactFromGroups", New Object() {Username, Password, productId, ContactId, GroupIds}, Me.RemoveContactFromGroupsOperationCompleted, userState)
        End Sub

        Private Sub OnRemoveContactFromGroupsOperationCompleted(ByVal arg As Object)
            If (Not (Me.RemoveContactFromGroupsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RemoveContactFromGroupsCompleted(Me, New RemoveContactFromGroupsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Many contacts and one group, in that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/RemoveContactsFromGroup", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveContactsFromGroup(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal GroupId As System.Guid) As Boolean
            ' Here the array comes first and the single GroupId last, the opposite of
            ' RemoveContactFromGroups. The compiler catches a swap because the types differ.
            Dim results() As Object = Me.Invoke("RemoveContactsFromGroup", New Object() {Username, Password, productId, ContactIds, GroupId})
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub RemoveContactsFromGroupAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal GroupId As System.Guid)
            Me.RemoveContactsFromGroupAsync(Username, Password, productId, ContactIds, GroupId, Nothing)
        End Sub

        Public Overloads Sub RemoveContactsFromGroupAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal GroupId As System.Guid, ByVal userState As Object)
            If (Me.RemoveContactsFromGroupOperationCompleted Is Nothing) Then
                Me.RemoveContactsFromGroupOperationCompleted = AddressOf Me.OnRemoveContactsFromGroupOperationCompleted
            End If
            Me.InvokeAsync("RemoveContactsFromGroup", New Object() {Username, Password, productId, ContactIds, GroupId}, Me.RemoveContactsFromGroupOperationCompleted, userState)
        End Sub

        Private Sub OnRemoveContactsFromGroupOperationCompleted(ByVal arg As Object)
            If (Not (Me.RemoveContactsFromGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RemoveContactsFromGroupCompleted(Me, New RemoveContactsFromGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Many contacts and one organization. The Boolean is the service's answer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/RemoveContactsFromOrganization", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveContactsFromOrganization(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal OrganizationId As System.Guid) As Boolean
            ' Same shape as RemoveContactsFromGroup, with OrganizationId in place of GroupId.
            ' Passing a group id here compiles, since both are Guid, and only the service can tell
            ' them apart.
            Dim results() As Object = Me.Invoke("RemoveContactsFromOrganization", New Object() {Username, Password, productId, ContactIds, OrganizationId})
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub RemoveContactsFromOrganizationAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal OrganizationId As System.Guid)
            Me.RemoveContactsFromOrganizationAsync(Username, Password, productId, ContactIds, OrganizationId, Nothing)
        End Sub

        Public Overloads Sub RemoveContactsFromOrganizationAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal OrganizationId As System.Guid, ByVal userState As Object)
            If (Me.RemoveContactsFromOrganizationOperationCompleted Is Nothing) Then
                Me.RemoveContactsFromOrganizationOperationCompleted = AddressOf Me.OnRemoveContactsFromOrganizationOperationCompleted
            End If
            Me.InvokeAsync("RemoveContactsFromOrganization", New Object() {Username, Password, productId, ContactIds, OrganizationId}, Me.RemoveContactsFromOrganizationOperationCompleted, userState)
        End Sub

        Private Sub OnRemoveContactsFromOrganizationOperationCompleted(ByVal arg As Object)
            If (Not (Me.RemoveContactsFromOrganizationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RemoveContactsFromOrganizationCompleted(Me, New RemoveContactsFromOrganizationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' A False return and a fault are distinct outcomes: only the fault throws.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/DeleteGroup", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteGroup(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal GroupId As System.Guid) As Boolean
            ' One group per request. Deleting several groups takes one blocking call each, and
            ' with the async overload each pending call needs its own userState or Nothing.
            Dim results() As Object = Me.Invoke("DeleteGroup", New Object() {Username, Password, productId, GroupId})
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub DeleteGroupAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal GroupId As System.Guid)
            ' Without a state object, a DeleteGroupCompleted handler cannot tell which group a
            ' result belongs to when several deletes are pending.
            Me.DeleteGroupAsync(Username, Password, productId, GroupId, Nothing)
        End Sub

        Public Overloads Sub DeleteGroupAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal GroupId As System.Guid, ByVal userState As Object)
            If (Me.DeleteGroupOperationCompleted Is Nothing) Then
                Me.DeleteGroupOperationCompleted = AddressOf Me.OnDeleteGroupOperationCompleted
            End If
            Me.InvokeAsync("DeleteGroup", New Object() {Username, Password, productId, GroupId}, Me.DeleteGroupOperationCompleted, userState)
        End Sub

        Private Sub OnDeleteGroupOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteGroupCompleted(Me, New DeleteGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns PictureContactS values rather than ContactSerialized.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/GetGroupMembersWithPicture", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetGroupMembersWithPicture(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal GroupId As System.Guid) As PictureContactS()
            ' PictureContactS is the type that RegisterSingleContact, the Register operations with
            ' a group and CreateContact all send. A member fetched here can be passed to them
            ' without conversion.
            Dim results() As Object = Me.Invoke("GetGroupMembersWithPicture", New Object() {Username, Password, productId, GroupId})
            Return CType(results(0),PictureContactS())
        End Function

        Public Overloads Sub GetGroupMembersWithPictureAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal GroupId As System.Guid)
            Me.GetGroupMembersWithPictureAsync(Username, Password, productId, GroupId, Nothing)
        End Sub

        Public Overloads Sub GetGroupMembersWithPictureAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal GroupId As System.Guid, ByVal userState As Object)
            If (Me.GetGroupMembersWithPictureOperationCompleted Is Nothing) Then
                Me.GetGroupMembersWithPictureOperationCompleted = AddressOf Me.OnGetGroupMembersWithPictureOperationCompleted
            End If
            Me.InvokeAsync("GetGroupMembersWithPicture", New Object() {Username, Password, productId, GroupId}, Me.GetGroupMembersWithPictureOperationCompleted, userState)
        End Sub

        Private Sub OnGetGroupMembersWithPictureOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetGroupMembersWithPictureCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetGroupMembersWithPictureCompleted(Me, New GetGroupMembersWithPictureCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' GroupIds is sent whole. The result array may be Nothing when the reply carries none.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/GetDistinctMembersOfMultipleGroups", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDistinctMembersOfMultipleGroups(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal GroupIds() As System.Guid) As ContactSerialized()
            ' Sends the whole GroupIds array in one request. GetGroupsWithContactPersons sends the
            ' same kind of array but returns GroupWithContactPersonsSerialized items rather than
            ' one ContactSerialized array.
            Dim results() As Object = Me.Invoke("GetDistinctMembersOfMultipleGroups", New Object() {Username, Password, productId, GroupIds})
            Return CType(results(0),ContactSerialized())
        End Function

        Public Overloads Sub GetDistinctMembersOfMultipleGroupsAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal GroupIds() As System.Guid)
            Me.GetDistinctMembersOfMultipleGroupsAsync(Username, Password, productId, GroupIds, Nothing)
        End Sub

        Public Overloads Sub GetDistinctMembersOfMultipleGroupsAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal GroupIds() As System.Guid, ByVal userState As Object)
            If (Me.GetDistinctMembersOfMultipleGroupsOperationCompleted Is Nothing) Then
                Me.GetDistinctMembersOfMultipleGroupsOperationCompleted = AddressOf Me.OnGetDistinctMembersOfMultipleGroupsOperationCompleted
            End If
            Me.InvokeAsync("GetDistinctMembersOfMultipleGroups", New Object() {Username, Password, productId, GroupIds}, Me.GetDistinctMembersOfMultipleGroupsOperationCompleted, userState)
        End Sub

        Private Sub OnGetDistinctMembersOfMultipleGroupsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDistinctMembersOfMultipleGroupsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDistinctMembersOfMultipleGroupsCompleted(Me, New GetDistinctMembersOfMultipleGroupsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' One group id. The result array may be Nothing when the reply carries none.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/GetMembersOfGroup", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMembersOfGroup(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal GroupId As System.Guid) As ContactSerialized()
            Dim results() As Object = Me.Invoke("GetMembersOfGroup", New Object() {Username, Password, productId, GroupId})
            Return CType(results(0),ContactSerialized())
        End Function

        Public Overloads Sub GetMembersOfGroupAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal GroupId As System.Guid)
            Me.GetMembersOfGroupAsync(Username, Password, productId, GroupId, Nothing)
        End Sub

        Public Overloads Sub GetMembersOfGroupAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal GroupId As System.Guid, ByVal userState As Object)
            If (Me.GetMembersOfGroupOperationCompleted Is Nothing) Then
                Me.GetMembersOfGroupOperationCompleted = AddressOf Me.OnGetMembersOfGroupOperationCompleted
            End If
            Me.InvokeAsync("GetMembersOfGroup", New Object() {Username, Password, productId, GroupId}, Me.GetMembersOfGroupOperationCompleted, userState)
        End Sub

        Private Sub OnGetMembersOfGroupOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetMembersOfGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetMembersOfGroupCompleted(Me, New GetMembersOfGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns GroupSerializable, not the GroupWithParentId returned by GetGroups.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/GetWebGroups", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWebGroups(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal organizationId As System.Guid) As GroupSerializable()
            ' Sends organizationId in lower camel case. GetGroupsForOrganization also takes an
            ' organization id, but sends it as OrgId and returns GroupWithParentId.
            Dim results() As Object = Me.Invoke("GetWebGroups", New Object() {Username, Password, productId, organizationId})
            ' GroupSerializable is also what CreateNewGroup returns, so the groups listed here and
            ' a newly created group share one type.
            Return CType(results(0),GroupSerializable())
        End Function

        Public Overloads Sub GetWebGroupsAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal organizationId As System.Guid)
            Me.GetWebGroupsAsync(Username, Password, productId, organizationId, Nothing)
        End Sub

        Public Overloads Sub GetWebGroupsAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal organizationId As System.Guid, ByVal userState As Object)
            If (Me.GetWebGroupsOperationCompleted Is Nothing) Then
                Me.GetWebGroupsOperationCompleted = AddressOf Me.OnGetWebGroupsOperationCompleted
            End If
            Me.InvokeAsync("GetWebGroups", New Object() {Username, Password, productId, organizationId}, Me.GetWebGroupsOperationCompleted, userState)
        End Sub

        Private Sub OnGetWebGroupsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetWebGroupsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetWebGroupsCompleted(Me, New GetWebGroupsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' No username or password is sent. Only productId, contactinfo and OrgId go out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/RegisterSingleContact", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterSingleContact(ByVal productId As System.Guid, ByVal contactinfo As PictureContactS, ByVal OrgId As System.Guid) As Boolean
            ' With no credentials in the message, the request identifies the caller only through
            ' productId and the HTTP layer. At the HTTP layer, default credentials may apply under
            ' the constructor's rule.
            Dim results() As Object = Me.Invoke("RegisterSingleContact", New Object() {productId, contactinfo, OrgId})
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub RegisterSingleContactAsync(ByVal productId As System.Guid, ByVal contactinfo As PictureContactS, ByVal OrgId As System.Guid)
            Me.RegisterSingleContactAsync(productId, contactinfo, OrgId, Nothing)
        End Sub

        Public Overloads Sub RegisterSingleContactAsync(ByVal productId As System.Guid, ByVal contactinfo As PictureContactS, ByVal OrgId As System.Guid, ByVal userState As Object)
            If (Me.RegisterSingleContactOperationCompleted Is Nothing) Then
                Me.RegisterSingleContactOperationCompleted = AddressOf Me.OnRegisterSingleContactOperationCompleted
            End If
            ' The request carries no user identity, so the only caller context the completion
            ' brings back is userState. Pass one if several registrations may be pending.
            Me.InvokeAsync("RegisterSingleContact", New Object() {productId, contactinfo, OrgId}, Me.RegisterSingleContactOperationCompleted, userState)
        End Sub

        Private Sub OnRegisterSingleContactOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisterSingleContactCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterSingleContactCompleted(Me, New RegisterSingleContactCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' No username or password is sent. Note the order here is product, group, then contact,
        ''' which differs from RegisterSingleContact.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/RegisterSingleContactAndAddToGroup", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterSingleContactAndAddToGroup(ByVal productId As System.Guid, ByVal groupId As System.Guid, ByVal contactinfo As PictureContactS) As Boolean
            ' productId and groupId are both Guid and sit side by side, so swapping them compiles.
            ' The element names would still be right, but each would carry the other's value.
            Dim results() As Object = Me.Invoke("RegisterSingleContactAndAddToGroup", New Object() {productId, groupId, contactinfo})
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub RegisterSingleContactAndAddToGroupAsync(ByVal productId As System.Guid, ByVal groupId As System.Guid, ByVal contactinfo As PictureContactS)
            Me.RegisterSingleContactAndAddToGroupAsync(productId, groupId, contactinfo, Nothing)
        End Sub

        Public Overloads Sub RegisterSingleContactAndAddToGroupAsync(ByVal productId As System.Guid, ByVal groupId As System.Guid, ByVal contactinfo As PictureContactS, ByVal userState As Object)
            If (Me.RegisterSingleContactAndAddToGroupOperationCompleted Is Nothing) Then
                Me.RegisterSingleContactAndAddToGroupOperationCompleted = AddressOf Me.OnRegisterSingleContactAndAddToGroupOperationCompleted
            End If
            Me.InvokeAsync("RegisterSingleContactAndAddToGroup", New Object() {productId, groupId, contactinfo}, Me.RegisterSingleContactAndAddToGroupOperationCompleted, userState)
        End Sub

        Private Sub OnRegisterSingleContactAndAddToGroupOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisterSingleContactAndAddToGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterSingleContactAndAddToGroupCompleted(Me, New RegisterSingleContactAndAddToGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' No username or password is sent. contactinfo and both relatives go out in this order as
        ''' PictureContactS values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/RegisterPictureContactAndAddToGroup", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterPictureContactAndAddToGroup(ByVal productId As System.Guid, ByVal groupId As System.Guid, ByVal contactinfo As PictureContactS, ByVal relative1 As PictureContactS, ByVal relative2 As PictureContactS) As Boolean
            ' contactinfo, relative1 and relative2 share one type, so any two can be swapped
            ' without a compile error. Only their position in the signature and in this array says
            ' which person is which.
            Dim results() As Object = Me.Invoke("RegisterPictureContactAndAddToGroup", New Object() {productId, groupId, contactinfo, relative1, relative2})
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub RegisterPictureContactAndAddToGroupAsync(ByVal productId As System.Guid, ByVal groupId As System.Guid, ByVal contactinfo As PictureContactS, ByVal relative1 As PictureContactS, ByVal relative2 As PictureContactS)
            Me.RegisterPictureContactAndAddToGroupAsync(productId, groupId, contactinfo, relative1, relative2, Nothing)
        End Sub

        Public Overloads Sub RegisterPictureContactAndAddToGroupAsync(ByVal productId As System.Guid, ByVal groupId As System.Guid, ByVal contactinfo As PictureContactS, ByVal relative1 As PictureContactS, ByVal relative2 As PictureContactS, ByVal userState As Object)
            If (Me.RegisterPictureContactAndAddToGroupOperationCompleted Is Nothing) Then
                Me.RegisterPictureContactAndAddToGroupOperationCompleted = AddressOf Me.OnRegisterPictureContactAndAddToGroupOperationCompleted
            End If
            Me.InvokeAsync("RegisterPictureContactAndAddToGroup", New Object() {productId, groupId, contactinfo, relative1, relative2}, Me.RegisterPictureContactAndAddToGroupOperationCompleted, userState)
        End Sub

        Private Sub OnRegisterPictureContactAndAddToGroupOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisterPictureContactAndAddToGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterPictureContactAndAddToGroupCompleted(Me, New RegisterPictureContactAndAddToGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Same order as RegisterPictureContactAndAddToGroup, but the people are sent as
        ''' ContactSerialized.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/RegisterContactAndAddToGroup", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterContactAndAddToGroup(ByVal productId As System.Guid, ByVal groupId As System.Guid, ByVal contactinfo As ContactSerialized, ByVal relative1 As ContactSerialized, ByVal relative2 As ContactSerialized) As Boolean
            ' The three people here are ContactSerialized, the type GetContact and
            ' GetMyContactInfo return. A contact read through either can be passed in directly.
            Dim results() As Object = Me.Invoke("RegisterContactAndAddToGroup", New Object() {productId, groupId, contactinfo, relative1, relative2})
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub RegisterContactAndAddToGroupAsync(ByVal productId As System.Guid, ByVal groupId As System.Guid, ByVal contactinfo As ContactSerialized, ByVal relative1 As ContactSerialized, ByVal relative2 As ContactSerialized)
            Me.RegisterContactAndAddToGroupAsync(productId, groupId, contactinfo, relative1, relative2, Nothing)
        End Sub

        Public Overloads Sub RegisterContactAndAddToGroupAsync(ByVal productId As System.Guid, ByVal groupId As System.Guid, ByVal contactinfo As ContactSerialized, ByVal relative1 As ContactSerialized, ByVal relative2 As ContactSerialized, ByVal userState As Object)
            If (Me.RegisterContactAndAddToGroupOperationCompleted Is Nothing) Then
                Me.RegisterContactAndAddToGroupOperationCompleted = AddressOf Me.OnRegisterContactAndAddToGroupOperationCompleted
            End If
            Me.InvokeAsync("RegisterContactAndAddToGroup", New Object() {productId, groupId, contactinfo, relative1, relative2}, Me.RegisterContactAndAddToGroupOperationCompleted, userState)
        End Sub

        Private Sub OnRegisterContactAndAddToGroupOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisterContactAndAddToGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterContactAndAddToGroupCompleted(Me, New RegisterContactAndAddToGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Identified by SSOId and ProductId only, with no password. A False is the service's own
        ''' answer; faults arrive as exceptions.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/EditMyContactInfo", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EditMyContactInfo(ByVal SSOId As System.Guid, ByVal ProductId As System.Guid, ByVal contactinfo As ContactSerialized) As Boolean
            ' GetMyContactInfo returns the same ContactSerialized type. A read, change and write
            ' cycle can therefore pass the same object back through this call.
            Dim results() As Object = Me.Invoke("EditMyContactInfo", New Object() {SSOId, ProductId, contactinfo})
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub EditMyContactInfoAsync(ByVal SSOId As System.Guid, ByVal ProductId As System.Guid, ByVal contactinfo As ContactSerialized)
            Me.EditMyContactInfoAsync(SSOId, ProductId, contactinfo, Nothing)
        End Sub

        Public Overloads Sub EditMyContactInfoAsync(ByVal SSOId As System.Guid, ByVal ProductId As System.Guid, ByVal contactinfo As ContactSerialized, ByVal userState As Object)
            If (Me.EditMyContactInfoOperationCompleted Is Nothing) Then
                Me.EditMyContactInfoOperationCompleted = AddressOf Me.OnEditMyContactInfoOperationCompleted
            End If
            Me.InvokeAsync("EditMyContactInfo", New Object() {SSOId, ProductId, contactinfo}, Me.EditMyContactInfoOperationCompleted, userState)
        End Sub

        Private Sub OnEditMyContactInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.EditMyContactInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EditMyContactInfoCompleted(Me, New EditMyContactInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Identified by SSOId and ProductId only. Returns a single contact, which is Nothing if
        ''' the reply carries none.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/GetMyContactInfo", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMyContactInfo(ByVal SSOId As System.Guid, ByVal ProductId As System.Guid) As ContactSerialized
            Dim results() As Object = Me.Invoke("GetMyContactInfo", New Object() {SSOId, ProductId})
            ' Returns one object, not an array. GetContact returns the same type but needs
            ' username, password and a contact id.
            Return CType(results(0),ContactSerialized)
        End Function

        Public Overloads Sub GetMyContactInfoAsync(ByVal SSOId As System.Guid, ByVal ProductId As System.Guid)
            Me.GetMyContactInfoAsync(SSOId, ProductId, Nothing)
        End Sub

        Public Overloads Sub GetMyContactInfoAsync(ByVal SSOId As System.Guid, ByVal ProductId As System.Guid, ByVal userState As Object)
            If (Me.GetMyContactInfoOperationCompleted Is Nothing) Then
                Me.GetMyContactInfoOperationCompleted = AddressOf Me.OnGetMyContactInfoOperationCompleted
            End If
            Me.InvokeAsync("GetMyContactInfo", New Object() {SSOId, ProductId}, Me.GetMyContactInfoOperationCompleted, userState)
        End Sub

        Private Sub OnGetMyContactInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetMyContactInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetMyContactInfoCompleted(Me, New GetMyContactInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Takes only SSOId; no product id is sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/GetHomeOrgId", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetHomeOrgId(ByVal SSOId As System.Guid) As System.Guid
            ' The only operation in this class with a single argument: one SSOId element inside
            ' the GetHomeOrgId element.
            Dim results() As Object = Me.Invoke("GetHomeOrgId", New Object() {SSOId})
            ' Unboxes the Guid from results(0). A Guid is a structure, so the value returned is
            ' never Nothing.
            Return CType(results(0),System.Guid)
        End Function

        Public Overloads Sub GetHomeOrgIdAsync(ByVal SSOId As System.Guid)
            Me.GetHomeOrgIdAsync(SSOId, Nothing)
        End Sub

        Public Overloads Sub GetHomeOrgIdAsync(ByVal SSOId As System.Guid, ByVal userState As Object)
            If (Me.GetHomeOrgIdOperationCompleted Is Nothing) Then
                Me.GetHomeOrgIdOperationCompleted = AddressOf Me.OnGetHomeOrgIdOperationCompleted
            End If
            Me.InvokeAsync("GetHomeOrgId", New Object() {SSOId}, Me.GetHomeOrgIdOperationCompleted, userState)
        End Sub

        Private Sub OnGetHomeOrgIdOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetHomeOrgIdCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetHomeOrgIdCompleted(Me, New GetHomeOrgIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns a single contact, which is Nothing if the reply carries none.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/GetContact", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetContact(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid) As ContactSerialized
            ' Four elements, Username, Password, ProductId and ContactId, with the same names and
            ' order as GetGroupsForContact. That operation returns the contact's groups instead.
            Dim results() As Object = Me.Invoke("GetContact", New Object() {Username, Password, ProductId, ContactId})
            Return CType(results(0),ContactSerialized)
        End Function

        Public Overloads Sub GetContactAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid)
            Me.GetContactAsync(Username, Password, ProductId, ContactId, Nothing)
        End Sub

        Public Overloads Sub GetContactAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid, ByVal userState As Object)
            If (Me.GetContactOperationCompleted Is Nothing) Then
                Me.GetContactOperationCompleted = AddressOf Me.OnGetContactOperationCompleted
            End If
            Me.InvokeAsync("GetContact", New Object() {Username, Password, ProductId, ContactId}, Me.GetContactOperationCompleted, userState)
        End Sub

        Private Sub OnGetContactOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetContactCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetContactCompleted(Me, New GetContactCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' ContactIds is sent whole in one message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/GetContacts", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetContacts(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactIds() As System.Guid) As ContactSerialized()
            ' One request for many ids. The reply array is returned as received, with no check
            ' that each requested id appears in it.
            Dim results() As Object = Me.Invoke("GetContacts", New Object() {Username, Password, ProductId, ContactIds})
            Return CType(results(0),ContactSerialized())
        End Function

        Public Overloads Sub GetContactsAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactIds() As System.Guid)
            Me.GetContactsAsync(Username, Password, ProductId, ContactIds, Nothing)
        End Sub

        Public Overloads Sub GetContactsAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactIds() As System.Guid, ByVal userState As Object)
            If (Me.GetContactsOperationCompleted Is Nothing) Then
                Me.GetContactsOperationCompleted = AddressOf Me.OnGetContactsOperationCompleted
            End If
            Me.InvokeAsync("GetContacts", New Object() {Username, Password, ProductId, ContactIds}, Me.GetContactsOperationCompleted, userState)
        End Sub

        Private Sub OnGetContactsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetContactsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetContactsCompleted(Me, New GetContactsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns a single group, which is Nothing if the reply carries none.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/GetGroup", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetGroup(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal GroupId As System.Guid) As GroupWithParentId
            ' Element casing matches GetGroupContactPersons, with ProductId and GroupId.
            ' DeleteGroup sends the same values as productId and GroupId.
            Dim results() As Object = Me.Invoke("GetGroup", New Object() {Username, Password, ProductId, GroupId})
            Return CType(results(0),GroupWithParentId)
        End Function

        Public Overloads Sub GetGroupAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal GroupId As System.Guid)
            Me.GetGroupAsync(Username, Password, ProductId, GroupId, Nothing)
        End Sub

        Public Overloads Sub GetGroupAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal GroupId As System.Guid, ByVal userState As Object)
            If (Me.GetGroupOperationCompleted Is Nothing) Then
                Me.GetGroupOperationCompleted = AddressOf Me.OnGetGroupOperationCompleted
            End If
            Me.InvokeAsync("GetGroup", New Object() {Username, Password, ProductId, GroupId}, Me.GetGroupOperationCompleted, userState)
        End Sub

        Private Sub OnGetGroupOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetGroupCompleted(Me, New GetGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The service returns no value here, so success means only that Invoke returned without a
        ''' fault or transport error.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/CreateContactAndAddToGroup", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub CreateContactAndAddToGroup(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal GroupId As System.Guid, ByVal contact As PictureContactS, ByVal PlannerUserId As System.Guid, ByVal OrganizationId As System.Guid)
            ' Seven elements in this order: Username, Password, ProductId, GroupId, contact,
            ' PlannerUserId, OrganizationId. Four are Guid, so a swap among them compiles and
            ' sends the wrong ids. The array Invoke returns is ignored because there is no result.
            Me.Invoke("CreateContactAndAddToGroup", New Object() {Username, Password, ProductId, GroupId, contact, PlannerUserId, OrganizationId})
        End Sub

        Public Overloads Sub CreateContactAndAddToGroupAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal GroupId As System.Guid, ByVal contact As PictureContactS, ByVal PlannerUserId As System.Guid, ByVal OrganizationId As System.Guid)
            Me.CreateContactAndAddToGroupAsync(Username, Password, ProductId, GroupId, contact, PlannerUserId, OrganizationId, Nothing)
        End Sub

        Public Overloads Sub CreateContactAndAddToGroupAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal GroupId As System.Guid, ByVal contact As PictureContactS, ByVal PlannerUserId As System.Guid, ByVal OrganizationId As System.Guid, ByVal userState As Object)
            If (Me.CreateContactAndAddToGroupOperationCompleted Is Nothing) Then
                Me.CreateContactAndAddToGroupOperationCompleted = AddressOf Me.OnCreateContactAndAddToGroupOperationCompleted
            End If
            Me.InvokeAsync("CreateContactAndAddToGroup", New Object() {Username, Password, ProductId, GroupId, contact, PlannerUserId, OrganizationId}, Me.CreateContactAndAddToGroupOperationCompleted, userState)
        End Sub

        Private Sub OnCreateContactAndAddToGroupOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateContactAndAddToGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' An operation with no return value has no typed arguments, so handlers get only
                ' Error, Cancelled and UserState.
                RaiseEvent CreateContactAndAddToGroupCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns nothing; a failure shows only as an exception from Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/CreateContactAndAddToOrganization", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub CreateContactAndAddToOrganization(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal OrganizationId As System.Guid, ByVal contact As PictureContactS, ByVal PlannerUserId As System.Guid)
            ' The order differs from CreateContactAndAddToGroup. Here OrganizationId comes fourth,
            ' before contact, and PlannerUserId is last.
            Me.Invoke("CreateContactAndAddToOrganization", New Object() {Username, Password, ProductId, OrganizationId, contact, PlannerUserId})
        End Sub

        Public Overloads Sub CreateContactAndAddToOrganizationAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal OrganizationId As System.Guid, ByVal contact As PictureContactS, ByVal PlannerUserId As System.Guid)
            ' Forwards the six arguments in declaration order with Nothing as state. A failure
            ' reaches CreateContactAndAddToOrganizationCompleted only as Error.
            Me.CreateContactAndAddToOrganizationAsync(Username, Password, ProductId, OrganizationId, contact, PlannerUserId, Nothing)
        End Sub

        Public Overloads Sub CreateContactAndAddToOrganizationAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal OrganizationId As System.Guid, ByVal contact As PictureContactS, ByVal PlannerUserId As System.Guid, ByVal userState As Object)
            If (Me.CreateContactAndAddToOrganizationOperationCompleted Is Nothing) Then
                Me.CreateContactAndAddToOrganizationOperationCompleted = AddressOf Me.OnCreateContactAndAddToOrganizationOperationCompleted
            End If
            Me.InvokeAsync("CreateContactAndAddToOrganization", New Object() {Username, Password, ProductId, OrganizationId, contact, PlannerUserId}, Me.CreateContactAndAddToOrganizationOperationCompleted, userState)
        End Sub

        Private Sub OnCreateContactAndAddToOrganizationOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateContactAndAddToOrganizationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Plain AsyncCompletedEventArgs, because there is no result to carry.
                RaiseEvent CreateContactAndAddToOrganizationCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Same reply type as GetGroups, limited by OrgId.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/GetGroupsForOrganization", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetGroupsForOrganization(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal OrgId As System.Guid) As GroupWithParentId()
            ' Returns the same GroupWithParentId items as GetGroups and GetGroupsForContact,
            ' narrowed by OrgId.
            Dim results() As Object = Me.Invoke("GetGroupsForOrganization", New Object() {Username, Password, ProductId, OrgId})
            Return CType(results(0),GroupWithParentId())
        End Function

        Public Overloads Sub GetGroupsForOrganizationAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal OrgId As System.Guid)
            Me.GetGroupsForOrganizationAsync(Username, Password, ProductId, OrgId, Nothing)
        End Sub

        Public Overloads Sub GetGroupsForOrganizationAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal OrgId As System.Guid, ByVal userState As Object)
            If (Me.GetGroupsForOrganizationOperationCompleted Is Nothing) Then
                Me.GetGroupsForOrganizationOperationCompleted = AddressOf Me.OnGetGroupsForOrganizationOperationCompleted
            End If
            Me.InvokeAsync("GetGroupsForOrganization", New Object() {Username, Password, ProductId, OrgId}, Me.GetGroupsForOrganizationOperationCompleted, userState)
        End Sub

        Private Sub OnGetGroupsForOrganizationOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetGroupsForOrganizationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetGroupsForOrganizationCompleted(Me, New GetGroupsForOrganizationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The attribute on picture sends the bytes as base64 text, which is a third larger than
        ''' the raw data: 30,000 bytes become 40,000 characters. No value is returned; success means
        ''' only that Invoke returned without throwing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/UpdateContactPicture", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateContactPicture(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal picture() As Byte, ByVal PlannerUserId As System.Guid)
            Me.Invoke("UpdateContactPicture", New Object() {Username, Password, ProductId, ContactId, picture, PlannerUserId})
        End Sub

        Public Overloads Sub UpdateContactPictureAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid, ByVal picture() As Byte, ByVal PlannerUserId As System.Guid)
            Me.UpdateContactPictureAsync(Username, Password, ProductId, ContactId, picture, PlannerUserId, Nothing)
        End Sub

        Public Overloads Sub UpdateContactPictureAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid, ByVal picture() As Byte, ByVal PlannerUserId As System.Guid, ByVal userState As Object)
            If (Me.UpdateContactPictureOperationCompleted Is Nothing) Then
                Me.UpdateContactPictureOperationCompleted = AddressOf Me.OnUpdateContactPictureOperationCompleted
            End If
            ' This overload's picture parameter has no attribute. Because the call names the
            ' blocking method, that method's base64 encoding still applies.
            Me.InvokeAsync("UpdateContactPicture", New Object() {Username, Password, ProductId, ContactId, picture, PlannerUserId}, Me.UpdateContactPictureOperationCompleted, userState)
        End Sub

        Private Sub OnUpdateContactPictureOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateContactPictureCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Plain AsyncCompletedEventArgs, because the upload returns nothing.
                RaiseEvent UpdateContactPictureCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' ContactId and contact are sent as separate elements. Nothing on this side checks that
        ''' they agree.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/EditContact", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EditContact(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid, ByVal contact As ContactSerialized, ByVal PlannerUserId As System.Guid) As Boolean
            ' PlannerUserId is the last element here. The same holds for every operation in this
            ' class that takes it, except CreateContactAndAddToGroup, where OrganizationId follows
            ' it.
            Dim results() As Object = Me.Invoke("EditContact", New Object() {Username, Password, ProductId, ContactId, contact, PlannerUserId})
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub EditContactAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid, ByVal contact As ContactSerialized, ByVal PlannerUserId As System.Guid)
            Me.EditContactAsync(Username, Password, ProductId, ContactId, contact, PlannerUserId, Nothing)
        End Sub

        Public Overloads Sub EditContactAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid, ByVal contact As ContactSerialized, ByVal PlannerUserId As System.Guid, ByVal userState As Object)
            If (Me.EditContactOperationCompleted Is Nothing) Then
                Me.EditContactOperationCompleted = AddressOf Me.OnEditContactOperationCompleted
            End If
            Me.InvokeAsync("EditContact", New Object() {Username, Password, ProductId, ContactId, contact, PlannerUserId}, Me.EditContactOperationCompleted, userState)
        End Sub

        Private Sub OnEditContactOperationCompleted(ByVal arg As Object)
            If (Not (Me.EditContactCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EditContactCompleted(Me, New EditContactCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The family is sent and a FamilySerializable comes back, which is Nothing if the reply
        ''' carries none.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/CreateNewFamily", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateNewFamily(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal family As FamilySerializable) As FamilySerializable
            ' The same type goes out and comes back. The reply is deserialized into its own
            ' object, so values the service fills in appear only in the returned one, not in the
            ' family that was passed.
            Dim results() As Object = Me.Invoke("CreateNewFamily", New Object() {Username, Password, productId, family})
            Return CType(results(0),FamilySerializable)
        End Function

        Public Overloads Sub CreateNewFamilyAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal family As FamilySerializable)
            Me.CreateNewFamilyAsync(Username, Password, productId, family, Nothing)
        End Sub

        Public Overloads Sub CreateNewFamilyAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal family As FamilySerializable, ByVal userState As Object)
            If (Me.CreateNewFamilyOperationCompleted Is Nothing) Then
                Me.CreateNewFamilyOperationCompleted = AddressOf Me.OnCreateNewFamilyOperationCompleted
            End If
            Me.InvokeAsync("CreateNewFamily", New Object() {Username, Password, productId, family}, Me.CreateNewFamilyOperationCompleted, userState)
        End Sub

        Private Sub OnCreateNewFamilyOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateNewFamilyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateNewFamilyCompleted(Me, New CreateNewFamilyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Many contacts and one family, in that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/AddContactsToFamily", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddContactsToFamily(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal FamilyId As System.Guid) As Boolean
            ' Same element layout as AddContactsToGroup, with FamilyId in place of GroupId. The
            ' two ids are both Guid, so mixing them up compiles.
            Dim results() As Object = Me.Invoke("AddContactsToFamily", New Object() {Username, Password, productId, ContactIds, FamilyId})
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub AddContactsToFamilyAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal FamilyId As System.Guid)
            Me.AddContactsToFamilyAsync(Username, Password, productId, ContactIds, FamilyId, Nothing)
        End Sub

        Public Overloads Sub AddContactsToFamilyAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal FamilyId As System.Guid, ByVal userState As Object)
            If (Me.AddContactsToFamilyOperationCompleted Is Nothing) Then
                Me.AddContactsToFamilyOperationCompleted = AddressOf Me.OnAddContactsToFamilyOperationCompleted
            End If
            Me.InvokeAsync("AddContactsToFamily", New Object() {Username, Password, productId, ContactIds, FamilyId}, Me.AddContactsToFamilyOperationCompleted, userState)
        End Sub

        Private Sub OnAddContactsToFamilyOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddContactsToFamilyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddContactsToFamilyCompleted(Me, New AddContactsToFamilyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns nothing. Unlike AddContactsToGroup and AddContactsToFamily, no Boolean comes
        ''' back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/AddContactsToOrganization", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub AddContactsToOrganization(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal OrganizationId As System.Guid)
            ' The element list matches RemoveContactsFromOrganization exactly, so only the
            ' operation name decides whether contacts are added or removed. The difference in
            ' return is that this one gives no Boolean.
            Me.Invoke("AddContactsToOrganization", New Object() {Username, Password, productId, ContactIds, OrganizationId})
        End Sub

        Public Overloads Sub AddContactsToOrganizationAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal OrganizationId As System.Guid)
            Me.AddContactsToOrganizationAsync(Username, Password, productId, ContactIds, OrganizationId, Nothing)
        End Sub

        Public Overloads Sub AddContactsToOrganizationAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal ContactIds() As System.Guid, ByVal OrganizationId As System.Guid, ByVal userState As Object)
            If (Me.AddContactsToOrganizationOperationCompleted Is Nothing) Then
                Me.AddContactsToOrganizationOperationCompleted = AddressOf Me.OnAddContactsToOrganizationOperationCompleted
            End If
            Me.InvokeAsync("AddContactsToOrganization", New Object() {Username, Password, productId, ContactIds, OrganizationId}, Me.AddContactsToOrganizationOperationCompleted, userState)
        End Sub

        Private Sub OnAddContactsToOrganizationOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddContactsToOrganizationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Plain AsyncCompletedEventArgs, with no result.
                RaiseEvent AddContactsToOrganizationCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The whole custom field is sent in one argument. The Boolean is the service's answer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/AddCustomFieldToGroup", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddCustomFieldToGroup(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal customfield As CustomFieldS) As Boolean
            ' No group id element is sent. The request carries only Username, Password, productId
            ' and the customfield element.
            Dim results() As Object = Me.Invoke("AddCustomFieldToGroup", New Object() {Username, Password, productId, customfield})
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub AddCustomFieldToGroupAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal customfield As CustomFieldS)
            Me.AddCustomFieldToGroupAsync(Username, Password, productId, customfield, Nothing)
        End Sub

        Public Overloads Sub AddCustomFieldToGroupAsync(ByVal Username As String, ByVal Password As String, ByVal productId As System.Guid, ByVal customfield As CustomFieldS, ByVal userState As Object)
            If (Me.AddCustomFieldToGroupOperationCompleted Is Nothing) Then
                Me.AddCustomFieldToGroupOperationCompleted = AddressOf Me.OnAddCustomFieldToGroupOperationCompleted
            End If
            Me.InvokeAsync("AddCustomFieldToGroup", New Object() {Username, Password, productId, customfield}, Me.AddCustomFieldToGroupOperationCompleted, userState)
        End Sub

        Private Sub OnAddCustomFieldToGroupOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddCustomFieldToGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddCustomFieldToGroupCompleted(Me, New AddCustomFieldToGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns nothing. stringvalue is sent as given, with no check on this side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/AddCustomFieldStringValue", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub AddCustomFieldStringValue(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal FieldID As System.Guid, ByVal OwnerRecordId As System.Guid, ByVal stringvalue As String)
            ' FieldID and OwnerRecordId are adjacent Guids, so a swap compiles. FieldID ends in a
            ' capital D, unlike the Id endings elsewhere, and the element is named exactly
            ' FieldID.
            Me.Invoke("AddCustomFieldStringValue", New Object() {Username, Password, ProductId, FieldID, OwnerRecordId, stringvalue})
        End Sub

        Public Overloads Sub AddCustomFieldStringValueAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal FieldID As System.Guid, ByVal OwnerRecordId As System.Guid, ByVal stringvalue As String)
            Me.AddCustomFieldStringValueAsync(Username, Password, ProductId, FieldID, OwnerRecordId, stringvalue, Nothing)
        End Sub

        Public Overloads Sub AddCustomFieldStringValueAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal FieldID As System.Guid, ByVal OwnerRecordId As System.Guid, ByVal stringvalue As String, ByVal userState As Object)
            If (Me.AddCustomFieldStringValueOperationCompleted Is Nothing) Then
                Me.AddCustomFieldStringValueOperationCompleted = AddressOf Me.OnAddCustomFieldStringValueOperationCompleted
            End If
            Me.InvokeAsync("AddCustomFieldStringValue", New Object() {Username, Password, ProductId, FieldID, OwnerRecordId, stringvalue}, Me.AddCustomFieldStringValueOperationCompleted, userState)
        End Sub

        Private Sub OnAddCustomFieldStringValueOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddCustomFieldStringValueCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Plain AsyncCompletedEventArgs, with no result.
                RaiseEvent AddCustomFieldStringValueCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns a Guid from the service. A fault arrives as an exception, never as a particular
        ''' Guid value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/CreateContact", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateContact(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal contact As PictureContactS, ByVal PlannerUserId As System.Guid) As System.Guid
            ' Of CreateContact, CreateContactAndAddToGroup and CreateContactAndAddToOrganization,
            ' only this one returns a value. The other two are Subs, and their success shows only
            ' as the absence of an exception.
            Dim results() As Object = Me.Invoke("CreateContact", New Object() {Username, Password, ProductId, contact, PlannerUserId})
            ' The Guid is unboxed from results(0). Being a structure it is never Nothing, so a
            ' caller cannot use Nothing to detect that no contact was created.
            Return CType(results(0),System.Guid)
        End Function

        Public Overloads Sub CreateContactAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal contact As PictureContactS, ByVal PlannerUserId As System.Guid)
            Me.CreateContactAsync(Username, Password, ProductId, contact, PlannerUserId, Nothing)
        End Sub

        Public Overloads Sub CreateContactAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal contact As PictureContactS, ByVal PlannerUserId As System.Guid, ByVal userState As Object)
            If (Me.CreateContactOperationCompleted Is Nothing) Then
                Me.CreateContactOperationCompleted = AddressOf Me.OnCreateContactOperationCompleted
            End If
            Me.InvokeAsync("CreateContact", New Object() {Username, Password, ProductId, contact, PlannerUserId}, Me.CreateContactOperationCompleted, userState)
        End Sub

        Private Sub OnCreateContactOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateContactCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateContactCompleted(Me, New CreateContactCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns nothing. ChildIds is sent whole in one message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/AddRelationships", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub AddRelationships(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ParentContactId As System.Guid, ByVal ChildIds() As System.Guid)
            ' One ParentContactId and many ChildIds go in one request. A single child still needs
            ' a one-element array.
            Me.Invoke("AddRelationships", New Object() {Username, Password, ProductId, ParentContactId, ChildIds})
        End Sub

        Public Overloads Sub AddRelationshipsAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ParentContactId As System.Guid, ByVal ChildIds() As System.Guid)
            Me.AddRelationshipsAsync(Username, Password, ProductId, ParentContactId, ChildIds, Nothing)
        End Sub

        Public Overloads Sub AddRelationshipsAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ParentContactId As System.Guid, ByVal ChildIds() As System.Guid, ByVal userState As Object)
            If (Me.AddRelationshipsOperationCompleted Is Nothing) Then
                Me.AddRelationshipsOperationCompleted = AddressOf Me.OnAddRelationshipsOperationCompleted
            End If
            Me.InvokeAsync("AddRelationships", New Object() {Username, Password, ProductId, ParentContactId, ChildIds}, Me.AddRelationshipsOperationCompleted, userState)
        End Sub

        Private Sub OnAddRelationshipsOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddRelationshipsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Plain AsyncCompletedEventArgs, with no result.
                RaiseEvent AddRelationshipsCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The array interleaves the arguments in signature order: contactinfo, c1, relative1,
        ''' cfr1, relative2, cfr2. Keep both the signature and the array in that shape when editing
        ''' either. No username or password is sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://mylabora.com/PlannerServices/09/02/RegisterContactAndAddToGroupWithCustomFields", RequestNamespace:="http://mylabora.com/PlannerServices/09/02/", ResponseNamespace:="http://mylabora.com/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterContactAndAddToGroupWithCustomFields(ByVal productId As System.Guid, ByVal groupId As System.Guid, ByVal contactinfo As PictureContactS, ByVal c1() As CustomFieldWithValueDTO, ByVal relative1 As ContactSerialized, ByVal cfr1() As CustomFieldWithValueDTO, ByVal relative2 As ContactSerialized, ByVal cfr2() As CustomFieldWithValueDTO) As Boolean
            ' The array is an Object(), so the compiler checks nothing here. Exchanging c1 and
            ' cfr1 compiles and sends the contact's fields as the first relative's fields.
            Dim results() As Object = Me.Invoke("RegisterContactAndAddToGroupWithCustomFields", New Object() {productId, groupId, contactinfo, c1, relative1, cfr1, relative2, cfr2})
            ' One Boolean covers all three people and their field arrays. Nothing here reports
            ' which part of the registration a False refers to.
            Return CType(results(0),Boolean)
        End Function

        Public Overloads Sub RegisterContactAndAddToGroupWithCustomFieldsAsync(ByVal productId As System.Guid, ByVal groupId As System.Guid, ByVal contactinfo As PictureContactS, ByVal c1() As CustomFieldWithValueDTO, ByVal relative1 As ContactSerialized, ByVal cfr1() As CustomFieldWithValueDTO, ByVal relative2 As ContactSerialized, ByVal cfr2() As CustomFieldWithValueDTO)
            ' Forwards the eight arguments in signature order. A swap between the two
            ' ContactSerialized arguments, or between two CustomFieldWithValueDTO() arguments,
            ' compiles because their types match.
            Me.RegisterContactAndAddToGroupWithCustomFieldsAsync(productId, groupId, contactinfo, c1, relative1, cfr1, relative2, cfr2, Nothing)
        End Sub

        Public Overloads Sub RegisterContactAndAddToGroupWithCustomFieldsAsync(ByVal productId As System.Guid, ByVal groupId As System.Guid, ByVal contactinfo As PictureContactS, ByVal c1() As CustomFieldWithValueDTO, ByVal relative1 As ContactSerialized, ByVal cfr1() As CustomFieldWithValueDTO, ByVal relative2 As ContactSerialized, ByVal cfr2() As CustomFieldWithValueDTO, ByVal userState As Object)
            If (Me.RegisterContactAndAddToGroupWithCustomFieldsOperationCompleted Is Nothing) Then
                Me.RegisterContactAndAddToGroupWithCustomFieldsOperationCompleted = AddressOf Me.OnRegisterContactAndAddToGroupWithCustomFieldsOperationCompleted
            End If
            ' This array must stay identical in order to the one in the blocking method above,
            ' since both are read against that method's parameter list.
            Me.InvokeAsync("RegisterContactAndAddToGroupWithCustomFields", New Object() {productId, groupId, contactinfo, c1, relative1, cfr1, relative2, cfr2}, Me.RegisterContactAndAddToGroupWithCustomFieldsOperationCompleted, userState)
        End Sub

        Private Sub OnRegisterContactAndAddToGroupWithCustomFieldsOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisterContactAndAddToGroupWithCustomFieldsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterContactAndAddToGroupWithCustomFieldsCompleted(Me, New RegisterContactAndAddToGroupWithCustomFieldsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Declared Public Shadows so that code using this class can cancel a pending async call.
        ''' Pass the same userState object given when the call was started.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Only async calls started by this instance can be cancelled this way. A blocking
            ' method such as GetGroups holds its thread until a reply, a fault, or the Timeout
            ' inherited from the base class ends it.
            MyBase.CancelAsync(userState)
        End Sub

        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Guards the parse below, since the Uri constructor throws on a null or empty string.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' An address that is Nothing or String.Empty counts as not local. The
                ' constructor's Else branch therefore treats it as remote and marks the credential
                ' choice explicit.
                Return false
            End If
            ' A relative or malformed address throws UriFormatException here instead of returning
            ' False. Because the constructor calls this method, a bad settings value makes
            ' construction fail.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both tests must pass. The port bound means port 1023 gives False and port 1024 gives
            ' True on localhost.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' Worked examples: localhost on port 8080 gives True. The same host over https
                ' with no port takes the default 443 and gives False. The loopback address written
                ' as numbers, or the machine's own name, fails the host test even on port 8080,
                ' because only the name localhost in any letter case matches.
                Return true
            End If
            ' Reached for every parsed address that fails either test, including remote hosts on
            ' high ports and localhost on low ones.
            Return false
        End Function
    End Class

End Namespace
